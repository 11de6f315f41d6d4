Imports System.Runtime.InteropServices

''' <summary>
''' Sets the screen size through the Windows display settings. MainMenu uses it on exit to put back
''' the size the screen had when the program started.
''' </summary>
Public Class Resolution

    Public Class ResolutionChanger

        ''' <summary>
        ''' The layout is sequential and Ansi, matching the "A" entry points below, so each
        ''' fixed-length String is marshalled as a 32-byte character buffer. The native call reads
        ''' fields by offset, so the order and sizes of the fields must stay as declared.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
        Private Structure DEVMODE
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmDeviceName As String
            Public dmSpecVersion As Short
            Public dmDriverVersion As Short
            Public dmSize As Short
            Public dmDriverExtra As Short
            Public dmFields As Integer
            Public dmPositionX As Integer
            Public dmPositionY As Integer
            Public dmDisplayOrientation As Integer
            Public dmDisplayFixedOutput As Integer
            Public dmColor As Short
            Public dmDuplex As Short
            Public dmYResolution As Short
            Public dmTTOption As Short
            Public dmCollate As Short
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmFormName As String
            Public dmLogPixels As Short
            Public dmBitsPerPel As Integer
            Public dmPelsWidth As Integer
            Public dmPelsHeight As Integer
            Public dmDisplayFlags As Integer
            Public dmDisplayFrequency As Integer
            Public dmICMMethod As Integer
            Public dmICMIntent As Integer
            Public dmMediaType As Integer
            Public dmDitherType As Integer
            Public dmReserved1 As Integer
            Public dmReserved2 As Integer
            Public dmPanningWidth As Integer
            Public dmPanningHeight As Integer
        End Structure

        ''' <summary>
        ''' IntPtr.Zero as the device name selects the display the calling thread runs on. The
        ''' function returns non-zero on success and fills the passed DEVMODE.
        ''' </summary>
        Private Declare Ansi Function EnumDisplaySettings Lib "User32" Alias "EnumDisplaySettingsA" (ByVal lpszDeviceName As IntPtr, ByVal iModeNum As Integer, ByRef lpDevMode As DEVMODE) As Integer
        ''' <summary>
        ''' The result is not read by ChangeResolution, so its caller gets no sign of whether the
        ''' mode was accepted.
        ''' </summary>
        Private Declare Ansi Function ChangeDisplaySettings Lib "User32" Alias "ChangeDisplaySettingsA" (ByRef lpDevMode As DEVMODE, ByVal dwFlags As Integer) As Integer

        ''' <summary>
        ''' Asks EnumDisplaySettings for the mode now in use rather than an entry of the mode list
        ''' by index.
        ''' </summary>
        Private Const ENUM_CURRENT_SETTINGS As Integer = -1
        ''' <summary>
        ''' Bits for dmFields that name which members of DEVMODE carry values to apply.
        ''' </summary>
        Private Const DM_PELSWIDTH As Integer = &H80000
        Private Const DM_PELSHEIGHT As Integer = &H100000
        Private Const DM_DISPLAYFREQUENCY As Integer = &H400000

        ''' <summary>
        ''' Starts from the current display mode and changes only the size and refresh rate.
        ''' </summary>
        Public Shared Sub ChangeResolution(ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal intFrequency As Integer)
            Dim dm As New DEVMODE
            ' Both strings are filled to their 32-character buffer size before marshalling.
            dm.dmDeviceName = New String(ChrW(0), 32)
            dm.dmFormName = New String(ChrW(0), 32)
            ' dmSize tells the native side how large the passed structure is, measured here from
            ' the managed declaration.
            dm.dmSize = CShort(Marshal.SizeOf(GetType(DEVMODE)))
            ' If the current mode cannot be read, nothing is changed.
            If EnumDisplaySettings(IntPtr.Zero, ENUM_CURRENT_SETTINGS, dm) <> 0 Then
                dm.dmPelsWidth = intWidth
                dm.dmPelsHeight = intHeight
                dm.dmDisplayFrequency = intFrequency
                ' Only these three members are flagged, so the other values read from the current
                ' mode are carried along but not requested.
                dm.dmFields = DM_PELSWIDTH Or DM_PELSHEIGHT Or DM_DISPLAYFREQUENCY
                ChangeDisplaySettings(dm, 0)
            End If
        End Sub

    End Class

End Class

''' <summary>
''' Drives a label printer through EZ2.dll routines: loading the form loads the printer libraries
''' from the Application Files folder, and each button opens the port named in txtLabelPort, sends
''' commands, then closes it. Button1 prints a test label from the form's fields plus a fixed
''' barcode. The other buttons only move the media forward, backward, or by form feed.
''' </summary>
Public Class GodexConfig
    Private Declare Sub setup Lib "EZ2.dll" (ByVal a As Integer, ByVal b As Integer, ByVal c As Integer, ByVal d As Integer, ByVal e As Integer, ByVal f As Integer)
    Private Declare Sub openport Lib "EZ2.dll" (ByVal a As String)
    Private Declare Sub closeport Lib "EZ2.dll" ()
    Private Declare Sub formfeed Lib "EZ2.dll" ()
    Private Declare Sub forward Lib "EZ2.dll" (ByVal a As String)
    Private Declare Sub backward Lib "EZ2.dll" (ByVal a As String)
    Private Declare Sub ecTextOut Lib "EZ2.dll" (ByVal a As Integer, ByVal b As Integer, ByVal c As String, ByVal d As String)
    Private Declare Sub printfont Lib "EZ2.dll" (ByVal a As String, ByVal b As String, ByVal c As String, ByVal d As String)
    Private Declare Sub printbar Lib "EZ2.dll" (ByVal a As String, ByVal b As String, ByVal c As String, ByVal d As String, ByVal e As String, ByVal f As String, ByVal g As String)

    Private Sub GodexConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Step1: Load EZNT.dll
        Dim pathDll As String = My.Application.Info.DirectoryPath + "\Application Files\EZNT.dll"
        ' Both libraries are loaded by full path here, before any button calls a Declare'd EZ2
        ' routine.
        AlvetraClass.LoadLibrary(pathDll)

        ' Step2: Load EZ2.dll
        pathDll = My.Application.Info.DirectoryPath + "\Application Files\EZ2.dll"
        AlvetraClass.LoadLibrary(pathDll)


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            openport(txtLabelPort.Text)
            ' setup label size and darkness
            setup(txtSetup1.Text, txtSetup2.Text, txtSetup3.Text, txtSetup4.Text, txtSetup5.Text, txtSetup6.Text)
            ' feed one label
            forward("1")
            ' text with Windows font
            ecTextOut(TextOut1.Text, TextOut2.Text, TextOut4.Text, TextOut5.Text)
            '  Linear barcode
            printbar("1", "E", "1", "2", "15", "7BKCKHK*aaaaad+", "1")

            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' This sits outside the Try, so the port is closed whether or not printing failed.
        closeport()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Unlike Button1, this handler has no Try, so an exception from these calls leaves the
        ' handler before closeport runs.
        openport(txtLabelPort.Text)
        forward("1")
        closeport()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        openport(txtLabelPort.Text)
        backward("1")
        closeport()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        openport(txtLabelPort.Text)
        formfeed()
        closeport()
    End Sub
End Class

' Holds the state of a Windows Forms window: its designer-created panels, buttons, labels, text
' boxes and check box, plus a SQL Server data adapter with a table and view, mouse and size
' values, a list of selected buttons, a selection rectangle, six picture box slots and drag flags.
' The constructor builds the controls and Dispose releases the component container before the base
' form.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Reservations
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelModify As System.Windows.Forms.Panel
    Friend WithEvents btnMoveLeft As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnMoveRight As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents PanelMapImage As System.Windows.Forms.Panel
    Friend WithEvents btnFullMap As System.Windows.Forms.Button
    Friend WithEvents lblRestRegular As System.Windows.Forms.Label
    Friend WithEvents ckBxCreateSeats As System.Windows.Forms.CheckBox
    Friend WithEvents btnUnsoldSeats As System.Windows.Forms.Button
    Friend WithEvents btnSoldSeats As System.Windows.Forms.Button
    Friend WithEvents btnHide As System.Windows.Forms.Button
    Friend WithEvents AddImage As System.Windows.Forms.Button
    Friend WithEvents btnAddSeats As System.Windows.Forms.Button
    Friend WithEvents txtSeatCateg As System.Windows.Forms.TextBox
    Friend WithEvents txtSeatNbr As System.Windows.Forms.TextBox
    Friend WithEvents btnDeleteSeats As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents lblTest As System.Windows.Forms.Label
    Friend WithEvents H_Top_Left As System.Windows.Forms.Label
    Friend WithEvents H_Top_Right As System.Windows.Forms.Label
    Friend WithEvents H_Bottom_Right As System.Windows.Forms.Label
    Friend WithEvents H_Bottom_Left As System.Windows.Forms.Label
    Friend WithEvents Mover As System.Windows.Forms.Label
    Friend WithEvents btnBringToFront As System.Windows.Forms.Button
    Friend WithEvents btnSendToBack As System.Windows.Forms.Button
    Friend WithEvents btnCreateSeats As System.Windows.Forms.Button

    ''' <summary>
    ''' The adapter exists from construction, but the table and view stay Nothing until something
    ''' assigns them.
    ''' </summary>
    Dim DAbtnsPositions As New SqlDataAdapter
    Dim DTbtnPositions As DataTable
    Dim DVbtnPositions As DataView

    Dim MouseXPosition As Integer = 0
    Dim MouseYPosition As Integer = 0
    Dim NewButtonSizeH As Decimal = 0
    Dim NewButtonSizeV As Decimal = 0

    ''' <summary>
    ''' Created with the form, so it starts empty rather than Nothing.
    ''' </summary>
    Dim SelectedButtonToMove As New List(Of Button)

    ''' <summary>
    ''' Starts as the empty rectangle at 0,0 with zero width and height.
    ''' </summary>
    Dim SelectRect As New Rectangle

    ''' <summary>
    ''' VB array bounds are inclusive, so PBox(5) gives six slots, 0 to 5, each Nothing until
    ''' filled.
    ''' </summary>
    Dim PBox(5) As PictureBox
    Dim PicStartMove As Boolean = False
    Public SelControl As Object

    ''' <summary>
    ''' All four drag flags and isMoving start False.
    ''' </summary>
    Public Drag1 As Boolean
    Public Drag2 As Boolean
    Public Drag3 As Boolean
    Public Drag4 As Boolean
    Public isMoving As Boolean

    Dim SelectedPictures As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the container throws.
        Try
            ' Skipped when called from the finalizer (disposing False) or when no container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

' Builds a picker as a grid of buttons, one per row returned from the table and columns named in
' the public fields. SearchTouch runs once on load, so the fields must already be set. It queries
' No/Name pairs, places fixed-size buttons left to right and wraps to a new line at the panel's
' edge. Every button shares one click handler, which returns its values and closes the form.
Imports System.Data.SqlClient
Imports MultiLibrary

''' <summary>
''' Callers set the four public fields before the form loads. A button press hands the record back
''' through AlvetraClass.pStrName and pStrCode.
''' </summary>
Public Class TouchList
    Public strColumnNo As String = ""
    Public strColumnName As String = ""
    Public strTableName As String = ""
    Public strWhereCond As String = ""

    Private Sub TouchList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SearchTouch(strColumnNo, strColumnName, strTableName, strWhereCond)

    End Sub

#Region " Private Method "

    Private Sub SearchTouch(ByVal strColumnNo As String, ByVal strColumnName As String, _
                            ByVal strTableName As String, ByVal strWhereCond As String)

        Dim adptData As New SqlClient.SqlDataAdapter
        Dim dsData As New DataTable
        Dim intX, intNextX, intNextY, intBtnWidth, intBtnHeight, intCtr, intColor As Integer
        Dim btn As Button

        With adptData
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = AlvetraClass.objConn
            ' The field values are joined straight into the SQL. strWhereCond goes between the
            ' table name and ORDER BY, so it must be empty or begin with its own WHERE.
            .SelectCommand.CommandText = "SELECT " & StrColumnNo & " AS No, " & StrColumnName & " AS Name FROM " & StrTableName & " " & strWhereCond & " ORDER BY Name "
            Try
                .Fill(dsData)
            Catch SqlExcept As SqlClient.SqlException
                ' After an error the table stays empty, so no buttons are made and the count shows
                ' 0.
                MsgBox(SqlExcept.Message)
            End Try
        End With

        ' Scrolling is switched off while buttons are placed at absolute positions starting at
        ' 0,0, and switched back on once all are added.
        PanelTouch.AutoScroll = False

        intNextX = 0
        intNextY = 0 'set first Y location
        intBtnWidth = 80
        intBtnHeight = 60
        intCtr = 0
        intColor = 0

        For intX = 0 To dsData.Rows.Count - 1
            ' Buttons are 80 wide with a 1-pixel gap. In a 400-pixel panel, x takes 0, 81, 162 and
            ' 243; the next button at 324 would end at 404, so it wraps and each line holds four.
            If intNextX + intBtnWidth > PanelTouch.Width Then
                'check for next line
                intNextX = 0
                intNextY = intNextY + (intBtnHeight + 1)
                ' Each new line starts with the opposite colour to the line above, and colours
                ' alternate within a line, giving a checkerboard.
                If intColor = 0 Then intColor = 1 Else intColor = 0
                intCtr = intColor
            End If

            btn = New Button
            With btn
                .Text = dsData.Rows(intX).Item("Name")
                ' pStrName later receives this button's text, which is the Name value.
                .Name = "btn" & dsData.Rows(intX).Item("No")
                ' Tag keeps the raw No value, which the click handler returns as pStrCode.
                .Tag = (dsData.Rows(intX).Item("No"))
                .Location = New Point(intNextX, intNextY)
                .Size = New Point(intBtnWidth, intBtnHeight)
                ' The font keeps the button's family and changes only the size and style.
                .Font = New Font(.Font.Name, 10, FontStyle.Regular)
                .TextAlign = ContentAlignment.TopLeft

                If intCtr = 0 Then
                    .BackColor = Color.LightPink
                    .ForeColor = Color.Black
                    intCtr = 1
                Else
                    .BackColor = Color.LightBlue
                    .ForeColor = Color.Black
                    intCtr = 0
                End If

            End With
            '--Add the Button to the Panel
            PanelTouch.Controls.Add(btn)

            '--set next X position 
            intNextX = intNextX + (intBtnWidth + 1)

            '--assigned the event to a method
            AddHandler btn.Click, AddressOf PBox_Click
        Next
        PanelTouch.AutoScroll = True
        ' The n0 format adds group separators, for example 1,234, following the current culture.
        lblTotItems.Text = "Total Items: " & dsData.Rows.Count.ToString("n0")
    End Sub

    Private Sub PBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is used late-bound as an Object, so any clicked control must have Text and Tag.
        AlvetraClass.pStrName = sender.Text
        AlvetraClass.pStrCode = sender.Tag
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Closing here leaves pStrName and pStrCode untouched by this form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

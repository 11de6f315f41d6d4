' Reads a POP3 mailbox in three ways: it collects calendar invitations newer than a stored UID,
' gathers sender and recipient addresses from a run of message numbers, and fetches the first
' recent message whose header text contains a given string. It also posts a JSON request to a web
' endpoint and builds SQL across yearly archive schemas. Each mailbox routine connects, reads the
' message count, walks the messages while drawing progress text onto the ProgressBar and pumping
' the UI, and then closes the connection. Errors come back through the ByRef strErrorMessage,
' which is checked after the calls. FillDtArchiveYears loads pDTArchiveYears, and
' CheckArchivedYear and GetAllArchivedYears then read it.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Text
Imports System.Net.Mail
Imports System.DirectoryServices
Imports System.Security.Cryptography
Imports System.Math

Partial Module Module1

    ''' <summary>
    ''' Runs in two passes. The first pass walks from the newest message backwards and collects UIDs
    ''' that are above strLastMsgUID. The second pass reads the collected messages oldest first and
    ''' turns those whose headers carry a text/calendar content type into rows. It returns dt even
    ''' after an error, so a caller must check strErrorMessage, because the table may hold only part
    ''' of the results.
    ''' </summary>
    Public Function SynchMeetingsWithServer_Old(ByVal strMailServer As String _
                                    , ByVal strUsername As String _
                                    , ByVal strPassword As String _
                                    , ByVal intMaxMessagesCount As Integer _
                                    , ByVal strLastMsgUID As String _
                                    , ByRef strGetLastMsgUID As String _
                                    , Optional ByRef pProgressBar As ProgressBar = Nothing _
                                    , Optional ByRef strErrorMessage As String = "") As DataTable
        Dim strMessage As String
        Dim bConnected As Boolean = False
        Dim pPop3 As POP3
        Dim pEmailMessage As EmailMessage
        Dim intMsgCount As Integer
        Dim dt As New DataTable


        Try

            With dt
                .Columns.Add("No", Type.GetType("System.Int32"))
                .Columns.Add("UniqueID", Type.GetType("System.String"))
                .Columns.Add("Date", Type.GetType("System.DateTime"))
                .Columns.Add("Subject", Type.GetType("System.String"))
                .Columns.Add("Organizer", Type.GetType("System.String"))
                .Columns.Add("Attendee", Type.GetType("System.String"))
                .Columns.Add("Location", Type.GetType("System.String"))
                .Columns.Add("Description", Type.GetType("System.String"))
                .Columns.Add("StartDate", Type.GetType("System.DateTime"))
                .Columns.Add("EndDate", Type.GetType("System.DateTime"))
            End With

            pPop3 = New POP3
            pEmailMessage = New EmailMessage

            ' If connecting fails, the method returns before bConnected is set, so the Finally
            ' block does not try to close a connection that was never opened.
            pPop3.POPConnect(strMailServer, strUsername, strPassword, strErrorMessage)
            If strErrorMessage <> "" Then
                Return dt
            End If
            bConnected = True

            ' If the count fails after connecting, the early return still goes through Finally,
            ' and Finally closes the connection because bConnected is already True.
            intMsgCount = pPop3.GetMailStat(strErrorMessage)
            If strErrorMessage <> "" Then
                Return dt
            End If

            If intMsgCount > 0 Then

                Dim strProgress As String = ""
                Dim pGraphics As Graphics = pProgressBar.CreateGraphics

                With pProgressBar
                    .Visible = True
                    .Minimum = 0
                    .Maximum = intMaxMessagesCount
                    .Value = 0
                End With

                Dim dtUIDs As New DataTable
                With dtUIDs
                    .Columns.Add("No", Type.GetType("System.Int32"))
                    .Columns.Add("UniqueID", Type.GetType("System.String"))
                End With

                Dim strMinID As String = intMsgCount
                ' The loop bound works out as follows. With 10 messages and a maximum of 3, it
                ' runs from 10 down to 7, but i reaches 3 at message 8 and the loop exits there.
                ' With 2 messages and a maximum of 3, it runs from 2 down to 1 with no early exit.
                Dim i As Integer = 0

                '------Checking Messages - Start -
                For intMsgNo As Integer = intMsgCount To IIf(intMsgCount < intMaxMessagesCount, 1, intMsgCount - intMaxMessagesCount) Step -1
                    i += 1
                    ' i never goes past intMaxMessagesCount because the loop exits when i equals
                    ' it, so Value stays inside the Maximum set above.
                    pProgressBar.Value = i
                    strProgress = "Preparing " + i.ToString
                    Using pFont As New Font("Segoe UI", 8, FontStyle.Regular), pBrush As New SolidBrush(Color.Black)
                        ' The text is drawn straight onto the control's surface, so it is only a
                        ' transient overlay that the next repaint wipes out.
                        pGraphics.DrawString(strProgress, pFont, pBrush, pProgressBar.Width / 2 - 40, 0)
                    End Using

                    Dim strMsgUniqueID As String = pPop3.GetMsgUniqueID(intMsgNo, strErrorMessage)
                    If strErrorMessage <> "" Then
                        Exit For
                    End If

                    Dim drwUID As DataRow = dtUIDs.NewRow
                    drwUID.Item(0) = intMsgNo
                    drwUID.Item(1) = strMsgUniqueID
                    ' dtUIDs is filled newest first, so row 0 holds the newest message that has
                    ' not yet been synced.
                    Dim blnAlreadySynced As Boolean = IsMsgUIDAtOrBelow(strLastMsgUID, strMsgUniqueID)
                    If blnAlreadySynced Then
                        strGetLastMsgUID = strMsgUniqueID
                    Else
                        dtUIDs.Rows.Add(drwUID)
                    End If

                    ' Stops at the first message whose UID is not above the last synced one, or
                    ' once intMaxMessagesCount UIDs are collected. Numeric UIDs are compared as
                    ' numbers. The stopping message is kept in dtUIDs only when it is newer than
                    ' the last synced one.
                    If blnAlreadySynced Or i = intMaxMessagesCount Then
                        strMinID = intMsgNo
                        Exit For
                    End If

                    ' Lets the form repaint and respond between the blocking POP3 round trips.
                    Application.DoEvents()
                Next
                '------Checking Messages - Finish -

                ''Reset the progress bar for reading the collected messages
                With pProgressBar
                    .Minimum = 0
                    ' The bar is rescaled to the number of collected UIDs. If none were collected,
                    ' the next loop body never runs, so the percentage below never divides by
                    ' zero.
                    .Maximum = dtUIDs.Rows.Count
                    .Value = 0 ''Value just has to be between 0 to dtUIDs.Rows.Count
                End With

                Dim intCount As Integer = 0
                Dim intCalendarCount As Integer = 0
                ' Walking the rows from the last index down to 0 visits the messages from oldest
                ' to newest.
                For intMsgNo As Integer = dtUIDs.Rows.Count - 1 To 0 Step -1

                    intCount += 1

                    pProgressBar.Value = intCount
                    ' The percentage uses integer division, so message 3 of 4 shows 75%.
                    strProgress = (pProgressBar.Value * 100 \ pProgressBar.Maximum).ToString + "%"
                    Using pFont As New Font("Segoe UI", 8, FontStyle.Regular), pBrush As New SolidBrush(Color.Black)
                        pGraphics.DrawString(strProgress, pFont, pBrush, pProgressBar.Width / 2 - 17, 0)
                    End Using

                    Dim CurrentMeeting As New POP3.VCalendar
                    Dim strMessageTopLines As String = pPop3.GetMailTopLinesMessage(dtUIDs.Rows(intMsgNo)("No"), 2, strErrorMessage)
                    If strErrorMessage <> "" Then
                        Exit For
                    End If

                    Dim strCheking As String = "Content-Type: text/calendar"
                    ' The match is binary and therefore case-sensitive. A header written with
                    ' different casing is treated as not being a calendar message.
                    If InStr(strMessageTopLines, strCheking, CompareMethod.Binary) <> 0 Then

                        intCalendarCount += 1

                        Dim strCurrentMessage As String
                        strCurrentMessage = pPop3.GetMailMessage(dtUIDs.Rows(intMsgNo)("No"), strErrorMessage)
                        CurrentMeeting = POP3.ParseCalendarRecord(strCurrentMessage, strErrorMessage)

                        If strErrorMessage <> "" Then
                            Exit For
                        End If

                        Dim drwCalendar As DataRow = dt.NewRow
                        drwCalendar.Item("No") = dtUIDs.Rows(intMsgNo)("No")
                        drwCalendar.Item("UniqueID") = dtUIDs.Rows(intMsgNo)("UniqueID")
                        drwCalendar.Item("Date") = CurrentMeeting.CreateDatetime
                        drwCalendar.Item("Subject") = CurrentMeeting.subject
                        drwCalendar.Item("Organizer") = CurrentMeeting.organizerEmail
                        drwCalendar.Item("Attendee") = CurrentMeeting.attendee
                        drwCalendar.Item("Location") = CurrentMeeting.location
                        drwCalendar.Item("Description") = CurrentMeeting.description
                        drwCalendar.Item("StartDate") = CurrentMeeting.StartDatetime
                        drwCalendar.Item("EndDate") = CurrentMeeting.EndDatetime

                        dt.Rows.Add(drwCalendar)

                    End If

                    ''Return the last message unique ID 
                    strGetLastMsgUID = dtUIDs.Rows(intMsgNo)("UniqueID")

                    Application.DoEvents()
                Next

                pProgressBar.Visible = False
                pGraphics.Dispose()

            End If

            ' bConnected is cleared before the close. This way Finally does not close a second
            ' time, and if CloseConn throws, Catch records the error and Finally skips the close.
            bConnected = False
            pPop3.CloseConn("")
        Catch ex As Exception
            strErrorMessage = ex.Message
        Finally
            If bConnected Then pPop3.CloseConn("")
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' When both UIDs are made only of digits (NumberStyles.None allows no sign, spaces or
    ''' separators), they are compared as numbers, so "120" is above "99". Otherwise the comparison
    ''' falls back to string ordering under the project's Option Compare setting, where "120" sorts
    ''' below "99".
    ''' </summary>
    Private Function IsMsgUIDAtOrBelow(ByVal strLast As String, ByVal strUID As String) As Boolean
        Dim decLast As Decimal
        Dim decUID As Decimal
        If Decimal.TryParse(strLast, System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, decLast) _
            AndAlso Decimal.TryParse(strUID, System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, decUID) Then
            Return decLast >= decUID
        End If
        Return strLast >= strUID
    End Function

    ''' <summary>
    ''' Despite its name, strLastMsgUID is a message number here, and the walk goes forward from
    ''' that number. Each message adds one row for its From address and one row for each non-empty
    ''' comma-separated To entry. Duplicate addresses are kept.
    ''' </summary>
    Public Function GetEmailAddresses(ByVal strMailServer As String _
                                    , ByVal strUsername As String _
                                    , ByVal strPassword As String _
                                    , ByVal intMaxMessagesCount As Integer _
                                    , ByVal strLastMsgUID As Integer _
                                    , ByRef strGetLastMsgUID As String _
                                    , Optional ByRef pProgressBar As ProgressBar = Nothing _
                                    , Optional ByRef strErrorMessage As String = "") As DataTable
        Dim strMessage As String
        Dim bConnected As Boolean = False
        Dim pPop3 As POP3
        Dim pEmailMessage As EmailMessage
        Dim intMsgCount As Integer
        Dim dt As New DataTable


        Try

            With dt
                .Columns.Add("Email", Type.GetType("System.String"))
            End With

            pPop3 = New POP3
            pEmailMessage = New EmailMessage

            pPop3.POPConnect(strMailServer, strUsername, strPassword, strErrorMessage)
            If strErrorMessage <> "" Then
                Return dt
            End If
            bConnected = True

            intMsgCount = pPop3.GetMailStat(strErrorMessage)
            If strErrorMessage <> "" Then
                Return dt
            End If

            If intMsgCount > 0 Then

                Dim strProgress As String = ""
                Dim pGraphics As Graphics = pProgressBar.CreateGraphics

                With pProgressBar
                    .Visible = True
                    .Minimum = 0
                    .Maximum = intMaxMessagesCount
                    .Value = 0
                End With

                Dim i As Integer = 0
                Dim intCount As Integer = 0
                ' Message numbers start at 1, so a stored 0 is treated as "start from the first
                ' message".
                If strLastMsgUID = 0 Then strLastMsgUID = 1
                ' The start number is inclusive. Feeding strGetLastMsgUID back in as the next
                ' start therefore reads that message again.
                For intMsgNo As Integer = strLastMsgUID To intMsgCount

                    ' Value is set before i is incremented, so it runs from 0 to
                    ' intMaxMessagesCount. This matches the Maximum of at most max+1 messages that
                    ' the exit check below allows.
                    pProgressBar.Value = i
                    i += 1
                    strProgress = (pProgressBar.Value * 100 \ pProgressBar.Maximum).ToString + "%"
                    Using pFont As New Font("Segoe UI", 8, FontStyle.Regular), pBrush As New SolidBrush(Color.Black)
                        pGraphics.DrawString(strProgress, pFont, pBrush, pProgressBar.Width / 2 - 17, 0)
                    End Using

                    Dim strMessageTopLines As String = pPop3.GetMailTopLinesMessage(intMsgNo, 2, strErrorMessage)
                    If strErrorMessage <> "" Then
                        Exit For
                    End If

                    Dim objEmailFromTo As POP3.VEmailFromTo = Nothing
                    objEmailFromTo = POP3.GetEmailFromTo(strMessageTopLines, strErrorMessage)
                    If strErrorMessage <> "" Then
                        Exit For
                    End If

                    Dim drwEmail As DataRow = dt.NewRow
                    drwEmail.Item("Email") = objEmailFromTo.FromEmail
                    dt.Rows.Add(drwEmail)

                    ' Entries are not trimmed, so an address that follows ", " keeps its leading
                    ' space in the row. Only entries of zero length are skipped.
                    Dim arrToEmail() As String = objEmailFromTo.ToEmail.Split(","c)
                    Dim strToEmail As String
                    For Each strToEmail In arrToEmail
                        If strToEmail.Length > 0 Then
                            drwEmail = dt.NewRow
                            drwEmail.Item("Email") = strToEmail
                            dt.Rows.Add(drwEmail)
                        End If
                    Next

                    ''Return the last message number
                    strGetLastMsgUID = intMsgNo

                    ' With a start of 5 and a maximum of 3, messages 5, 6, 7 and 8 are read, and
                    ' the loop exits after 8 because 8 >= 5 + 3. It also ends naturally at
                    ' intMsgCount.
                    If intMsgNo >= strLastMsgUID + intMaxMessagesCount Then Exit For

                    Application.DoEvents()

                Next

                pProgressBar.Visible = False
                pGraphics.Dispose()

            End If

            bConnected = False
            pPop3.CloseConn("")
        Catch ex As Exception
            strErrorMessage = ex.Message
        Finally
            If bConnected Then pPop3.CloseConn("")
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Checks at most intMaxMessagesCount messages, newest first. It returns the full text of the
    ''' first message whose header portion contains strSubject as a case-sensitive substring
    ''' anywhere, which may be a header other than Subject.
    ''' </summary>
    Public Function GetEmailContentBySubject(ByVal strMailServer As String _
                                    , ByVal strUsername As String _
                                    , ByVal strPassword As String _
                                    , ByVal intMaxMessagesCount As Integer _
                                    , ByVal strSubject As String _
                                    , Optional ByRef pProgressBar As ProgressBar = Nothing _
                                    , Optional ByRef strErrorMessage As String = "") As String
        Dim strMessage As String = ""
        Dim strMessageTopLines As String = ""

        Dim bConnected As Boolean = False
        Dim pPop3 As POP3
        Dim pEmailMessage As EmailMessage
        Dim intMsgCount As Integer
        Dim bFound As Boolean = False

        Try

            pPop3 = New POP3
            pEmailMessage = New EmailMessage

            pPop3.POPConnect(strMailServer, strUsername, strPassword, strErrorMessage)
            If strErrorMessage <> "" Then
                Return ""
            End If
            bConnected = True

            intMsgCount = pPop3.GetMailStat(strErrorMessage)
            If strErrorMessage <> "" Then
                Return ""
            End If

            If intMsgCount > 0 Then

                Dim strProgress As String = ""
                Dim pGraphics As Graphics = pProgressBar.CreateGraphics

                With pProgressBar
                    .Visible = True
                    .Minimum = 0
                    .Maximum = intMaxMessagesCount
                    .Value = 0
                End With

                Dim strMinID As String = intMsgCount
                Dim i As Integer = 0

                '------Checking Messages - Start -
                For intMsgNo As Integer = intMsgCount To IIf(intMsgCount < intMaxMessagesCount, 1, intMsgCount - intMaxMessagesCount) Step -1
                    i += 1
                    pProgressBar.Value = i
                    strProgress = "Searching... " + i.ToString
                    Using pFont As New Font("Segoe UI", 8, FontStyle.Regular), pBrush As New SolidBrush(Color.Black)
                        pGraphics.DrawString(strProgress, pFont, pBrush, pProgressBar.Width / 2 - 40, 0)
                    End Using

                    strMessageTopLines = pPop3.GetMailTopLinesMessage(intMsgNo, 2, strErrorMessage)
                    ' The match is tested before the error check, so a failed header read can only
                    ' stop the loop at the check that follows.
                    If InStr(strMessageTopLines, strSubject, CompareMethod.Binary) <> 0 Then
                        strMessage = pPop3.GetMailMessage(intMsgNo, strErrorMessage)
                        bFound = True
                        Exit For
                    End If

                    If strErrorMessage <> "" Then
                        Exit For
                    End If

                    ' Stops after intMaxMessagesCount messages have been examined, even when older
                    ' messages remain.
                    If i = intMaxMessagesCount Then
                        strMinID = intMsgNo
                        Exit For
                    End If

                    Application.DoEvents()
                Next
                '------Checking Messages - Finish -


                pProgressBar.Visible = False
                pGraphics.Dispose()

            End If

            bConnected = False
            pPop3.CloseConn("")
        Catch ex As Exception
            strErrorMessage = ex.Message
        Finally
            If bConnected Then pPop3.CloseConn("")
        End Try

        ' The same text is returned for no match, an empty mailbox, and a connection or read
        ' error. Only strErrorMessage tells these cases apart.
        If Not bFound Then strMessage = "Email Not Found!"

        Return strMessage

    End Function

    ''' <summary>
    ''' No return type is declared, so the result is typed Object, and it holds a Boolean. It is
    ''' True only when the POST completes without an exception. It returns False at once if either
    ''' argument is empty.
    ''' </summary>
    Public Function SynchDataWithWebsite(Optional ByVal strUrl As String = "", Optional ByVal strKey As String = "")

        If strUrl = "" Or strKey = "" Then Return False
        Dim bDone As Boolean = False
        Dim oWeb As New System.Net.WebClient
        Dim responseArray As Byte()
        Dim result As String
        Dim data As String = "{""software"":""alvetra""}"

        Try
            oWeb.Headers.Add("content-type", "application/json")
            ' The key is sent as the whole Authorization header value, with no scheme prefix
            ' added.
            oWeb.Headers.Add("Authorization", strKey)

            ' WebClient raises a WebException on a non-success HTTP status, which leaves bDone
            ' False. The decoded response text is not used afterwards.
            responseArray = oWeb.UploadData(strUrl, "post", System.Text.ASCIIEncoding.ASCII.GetBytes(data))
            result = System.Text.ASCIIEncoding.ASCII.GetString(responseArray)
            bDone = True
        Catch ex As Exception
            Dim strError As String = ex.Message
        Finally
            oWeb.Dispose()
        End Try


        Return bDone

    End Function

    ''' <summary>
    ''' Treats every database schema whose name is four characters starting with '2' as an archive
    ''' year, sorted by name. The table is cleared first so that repeated calls do not add duplicate
    ''' rows. A SqlException is shown to the user and leaves the table empty, while other exceptions
    ''' propagate.
    ''' </summary>
    Public Sub FillDtArchiveYears()
        Dim da As SqlDataAdapter
        da = New SqlDataAdapter("SELECT name AS Year FROM sys.schemas WHERE LEN(name) = 4 AND name like '2%' ORDER BY name; ", objConn)
        pDTArchiveYears.Clear()
        Try
            da.Fill(pDTArchiveYears)
        Catch objException As SqlException
            MsgBox(objException.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does a linear scan of pDTArchiveYears. The function value starts as False, so an empty table
    ''' or no match returns False. FillDtArchiveYears must run first for any year to be found.
    ''' </summary>
    Public Function CheckArchivedYear(ByVal intYear As String) As Boolean
        CheckArchivedYear = False

        For i As Integer = 0 To pDTArchiveYears.Rows.Count - 1
            If pDTArchiveYears.Rows(i).Item("Year") = intYear Then
                Return True
            End If
        Next

    End Function

    ''' <summary>
    ''' Returns a parenthesised derived table made of the current table plus a UNION ALL of the
    ''' same-named table in each archive schema, for example " (SELECT * FROM T UNION ALL SELECT *
    ''' FROM [yyyy].T) ". SQL Server needs an alias after it. SELECT * under UNION ALL requires
    ''' every archived copy to have the same column layout as the current table.
    ''' </summary>
    Public Function GetAllArchivedYears(ByVal TableName As String) As String
        Dim strQuery As String
        strQuery = " (SELECT * FROM " + TableName
        ' The archives are included only when the fifth character of pCurrentSecurity compares
        ' equal to 1. Otherwise, or when pDTArchiveYears is empty, only the current table is
        ' queried.
        If pCurrentSecurity.Substring(4, 1) = 1 Then
            For i As Integer = 0 To pDTArchiveYears.Rows.Count - 1
                strQuery = strQuery & " UNION ALL SELECT * FROM [" & pDTArchiveYears.Rows(i).Item("Year") & "]." & TableName
            Next
        End If
        strQuery = strQuery + ") "

        GetAllArchivedYears = strQuery
    End Function


End Module

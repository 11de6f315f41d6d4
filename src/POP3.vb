Imports System.Net.Sockets
Public Class POP3

    ''' <summary>
    ''' The open connection is shared by every command method, so POPConnect must run before any
    ''' other instance method; SendData writes through POP3Stream and WaitFor and the read loops
    ''' read through inStream, both built on this client.
    ''' </summary>
    Private TCP As TcpClient

    Private POP3Stream As System.IO.Stream


    Private inStream As System.IO.StreamReader

    ''' <summary>
    ''' Holds the most recent server reply line read by WaitFor, which callers split to get reply
    ''' fields or add to their error messages.
    ''' </summary>
    Private strDataIn As String
    Private strNumMains(2) As String
    Private intNoEmails As Integer

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''' Structures                                     ''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Structure Pop3Message

        Public number As Integer
        Dim bytes As Integer
        Dim retrieved As Boolean

    End Structure

    ''' <summary>
    ''' Receives what ParseCalendarRecord pulls out of a message: sender and attendee addresses,
    ''' subject, location, description, the Date header's time and the DTSTART/DTEND times.
    ''' </summary>
    Public Structure VCalendar

        Dim MsgUID As String
        Dim method As String

        Dim CreateDatetime As Date

        Dim subject As String
        Dim organizerName As String
        Dim organizerEmail As String
        Dim attendee As String

        Dim location As String
        Dim description As String

        Dim StartDatetime As Date
        Dim EndDatetime As Date
        Dim duration As Integer

    End Structure

    ''' <summary>
    ''' Result of GetEmailFromTo; ToEmail may hold several addresses joined by commas, and both
    ''' fields end up as empty strings rather than Nothing.
    ''' </summary>
    Public Structure VEmailFromTo

        Dim FromEmail As String
        Dim ToEmail As String

    End Structure

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''' Subs                                           ''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub POPConnect(ByVal strServer As String, ByVal strUserName As String, ByVal strPassword As String, Optional ByRef strErrorMessage As String = "")


        ' Each step below runs even when the one before got no +OK, and no refused reply raises an
        ' exception, so strErrorMessage ends up holding the text of the latest step that failed
        ' and callers must check it to know whether login worked.
        Try
            'New Streams
            TCP = New TcpClient
            ' The port is fixed at 110, the standard plain POP3 port.
            TCP.Connect(strServer, 110)
            POP3Stream = TCP.GetStream()
            inStream = New System.IO.StreamReader(POP3Stream)

            'Did it connect, receive an OK
            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server when connecting" & vbCrLf & strDataIn
            End If

            ' Send the user
            SendData("USER " & strUserName)
            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server when sending user" & vbCrLf & strDataIn
            End If

            ' Send the Password
            SendData("PASS " & strPassword)
            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server when sending Password" & vbCrLf & strDataIn
            End If

        Catch eX As Exception
            strErrorMessage = eX.Message
        End Try

    End Sub

    Public Function GetMailStat(Optional ByRef strErrorMessage As String = "") As Integer
        Try

            'Receive the available Mails
            SendData("STAT")
            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server when Getting No of Messages" & vbCrLf & strDataIn
                GetMailStat = 0
                Exit Function
            Else
                'Checking OK and has senddata
                strNumMains = Split(strDataIn, " ")
                ' A STAT reply has the form "+OK count size", so field 1 is the message count; for
                ' "+OK 3 1200" the result is 3. A non-numeric field fails the implicit conversion
                ' to Integer and lands in the Catch, which returns 0.
                GetMailStat = strNumMains(1)
                intNoEmails = strNumMains(1)
            End If

        Catch eX As Exception
            strErrorMessage = "Unexpected Error when getting number of emails:" & vbCrLf & eX.Message
            GetMailStat = 0
            intNoEmails = 0
        End Try
    End Function

    ''' <summary>
    ''' Reads exactly one line and reports whether the target text appears anywhere in it, not only
    ''' at the start. InStr gives a position above 0 when found, which converts to True. If the
    ''' server has closed the stream, ReadLine gives Nothing, InStr gives 0 and the result is False.
    ''' </summary>
    Public Function WaitFor(ByVal strTarget As String) As Boolean

        'A routine to check and wait for a response from the mail server

        strDataIn = inStream.ReadLine

        If InStr(strDataIn, strTarget) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function GetMsgUniqueID(ByVal intMsgId As Integer, Optional ByRef strErrorMessage As String = "") As String
        Dim strData As String = ""
        Dim arr(2) As String

        Try
            'Get Message Unique ID
            SendData("UIDL " & intMsgId)
            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server when getting message Unique Id." & vbCrLf & strDataIn
                GetMsgUniqueID = ""
                Exit Function
            Else
                ' Checking OK and has senddata

                arr = Split(strDataIn, " ")
                ' A UIDL reply for one message has the form "+OK number id", so field 2 is the
                ' unique id; for "+OK 4 xyz" it returns "xyz". A reply with fewer than three
                ' fields throws here and the Catch returns an empty string.
                GetMsgUniqueID = arr(2)

            End If

        Catch eX As Exception
            strErrorMessage = "Unexpected Error when getting message Unique ID:" & vbCrLf & eX.Message
            GetMsgUniqueID = ""
        End Try
    End Function


    Public Function GetMailList(ByVal intNumberOfMails As Integer, Optional ByRef strErrorMessage As String = "") As DataTable
        Dim strData As String = ""

        ' The table is always freshly created, so the column check always finds zero columns and
        ' adds the four columns; UId and retrieved are filled with placeholders for the caller to
        ' set later.
        Dim dtbLocal As New DataTable

        With dtbLocal
            If .Columns.Count = 0 Then
                .Columns.Add("number", Type.GetType("System.Int32"))
                .Columns.Add("UId", Type.GetType("System.String"))
                .Columns.Add("bytes", Type.GetType("System.Int32"))
                .Columns.Add("retrieved", Type.GetType("System.Boolean"))

            End If
        End With

        Dim i As Integer = 0


        Try
            'Receive the List of Messages. This checks there is something at the server to send.


            SendData("LIST")
            'Receive the Response

            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server when Getting List of Messages" & vbCrLf & strDataIn
                GetMailList = dtbLocal
                Exit Function
            Else
                ' Checking OK and has senddata
                strNumMains = Split(strDataIn, " ")
                strData = ""
                ' After the +OK line, LIST sends one "number size" line per message and ends with
                ' a line holding a single dot. A line "2 512" becomes a row with number 2 and
                ' bytes 512.
                While Not strData = "."
                    i = i + 1
                    strData = inStream.ReadLine
                    If i = intNumberOfMails Then
                        i = intNumberOfMails
                    End If

                    If (strData = ".") Then
                        strData = "."
                    Else
                        Dim objMessage As Pop3Message = New Pop3Message()
                        Dim arr() As String

                        ' Store Details in Structure
                        arr = Split(strData, " ")
                        Dim testRow As DataRow
                        testRow = dtbLocal.NewRow
                        testRow(0) = Int32.Parse(arr(0))
                        testRow(1) = ""
                        testRow(2) = Int32.Parse(arr(1))
                        testRow(3) = False

                        dtbLocal.Rows.Add(testRow)

                    End If

                End While

            End If

        Catch eX As Exception
            ' Rows added before the failure are kept and returned; i is the count of lines read
            ' when the error happened.
            strErrorMessage = "Error in Id: " & i & vbCrLf & eX.Message
            GetMailList = dtbLocal
            Exit Function
        End Try

        GetMailList = dtbLocal
    End Function

    Public Function GetMailMessage(ByVal intNum As Integer, Optional ByRef strErrorMessage As String = "") As String

        Dim strComplete As String = ""

        Try
            ' Send a command to the word to fetch message
            SendData("RETR " & Str(intNum))

            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server getting email body" & vbCrLf & strDataIn
                GetMailMessage = "No Email was Retrived"
                Exit Function
            End If

            ' Get the Message
            Dim result As String = inStream.ReadLine
            Dim i As Integer = 0
            ' The body ends at a line holding only a dot; every line before it is kept and
            ' rejoined with CRLF, so the returned text keeps the message's line structure.
            Do While result <> "."
                ' ReadLine gives Nothing when the stream ends, which is how a connection closed
                ' before the dot is detected.
                If result Is Nothing Then
                    strErrorMessage = "The mail server closed the connection before the end of the email"
                    GetMailMessage = "No Email was Retrived"
                    Exit Function
                End If
                i = i + 1
                strComplete = strComplete + result + vbCrLf
                result = inStream.ReadLine

            Loop
            GetMailMessage = strComplete

        Catch eX As Exception
            ' On an exception the same fixed failure text is returned but strErrorMessage is left
            ' unchanged.
            GetMailMessage = "No Email was Retrived"
        End Try


    End Function

    ''' <summary>
    ''' TOP returns the message headers followed by the given number of body lines, ending with the
    ''' same dot line as RETR, so the same read loop is used; the line count is taken as a string
    ''' and placed directly into the command.
    ''' </summary>
    Public Function GetMailTopLinesMessage(ByVal intNum As Integer, ByVal intLineNo As String, Optional ByRef strErrorMessage As String = "") As String

        Dim strComplete As String = ""

        Try
            ' Send a command to the word to fetch message
            SendData("TOP " & intNum & " " & intLineNo)

            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server getting email body" & vbCrLf & strDataIn
                GetMailTopLinesMessage = "No Email was Retrived"
                Exit Function
            End If

            ' Get the Message
            Dim result As String = inStream.ReadLine
            Dim i As Integer = 0
            Do While result <> "."
                If result Is Nothing Then
                    strErrorMessage = "The mail server closed the connection before the end of the email"
                    GetMailTopLinesMessage = "No Email was Retrived"
                    Exit Function
                End If
                i = i + 1
                strComplete = strComplete + result + vbCrLf
                result = inStream.ReadLine
            Loop
            GetMailTopLinesMessage = strComplete

        Catch eX As Exception
            GetMailTopLinesMessage = "No Email was Retrived"
        End Try

    End Function

    Public Function MarkForDelete(ByVal intMailItem As Integer, Optional ByRef strErrorMessage As String = "") As Boolean

        Try

            ' Under the POP3 standard DELE only marks the message; the server removes marked
            ' messages when the session ends with QUIT.
            SendData("DELE " & intMailItem)
            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response Marking email for deletion" & vbCrLf & strDataIn
                Return False
            End If

        Catch eX As Exception
            strErrorMessage = eX.Message
            Return False
        End Try

        ' Checking OK
        Return True
    End Function

    ''' <summary>
    ''' With no As clause the function returns Object, here a boxed True or False.
    ''' </summary>
    Public Function CloseConn(Optional ByRef strErrorMessage As String = "")
        ' Quit
        Try

            ' The QUIT reply is not read; the reader and the stream are closed right after
            ' sending.
            SendData("QUIT")

            inStream.Close()
            POP3Stream.Close()
        Catch eX As Exception
            strErrorMessage = eX.Message
            Return False
        End Try

        Return True
    End Function

    Public Function SendData(ByVal strCommand As String)
        'Send the Data to the mail server
        Dim sendBytes As [Byte]() = ConvertStringToByteArray(strCommand + vbCrLf)
        ' ASCII encoding writes one byte per character, replacing characters outside ASCII with a
        ' question mark, so the command length plus two for the CRLF equals the byte count of the
        ' array.
        POP3Stream.Write(sendBytes, 0, strCommand.Length + 2)
        Return True
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''' Functions                                      ''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Shared Function ConvertStringToByteArray(ByVal stringToConvert As String) _
                                                As Byte()
        ' Shared so it can be called without a connection.
        Return (New System.Text.ASCIIEncoding).GetBytes(stringToConvert)
    End Function

    Public Function CreateCalendarRecord(ByVal calEvent As VCalendar) As String
        Dim vcardStr As String = ""


        Return vcardStr

    End Function

    Public Shared Function ParseCalendarRecord(ByVal msg_string As String, Optional ByRef strErrorMessage As String = "") As VCalendar

        Dim calEvent As New VCalendar
        Dim strArray() As String = Nothing
        Dim tzHours As Integer = 0
        ' Splitting on LF alone leaves a trailing CR on every line of a CRLF message, which is why
        ' later checks look for Chr(13) at the line end.
        strArray = msg_string.Split(Chr(10))

        Try
            For c As Integer = 0 To strArray.Length - 1
                Dim xline As String = strArray(c)


                If xline.StartsWith("From:") Then
                    Dim iStart As Integer = xline.IndexOf("<") + 1
                    Dim iEnd As Integer = xline.IndexOf(">")

                    ' With angle brackets only the address between them is kept; without them
                    ' everything after "From:" is kept, trimmed.
                    If iEnd > 0 Then
                        xline = xline.Substring(iStart, iEnd - iStart)
                    Else
                        xline = xline.Substring(5).Trim
                    End If
                    calEvent.organizerEmail = xline

                ElseIf xline.StartsWith("To:") Then
                    Dim myLine As String = xline
                    Dim strAttendee As String = ""
                    Dim i As Integer = 1

                    Do Until myLine.StartsWith("Subject:")

                        Dim iStart As Integer = myLine.IndexOf("<") + 1
                        Dim iEnd As Integer = myLine.IndexOf(">")
                        If iEnd > 0 Then
                            myLine = myLine.Substring(iStart, iEnd - iStart)
                        Else
                            myLine = myLine.Substring(myLine.IndexOf(":") + 1).Trim
                        End If
                        strAttendee = strAttendee & myLine & ","
                        ' The header goes on on lines folded under it (begun by a space or tab) and on a Cc header.
                        If c + i > strArray.Length - 1 OrElse Not (strArray(c + i).StartsWith(" ") Or strArray(c + i).StartsWith(vbTab) Or strArray(c + i).ToLower.StartsWith("cc:")) Then
                            Exit Do
                        End If
                        myLine = strArray(c + i)
                        i = i + 1
                    Loop
                    ' Every address was added with a trailing comma, so the last character is
                    ' dropped; "a, b" style input gives "a,b".
                    calEvent.attendee = strAttendee.Substring(0, strAttendee.Length - 1)
                ElseIf xline.StartsWith("Subject:") Then
                    ' Offset 9 skips "Subject:" and the space that follows it, while "LOCATION:"
                    ' is exactly nine characters with no space skipped.
                    calEvent.subject = xline.Substring(9, xline.Length - 9)
                ElseIf xline.StartsWith("LOCATION:") Then
                    calEvent.location = xline.Substring(9, xline.Length - 9)
                ElseIf xline.StartsWith("Date:") Then


                    'extract date time info from created date
                    Dim day As Integer = CInt(xline.Substring(11, 2))
                    Dim k As Integer = 0
                    ' k becomes 1 whenever the parsed day is below 10, shifting every later
                    ' position one character to the left.
                    If day.ToString.Length = 1 Then
                        k = 1
                    End If
                    ' The month name is turned into a number by parsing a date string built around
                    ' it and reading its Month.
                    Dim mth As Integer = System.Convert.ToDateTime("01-" & xline.Substring(14 - k, 3) & "-2000").Month
                    Dim yr As Integer = CInt(xline.Substring(18 - k, 4))

                    Dim hr As Integer = CInt(xline.Substring(23 - k, 2))
                    Dim min As Integer = CInt(xline.Substring(26 - k, 2))
                    Dim sec As Integer = CInt(xline.Substring(29 - k, 2))

                    ' tzHours keeps the sign and hour digits of the offset, so "+02" gives 2 and
                    ' "-05" gives -5; it only affects DTSTART/DTEND lines met after this Date
                    ' line, and is 0 before one is seen.
                    tzHours = CInt(xline.Substring(32 - k, 3))

                    calEvent.CreateDatetime = CDate(yr & "-" & mth & "-" & day & " " & hr & ":" & min & ":" & sec)

                ElseIf xline.StartsWith("DTSTART") Or xline.StartsWith("DTEND") Then

                    Dim yr As Integer
                    Dim mth As Integer
                    Dim day As Integer
                    Dim hr As Integer
                    Dim min As Integer
                    Dim sec As Integer
                    Dim adjIndex As Integer

                    Dim isStartTime As Boolean = True

                    If xline.StartsWith("DTSTART") Then
                        isStartTime = True
                    Else
                        isStartTime = False
                    End If


                    ' A value ending in Z is UTC: the 15 characters before the Z and the CR are
                    ' the "YYYYMMDDTHHMMSS" stamp, and the Date header's offset is applied, so
                    ' with an offset of +02 an hour of 09 becomes 11.
                    If xline.EndsWith("Z" & Chr(13)) Then
                        adjIndex = tzHours
                        xline = xline.Substring(xline.Length - 17, 15)

                    Else
                        adjIndex = 0
                        ' Without the Z the last 16 characters are taken, which are the 15 stamp
                        ' characters and the trailing CR, so the same positions below hold and no
                        ' offset is added.
                        xline = xline.Substring(xline.Length - 16, 16)
                    End If

                    yr = CInt(xline.Substring(0, 4))
                    mth = CInt(xline.Substring(4, 2))
                    day = CInt(xline.Substring(6, 2))
                    hr = CInt(xline.Substring(9, 2))
                    min = CInt(xline.Substring(11, 2))
                    sec = CInt(xline.Substring(13, 2))

                    ' Only years after 2000 are stored; other start or end values leave the
                    ' structure's default date in place.
                    If yr > 2000 Then

                        If isStartTime Then

                            Dim dt1 As Date = CDate(yr & "-" & mth & "-" & day & " " & hr & ":" & min & ":" & sec)

                            dt1 = DateAdd(DateInterval.Hour, adjIndex, dt1)


                            calEvent.StartDatetime = dt1

                        Else
                            Dim dt As Date = CDate(yr & "-" & mth & "-" & day & " " & hr & ":" & min & ":" & sec)

                            dt = DateAdd(DateInterval.Hour, adjIndex, dt)


                            calEvent.EndDatetime = dt

                        End If

                    End If

                ElseIf xline.StartsWith("DESCRIPTION:") Then
                    Dim strDesc As String = xline.Substring(12, xline.Length - 12)

                    ' A description ending with the two characters backslash and n plus the CR
                    ' loses those three characters; otherwise the CR stays in the text.
                    If strDesc.EndsWith("\n" & Chr(13)) Then
                        strDesc = strDesc.Substring(0, strDesc.Length - 3)
                    End If


                    calEvent.description = strDesc
                End If

            Next c

        Catch eX As Exception

            ' A parsing error stops the loop, and the fields filled so far are still returned.
            strErrorMessage = eX.Message
        End Try
        Return calEvent

    End Function

    Public Shared Function GetEmailFromTo(ByVal msg_string As String, Optional ByRef strErrorMessage As String = "") As VEmailFromTo

        Dim strEmail As VEmailFromTo
        Dim strArray() As String = Nothing
        Dim tzHours As Integer = 0
        strArray = msg_string.Split(Chr(10))

        Try
            Dim ic As Integer = 0
            For c As Integer = 0 To strArray.Length - 1
                Dim xline As String = strArray(c)


                ' Header names are matched case-insensitively here, unlike ParseCalendarRecord.
                If xline.ToLower.StartsWith("from:") Then

                    Dim myLine As String = xline
                    Dim strAttendee As String = ""
                    Dim i As Integer = 1


                    ' Following lines are read until one contains a colon after its first
                    ' character, a lone dot, or the end of the array; each line with angle
                    ' brackets overwrites the address, so the last bracketed address wins. If no
                    ' line has brackets, FromEmail gets the whole From header line as read.
                    Do Until myLine = "."
                        If myLine.ToLower.StartsWith("from:") Then

                        Else
                            If myLine.IndexOf(":") > 0 Then
                                Exit Do
                            End If

                        End If

                        Dim iStart As Integer = myLine.IndexOf("<") + 1
                        Dim iEnd As Integer = myLine.IndexOf(">")
                        If iEnd > 0 Then
                            xline = myLine.Substring(iStart, iEnd - iStart)
                        End If

                        If Not (c + i > strArray.Length - 1) Then
                            myLine = strArray(c + i)
                        Else

                            Exit Do
                        End If


                        i = i + 1
                    Loop
                    strEmail.FromEmail = xline
                    ic = ic + 1
                ElseIf xline.ToLower.StartsWith("to:") Or xline.ToLower.StartsWith("reply-to:") Then

                    Dim myLine As String = xline
                    Dim strAttendee As String = ""
                    Dim i As Integer = 1


                    Do Until myLine = "."
                        ' To, Cc and Reply-To lines and lines without a colon continue the group;
                        ' only addresses inside angle brackets are collected, so a bare address
                        ' without brackets is skipped.
                        If myLine.ToLower.StartsWith("cc:") Or myLine.ToLower.StartsWith("to:") Or myLine.ToLower.StartsWith("reply-to:") Then

                        Else
                            If myLine.IndexOf(":") > 0 Then
                                Exit Do
                            End If

                        End If

                        Dim iStart As Integer = myLine.IndexOf("<") + 1
                        Dim iEnd As Integer = myLine.IndexOf(">")
                        If iEnd > 0 Then
                            myLine = myLine.Substring(iStart, iEnd - iStart)
                            strAttendee = strAttendee & myLine & ","
                        End If

                        If Not (c + i > strArray.Length - 1) Then
                            myLine = strArray(c + i)
                        Else

                            Exit Do
                        End If


                        i = i + 1
                    Loop
                    ' Each collected address carries a trailing comma, which is removed; a later
                    ' To or Reply-To group replaces the value from an earlier one.
                    If strAttendee.Length > 0 Then
                        strEmail.ToEmail = strAttendee.Substring(0, strAttendee.Length - 1)
                    Else
                        strEmail.ToEmail = ""
                    End If


                    ic = ic + 1

                End If

                ' ic counts the header groups handled, so scanning ends once two groups have been
                ' read.
                If ic = 2 Then
                    Exit For
                End If

            Next c

        Catch eX As Exception
            strErrorMessage = eX.Message

        End Try

        ' The structure starts with both fields as Nothing, so a header that never appeared is
        ' turned into an empty string for callers.
        If strEmail.ToEmail = Nothing Then
            strEmail.ToEmail = ""
        End If

        If strEmail.FromEmail = Nothing Then
            strEmail.FromEmail = ""
        End If

        Return strEmail
    End Function

    Public Function GetMailMessageToString(ByVal intNum As Integer, Optional ByVal strStopString As String = "", Optional ByRef strErrorMessage As String = "") As String

        Dim strComplete As String = ""

        Try

            ' Send a command to the word to fetch message
            SendData("RETR " & Str(intNum))

            If WaitFor("+OK") = False Then
                strErrorMessage = "Unexpected Response from mail server getting email body" & vbCrLf & strDataIn
                GetMailMessageToString = "No Email was Retrived"
                Exit Function
            End If

            ' Get the Message

            Dim result As String = inStream.ReadLine
            Dim i As Integer = 0
            ' Past the stop string or an attachment the lines are still read up to the closing
            ' dot, but no longer kept, so the next command reads its own reply.
            Dim blnStopped As Boolean = False
            Do While result <> "."
                i = i + 1
                If Not blnStopped Then strComplete = strComplete + result & vbCrLf
                result = inStream.ReadLine
                ' The stop check runs right after a line is read and before it would be appended,
                ' so the line that matches the stop string, compared case-insensitively by prefix,
                ' is itself left out.
                If Not strStopString = "" Then
                    ' If the server closes the stream, result is Nothing, ToLower throws, and the
                    ' Catch returns the fixed failure text.
                    If result.ToLower.StartsWith(strStopString.ToLower) Then
                        blnStopped = True
                    End If
                End If

                ' A content type of application or image also stops keeping lines, so attached
                ' files are not added to the result.
                If result.ToLower.StartsWith("content-type: application") Or result.ToLower.StartsWith("content-type: image") Then
                    blnStopped = True
                End If

            Loop
            inStream.BaseStream.Flush()
            ' The reader is replaced by a new one over the same network stream, so later WaitFor
            ' and read loops go through this new reader.
            inStream = New System.IO.StreamReader(POP3Stream)
            GetMailMessageToString = strComplete

        Catch eX As Exception
            GetMailMessageToString = "No Email was Retrived"
        End Try

    End Function

End Class

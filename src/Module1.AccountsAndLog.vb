Partial Module Module1

    ''' <summary>
    ''' Joins the AccId cells of an account list grid with commas for an IN clause, so 4 and 17
    ''' give "4,17". An empty list gives "". CustomReport and AccStatement report on such a list.
    ''' </summary>
    Public Function fnGetAccountsId(ByVal grdAccounts As DataGridView) As String
        Dim pConditionId As String = ""
        For i As Integer = 0 To grdAccounts.RowCount - 1
            pConditionId &= "," & grdAccounts.Rows(i).Cells("AccId").Value
        Next
        If Not pConditionId = "" Then
            pConditionId = pConditionId.Substring(1, pConditionId.Length - 1)
        End If
        Return pConditionId
    End Function

    ''' <summary>
    ''' Adds a numbered line to a synchronisation log (SynchData, SyncAll), in red for an error; from
    ''' the worker thread it is passed to the UI thread.
    ''' </summary>
    Private Delegate Sub _AddToLogDelegate(ByVal lsvLog As ListView, ByVal sStr As String, ByVal bInit As Boolean, ByVal bNewItem As Boolean, ByVal bError As Boolean)
    Public Sub _AddToLog(ByVal lsvLog As ListView, ByVal sStr As String, Optional ByVal bInit As Boolean = False, Optional ByVal bNewItem As Boolean = True, Optional ByVal bError As Boolean = False)
        Dim lsvItem As ListViewItem

        ' Called from the worker thread; Invoke reruns the call on the UI thread. Invoke errors
        ' are swallowed, so logging never ends a transfer.
        If lsvLog.InvokeRequired Then
            Try
                lsvLog.Invoke(New _AddToLogDelegate(AddressOf _AddToLog), New Object() {lsvLog, sStr, bInit, bNewItem, bError})
            Catch ex As Exception
                'do nothing
            End Try
        Else
            If lsvLog.GetType Is GetType(ListView) Then
                If bInit = True Then lsvLog.Items.Clear()
                ' The log is cleared at 10000 items to keep its size bounded.
                If lsvLog.Items.Count = 10000 Then lsvLog.Items.Clear()
                If bNewItem = True Then
                    ' Column 0 holds a running number and has width 0, so only the text column is
                    ' visible.
                    lsvItem = lsvLog.Items.Add(lsvLog.Items.Count + 1)
                    If bError = True Then
                        lsvItem.ForeColor = Color.Red
                    Else
                        lsvItem.ForeColor = Color.Blue
                    End If
                    lsvItem.SubItems.Add(sStr)
                Else
                    ' Appending to the last item requires at least one item in the list.
                    lsvItem = lsvLog.Items(lsvLog.Items.Count - 1)
                    lsvItem.SubItems(1).Text = lsvItem.SubItems(1).Text & " " & sStr
                End If

                lsvItem.Selected = True
                lsvItem.EnsureVisible()
                System.Windows.Forms.Application.DoEvents()
            ElseIf lsvLog.GetType Is GetType(TextBox) Then
                If bInit = True Then lsvLog.Text = ""
                lsvLog.Text = lsvLog.Text & sStr & vbNewLine
            End If
        End If
    End Sub

End Module

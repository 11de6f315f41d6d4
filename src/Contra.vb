' Edits a product's set of thirteen on/off flags, stored as a 13-character string of digits, and a
' free-text name for the last flag. The flags are read from the Stock table for the product number
' in the Stock form. Contra_Load turns each digit into a button's colour and Tag. The click
' handlers flip those only while the Stock form's New or Modify button reads "&Save".
' btnClose_Click then joins the Tags back into pContraIndic and copies the text into pContraName.
Imports MultiLibrary.AlvetraClass
Public Class Contra

    ''' <summary>
    ''' The adapter is built during field initialization, so the product number is read when this
    ''' form instance is created, not on each Load.
    ''' </summary>
    Dim DA As SqlClient.SqlDataAdapter = CreateAdapter()
    Dim DT As New DataTable

    Private Function CreateAdapter() As SqlClient.SqlDataAdapter
        Dim adapter As New SqlClient.SqlDataAdapter("Select Contra, ContraName From Stock Where ProdNumber = @ProdNumber", objConn)
        adapter.SelectCommand.Parameters.AddWithValue("@ProdNumber", Stock.txtProdNumber.Text)
        Return adapter
    End Function

    ''' <summary>
    ''' Shared by twelve of the flag buttons; btnOther has its own handler because it also drives
    ''' txtOther.
    ''' </summary>
    Private Sub btnChildren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCholest.Click, btnHeart.Click, btnDiabetes.Click, btnInteract.Click, btnTension.Click, btnAlcohol.Click, btnAllergy.Click, btnBabies.Click, btnSmokers.Click, btnChildren.Click, btnNursing.Click, btnPregnant.Click
        If Stock.btnNew.Text = "&Save" Or Stock.btnModify.Text = "&Save" Then
            ' The back colour is the toggle state, and Tag holds the matching digit (1 or 0) that
            ' btnClose_Click concatenates.
            If CType(sender, Button).BackColor = SystemColors.Control Then
                CType(sender, Button).BackColor = Color.Yellow
                CType(sender, Button).Tag = 1
            Else
                CType(sender, Button).BackColor = SystemColors.Control
                CType(sender, Button).Tag = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turning btnOther off also clears txtOther, so a later close stores an empty pContraName.
    ''' </summary>
    Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click
        If Stock.btnNew.Text = "&Save" Or Stock.btnModify.Text = "&Save" Then
            If btnOther.BackColor = SystemColors.Control Then
                btnOther.BackColor = Color.Yellow
                btnOther.Tag = 1
                txtOther.ReadOnly = False
                txtOther.Visible = True
            Else
                btnOther.BackColor = SystemColors.Control
                btnOther.Tag = 0
                txtOther.ReadOnly = True
                txtOther.Visible = False
                txtOther.Text = ""
            End If
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If Stock.btnNew.Text = "&Save" Or Stock.btnModify.Text = "&Save" Then
            ' The join order must match the Substring indexes in Contra_Load, from btnBabies at
            ' index 0 to btnOther at index 12. For example, only btnPregnant and btnOther on gives
            ' "0010000000001". Contra_Load sets every Tag to 0 or 1, so the result has 13 digits.
            pContraIndic = btnBabies.Tag & btnChildren.Tag & _
                            btnPregnant.Tag & btnNursing.Tag & btnHeart.Tag & btnTension.Tag & _
                            btnAllergy.Tag & btnInteract.Tag & btnCholest.Tag & btnDiabetes.Tag & _
                            btnAlcohol.Tag & btnSmokers.Tag & btnOther.Tag
            If txtOther.TextLength <> 0 Then
                pContraName = txtOther.Text
            Else
                pContraName = ""
            End If
        End If
        ' The form closes in every case, but the shared values are written only in edit mode.
        Me.Close()
    End Sub

    Private Sub Contra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first keeps rows from an earlier Fill on this instance from piling up ahead of
        ' row 0.
        DT.Clear()
        DA.Fill(DT)
        If DT.Rows.Count <> 0 Then
            If DT.Rows(0)("Contra") Is DBNull.Value Then
                ' A null Contra, or no matching row, is treated as all thirteen flags off.
                pContraIndic = "0000000000000"
            Else
                pContraIndic = DT.Rows(0)("Contra")
            End If
            If DT.Rows(0)("ContraName") IsNot DBNull.Value Then
                txtOther.Text = DT.Rows(0)("ContraName")
            End If
        Else
            pContraIndic = "0000000000000"
        End If
        ' This guarantees exactly 13 characters before the thirteen Substring calls. A shorter
        ' value would make Substring throw, and a longer one would have its extra characters
        ' ignored.
        If pContraIndic.Length <> 13 Then pContraIndic = "0000000000000"

        With btnBabies
            ' Each character goes through CDbl, so it must be numeric text. Only a value equal to
            ' 1 turns the flag on, so "0" or "2" both count as off. The same pattern repeats for
            ' indexes 1 to 12.
            If CDbl(pContraIndic.Substring(0, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnChildren
            If CDbl(pContraIndic.Substring(1, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnPregnant
            If CDbl(pContraIndic.Substring(2, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnNursing
            If CDbl(pContraIndic.Substring(3, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnHeart
            If CDbl(pContraIndic.Substring(4, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnTension
            If CDbl(pContraIndic.Substring(5, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnAllergy
            If CDbl(pContraIndic.Substring(6, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnInteract
            If CDbl(pContraIndic.Substring(7, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnCholest
            If CDbl(pContraIndic.Substring(8, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnDiabetes
            If CDbl(pContraIndic.Substring(9, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnAlcohol
            If CDbl(pContraIndic.Substring(10, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnSmokers
            If CDbl(pContraIndic.Substring(11, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
            End If
        End With

        With btnOther
            ' The last digit also sets whether txtOther is shown. Its ReadOnly state is left as it
            ' is here, and only btnOther_Click changes it.
            If CDbl(pContraIndic.Substring(12, 1)) = 1 Then
                .BackColor = Color.Yellow
                .Tag = 1
                txtOther.Visible = True
            Else
                .BackColor = SystemColors.Control
                .Tag = 0
                txtOther.Visible = False
            End If
        End With

    End Sub
End Class

' Runs a shared lookup dialog that lists rows from one of many tables, selected by the global
' pFormName, and hands the chosen row back through the globals pStrName and pStrCode. The Load
' handler maps pFormName to a title, a column prefix (Str1) and an optional filter (StrWhere), and
' may rewrite pFormName to the real table name. SearchItem then builds a SELECT from those values
' and the chosen search mode, and binds the result to the grid. It runs again on every change to
' the search text. Picture mode instead fills a panel with thumbnails, and double-clicking one
' returns its name and id.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports MultiLibrary.AlvetraClass
Imports System.IO

Public Class SuppliersList
    Dim DA As New SqlDataAdapter
    Dim DV As New DataView
    ''' <summary>
    ''' Reused by every search: SearchItem clears its rows and refills it, and the grid stays bound
    ''' to this same table.
    ''' </summary>
    Dim DT As New DataTable
    ''' <summary>
    ''' Column prefix joined to "Name" or "No" to form column names, e.g. "Sup" gives SupName and
    ''' SupNo.
    ''' </summary>
    Dim Str1 As String
    ''' <summary>
    ''' Column suffix, "Name" or "No", chosen by the radio buttons. It decides both the column
    ''' searched and the ORDER BY.
    ''' </summary>
    Dim Str2 As String
    ''' <summary>
    ''' Extra WHERE condition that always ends in " AND " so the LIKE test can follow it directly.
    ''' Branches that do not assign it leave its earlier value, which starts as Nothing and
    ''' concatenates as an empty string.
    ''' </summary>
    Dim StrWhere As String

    Private Sub SuppliersList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears the returned values first, so closing without any row painted returns empty
        ' strings.
        pStrName = "" : pStrCode = ""
        If pFormName = "ClientsCredit" Then
            If pBelbeNor Then
                Me.lblTitle.Text = "Search for Patients"
                ' Switches to the number search before the first SearchItem call, so the first
                ' query already searches by number.
                Me.RBtnNo.Checked = True
            Else
                Me.lblTitle.Text = "Search for Clients"
            End If
            Str1 = "Client"

        ElseIf pFormName = "Employees" Or pFormName = "EmployeesActive" Or pFormName = "EmployeesInactive" Then
            Me.lblTitle.Text = "Search for User"
            If pFormName = "EmployeesActive" Then
                ' Active and inactive variants are folded back to the base table name because
                ' SearchItem uses pFormName both to pick its query branch and as the FROM table.
                ' The rewritten value stays in the global after this form closes.
                pFormName = "Employees" : StrWhere = " CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) = 0 AND "
            ElseIf pFormName = "EmployeesInactive" Then
                pFormName = "Employees" : StrWhere = " CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) = 1 AND "
            Else
                StrWhere = ""
            End If
            Str1 = "Emp"

        ElseIf pFormName = "CurrentEmployees" Then
            pFormName = "Employees" : Me.lblTitle.Text = "Search for User" : Str1 = "Emp"
            StrWhere = " TermDate IS NULL AND "

        ElseIf pFormName = "EmployeesSecurity" Then
            Me.lblTitle.Text = "Search for " & pFormName : Str1 = "Emp"

        ElseIf pFormName = "SalesMen" Or pFormName = "SalesMenActive" Or pFormName = "SalesMenInactive" Then
            Me.lblTitle.Text = "Search for Salesman"
            ' Reads one configuration character at position 104 as a number. If it is 1, or
            ' pBelbeNor is set, the title reads Doctor.
            If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Or pBelbeNor Then Me.lblTitle.Text = "Search for Doctor"

            If pFormName = "SalesMenActive" Then
                pFormName = "SalesMen" : StrWhere = " CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) = 0 AND "
            ElseIf pFormName = "SalesMenInactive" Then
                pFormName = "SalesMen" : StrWhere = " CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) = 1 AND "
            Else
                StrWhere = ""
            End If
            Str1 = "Man"

        ElseIf pFormName = "Suppliers" Or pFormName = "SuppliersActive" Or pFormName = "SuppliersInactive" Then
            If pFormName = "SuppliersActive" Then
                pFormName = "Suppliers" : StrWhere = " IsInactive = 0 AND "
            ElseIf pFormName = "SuppliersInactive" Then
                pFormName = "Suppliers" : StrWhere = " IsInactive = 1 AND "
            End If
            ' For plain "Suppliers", StrWhere is not assigned here, so no active or inactive
            ' filter is added.
            Me.lblTitle.Text = "Search for " & pFormName : Str1 = "Sup"
        ElseIf pFormName = "Organizations" Or pFormName = "OrganizationsActive" Or pFormName = "OrganizationsInactive" Then
            If pFormName = "OrganizationsActive" Then
                pFormName = "Organizations" : StrWhere = " IsInactive = 0 AND "
            ElseIf pFormName = "OrganizationsInactive" Then
                pFormName = "Organizations" : StrWhere = " IsInactive = 1 AND "
            End If
            Me.lblTitle.Text = "Search for " & pFormName : Str1 = "Org"
        ElseIf pFormName = "Currencys" Then
            Me.lblTitle.Text = "Search for Currency" : Str1 = "Curr"
        ElseIf pFormName = "Brands" Then
            If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                Me.lblTitle.Text = "Search for Group"
            ElseIf pBelbeNor Then
                Me.lblTitle.Text = "Search for Manufacture"
            Else
                Me.lblTitle.Text = "Search for " & pFormName
            End If
            Str1 = "Brand"
        ElseIf pFormName = "ComLimit" Then
            Me.lblTitle.Text = "Search for Purchase Limit" : Str1 = "Limit"
        ElseIf pFormName = "ComPay" Then
            Me.lblTitle.Text = "Search for Purchase Type" : Str1 = "Pay"
        ElseIf pFormName = "Countries" Then
            If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                Me.lblTitle.Text = "Search for Category"
            Else
                Me.lblTitle.Text = "Search for " & pFormName
            End If
            Str1 = "Count"
        ElseIf pFormName = "Family" Then
            If pBelbeNorDental Then
                Me.lblTitle.Text = "Search for Dental Category"
            Else
                Me.lblTitle.Text = "Search for Therapeutic Family"
            End If
            Str1 = "Phf"
        ElseIf pFormName = "Form" Then
            If CDbl(pCurrentConfig.Substring(65, 1)) = 1 Or CDbl(pCurrentConfig.Substring(44, 1)) = 1 Then
                Me.lblTitle.Text = "Search for Form"
            ElseIf CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                Me.lblTitle.Text = "Search for Normal Value"
            Else
                Me.lblTitle.Text = "Search for Family"
            End If
            Str1 = "Form"
        ElseIf pFormName = "Generic" Then
            Me.lblTitle.Text = "Search for Generics" : Str1 = "Phg"
        ElseIf pFormName = "Manufact" Then
            Me.lblTitle.Text = "Search for Manufactures" : Str1 = "Manuf"
        ElseIf pFormName = "PayCat" Then
            Me.lblTitle.Text = "Search for Categories" : Str1 = "Cat"
        ElseIf pFormName = "Type" Then
            If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                Me.lblTitle.Text = "Search for Family"
            Else
                Me.lblTitle.Text = "Search for " & pFormName
            End If
            Str1 = "Type"
        ElseIf pFormName = "Warehouse" Then
            Me.lblTitle.Text = "Search for Warehouse" : Str1 = "Ware"
        ElseIf pFormName = "WeightVol" Then
            If CDbl(pCurrentConfig.Substring(65, 1)) = 1 Or CDbl(pCurrentConfig.Substring(44, 1)) = 1 Then
                Me.lblTitle.Text = "Search for Weight and Volume"
            ElseIf CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                Me.lblTitle.Text = "Search for Unit"
            Else
                Me.lblTitle.Text = "Search for Season"
            End If
            Str1 = "Vol"
        ElseIf pFormName = "Sizes" Then
            Me.lblTitle.Text = "Search for " & pFormName : Str1 = "Sz"
        ElseIf pFormName = "Colors" Then
            Me.lblTitle.Text = "Search for " & pFormName : Str1 = "Col"
        ElseIf pFormName = "Banks" Then
            Me.lblTitle.Text = "Search for Banks" : Str1 = "Bank"
        ElseIf pFormName = "AccType" Then
            Me.lblTitle.Text = "Search for Accounts Type" : Str1 = "Acc"
        ElseIf pFormName = "Diseases" Then
            Me.lblTitle.Text = "Search for Diseases" : Str1 = "Disease"
        ElseIf pFormName = "Zones" Then
            Me.lblTitle.Text = "Search for Zone" : Str1 = "Zone"
        ElseIf pFormName = "Bins" Then
            Me.lblTitle.Text = "Search for Bin" : Str1 = "Bin"
        ElseIf pFormName = "CTitle" Then
            Me.lblTitle.Text = "Search for Title" : Str1 = "Tit"

        ElseIf pFormName = "Inventory" Then
            Me.lblTitle.Text = "Search for Inventory" : Str1 = "Inv"
            ' Leaves out rows whose InvLocked is 1; the COALESCE makes NULL count as not locked.
            StrWhere = " COALESCE(InvLocked,0) <> 1 AND "
        ElseIf pFormName = "Pictures" Then
            ' Str1 is not set for pictures; the title text itself is what later selects picture
            ' mode.
            Me.lblTitle.Text = pFormName

        ElseIf pFormName = "SuppliersOnly" Then
            Me.lblTitle.Text = "Search for Suppliers " : pFormName = "Suppliers" : Str1 = "Sup"
            ' Three picker names share the Suppliers table and are told apart only by TypeNo: 0 or
            ' NULL for suppliers only, 1 for workers, 2 for contractors. All three also require
            ' active rows.
            StrWhere = " IsInactive = 0 AND COALESCE(TypeNo,0) = 0 AND "
        ElseIf pFormName = "Workers" Then
            Me.lblTitle.Text = "Search for Worker" : pFormName = "Suppliers" : Str1 = "Sup"
            StrWhere = " IsInactive = 0 AND TypeNo = 1 AND "
        ElseIf pFormName = "Contractors" Then
            Me.lblTitle.Text = "Search for Contractor" : pFormName = "Suppliers" : Str1 = "Sup"
            StrWhere = " IsInactive = 0 AND TypeNo = 2 AND "

        ElseIf pFormName = "tbProjType" Then
            Me.lblTitle.Text = "Search for Type" : pFormName = "tbProjType"
            Str1 = "Type"
        ElseIf pFormName = "tbProjClass" Then
            Me.lblTitle.Text = "Search for Class" : Str1 = "Class"
        ElseIf pFormName = "tbPartners" Then
            Me.lblTitle.Text = "Search for Partner" : Str1 = "Part"
        ElseIf pFormName = "tbProjects" Then
            Me.lblTitle.Text = "Search for Project" : Str1 = "Proj"
        ElseIf pFormName = "EmpType" Then
            Me.lblTitle.Text = "Search for Occupation" : Str1 = "Type"
        ElseIf pFormName = "Expenses" Then
            ' The prefix "Select" matches the SelectName and SelectNo columns that the Expenses
            ' query derives.
            Me.lblTitle.Text = "Search for Name" : Str1 = "Select"

        ElseIf pFormName = "ServiceCategory" Then
            Me.lblTitle.Text = "Search for Service Category" : Str1 = "ServiceCategory"
        ElseIf pFormName = "RecurServices" Then
            Me.lblTitle.Text = "Search for Service" : Str1 = "Service"
        ElseIf pFormName = "Phases" Then
            Me.lblTitle.Text = "Search for Phase" : Str1 = "Phase"

        ElseIf pFormName = "PVault" Then
            ' With an empty prefix the generic query reads the columns Name and No directly, e.g.
            ' "SELECT Name As Name, No As No FROM PVault WHERE Name LIKE @Name ORDER BY Name".
            Me.lblTitle.Text = "Search for Name" : Str1 = ""

        ElseIf pFormName = "Clients" Or pFormName = "ClientsActive" Or pFormName = "ClientsInactive" Then
            If pBelbeNor Then
                Me.lblTitle.Text = "Search for Patient"
                Me.RBtnNo.Checked = True
            Else
                Me.lblTitle.Text = "Search for Client"
            End If
            If pFormName = "ClientsActive" Then
                pFormName = "Clients" : StrWhere = " a.IsInactive = 0 AND "
            ElseIf pFormName = "ClientsInactive" Then
                pFormName = "Clients" : StrWhere = " a.IsInactive = 1 AND "
            Else
                StrWhere = ""
            End If
            Str1 = "Client"
        End If

        ' The mode is chosen by the title text, which only the Pictures branch sets to exactly
        ' "Pictures".
        If Me.lblTitle.Text = "Pictures" Then
            SearchPicture()
        Else
            SearchItem()
            If pProdNumber <> "" Then
                Try
                    ' Normalises the incoming number through CInt; text that cannot convert falls
                    ' back to 1.
                    pProdNumber = CInt(pProdNumber)
                Catch ex As Exception
                    pProdNumber = 1
                End Try

                ' Highlights the grid rows whose No cell equals the incoming number, so the
                ' caller's current item is marked in the list.
                For X As Integer = 1 To Me.grdSupList.RowCount - 1
                    If Me.grdSupList.Rows(X).Cells("No").Value = pProdNumber Then
                        Me.grdSupList("No", X).Selected = True
                    End If
                Next
            End If

        End If

        ' Centres the title horizontally, 4 px from the top. For a 400 px form and a 150 px label,
        ' X = 200 - 75 = 125.
        Me.lblTitle.Location = New System.Drawing.Point(Me.Size.Width / 2 - Me.lblTitle.Size.Width / 2, 4)

    End Sub

    ''' <summary>
    ''' Rebuilds and runs the query for the current pFormName, search mode and search text, then
    ''' rebinds the grid. It is called once at load and again on every text change. Each query
    ''' returns columns aliased Name and No, and the code after the fill relies on the No column.
    ''' </summary>
    Private Sub SearchItem()
        If Me.RBtnName.Checked Then Str2 = "Name" Else Str2 = "No"
        DT.Clear()
        Dim DA As New SqlDataAdapter
        DA.SelectCommand = New SqlCommand
        With DA.SelectCommand
            .Connection = objConn
            If pFormName = "EmployeesSecurity" Then
                ' Lists only employees that have a matching row in Security. StrWhere is not
                ' applied in this branch.
                .CommandText = "SELECT a." & Str1 & "Name As Name, a." & Str1 & _
                            "No As No FROM Employees a INNER JOIN Security b ON a.EmpNo = b.EmpNo WHERE a." & _
                            Str1 & Str2 & " LIKE @Name ORDER BY " & Str2

            ElseIf pFormName = "ClientsCredit" Then
                ' Collects every client number found in PBalance (SelectType 1), BillTitle,
                ' RecTitle or ExpTitle (CategNo 4), removes duplicates in vAll, and joins to
                ' Clients for a full name. The LEFT JOIN keeps numbers that have no client row,
                ' but their NULL name then fails the LIKE test on the name.
                .CommandText = "WITH vBillRec AS( " & _
	                           "	SELECT DISTINCT SelectNo AS ClientNo FROM PBalance WHERE SelectType = 1 " & _
                               "	UNION ALL " & _
                               "	SELECT DISTINCT ClientNo FROM BillTitle " & _
                               "	UNION ALL " & _
                               "	SELECT DISTINCT ClientNo FROM RecTitle " & _
                               "	UNION ALL " & _
                               "	SELECT DISTINCT SelectNo AS ClientNo FROM ExpTitle WHERE CategNo = 4),  " & _
                               " vAll AS ( " & _
                               "	SELECT DISTINCT ClientNo " & _
                               "	FROM vBillRec) " & _
                               " SELECT b." & Str1 & "Name As Name, a." & Str1 & _
                            "No As No FROM vAll a LEFT OUTER JOIN (SELECT ClientNo, ClientName+' '+COALESCE(ClientLName,'') AS ClientName FROM Clients) b ON a.ClientNo = b.ClientNo WHERE  b." & _
                            Str1 & Str2 & " LIKE @Name ORDER BY " & Str2

            ElseIf pFormName = "Expenses" Then
                ' Expenses have no lookup table, so the distinct SelectName values are numbered
                ' alphabetically with ROW_NUMBER. A name's number therefore depends on the other
                ' names present when the query runs.
                .CommandText = "SELECT " & Str1 & "Name As Name, " & Str1 & _
                            "No As No FROM (SELECT SelectName, ROW_NUMBER() OVER(ORDER BY SelectName) AS SelectNo " & _
                                                  "      FROM (SELECT DISTINCT SelectName FROM ExpTitle) a) a WHERE " & StrWhere & Str1 & Str2 & " LIKE @Name ORDER BY " & Str2

            ElseIf pFormName = "Clients" Then
                ' Both client variants relabel the second radio button and move it 65 px right of
                ' the name button, so its meaning changes with the mode.
                If pBelbeNor Then
                    If pBelbeNorDental Then
                        Me.RBtnNo.Text = "By No"
                    Else
                        Me.RBtnNo.Text = "By SAP No"
                    End If
                    Me.RBtnNo.Location = New System.Drawing.Point(Me.RBtnName.Location.X + 65, Me.RBtnNo.Location.Y)
                    ' The displayed name appends " - Inactive" for inactive clients, and the name
                    ' search matches against that same combined text. The extra columns depend on
                    ' pBelbeNorDental and on the configuration character at position 33. In number
                    ' mode the search uses ClientNo when pBelbeNorDental is set and FinancialNo
                    ' otherwise.
                    .CommandText = "SELECT a.ClientName+' '+COALESCE(a.ClientLName,'') +" & _
                                " (CASE WHEN a.IsInactive = 1 THEN ' - Inactive' ELSE '' END) AS Name, " & _
                                IIf(pBelbeNorDental, " b.OrgName AS Organization, ", " COALESCE(c.ClientTypeName,'') AS Relation , ") & " " & _
                                IIf(CDbl(pCurrentConfig.Substring(33, 1)) = 1 And Not pBelbeNorDental, " a.FinancialNo AS 'SAP No', b.OrgName AS Organization, ", "") & _
                                " a.ClientNo AS No " & _
                                "FROM Clients a LEFT OUTER JOIN Organizations b ON a.OrgNo = b.OrgNo " & _
                                "               LEFT OUTER JOIN ClientType c ON a.ClientTypeNo = c.ClientTypeNo " & _
                                "WHERE " & StrWhere & " " & _
                                IIf(Me.RBtnName.Checked, " a.ClientName+' '+COALESCE(a.ClientLName,'')+ (CASE WHEN a.IsInactive = 1 THEN ' - Inactive' ELSE '' END) LIKE @Name ", IIf(pBelbeNorDental, " a.ClientNo LIKE @Name ", " a.FinancialNo LIKE @Name+'%' ")) & _
                                "ORDER BY Name "
                Else
                    Me.RBtnNo.Text = "By Phone"
                    Me.RBtnNo.Location = New System.Drawing.Point(Me.RBtnName.Location.X + 65, Me.RBtnNo.Location.Y)
                    ' In number mode the search text is matched against any of the three phone
                    ' columns. Because @Name already starts and ends with %, the appended '%'
                    ' still finds the text anywhere in the number.
                    .CommandText = "SELECT a.ClientName+' '+COALESCE(a.ClientLName,'') +" & _
                                " (CASE WHEN a.IsInactive = 1 THEN ' - Inactive' ELSE '' END) AS Name, Ph1+' '+Ph2+' '+Ph3 AS Phone, " & _
                                IIf(CDbl(pCurrentConfig.Substring(33, 1)) = 1, " a.FinancialNo AS ID, b.OrgName AS Organization, ", "") & _
                                " a.ClientNo AS No " & _
                                "FROM Clients a LEFT OUTER JOIN Organizations b ON a.OrgNo = b.OrgNo " & _
                                "WHERE " & StrWhere & " " & _
                                IIf(Me.RBtnName.Checked, " a.ClientName+' '+COALESCE(a.ClientLName,'')+ (CASE WHEN a.IsInactive = 1 THEN ' - Inactive' ELSE '' END) LIKE @Name ", " (a.Ph1 LIKE @Name+'%' OR a.Ph2 LIKE @Name+'%' OR a.Ph3 LIKE @Name+'%') ") & _
                                "ORDER BY Name "
                End If
            ElseIf pFormName = "Employees" Then
                Me.RBtnNo.Text = "Occup."
                ' Here the second mode searches by occupation name through the EmpType join
                ' instead of by number.
                .CommandText = "SELECT a.EmpName AS Name, b.TypeName AS Occupation, a.EmpNo AS No " & _
                                "FROM Employees a LEFT OUTER JOIN EmpType b ON a.EmpTypeNo = b.TypeNo " & _
                                "WHERE " & StrWhere & " " & _
                                IIf(Me.RBtnName.Checked, " a.EmpName LIKE @Name ", " b.TypeName LIKE @Name ") & _
                                "ORDER BY Name "
            ElseIf pFormName = "Phases" Then
                ' Phases are limited to the project whose number is in the Projects form's text
                ' box.
                .CommandText = "SELECT PhaseName AS Name, PhaseId AS No FROM ProjectPhase " & _
                        "WHERE ProjNo = @ProjectNo AND " & IIf(Me.RBtnName.Checked, " PhaseName LIKE @Name ", " PhaseId LIKE @Name ") & _
                        "ORDER BY Name "
            Else
                ' Generic form. For example, Str1 "Sup", Str2 "Name", pFormName "Suppliers" and
                ' StrWhere " IsInactive = 0 AND " give "SELECT SupName As Name, SupNo As No FROM
                ' Suppliers WHERE  IsInactive = 0 AND SupName LIKE @Name ORDER BY Name".
                .CommandText = "SELECT " & Str1 & "Name As Name, " & Str1 & "No As No FROM " & pFormName & " WHERE " & StrWhere & Str1 & Str2 & " LIKE @Name ORDER BY " & Str2
            End If
            ' Wrapping the text in % makes every LIKE a contains-match. Empty text becomes "%%",
            ' which matches every non-NULL value.
            .Parameters.AddWithValue("@Name", "%" & txtSearch.Text & "%")
            ' Added for every query, though only the Phases text refers to @ProjectNo.
            .Parameters.AddWithValue("@ProjectNo", Projects.txtProjectNo.Text)
        End With
        objConn.Open()
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            ' On a SQL error the message is shown and the connection closed. Because DT was
            ' already cleared, the grid is left empty.
            MsgBox(ex.Message)
            objConn.Close()
            Exit Sub
        End Try
        objConn.Close()

        grdSupList.DataSource = DT
        ' Every query aliases a No column, so this lookup finds it in each mode.
        grdSupList.Columns("No").Width = 50
        Me.lblTotItems.Text = "Total Items: " & Me.grdSupList.RowCount.ToString("n0")
    End Sub

    ''' <summary>
    ''' Hides the search controls and grid, and shows a panel of the same size filled with one
    ''' thumbnail per row of Pics, in PicId order. The adapter opens and closes the connection
    ''' itself during Fill.
    ''' </summary>
    Private Sub SearchPicture()
        Me.lblSearch.Visible = False
        Me.txtSearch.Visible = False
        Me.GroupBox1.Visible = False
        Me.grdSupList.Visible = False
        Me.PanelPictures.Visible = True
        Me.PanelPictures.Height = Me.grdSupList.Height
        Me.PanelPictures.Width = Me.grdSupList.Width
        DT.Clear()
        Dim PicWidth, PicHeight, X, Y As Integer
        Dim Pbox As PictureBox
        Dim DA As New SqlDataAdapter, MS1 As MemoryStream
        Dim DT1() As Byte
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT PicId, PicName, PicData FROM Pics ORDER BY PicId "
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' Scrolling is turned off while boxes are placed at absolute positions and turned back on
        ' once the panel holds them all.
        Me.PanelPictures.AutoScroll = False
        X = 0
        Y = 0
        PicWidth = 60
        PicHeight = 60
        For I As Integer = 0 To DT.Rows.Count - 1
            ' Boxes are 60x60 with a 1 px gap and wrap when the next one would overflow. With a
            ' 250 px panel, X runs 0, 61, 122, 183; at 244, 244 + 60 > 250, so the next box starts
            ' a new row at Y = 61.
            If X + PicWidth > Me.PanelPictures.Width Then
                X = 0
                Y = Y + (PicHeight + 1)
            End If
            Pbox = New PictureBox
            With Pbox
                Try
                    ' A row whose PicData cannot be read as an image still gets an empty box, so
                    ' the count and layout stay the same.
                    DT1 = CType(DT.Rows(I)("PicData"), Byte())
                    MS1 = New MemoryStream(DT1)
                    .Image = System.Drawing.Image.FromStream(MS1)
                Catch ex As Exception
                    DT1 = Nothing
                End Try
                ' The picture's name and id travel on the box itself so the double-click handler
                ' can return them.
                .Name = DT.Rows(I)("PicName")
                .Tag = DT.Rows(I)("PicId")
                .Location = New Point(X, Y)
                .Size = New Point(PicWidth, PicHeight)
                .SizeMode = PictureBoxSizeMode.Zoom
                .BorderStyle = BorderStyle.FixedSingle
            End With

            Me.PanelPictures.Controls.Add(Pbox)
            X = X + PicWidth + 1
            AddHandler Pbox.MouseDoubleClick, AddressOf PBox_MouseDoubleClick
        Next
        Me.PanelPictures.AutoScroll = True
        Me.lblTotItems.Text = "Total Items: " & DT.Rows.Count.ToString("n0")

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Cancel path: clears the values that RowPrePaint keeps filling, so the caller gets empty
        ' strings.
        pStrName = "" : pStrCode = ""
        Me.Close()
    End Sub

    Private Sub grdSupList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSupList.CellDoubleClick
        ' Closing is all that is needed, because pStrName and pStrCode already hold the selected
        ' row's values.
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub grdSupList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSupList.KeyDown
        ' Handled stops the grid from moving to the next row before closing, so the returned
        ' values stay those of the current row.
        If e.KeyCode = Keys.Enter Then e.Handled = True : Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user keep typing while the grid has focus. Each character is added to the search
    ''' box, which requeries through TextChanged. Backspace is sent as a key because focus is now in
    ''' the text box.
    ''' </summary>
    Private Sub grdSupList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdSupList.KeyPress
        Me.txtSearch.Focus()
        Me.txtSearch.SelectionStart = Me.txtSearch.TextLength
        If e.KeyChar = ChrW(Keys.Back) Then
            SendKeys.Send("{BACKSPACE}")
        Else
            Me.txtSearch.Text = txtSearch.Text & e.KeyChar
        End If
        Me.txtSearch.SelectionStart = Me.txtSearch.TextLength
    End Sub

    ''' <summary>
    ''' Runs on every row paint and copies the selected cells at the Name and No column positions
    ''' into the globals. This keeps the return values in step with the selection, and they are
    ''' whatever was last painted when the form closes.
    ''' </summary>
    Private Sub grdSupList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdSupList.RowPrePaint
        pStrName = Me.grdSupList.SelectedCells(Me.grdSupList.Columns("Name").Index).Value
        pStrCode = Me.grdSupList.SelectedCells(Me.grdSupList.Columns("No").Index).Value
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            ' Moves focus into the grid and passes the Down key on, so the selection moves past
            ' the current row.
            e.Handled = True : grdSupList.Focus() : SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.Next Then
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe.
            e.Handled = True : grdSupList.Focus() : SendKeys.Send("{DOWN " & grdSupList.DisplayedRowCount(False) & "}")
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke runs a new database query.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        SearchItem()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RBtnName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtnName.CheckedChanged
        ' Clearing the text requeries through TextChanged, now with the new Str2 chosen by the
        ' radio buttons.
        Me.txtSearch.Focus() : Me.txtSearch.Text = ""
    End Sub

    ''' <summary>
    ''' Returns the picture name and id stored on the clicked box in Name and Tag, in place of the
    ''' grid values.
    ''' </summary>
    Private Sub PBox_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        pStrName = sender.Name
        pStrCode = sender.Tag
        Me.Close()

    End Sub
End Class

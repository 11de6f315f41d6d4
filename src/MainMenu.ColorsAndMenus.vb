' Part of the main MDI window. It loads this station's colour and background settings from the
' FormColor table into shared AlvetraClass fields and applies them to the form. It also sends each
' menu item and button click to a child form. Most handlers set MdiParent to Me, then Show and
' Select a default-instance form. Several first set pFormName and close Warehouse or Suppliers, so
' the reopened form starts under that name. The report shortcuts reopen a list form, preset its
' filters and press its view button.
#Region "Imports"

Imports System.IO

Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Imports System.Data
Imports System.Data.SqlClient

#End Region

Partial Public Class MainMenu
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reads the FormColor row for this station into the AlvetraClass colour, grid, image-path and
	''' layout fields, copies the path and layout into the temp fields, and applies them to this
	''' form. On first run it creates the row: all six colour channels 220 (a light grey), colorGrid
	''' 1, layout 3, both paths set to Pharma.jpg in the startup folder, and no stored picture.
	''' </summary>
	Public Sub SetColorAndBackground()

		Dim cmd As New SqlCommand
		Dim rdr As SqlDataReader
		Dim bytes1 As Byte()

		Try
			With cmd
				.Connection = AlvetraClass.objConn
				' One batch holds the IF NOT EXISTS insert and the SELECT. The insert runs only
				' when no row has this StationId, so the reader gets the new default row on first
				' run and the saved row after that. @StationId is used three times and @ImagePath
				' twice.
				.CommandText = "IF NOT EXISTS (SELECT StationId FROM FormColor WHERE StationId = @StationId) BEGIN " _
				  & "INSERT INTO FormColor        " _
				  & "(colorred, colorblue, colorgreen, defaultred, defaultblue, defaultgreen, colorGrid, config, backImagePath, defaultImagePath, backLayout, BackgrndPic, StationId) " _
				  & "values (220,220,220,220,220,220,1,1,@ImagePath,@ImagePath, 3, NULL, @StationId) END   " _
				  & "SELECT colorred, colorblue, colorgreen, defaultred, defaultblue, defaultgreen, colorGrid, config, backImagePath, defaultImagePath, backLayout, BackgrndPic " _
				  & "FROM FormColor WHERE StationId = @StationId "
				' The key is the machine name, so each PC keeps its own appearance settings.
				.Parameters.AddWithValue("@StationId", AlvetraClass.PcName)
				.Parameters.AddWithValue("@ImagePath", Application.StartupPath & "\Pharma.jpg")

				' If Open or ExecuteReader raises a SqlException, the message is shown, the
				' connection is closed and the method returns. SetBackColor is then skipped and
				' the AlvetraClass fields keep their earlier values.
				Try
					AlvetraClass.objConn.Open()
					rdr = .ExecuteReader()
				Catch ex As SqlException
					MsgBox(ex.Message)
					AlvetraClass.objConn.Close()
					Exit Sub
				End Try

			End With

			' Only the first row is read; StationId is expected to match at most one row.
			If rdr.Read Then
				' Columns are read by name, so the red-blue-green order in the INSERT does not
				' matter here. Each value must be 0 to 255, as Color.FromArgb requires;
				' 220,220,220 gives light grey.
				AlvetraClass.defaultColor = Color.FromArgb(CInt(rdr.Item("defaultred")), CInt(rdr.Item("defaultgreen")), CInt(rdr.Item("defaultblue")))
				AlvetraClass.mycolor2 = Color.FromArgb(CInt(rdr.Item("colorred")), CInt(rdr.Item("colorgreen")), CInt(rdr.Item("colorblue")))
				' The default row stores 1, so CBool gives True on first run.
				AlvetraClass.colorGrid = CBool(rdr.Item("colorgrid"))
				AlvetraClass.myImagePath = rdr.Item("backImagePath").ToString()
				AlvetraClass.defaultImagePath = rdr.Item("defaultImagePath").ToString()
				' The temp path and layout start as copies of the saved values.
				AlvetraClass.tempImagePath = AlvetraClass.myImagePath
				' The integer is later given to BackgroundImageLayout as an ImageLayout value,
				' where the default 3 is Stretch.
				AlvetraClass.myImageLayout = CInt(rdr.Item("backLayout"))
				AlvetraClass.tempImageLayout = AlvetraClass.myImageLayout

				Try
					bytes1 = CType(rdr.Item("BackgrndPic"), Byte())
					' The MemoryStream is left open, since Image.FromStream needs its stream for
					' as long as the image is in use.
					Dim mstream As New System.IO.MemoryStream(bytes1)
					Me.BackgroundImageLayout = AlvetraClass.myImageLayout
					Me.BackgroundImage = System.Drawing.Image.FromStream(mstream)

				Catch ex As Exception
					bytes1 = Nothing
				End Try

			Else
				' Reached only when the SELECT returns no row. The fallbacks are the system
				' Control colour, grid off, layout 3 and a fixed sample picture path.
				' tempImageLayout is not set in this branch.
				AlvetraClass.defaultColor = Color.FromKnownColor(KnownColor.Control)
				AlvetraClass.mycolor2 = AlvetraClass.defaultColor
				AlvetraClass.colorGrid = False
				AlvetraClass.myImagePath = "C:\Documents and Settings\All Users\Documents\My Pictures\Sample Pictures\Winter.jpg"
				AlvetraClass.defaultImagePath = AlvetraClass.myImagePath
				AlvetraClass.tempImagePath = AlvetraClass.myImagePath
				AlvetraClass.myImageLayout = 3

			End If


		Catch ex As SqlException
			' Only SqlException is caught at this level. Execution then goes on to close the
			' connection and apply colours from whatever the fields hold.
			MessageBox.Show("Error: " & ex.Message)
		End Try

		' Runs after both a successful read and a caught outer SqlException, so the shared
		' connection is not left open on those paths.
		AlvetraClass.objConn.Close()
		' Runs last, after the shared colour and image fields have been set above.
		AlvetraClass.SetBackColor(Me)

	End Sub

	''' <summary>
	''' Exits only on Yes, closing the shared connection first; No leaves the application running.
	''' </summary>
	Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

		Dim result As DialogResult

		result = MessageBox.Show("Are You Sure You Want To Exit The Software?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

		If result = Windows.Forms.DialogResult.Yes Then

			AlvetraClass.objConn.Close()

			Application.Exit()

		End If

	End Sub

	''' <summary>
	''' LayoutMdi arranges the open child windows. The two tile handlers below do the same with
	''' vertical and horizontal tiling.
	''' </summary>
	Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
		Me.LayoutMdi(MdiLayout.Cascade)
	End Sub

	Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
		Me.LayoutMdi(MdiLayout.TileVertical)
	End Sub

	Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
		Me.LayoutMdi(MdiLayout.TileHorizontal)
	End Sub

	''' <summary>
	''' MdiChildren returns an array, so closing forms during the loop does not disturb it. The
	''' shared connection is closed once per child and not at all when no child is open.
	''' </summary>
	Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
		Dim ChildForm As Form
		For Each ChildForm In Me.MdiChildren
			ChildForm.Close()
			AlvetraClass.objConn.Close()
		Next
	End Sub

	''' <summary>
	''' Stock is the project's default form instance. Show brings an open instance forward, and
	''' after the form has been closed a fresh instance is created on next use.
	''' </summary>
	Private Sub btnStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStock.Click

		Stock.MdiParent = Me
		Stock.Show()
		Stock.Select()


	End Sub

	Private Sub btnPurchase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
		Purchase.MdiParent = Me
		Purchase.Show()
		Purchase.Select()
	End Sub

	''' <summary>
	''' A Sale form open as a credit note is closed first, so the Show below gets a new instance in
	''' sale mode. RbtnSale is then checked. MSale is also handled by SalesToolStripMenuItem_Click,
	''' so clicking it runs both handlers.
	''' </summary>
	Private Sub btnSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSales.Click, MSale.Click

		If Sale.blnIsCreditNote Then Sale.Close()
		Sale.MdiParent = Me
		Sale.Show()
		Sale.Select()
		Sale.RbtnSale.Checked = True

	End Sub

	''' <summary>
	''' A non-admin user must confirm the exit; an admin exits at once with no prompt and no screen
	''' check.
	''' </summary>
	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Dim result As DialogResult, hght As Integer, wdth As Integer

		If Not AlvetraClass.pUserAdmin Then
			result = MessageBox.Show("Are You Sure You Want To Exit The Software?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

			If result = Windows.Forms.DialogResult.Yes Then

				AlvetraClass.objConn.Close()

				Application.Exit()

				' Application.Exit returns to its caller, so the screen-size check below still
				' runs after it.
				hght = My.Computer.Screen.Bounds.Height
				wdth = My.Computer.Screen.Bounds.Width

				' The resolution is changed when the height or the width differs from
				' Rheight or Rwidth. It is set at a 60 Hz refresh.
				If Not (Rheight = hght) Or Not (Rwidth = wdth) Then Resolution.ResolutionChanger.ChangeResolution(Rwidth, Rheight, 60)

			End If

		Else

			' On the admin path the connection is closed before exiting, as on the confirmed path.
			AlvetraClass.objConn.Close()

			Application.Exit()

		End If
	End Sub

	Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
		' ShowDialog is modal. Disposing afterwards makes the next click create a new About box.
		AboutBox1.ShowDialog(Me)
		AboutBox1.Dispose()

	End Sub

	Private Sub ImportExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportExportToolStripMenuItem.Click
		ImportExport.MdiParent = Me
		ImportExport.Show()
		ImportExport.Select()

	End Sub

	Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
		Backup.MdiParent = Me
		Backup.Show()
		Backup.Select()

	End Sub

	Private Sub CurrencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrencyToolStripMenuItem.Click, MCurr.Click

		' Currency is closed first, so it reopens fresh after pFormName is set to "Currency".
		' MCurr shares this handler.
		Currency.Close()
		AlvetraClass.pFormName = "Currency"
		With Currency
			.MdiParent = Me
			.Show()
			.Select()
		End With

	End Sub

	''' <summary>
	''' Shares MSale.Click with btnSales_Click. Unlike that handler, it does not check RbtnSale.
	''' </summary>
	Private Sub SalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesToolStripMenuItem.Click, MSale.Click
		If Sale.blnIsCreditNote Then Sale.Close()
		Sale.MdiParent = Me
		Sale.Show()
		Sale.Select()

	End Sub

	Private Sub PurchaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseToolStripMenuItem.Click, MPurch.Click
		Purchase.MdiParent = Me
		Purchase.Show()
		Purchase.Select()

	End Sub

	''' <summary>
	''' MSup's caption is copied from AlvetraClass.pFormName, so MSup_Click can later map the
	''' caption back to the same name.
	''' </summary>
	Private Sub SuppliersToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuppliersToolStripMenuItem1.Click
		pFormName = "Suppliers"
		MSup.Text = AlvetraClass.pFormName
		Suppliers.Close()
		Suppliers.MdiParent = Me
		Suppliers.Show()
		Suppliers.Select()

	End Sub

	''' <summary>
	''' Only the captions Suppliers, Workers and Contractors change pFormName; any other caption
	''' leaves it as it was. This handler only selects Suppliers and does not close, reparent or
	''' show it.
	''' </summary>
	Private Sub MSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSup.Click
		If MSup.Text = "Suppliers" Then
			AlvetraClass.pFormName = "Suppliers"
		ElseIf MSup.Text = "Workers" Then
			AlvetraClass.pFormName = "Workers"
		ElseIf MSup.Text = "Contractors" Then
			AlvetraClass.pFormName = "Contractors"
		End If
		Suppliers.Select()
	End Sub

	''' <summary>
	''' Stock opens from this menu item, MStock and btnStock alike.
	''' </summary>
	Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemsToolStripMenuItem.Click, MStock.Click
		Stock.MdiParent = Me
		Stock.Show()
		Stock.Select()
	End Sub

	''' <summary>
	''' MSaleL also raises ListOfSalesToolStripMenuItem_Click, so one click shows and selects
	''' ListofSale twice.
	''' </summary>
	Private Sub btnListOfSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListOfSales.Click, MSaleL.Click
		ListofSale.MdiParent = Me
		ListofSale.Show()
		ListofSale.Select()
	End Sub

	Private Sub SoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareToolStripMenuItem.Click, MConfig.Click
		Configure.MdiParent = Me
		Configure.Show()
		Configure.Select()
	End Sub

	Private Sub ReturnsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnsToolStripMenuItem.Click, MRet.Click
		Returns.MdiParent = Me
		Returns.Show()
		Returns.Select()
	End Sub

	Private Sub ClientsFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientsFileToolStripMenuItem.Click, MCli.Click
		Clients.MdiParent = Me
		Clients.Show()
		Clients.Select()
	End Sub

	''' <summary>
	''' MRec is also handled by ReceiptsToolStripMenuItem_Click, so both handlers run for it.
	''' </summary>
	Private Sub btnReceipts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceipts.Click, MRec.Click
		Receipts.MdiParent = Me
		Receipts.Show()
		Receipts.Select()
	End Sub

	Private Sub ReceiptsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceiptsToolStripMenuItem.Click, MRec.Click
		Receipts.MdiParent = Me
		Receipts.Show()
		Receipts.Select()
	End Sub

	Private Sub ListOfSalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListOfSalesToolStripMenuItem.Click, MSaleL.Click
		ListofSale.MdiParent = Me
		ListofSale.Show()
		ListofSale.Select()
	End Sub

	Private Sub PreviousBalanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousBalanceToolStripMenuItem.Click, MPBal.Click
		PBalance.MdiParent = Me
		PBalance.Show()
		PBalance.Select()
	End Sub

	''' <summary>
	''' A single handler serves the button, the MPay item and the Payments menu item.
	''' </summary>
	Private Sub btnPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment.Click, MPay.Click, PaymentsToolStripMenuItem.Click
		Payments.MdiParent = Me
		Payments.Show()
		Payments.Select()
	End Sub

	Private Sub VATReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VATReportToolStripMenuItem.Click, MVat.Click
		VAT.MdiParent = Me
		VAT.Show()
		VAT.Select()
	End Sub

	''' <summary>
	''' The Warehouse form serves several lookup lists, chosen by pFormName. It is closed before
	''' being reopened, so the next Show builds a new default instance after pFormName is set. The
	''' handlers that follow differ only in the name they set.
	''' </summary>
	Private Sub CountriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountriesToolStripMenuItem.Click, MCount.Click
		pFormName = "Countries"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub BrandsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrandsToolStripMenuItem.Click, MBrand.Click
		pFormName = "Brands"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub TypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeToolStripMenuItem.Click, MTyp.Click
		pFormName = "Type"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	''' <summary>
	''' Uses the name "AccType"; this handler has no M-prefixed shortcut.
	''' </summary>
	Private Sub AccountsTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountsTypeToolStripMenuItem.Click
		pFormName = "AccType"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub DiseasesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiseasesToolStripMenuItem.Click
		pFormName = "Diseases"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash.Click
		With Cash
			.MdiParent = Me
			.Show()
			.Select()
		End With
	End Sub

	''' <summary>
	''' Starts the Windows calculator from a fixed system path in a normal, focused window.
	''' </summary>
	Private Sub btnCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculator.Click
		Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus)

	End Sub

	''' <summary>
	''' Uses the name "PayCat". The next handlers use "Form", "WeightVol", "Warehouse", "ComPay",
	''' "ComLimit", "Family", "Generic", "Sizes" and "Colors".
	''' </summary>
	Private Sub PaymentsCategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentsCategoriesToolStripMenuItem.Click
		pFormName = "PayCat"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()

	End Sub

	Private Sub DosageFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DosageFormToolStripMenuItem.Click, MForm.Click
		pFormName = "Form"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub WghtVolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WghtVolToolStripMenuItem.Click, MWtVol.Click
		pFormName = "WeightVol"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub WarehouseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarehouseToolStripMenuItem.Click, MWare.Click
		pFormName = "Warehouse"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub PurchaseTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseTypeToolStripMenuItem.Click, MPurchT.Click
		pFormName = "ComPay"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub PurchaseLimitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseLimitToolStripMenuItem.Click, MPurchL.Click
		pFormName = "ComLimit"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub TherapeuticFamilyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TherapeuticFamilyToolStripMenuItem.Click, MFam.Click
		pFormName = "Family"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub GenericNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenericNameToolStripMenuItem.Click, MGen.Click
		pFormName = "Generic"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub SizesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SizesToolStripMenuItem.Click
		pFormName = "Sizes"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	Private Sub ColorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorsToolStripMenuItem.Click
		pFormName = "Colors"
		Warehouse.Close()
		Warehouse.MdiParent = Me
		Warehouse.Show()
		Warehouse.Select()
	End Sub

	''' <summary>
	''' Company has no pFormName and is not closed first, so an open instance is reused.
	''' </summary>
	Private Sub CompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyToolStripMenuItem.Click
		Company.MdiParent = Me
		Company.Show()
		Company.Select()
	End Sub

	Private Sub EmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesToolStripMenuItem.Click, MEmp.Click
		Employees.MdiParent = Me
		Employees.Show()
		Employees.Select()
	End Sub

	''' <summary>
	''' Organizations reuse the Suppliers form under the name "Organizations". The form is closed
	''' first so it reloads with that name.
	''' </summary>
	Private Sub OrganizationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrganizationToolStripMenuItem.Click, MOrg.Click
		pFormName = "Organizations"
		Suppliers.Close()
		Suppliers.MdiParent = Me
		Suppliers.Show()
		Suppliers.Select()
	End Sub

	Private Sub ItemsListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemsListToolStripMenuItem.Click, MItemsL.Click
		' Tag is compared as a string, so a Tag of Nothing counts as empty and the form is closed.
		' An instance already tagged "ListofItems" is kept and brought forward.
		If ItemsList.Tag <> "ListofItems" Then ItemsList.Close()
		ItemsList.MdiParent = Me
		ItemsList.Show()
		ItemsList.Select()
	End Sub

	Private Sub ManualPriceChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualPriceChangeToolStripMenuItem.Click, MChangePrice.Click
		pFormName = "ChangeQtysPrices"
		' pFormName is set before the check. An open ItemsList whose title is not "Change Price"
		' is closed so it reopens fresh.
		If ItemsList.lblTitle.Text <> "Change Price" Then ItemsList.Close()
		ItemsList.MdiParent = Me
		ItemsList.Show()
		ItemsList.Select()
	End Sub

	Private Sub MovementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovementsToolStripMenuItem.Click, MMov.Click
		Movements.MdiParent = Me
		Movements.Show()
		Movements.Select()
	End Sub

	Private Sub ExpiryDatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpiryDatesToolStripMenuItem.Click
		' Closing first makes the settings below apply to a new instance. The title, filters and
		' dates must all be set before PerformClick runs the search.
		ItemsList.Close()
		ItemsList.lblTitle.Text = "Expiry Date List"
		ItemsList.MdiParent = Me
		ItemsList.Show()
		ItemsList.Select()
		ItemsList.ckBxExpiry.Checked = True
		ItemsList.ckBxQty.Checked = True
		' "01/01/" plus the current year gives January 1 whether the culture reads day-month or
		' month-day.
		ItemsList.DateTimePicker1.Value = CDate("01/01/" & CStr(Now().Year))
		' The end date is moved three months past the picker's current date.
		ItemsList.DateTimePicker2.Value = DateAdd(DateInterval.Month, 3, ItemsList.DateTimePicker2.Value.Date)
		ItemsList.btnViewDetails.PerformClick()
	End Sub

	Private Sub MissingItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MissingItemsToolStripMenuItem.Click
		ItemsList.Close()
		ItemsList.lblTitle.Text = "Items Out of Stock List"
		ItemsList.MdiParent = Me
		ItemsList.Show()
		ItemsList.Select()
		ItemsList.ckBxQty.Checked = True
		' Index 2 of cboQty1 is selected while the quantity filter is on, before the search runs.
		ItemsList.cboQty1.SelectedIndex = 2
		ItemsList.btnViewDetails.PerformClick()
	End Sub

	Private Sub OffersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffersToolStripMenuItem.Click
		' Movements is reopened fresh and switched to offers. Its start date is set to the first
		' day of the current month, then the view is run.
		Movements.Close()
		Movements.MdiParent = Me
		Movements.Show()
		Movements.Select()
		Movements.DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
		Movements.RBtnOffers.Checked = True
		Movements.btnViewDetails.PerformClick()
	End Sub

	''' <summary>
	''' Inventory is run as of now. The warehouse checkbox is disabled before the view button is
	''' pressed.
	''' </summary>
	Private Sub InvertoryAtADateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertoryAtADateToolStripMenuItem.Click
		Movements.Close()
		Movements.MdiParent = Me
		Movements.Show()
		Movements.Select()
		Movements.DateTimePicker1.Value = Now
		Movements.RBtnInventory.Checked = True
		Movements.ckBxWarehouse.Enabled = False
		Movements.btnViewDetails.PerformClick()
	End Sub

	''' <summary>
	''' Destruction opens from this menu item and from MDest in the same way as the other plain
	''' child forms.
	''' </summary>
	Private Sub DestructionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DestructionsToolStripMenuItem.Click, MDest.Click
		Destruction.MdiParent = Me
		Destruction.Show()
		Destruction.Select()
	End Sub

End Class

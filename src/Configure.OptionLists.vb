' Fills the option lists on the Configure form: fixed choices built in code, rows read through the
' shared connection objConn, and the printers and serial ports installed on the machine. Each
' method builds its own DataTable or list and binds it to one combo box, or in one case copies
' values into numeric controls. For most table-bound combos the value column is named after the
' display column. Some lists get an extra row appended after loading: an "All" choice, a blank
' choice or a default label.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MultiLibrary.AlvetraClass


Partial Public Class Configure
    Inherits System.Windows.Forms.Form

#Region "   Other Functions "
    ''' <summary>
    ''' dtType is created new on every call, so both Count checks are always true and the four rows
    ''' keyed "0" to "3" are always added.
    ''' </summary>
    Private Sub FillCboLocationType()

        Dim dtType As DataTable = New DataTable
        Dim dtrowType As DataRow

        With dtType

            If .Columns.Count = 0 Then
                .Columns.Add("No")
                .Columns.Add("Type", Type.GetType("System.String"))

                If .Rows.Count = 0 Then

                    dtrowType = .NewRow()
                    dtrowType.Item(0) = "0"
                    dtrowType.Item(1) = "None"
                    .Rows.Add(dtrowType)

                    dtrowType = .NewRow()
                    dtrowType.Item(0) = "1"
                    dtrowType.Item(1) = "Point of Sale"
                    .Rows.Add(dtrowType)

                    dtrowType = .NewRow()
                    dtrowType.Item(0) = "2"
                    dtrowType.Item(1) = "Back Office"
                    .Rows.Add(dtrowType)

                    dtrowType = .NewRow()
                    dtrowType.Item(0) = "3"
                    dtrowType.Item(1) = "Head Quarter"
                    .Rows.Add(dtrowType)

                End If

            End If
        End With

        ' Because the "No" column was added without a type, SelectedValue returns a string such as
        ' "2" for Back Office.
        With cboAppType
            .DataSource = dtType
            .DisplayMember = "Type"
            .ValueMember = "No"
        End With

    End Sub

    ''' <summary>
    ''' The extra row is written by column position, so it relies on the first two columns of
    ''' Warehouse being the number and the name used as ValueMember and DisplayMember.
    ''' </summary>
    Private Sub FillCboWare()

        Dim dtaWare As New SqlDataAdapter("SELECT * FROM Warehouse ORDER BY WareNo; ", objConn)
        Dim dtWare As New DataTable
        dtaWare.Fill(dtWare)


        ' "All Warehouses" is added only when at least one warehouse exists, and being appended
        ' last it shows at the end of the list.
        If dtWare.Rows.Count <> 0 Then

            Dim rowWare As DataRow
            rowWare = dtWare.NewRow()
            rowWare(0) = "0"
            rowWare(1) = "All Warehouses"
            dtWare.Rows.Add(rowWare)

        End If

        With cboWare
            .DataSource = dtWare
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With

    End Sub

    ''' <summary>
    ''' Only the first row is read, and a nonzero row count counts as True. With no rows the
    ''' NumericUpDown controls keep their current values. A stored value outside a control's
    ''' Minimum/Maximum raises ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub FillPasswordConfig()
        Dim dtaPasswordConfig As New SqlDataAdapter("SELECT * FROM PasswordConfig; ", objConn)
        Dim dtPasswordConfig As New DataTable

        dtaPasswordConfig.Fill(dtPasswordConfig)

        If dtPasswordConfig.Rows.Count Then

            nupMinimumAge.Value = dtPasswordConfig.Rows(0).Item("MinimumAge")
            nupMaximumAge.Value = dtPasswordConfig.Rows(0).Item("MaximumAge")
            nupMinimumLength.Value = dtPasswordConfig.Rows(0).Item("MinimumLength")
            nupLockoutThreshold.Value = dtPasswordConfig.Rows(0).Item("LockoutThreshold")
            nupLockoutDuration.Value = dtPasswordConfig.Rows(0).Item("LockoutDuration")
        End If
    End Sub

    ''' <summary>
    ''' Two fixed choices, with values "1" for sale price and "2" for cost price.
    ''' </summary>
    Private Sub FillCboProdSalePrice()
        Dim reprice As DataTable = New DataTable
        Dim reprow As DataRow

        With reprice
            .Columns.Add("No")
            .Columns.Add("Type")

            reprow = reprice.NewRow()
            reprow.Item(0) = "1"
            reprow.Item(1) = "Sale Price"
            .Rows.Add(reprow)

            reprow = reprice.NewRow()
            reprow.Item(0) = "2"
            reprow.Item(1) = "Cost Price"
            .Rows.Add(reprow)
        End With

        With cboProdSalePrice
            .DataSource = reprice
            .ValueMember = "No"
            .DisplayMember = "Type"
        End With

    End Sub

    Private Sub FillCboPrintersAndPorts()
        ' With "As New" each variable gets its own list, so each combo box has its own data source
        ' and its own current position.
        Dim lstLaserPrinters, lstBarcodePrinters, lstReceiptPrinters, lstLabelPrinters As New List(Of String)
        Dim lstDrwserialPorts, lstDspserialPorts As New List(Of String)


        Try

            ' Every installed printer name goes into all four lists, so each printer combo offers
            ' the same names.
            For Each strPrinter As String In PrinterSettings.InstalledPrinters

                lstLaserPrinters.Add(strPrinter)
                lstBarcodePrinters.Add(strPrinter)
                lstReceiptPrinters.Add(strPrinter)
                lstLabelPrinters.Add(strPrinter)

            Next
            'Serial Ports
            For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                lstDrwserialPorts.Add(My.Computer.Ports.SerialPortNames(i))
                lstDspserialPorts.Add(My.Computer.Ports.SerialPortNames(i))
            Next

            'Fill 
            cboLaserPrinter.DataSource = lstLaserPrinters
            cboBarcodePrinter.DataSource = lstBarcodePrinters
            cboReceiptPrinter.DataSource = lstReceiptPrinters
            cboLabelPrinter.DataSource = lstLabelPrinters

            cboDrwSerialPort.DataSource = lstDrwserialPorts
            cboDspSerialPort.DataSource = lstDspserialPorts

        Catch ex As Exception
            ' A failure while reading printers or ports stops the binding that follows, leaving
            ' those combos as they were, and shows the message in the label instead of a dialog.
            lblPrinterError.Text = "Error In Printers Folder." & vbNewLine & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' sys.servers returns the local server and any linked servers. Its name is selected twice so
    ''' one column supplies the text and the other the value.
    ''' </summary>
    Private Sub FillCboServers()
        Dim dtaServers As New SqlDataAdapter
        Dim dtServers As New DataTable
        Dim dtrowServers As DataRow
        With dtaServers
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT name, name AS Server FROM sys.servers "
            Try
                .Fill(dtServers)
            Catch ex As SqlException
                MsgBox(ex.Message,, Nothing)
            End Try
        End With
        ' When any server is found, an empty row is appended so the user can choose no linked
        ' server. Its value is an empty string.
        If dtServers.Rows.Count <> 0 Then
            dtrowServers = dtServers.NewRow()
            dtrowServers(0) = ""
            dtrowServers(1) = ""
            dtServers.Rows.Add(dtrowServers)
        End If
        With cboLinkedServerName
            .DataSource = dtServers
            .DisplayMember = "Server"
            .ValueMember = "name"
        End With

    End Sub

    Private Sub FillCboBarcode()

        ' The default label row is always appended with value "0", after the DISTINCT rows from
        ' BarcCustom.
        Dim dtaBarcode As New SqlDataAdapter("SELECT DISTINCT BarNo, BarName FROM BarcCustom ORDER BY BarNo; ", objConn)
        Dim dtrowBarcode As DataRow
        Dim dtBarcode As New DataTable
        dtaBarcode.Fill(dtBarcode)

        dtrowBarcode = dtBarcode.NewRow()
        dtrowBarcode(0) = "0"
        dtrowBarcode(1) = "Default Label A4 38.1 x 21.2mm"
        dtBarcode.Rows.Add(dtrowBarcode)

        With cboBarcode
            .DataSource = dtBarcode
            .DisplayMember = "BarName"
            .ValueMember = "BarNo"
        End With

    End Sub

    ''' <summary>
    ''' Each station's StationId is projected under two names so the same id serves as both the text
    ''' and the value. No blank row is added.
    ''' </summary>
    Private Sub FillcboStations()

        Dim dtaStation As New SqlDataAdapter()
        Dim dtStation As New DataTable

        With dtaStation
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT StationId AS StationNo, StationId AS StationName FROM Configure "
            End With

            Try
                .Fill(dtStation)
            Catch msg As SqlException
                MsgBox(msg.Message)
            End Try

        End With

        With cboStations

            .DataSource = dtStation
            .DisplayMember = "StationName"
            .ValueMember = "StationNo"

        End With

    End Sub

#End Region
End Class

' Lets the user choose serial port settings for a scanner and stores them through
' mdlStartUp.Settings. On load, each of the six combo boxes is bound to its own one-column string
' DataTable, then its text is filled from the stored settings. The port list comes from the
' machine's serial ports; the other five lists are fixed values. Saving goes through the six
' fields in a fixed order, checking that each is non-empty and persisting it before moving on,
' then asks whether to restart the application or close the form.
Imports System.Data.SqlClient
Imports System.Math
Imports Infragistics.Win.UltraWinMaskedEdit

Public Class frmScannerSerialPortConfiguration

    ''' <summary>
    ''' The lists are bound before the stored values are applied. Binding a DataSource to a combo
    ''' selects its first row, so binding after ReadSettings could overwrite the restored text with
    ''' that first row.
    ''' </summary>
    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        PopulateComboBoxes()

        ReadSettings()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveSettings()

    End Sub

    ''' <summary>
    ''' Each call builds fresh tables, so a reload rebinds every combo to new row objects. These
    ''' lists only offer choices; saving reads the combo Text, not a selected row.
    ''' </summary>
    Private Sub PopulateComboBoxes()

        cmbPortName.DataSource = GetPortName()

        cmbBaudRate.DataSource = GetBaudRate()

        cmbDataBits.DataSource = GetDataBits()

        cmbStopBits.DataSource = GetStopBitsTable()

        cmbHandshake.DataSource = GetHandshakeTable()

        cmbParity.DataSource = GetParityTable()

    End Sub

    ''' <summary>
    ''' The rows list the serial ports the system reports at the moment the form loads, one row per
    ''' name, with duplicates allowed because Unique is off. If no ports are found, the table has no
    ''' rows and the combo holds only the text that ReadSettings assigns.
    ''' </summary>
    Private Function GetPortName() As DataTable

        Dim PortNameTable = New DataTable("PortName")

        Dim PortNameColumn = New DataColumn()

        PortNameColumn.DataType = System.Type.GetType("System.String")

        PortNameColumn.ColumnName = "PortName"

        PortNameColumn.AutoIncrement = False

        PortNameColumn.ReadOnly = False

        PortNameColumn.Unique = False

        PortNameTable.Columns.Add(PortNameColumn)

        Dim Row As DataRow

        ' SerialPort.GetPortNames returns names such as "COM1". They are copied in the order
        ' returned, with no sorting.
        For Each PortName As String In System.IO.Ports.SerialPort.GetPortNames

            Row = PortNameTable.NewRow

            Row("PortName") = PortName

            PortNameTable.Rows.Add(Row)

        Next

        Return PortNameTable

    End Function

    ''' <summary>
    ''' Baud rates are stored as strings in ascending order, from 1200 to 115200. This matches the
    ''' settings properties, which are assigned straight from combo Text.
    ''' </summary>
    Private Function GetBaudRate() As DataTable

        Dim BaudRateTable = New DataTable("BaudRate")

        Dim BaudRateColumn = New DataColumn()

        BaudRateColumn.DataType = System.Type.GetType("System.String")

        BaudRateColumn.ColumnName = "BaudRate"

        BaudRateColumn.AutoIncrement = False

        BaudRateColumn.ReadOnly = False

        BaudRateColumn.Unique = False

        BaudRateTable.Columns.Add(BaudRateColumn)

        Dim Row As DataRow

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "1200"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "1800"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "2400"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "4800"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "7200"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "9600"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "14400"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "19200"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "38400"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "57600"

        BaudRateTable.Rows.Add(Row)

        Row = BaudRateTable.NewRow

        Row("BaudRate") = "115200"

        BaudRateTable.Rows.Add(Row)

        Return BaudRateTable

    End Function

    ''' <summary>
    ''' Only 7 and 8 data bits are offered, both as strings.
    ''' </summary>
    Private Function GetDataBits() As DataTable

        Dim DataBitsTable = New DataTable("DataBits")

        Dim DataBitsColumn = New DataColumn()

        DataBitsColumn.DataType = System.Type.GetType("System.String")

        DataBitsColumn.ColumnName = "DataBits"

        DataBitsColumn.AutoIncrement = False

        DataBitsColumn.ReadOnly = False

        DataBitsColumn.Unique = False

        DataBitsTable.Columns.Add(DataBitsColumn)

        Dim Row As DataRow

        Row = DataBitsTable.NewRow

        Row("DataBits") = "7"

        DataBitsTable.Rows.Add(Row)

        Row = DataBitsTable.NewRow

        Row("DataBits") = "8"

        DataBitsTable.Rows.Add(Row)

        Return DataBitsTable

    End Function

    ''' <summary>
    ''' Stop bits are offered as "1" or "2". The chosen string is saved exactly as shown.
    ''' </summary>
    Private Function GetStopBitsTable() As DataTable

        Dim StopBitsTable = New DataTable("StopBits")

        Dim StopBitsColumn = New DataColumn()

        StopBitsColumn.DataType = System.Type.GetType("System.String")

        StopBitsColumn.ColumnName = "StopBits"

        StopBitsColumn.AutoIncrement = False

        StopBitsColumn.ReadOnly = False

        StopBitsColumn.Unique = False

        StopBitsTable.Columns.Add(StopBitsColumn)

        Dim Row As DataRow

        Row = StopBitsTable.NewRow

        Row("StopBits") = "1"

        StopBitsTable.Rows.Add(Row)

        Row = StopBitsTable.NewRow

        Row("StopBits") = "2"

        StopBitsTable.Rows.Add(Row)

        Return StopBitsTable

    End Function

    ''' <summary>
    ''' Handshake choices are plain strings with no link to any enum here. Whatever text is chosen
    ''' is saved unchanged.
    ''' </summary>
    Private Function GetHandshakeTable() As DataTable

        Dim HandshakeTable = New DataTable("Handshake")

        Dim HandshakeColumn = New DataColumn()

        HandshakeColumn.DataType = System.Type.GetType("System.String")

        HandshakeColumn.ColumnName = "Handshake"

        HandshakeColumn.AutoIncrement = False

        HandshakeColumn.ReadOnly = False

        HandshakeColumn.Unique = False

        HandshakeTable.Columns.Add(HandshakeColumn)

        Dim Row As DataRow

        Row = HandshakeTable.NewRow

        Row("Handshake") = "None"

        HandshakeTable.Rows.Add(Row)

        Row = HandshakeTable.NewRow

        Row("Handshake") = "XOnXOff"

        HandshakeTable.Rows.Add(Row)

        Row = HandshakeTable.NewRow

        Row("Handshake") = "Hardware"

        HandshakeTable.Rows.Add(Row)

        Return HandshakeTable

    End Function

    ''' <summary>
    ''' The five parity strings are spelled the same as the System.IO.Ports.Parity member names:
    ''' None, Odd, Even, Mark and Space.
    ''' </summary>
    Private Function GetParityTable() As DataTable

        Dim ParityTable = New DataTable("Parity")

        Dim ParityColumn = New DataColumn()

        ParityColumn.DataType = System.Type.GetType("System.String")

        ParityColumn.ColumnName = "Parity"

        ParityColumn.AutoIncrement = False

        ParityColumn.ReadOnly = False

        ParityColumn.Unique = False

        ParityTable.Columns.Add(ParityColumn)

        Dim Row As DataRow

        Row = ParityTable.NewRow

        Row("Parity") = "None"

        ParityTable.Rows.Add(Row)

        Row = ParityTable.NewRow

        Row("Parity") = "Odd"

        ParityTable.Rows.Add(Row)

        Row = ParityTable.NewRow

        Row("Parity") = "Even"

        ParityTable.Rows.Add(Row)

        Row = ParityTable.NewRow

        Row("Parity") = "Mark"

        ParityTable.Rows.Add(Row)

        Row = ParityTable.NewRow

        Row("Parity") = "Space"

        ParityTable.Rows.Add(Row)

        Return ParityTable

    End Function

    ''' <summary>
    ''' Each field is validated and persisted on its own, so an empty field stops the save partway
    ''' through. Earlier fields stay saved. For example, if only Stop Bits is empty, port name, baud
    ''' rate and data bits are already written. The save then exits with neither the restart prompt
    ''' nor the close.
    ''' </summary>
    Private Sub SaveSettings()

        Try

            '################
            '  Port Name
            '################

            'perform simple validation on form data
            If String.IsNullOrEmpty(cmbPortName.Text) Then

                MessageBox.Show("You have not selected a serial port.", "Serial Port Name", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            'save the settings
            mdlStartUp.Settings.ScannerPortName = cmbPortName.Text

            ' SaveSettings runs after every field rather than once at the end. A later failure
            ' therefore cannot undo fields that were already written.
            mdlStartUp.Settings.SaveSettings()

            '################
            '  Baud Rate
            '################

            'perform simple validation on form data
            If String.IsNullOrEmpty(cmbBaudRate.Text) Then

                MessageBox.Show("You have not selected a serial baud rate.", "Baud Rate", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            'save the settings
            mdlStartUp.Settings.ScannerBaudRate = cmbBaudRate.Text

            mdlStartUp.Settings.SaveSettings()

            '################
            '  Data Bits
            '################

            'perform simple validation on form data
            If String.IsNullOrEmpty(cmbDataBits.Text) Then

                MessageBox.Show("You have not selected a serial data bit.", "Data Bit", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            'save the settings
            mdlStartUp.Settings.ScannerDatabit = cmbDataBits.Text

            mdlStartUp.Settings.SaveSettings()

            '################
            '  Stop Bits
            '################

            'perform simple validation on form data
            If String.IsNullOrEmpty(cmbStopBits.Text) Then

                MessageBox.Show("You have not selected a serial stop bit.", "Stop Bit", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            'save the settings
            mdlStartUp.Settings.ScannerStopBit = cmbStopBits.Text

            mdlStartUp.Settings.SaveSettings()

            '################
            '  Handshaking
            '################

            'perform simple validation on form data
            If String.IsNullOrEmpty(cmbHandshake.Text) Then

                MessageBox.Show("You have not selected a serial handshaking.", "Handshaking", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            'save the settings
            mdlStartUp.Settings.ScannerHandshake = cmbHandshake.Text

            mdlStartUp.Settings.SaveSettings()

            '################
            '  Parity
            '################

            'perform simple validation on form data
            If String.IsNullOrEmpty(cmbParity.Text) Then

                MessageBox.Show("You have not selected a serial parity.", "Parity", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If

            'save the settings
            mdlStartUp.Settings.ScannerParity = cmbParity.Text

            mdlStartUp.Settings.SaveSettings()

            ' This point is reached only when all six fields passed and were persisted. Yes
            ' restarts the whole application; any other answer closes this form.
            If MessageBox.Show("Setting will take affect when you restart program. Do you want to restart program now?", "Restart Program", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Application.Restart()

            Else

                Me.Close()

            End If

        Catch ex As Exception

            ' Any exception from the assignments, the persisting calls or the restart lands here.
            ' The message box is shown and the form stays open with the user's entries intact.
            MsgBox("Error updating serial port config : " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' The stored strings are written into each combo's Text, which selects a matching list row
    ''' when one exists. The fields are read in the same order they are saved. An exception on one
    ''' field skips all later fields, leaving them at whatever the binding selected.
    ''' </summary>
    Private Sub ReadSettings()

        Try

            'read serial port name
            Dim PortName As String = mdlStartUp.Settings.ScannerPortName

            ' If the stored port name is not among the ports found at load, it still shows as
            ' text. Saving without changing it writes the same name back.
            cmbPortName.Text = PortName

            'read baud rate
            Dim BaudRate As String = mdlStartUp.Settings.ScannerBaudRate

            cmbBaudRate.Text = BaudRate

            'read databit
            Dim DataBit As String = mdlStartUp.Settings.ScannerDatabit

            cmbDataBits.Text = DataBit

            'read stopbit
            Dim StopBit As String = mdlStartUp.Settings.ScannerStopBit

            cmbStopBits.Text = StopBit

            'read handshaking
            Dim Handshake As String = mdlStartUp.Settings.ScannerHandshake

            cmbHandshake.Text = Handshake

            'read parity
            Dim Parity As String = mdlStartUp.Settings.ScannerParity

            cmbParity.Text = Parity

        Catch ex As Exception

            ' Read failures are reported with the same message text as save failures. The form
            ' still opens, with the unread combos left at their bound defaults.
            MsgBox("Error updating serial port config : " & ex.Message)

        End Try

    End Sub

End Class

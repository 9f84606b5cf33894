' Lets the user pick serial-port settings from drop-down lists, then reads and writes them through
' the shared Settings object. On load, the six combo boxes are first bound to small one-column
' string tables and then given the stored values as their text. Save checks each box in a fixed
' order and writes each value to Settings as it goes. It then asks whether to end the program,
' since the new values only take effect on the next start.
Imports System.IO.Ports

Public Class frmSerialPortConfiguration
    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The lists must be bound before ReadSettings assigns Text, so the stored value can match
        ' an existing list entry instead of landing in an unbound box.
        Call PopulateComboBoxes()
        Call ReadSettings()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveSettings()
    End Sub

    Private Sub PopulateComboBoxes()
        ' Each source is a fresh DataTable holding one string column named after the setting, so
        ' every box offers plain text values.
        Me.cmbPortName.DataSource = GetPortName()
        Me.cmbBaudRate.DataSource = GetBaudRate()
        Me.cmbDataBits.DataSource = GetDataBits()
        Me.cmbStopBits.DataSource = GetStopBitsTable()
        Me.cmbHandshake.DataSource = GetHandshakeTable()
        Me.cmbParity.DataSource = GetParityTable()
    End Sub

    ''' <summary>
    ''' Builds one row per name returned by SerialPort.GetPortNames at the moment the form loads. If
    ''' no ports exist, the table is empty and the box offers nothing, although ReadSettings may
    ''' still put the stored name in its text.
    ''' </summary>
    Private Function GetPortName() As DataTable
        Dim dtPortName As New DataTable("PortName")

        Dim columnPortName As New DataColumn
        ' The column is a non-unique, writable string column; the other list builders below set up
        ' theirs the same way.
        columnPortName.DataType = System.Type.GetType("System.String")
        columnPortName.ColumnName = "PortName"
        columnPortName.AutoIncrement = False
        columnPortName.ReadOnly = False
        columnPortName.Unique = False

        dtPortName.Columns.Add(columnPortName)

        Dim rowPortName As DataRow
        For Each sPort As String In SerialPort.GetPortNames()
            rowPortName = dtPortName.NewRow
            rowPortName.Item("PortName") = sPort
            dtPortName.Rows.Add(rowPortName)
        Next

        Return dtPortName
    End Function

    ''' <summary>
    ''' Fixed list of eleven rates from 1200 up to 115200, added in ascending order so the drop-down
    ''' shows them in that order. Rates are stored as strings, not numbers.
    ''' </summary>
    Private Function GetBaudRate() As DataTable
        Dim dtBaudRate As New DataTable("BaudRate")

        Dim columnBaudRate As New DataColumn
        columnBaudRate.DataType = System.Type.GetType("System.String")
        columnBaudRate.ColumnName = "BaudRate"
        columnBaudRate.AutoIncrement = False
        columnBaudRate.ReadOnly = False
        columnBaudRate.Unique = False

        dtBaudRate.Columns.Add(columnBaudRate)

        Dim rowBaudRate As DataRow
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "1200"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "1800"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "2400"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "4800"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "7200"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "9600"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "14400"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "19200"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "38400"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "57600"
        dtBaudRate.Rows.Add(rowBaudRate)
        rowBaudRate = dtBaudRate.NewRow
        rowBaudRate.Item("BaudRate") = "115200"
        dtBaudRate.Rows.Add(rowBaudRate)

        Return dtBaudRate
    End Function

    ''' <summary>
    ''' Offers only 7 and 8 as choices.
    ''' </summary>
    Private Function GetDataBits() As DataTable
        Dim dtDataBits As New DataTable("DataBits")

        Dim columnDataBits As New DataColumn
        columnDataBits.DataType = System.Type.GetType("System.String")
        columnDataBits.ColumnName = "DataBits"
        columnDataBits.AutoIncrement = False
        columnDataBits.ReadOnly = False
        columnDataBits.Unique = False

        dtDataBits.Columns.Add(columnDataBits)

        Dim rowDataBits As DataRow
        rowDataBits = dtDataBits.NewRow
        rowDataBits.Item("DataBits") = "7"
        dtDataBits.Rows.Add(rowDataBits)
        rowDataBits = dtDataBits.NewRow
        rowDataBits.Item("DataBits") = "8"
        dtDataBits.Rows.Add(rowDataBits)

        Return dtDataBits
    End Function

    ''' <summary>
    ''' Offers "1" and "2" as digit strings.
    ''' </summary>
    Private Function GetStopBitsTable() As DataTable
        Dim dtStopBits As New DataTable("StopBits")

        Dim columnStopBits As New DataColumn
        columnStopBits.DataType = System.Type.GetType("System.String")
        columnStopBits.ColumnName = "StopBits"
        columnStopBits.AutoIncrement = False
        columnStopBits.ReadOnly = False
        columnStopBits.Unique = False

        dtStopBits.Columns.Add(columnStopBits)

        Dim rowStopBits As DataRow
        rowStopBits = dtStopBits.NewRow
        rowStopBits.Item("StopBits") = "1"
        dtStopBits.Rows.Add(rowStopBits)
        rowStopBits = dtStopBits.NewRow
        rowStopBits.Item("StopBits") = "2"
        dtStopBits.Rows.Add(rowStopBits)

        Return dtStopBits
    End Function

    ''' <summary>
    ''' Offers three text choices: None, XOnXOff and Hardware.
    ''' </summary>
    Private Function GetHandshakeTable() As DataTable
        Dim dtHandshake As New DataTable("Handshake")

        Dim columnHandshake As New DataColumn
        columnHandshake.DataType = System.Type.GetType("System.String")
        columnHandshake.ColumnName = "Handshake"
        columnHandshake.AutoIncrement = False
        columnHandshake.ReadOnly = False
        columnHandshake.Unique = False

        dtHandshake.Columns.Add(columnHandshake)

        Dim rowHandshake As DataRow
        rowHandshake = dtHandshake.NewRow
        rowHandshake.Item("Handshake") = "None"
        dtHandshake.Rows.Add(rowHandshake)
        rowHandshake = dtHandshake.NewRow
        rowHandshake.Item("Handshake") = "XOnXOff"
        dtHandshake.Rows.Add(rowHandshake)
        rowHandshake = dtHandshake.NewRow
        rowHandshake.Item("Handshake") = "Hardware"
        dtHandshake.Rows.Add(rowHandshake)

        Return dtHandshake
    End Function

    ''' <summary>
    ''' The five entries use the same words as the members of the System.IO.Ports Parity
    ''' enumeration.
    ''' </summary>
    Private Function GetParityTable() As DataTable
        Dim dtParity As New DataTable("Parity")

        Dim columnParity As New DataColumn
        columnParity.DataType = System.Type.GetType("System.String")
        columnParity.ColumnName = "Parity"
        columnParity.AutoIncrement = False
        columnParity.ReadOnly = False
        columnParity.Unique = False

        dtParity.Columns.Add(columnParity)

        Dim rowParity As DataRow
        rowParity = dtParity.NewRow
        rowParity.Item("Parity") = "None"
        dtParity.Rows.Add(rowParity)
        rowParity = dtParity.NewRow
        rowParity.Item("Parity") = "Odd"
        dtParity.Rows.Add(rowParity)
        rowParity = dtParity.NewRow
        rowParity.Item("Parity") = "Even"
        dtParity.Rows.Add(rowParity)
        rowParity = dtParity.NewRow
        rowParity.Item("Parity") = "Mark"
        dtParity.Rows.Add(rowParity)
        rowParity = dtParity.NewRow
        rowParity.Item("Parity") = "Space"
        dtParity.Rows.Add(rowParity)

        Return dtParity
    End Function

    ''' <summary>
    ''' Validates and stores the six boxes in order: port, baud rate, data bits, stop bits,
    ''' handshake, parity. Values come from each box's Text, not its selected item. Each value is
    ''' written and SaveSettings is called before the next box is checked. So if port and baud rate
    ''' are filled but data bits is empty, those two are already saved, the data-bit error is shown,
    ''' and nothing after it is written.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            If String.IsNullOrEmpty(Me.cmbPortName.Text) = True Then
                MessageBox.Show("You have not selected a serial port.", "Serial Port Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Sub inside the Try leaves without the restart prompt, so the form stays
                ' open for correction.
                Exit Sub
            Else
                Settings.SerialPortName = Me.cmbPortName.Text
                Call Settings.SaveSettings()
            End If

            If String.IsNullOrEmpty(Me.cmbBaudRate.Text) = True Then
                MessageBox.Show("You have not selected a serial baud rate.", "Baud Rate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Settings.SerialBaudRate = Me.cmbBaudRate.Text
                Call Settings.SaveSettings()
            End If

            If String.IsNullOrEmpty(Me.cmbDataBits.Text) = True Then
                MessageBox.Show("You have not selected a serial data bit.", "Data Bit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Settings.SerialDatabit = Me.cmbDataBits.Text
                Call Settings.SaveSettings()
            End If

            If String.IsNullOrEmpty(Me.cmbStopBits.Text) = True Then
                MessageBox.Show("You have not selected a serial stop bit.", "Stop Bit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Settings.SerialStopBit = Me.cmbStopBits.Text
                Call Settings.SaveSettings()
            End If

            If String.IsNullOrEmpty(Me.cmbHandshake.Text) = True Then
                MessageBox.Show("You have not selected a serial handshaking.", "Handshaking", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Settings.SerialHandshake = Me.cmbHandshake.Text
                Call Settings.SaveSettings()
            End If

            If String.IsNullOrEmpty(Me.cmbParity.Text) = True Then
                MessageBox.Show("You have not selected a serial parity.", "Parity", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Settings.Parity = Me.cmbParity.Text
                Call Settings.SaveSettings()
            End If

            ' Reached only when all six values passed. Yes calls Application.Exit, which ends the
            ' application rather than starting it again. No just closes this form.
            If MessageBox.Show("Setting will take affect when you restart program. Do you want to restart program now?", "Restart Program", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                System.Windows.Forms.Application.Exit()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("Error updating serial port config : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies each stored value into its box's Text. If the value matches a list entry, that entry
    ''' is shown as selected. An exception on any read skips the remaining boxes and shows the
    ''' error.
    ''' </summary>
    Private Sub ReadSettings()
        Try
            Dim sSerialPort As String = Settings.SerialPortName
            Me.cmbPortName.Text = sSerialPort

            Dim sBaudRate As String = Settings.SerialBaudRate
            Me.cmbBaudRate.Text = sBaudRate

            Dim sDataBit As String = Settings.SerialDatabit
            Me.cmbDataBits.Text = sDataBit

            ' The stop-bit value is read from strSerialStopBit, while SaveSettings writes
            ' SerialStopBit.
            Dim sStopBit As String = Settings.strSerialStopBit
            Me.cmbStopBits.Text = sStopBit

            Dim sHandshake As String = Settings.SerialHandshake
            Me.cmbHandshake.Text = sHandshake

            Dim sParity As String = Settings.Parity
            Me.cmbParity.Text = sParity

        Catch ex As Exception
            MsgBox("Error updating serial port config : " + ex.Message)
        End Try
    End Sub
End Class

' Records a maintenance transaction for the asset in ApplicationVariables.gAssetID. It creates a
' new one when gTransactionID is 0 or below and edits the existing one otherwise. Load binds the
' assigned-to, condition, customer and machine combos first, then PopulateForm fills the controls
' from the transaction, its aTransactionInfo row and the asset. Picking a machine shows that
' machine's latest transaction in the "Past" fields. Save validates, writes the transaction and
' its aTransactionInfo row, and, when the asset has maintenance set, resets the maintenance start
' date and condition and recomputes the next-maintenance date with CalculateMaintenance. The
' explorer bar runs Save alone, or Save followed by printing a capture of the form through
' OnPrintPage.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework

Public Class frmMaintenanceAddEdit
    ''' <summary>
    ''' Filled from the transaction's UserID in PopulateForm, but Save replaces it with gUserID
    ''' before writing, so the loaded value never reaches the database.
    ''' </summary>
    Private intUserID As Long
    ''' <summary>
    ''' Resets cbAssignedTo to the employee list. It clears the old binding and members before
    ''' rebinding, so no column settings from a previous list stay behind.
    ''' </summary>
    Private Sub PopulateAssignedTo()
        Try
            Me.cbAssignedTo.DataSource = Nothing
            Me.cbAssignedTo.ResetDisplayMember()
            Me.cbAssignedTo.ResetValueMember()
            ' Must run before the grid is bound, because cbAssignedTo_InitializeLayout reads
            ' osCheckedOutTo to pick its column layout when binding happens.
            Me.osCheckedOutTo.Value = "Employee"
            Me.PopulateAssignedToEmployee()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub
    Private Sub PopulateAssignedToEmployee()
        Try
            ' Loads the contacts of the internal company. The rows are bound by ContactID, and the
            ' last name is what the closed combo shows.
            Dim ds As DataSet = clsxContacts.GetFromCompanyIDDataset(ApplicationVariables.gInternalCompanyID)
            Me.cbAssignedTo.DataSource = ds.Tables(0)
            Me.cbAssignedTo.ValueMember = "ContactID"
            Me.cbAssignedTo.DisplayMember = "ContactLastName"
            Me.cbAssignedTo.DataBind()
            ' Preselects the first contact only when the list has rows. An empty list leaves the
            ' value unset.
            If ds.Tables(0).Rows.Count >= 1 Then
                Me.cbAssignedTo.Value = ds.Tables(0).Rows(0)("ContactID")
            End If

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds every company, sorted by name, with CompanyID as the value. Unlike the employee list,
    ''' nothing is preselected.
    ''' </summary>
    Private Sub PopulateAssignedOutToCompany()
        Try
            Dim ds As DataSet = clsxCompanies.GetDataSetSort("CompanyName")
            Me.cbAssignedTo.DataSource = ds.Tables(0)
            Me.cbAssignedTo.ValueMember = "CompanyID"
            Me.cbAssignedTo.DisplayMember = "CompanyName"
            Me.cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedOutToCompany :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by position, so the layout depends on the column order of the bound
    ''' table. The employee branch touches columns 0 to 3, so a table with fewer than four columns
    ''' would throw here. The company branch hides column 0 (the ID) and labels column 1 "Name".
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAssignedTo.InitializeLayout
        If Me.osCheckedOutTo.Value = "Employee" Then
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "First Name"
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Last Name"
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Width = 0
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Width = 0
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Else
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "id"
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Hidden = True
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
            Me.cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Name"
        End If
    End Sub
    Private Sub PopulateCondition()
        Try
            ' Binds conditions by ConditionID with the description as the displayed text.
            Dim ds As DataSet = clsDatabaseFunctions.ConditionGetDataset("", True)
            Me.cbCondition.DataSource = ds.Tables(0)
            Me.cbCondition.ValueMember = "ConditionID"
            Me.cbCondition.DisplayMember = "ConditionDescription"
            Me.cbCondition.DataBind()
            ' Defaults to the "Serviceable" condition. When editing, PopulateForm later overrides
            ' this with the asset's stored ConditionID.
            Me.cbCondition.Value = clsDatabaseFunctions.ConditionGetID("Serviceable")
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try
    End Sub
    Private Sub PopulateCustomers()
        Dim strSQL As String
        Dim ds As DataSet = New DataSet
        Try
            ' Only active companies whose type is named Customer, ordered by name. CompanyID
            ' becomes the value that Save sends as the customer.
            strSQL = "SELECT xCompanies.CompanyID, xCompanies.CompanyName FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanyTypes.CompanyTypeName = N'Customer') AND (xCompanies.CompanyIsActive = 1) ORDER BY xCompanies.CompanyName"
            Using connection = New SqlConnection(gConnectionString)
                Dim command As SqlCommand = New SqlCommand(strSQL, connection)
                connection.Open()
                Dim da As SqlDataAdapter = New SqlDataAdapter(command)
                ' The table is named here but read back as Tables(0), since the DataSet holds only
                ' this one.
                da.Fill(ds, "xCompanies")
            End Using
            Me.cmbCustomer.DataSource = ds.Tables(0)
            Me.cmbCustomer.ValueMember = "CompanyID"
            Me.cmbCustomer.DisplayMember = "CompanyName"
            Me.cmbCustomer.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCustomers :" & ex.Message)
        End Try
    End Sub
    Private Sub populateMachines()
        Dim strSQL As String
        Dim ds As DataSet = New DataSet
        Try
            ' GROUP BY returns each non-empty machine name once, in alphabetical order. Value and
            ' display are both the name, so Save stores the machine as text.
            strSQL = "SELECT TransactionInfoMachine FROM aTransactionInfo GROUP BY TransactionInfoMachine HAVING (TransactionInfoMachine <> '') ORDER BY TransactionInfoMachine"
            Using connection = New SqlConnection(gConnectionString)
                Dim command As SqlCommand = New SqlCommand(strSQL, connection)
                connection.Open()
                Dim da As SqlDataAdapter = New SqlDataAdapter(command)
                da.Fill(ds, "aTransactionInfo")
            End Using

            Me.cmbMachine.DataSource = ds.Tables(0)
            Me.cmbMachine.ValueMember = "TransactionInfoMachine"
            Me.cmbMachine.DisplayMember = "TransactionInfoMachine"
            Me.cmbMachine.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating populateMachines :" & ex.Message)
        End Try
    End Sub
    Private Sub cmbMachine_ValueChanged(sender As Object, e As EventArgs) Handles cmbMachine.ValueChanged
        Dim strSQL As String
        ' Stays 0 when no transaction matches. PopulatePreloadForm treats 0 as "no history" and
        ' resets the Past fields.
        Dim lngTransactionID As Long = 0
        Try
            ' TOP (1) with TransactionDate DESC picks the most recent transaction recorded for
            ' this machine name.
            strSQL = "SELECT TOP (1) aTransactionInfo.TransactionID FROM aTransactionInfo INNER JOIN eaTransaction ON aTransactionInfo.TransactionID = eaTransaction.TransactionID WHERE (aTransactionInfo.TransactionInfoMachine = @TransactionInfoMachine) ORDER BY eaTransaction.TransactionDate DESC"
            Using connection = New SqlConnection(gConnectionString)
                Dim command As SqlCommand = New SqlCommand(strSQL, connection)
                connection.Open()
                ' The combo's Text is used rather than its Value, so a typed name is looked up
                ' too. The trailing .Value sets the same value AddWithValue already gave.
                command.Parameters.AddWithValue("@TransactionInfoMachine", Me.cmbMachine.Text).Value = Me.cmbMachine.Text
                Dim rdr As SqlDataReader = command.ExecuteReader()
                ' The query returns at most one row. A DBNull ID leaves lngTransactionID at 0.
                While rdr.Read
                    If Not rdr.Item(0) Is DBNull.Value Then
                        lngTransactionID = rdr.Item(0)
                    End If
                End While
                rdr.Close()
                connection.Close()
            End Using
            ' Any exception in this handler is caught with no message, so the Past fields keep
            ' whatever they showed before.
            Call PopulatePreloadForm(lngTransactionID)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows the date, start hours, end hours and model of a past transaction in the read-only
    ''' "Past" controls. A transaction ID of 0 resets them to now and empty text.
    ''' </summary>
    Private Sub PopulatePreloadForm(lngTransactionID As Long)
        Dim sqlCommandString As String
        Dim ds As DataSet = New DataSet
        Dim ds2 As DataSet = New DataSet
        Dim ds3 As DataSet = New DataSet
        'Populate Form
        Try
            If Not lngTransactionID = 0 Then
                ds = clsDatabaseFunctions.TransactionGetSingleDataset(lngTransactionID)
                ' Reads Rows(0) without a row-count check. A missing transaction throws, and the
                ' Catch shows the error.
                Me.dtDatePast.Value = ds.Tables(0).Rows(0)("TransactionDate")
                sqlCommandString = "SELECT TransactionInfoID, TransactionID, CustomerID, TransactionInfoNumber, TransactionInfoMachine, TransactionInfoAirHumidity, TransactionInfoFilterType, TransactionInfoDirtyWetWgt, TransactionInfoDirtyDriedWgt, TransactionInfoDirtyDriedBackPressure, TransactionInfoDirtyDriedHumidity, TransactionInfoCleanDriedWgt, TransactionInfoCleanDriedBackPressure, TransactionInfoCleanDriedHumidity, TransactionInfoStartHours, TransactionInfoEndHours, TransactionInfoModel FROM aTransactionInfo WHERE(TransactionID = @TransactionID)"
                Using connection = New SqlConnection(gConnectionString)
                    Dim command As SqlCommand = New SqlCommand(sqlCommandString, connection)
                    connection.Open()
                    command.Parameters.AddWithValue("@TransactionID", lngTransactionID).Value = lngTransactionID
                    Dim da As SqlDataAdapter = New SqlDataAdapter(command)
                    da.Fill(ds3, "aTransactionInfo")
                End Using
                ' Without an aTransactionInfo row, only the date changes and the hours and model
                ' keep their previous text.
                If ds3.Tables(0).Rows.Count > 0 Then
                    If ds3.Tables(0).Rows(0)("TransactionInfoStartHours") Is DBNull.Value Then
                        ' A null hours value shows as "0", while a null model shows as empty text.
                        Me.txtStartHoursPast.Text = 0
                    Else
                        Me.txtStartHoursPast.Text = ds3.Tables(0).Rows(0)("TransactionInfoStartHours")
                    End If
                    If ds3.Tables(0).Rows(0)("TransactionInfoEndHours") Is DBNull.Value Then
                        Me.txtEndHoursPast.Text = 0
                    Else
                        Me.txtEndHoursPast.Text = ds3.Tables(0).Rows(0)("TransactionInfoEndHours")
                    End If
                    If ds3.Tables(0).Rows(0)("TransactionInfoModel") Is DBNull.Value Then
                        Me.txtModelPast.Text = ""
                    Else
                        Me.txtModelPast.Text = ds3.Tables(0).Rows(0)("TransactionInfoModel")
                    End If
                End If
            Else
                Me.dtDatePast.Value = Now()
                Me.txtStartHoursPast.Text = ""
                Me.txtEndHoursPast.Text = ""
                Me.txtModelPast.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show("Error PopulatePreloadForm " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The transaction part runs only when gTransactionID is nonzero. The asset part at the end
    ''' always runs, using gAssetID.
    ''' </summary>
    Private Sub PopulateForm()
        Dim sqlCommandString As String
        Dim ds As DataSet = New DataSet
        Dim ds2 As DataSet = New DataSet
        Dim ds3 As DataSet = New DataSet
        'Populate Form
        Try
            If ApplicationVariables.gTransactionID <> 0 Then
                ' When editing, the machine is locked, so the user cannot trigger the Past lookup
                ' from the combo.
                Me.cmbMachine.Enabled = False
                ds = clsDatabaseFunctions.TransactionGetSingleDataset(gTransactionID)
                Dim comments As String = ds.Tables(0).Rows(0)("TransactionComments")
                Dim lnghours As Integer = 0
                ' Save appends " Mileage " plus the start hours to the comments, and this splits
                ' them back apart. "Mileage " is 8 characters, so for "... By : First, Last
                ' Mileage 1200" the part before the match goes to txtComments, with its trailing
                ' space kept, and "1200" goes to txtStartHours. A match at position 0 falls to the
                ' Else branch.
                lnghours = comments.IndexOf("Mileage ")
                If lnghours > 0 Then
                    Me.txtComments.Text = comments.Substring(0, lnghours)
                    Me.txtStartHours.Text = comments.Substring(lnghours + 8)
                Else
                    Me.txtComments.Text = comments
                End If

                ' Both pickers get the same stored DateTime. Save recombines the date part of
                ' dtDate with the time part of dtTime.
                Me.dtDate.Value = ds.Tables(0).Rows(0)("TransactionDate")
                Me.dtTime.Value = ds.Tables(0).Rows(0)("TransactionDate")
                Me.txtCost.Text = ds.Tables(0).Rows(0)("TransactionCost")
                Me.txtInvoiceNo.Text = ds.Tables(0).Rows(0)("TransactionInvoice") 'Invoice No
                Me.txtPONo.Text = ds.Tables(0).Rows(0)("TransactionPO") 'Purchase Order
                ' The option is set before the assigned value, so the layout branch in
                ' cbAssignedTo_InitializeLayout follows the stored type on any later rebinding.
                Me.osCheckedOutTo.Value = ds.Tables(0).Rows(0)("TransactionAssignedType")
                Me.cbAssignedTo.Value = ds.Tables(0).Rows(0)("TransactionAssignedTo")
                ' gAssetID is overwritten with the transaction's asset, so the asset query below
                ' and any later Save use this asset.
                ApplicationVariables.gAssetID = ds.Tables(0).Rows(0)("AssetID")
                intUserID = ds.Tables(0).Rows(0)("UserID")
                ' get condition
                Dim asset As DataSet = clseaAsset.GetDataSet(ApplicationVariables.gAssetID)
                ' The condition comes from the asset record, not from the transaction.
                Me.cbCondition.Value = asset.Tables(0).Rows(0)("ConditionID")
                asset.Dispose()
                sqlCommandString = "SELECT TransactionInfoID, TransactionID, CustomerID, TransactionInfoNumber, TransactionInfoMachine, TransactionInfoAirHumidity, TransactionInfoFilterType, TransactionInfoDirtyWetWgt, TransactionInfoDirtyDriedWgt, TransactionInfoDirtyDriedBackPressure, TransactionInfoDirtyDriedHumidity, TransactionInfoCleanDriedWgt, TransactionInfoCleanDriedBackPressure, TransactionInfoCleanDriedHumidity, TransactionInfoStartHours, TransactionInfoEndHours, TransactionInfoModel FROM aTransactionInfo WHERE(TransactionID = @TransactionID)"
                Using connection = New SqlConnection(gConnectionString)
                    Dim command As SqlCommand = New SqlCommand(sqlCommandString, connection)
                    connection.Open()
                    command.Parameters.AddWithValue("@TransactionID", gTransactionID).Value = gTransactionID
                    Dim da As SqlDataAdapter = New SqlDataAdapter(command)
                    da.Fill(ds3, "aTransactionInfo")
                End Using
                ' With no aTransactionInfo row, the measurement fields keep their defaults.
                If ds3.Tables(0).Rows.Count > 0 Then
                    Me.cmbCustomer.Value = ds3.Tables(0).Rows(0)("CustomerID")
                    Me.cmbMachine.Value = ds3.Tables(0).Rows(0)("TransactionInfoMachine")
                    ' These columns have no DBNull check. A null value raises an exception in the
                    ' assignment, the Catch shows it, and the fields after it stay unfilled.
                    Me.txtTransactionNumber.Text = ds3.Tables(0).Rows(0)("TransactionInfoNumber")
                    Me.txtAirHumidity.Text = ds3.Tables(0).Rows(0)("TransactionInfoAirHumidity")
                    Me.txtDirtyWetWgt.Text = ds3.Tables(0).Rows(0)("TransactionInfoDirtyWetWgt")
                    Me.txtDirtyDriedWgt.Text = ds3.Tables(0).Rows(0)("TransactionInfoDirtyDriedWgt")
                    Me.txtDirtyDriedBackPressure.Text = ds3.Tables(0).Rows(0)("TransactionInfoDirtyDriedBackPressure")
                    Me.txtDirtyDriedHumidity.Text = ds3.Tables(0).Rows(0)("TransactionInfoDirtyDriedHumidity")
                    Me.txtCleanWgt.Text = ds3.Tables(0).Rows(0)("TransactionInfoCleanDriedWgt")
                    Me.txtCleanBackPressure.Text = ds3.Tables(0).Rows(0)("TransactionInfoCleanDriedBackPressure")
                    Me.txtCleanHumidity.Text = ds3.Tables(0).Rows(0)("TransactionInfoCleanDriedHumidity")
                    If ds3.Tables(0).Rows(0)("TransactionInfoStartHours") Is DBNull.Value Then
                        ' This replaces any mileage parsed from the comments above. The parsed
                        ' value survives only when no aTransactionInfo row exists.
                        Me.txtStartHours.Text = 0
                    Else
                        Me.txtStartHours.Text = ds3.Tables(0).Rows(0)("TransactionInfoStartHours")
                    End If
                    If ds3.Tables(0).Rows(0)("TransactionInfoEndHours") Is DBNull.Value Then
                        Me.txtEndHours.Text = 0
                    Else
                        Me.txtEndHours.Text = ds3.Tables(0).Rows(0)("TransactionInfoEndHours")
                    End If
                    If ds3.Tables(0).Rows(0)("TransactionInfoModel") Is DBNull.Value Then
                        Me.txtModel.Text = ""
                    Else
                        Me.txtModel.Text = ds3.Tables(0).Rows(0)("TransactionInfoModel")
                    End If
                End If
            End If
            ' Reads the asset number, type name and serial number of gAssetID, joined to its asset
            ' type.
            sqlCommandString = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeName, eaAsset.AssetUserDefined10, eaAsset.AssetSerialNo, eaAssetType.AssetTypeModel  FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID WHERE(eaAsset.AssetID = @AssetID)"
            Using connection = New SqlConnection(gConnectionString)
                Dim command As SqlCommand = New SqlCommand(sqlCommandString, connection)
                connection.Open()
                command.Parameters.AddWithValue("@AssetID", gAssetID).Value = gAssetID
                Dim da As SqlDataAdapter = New SqlDataAdapter(command)
                da.Fill(ds2, "eaAsset")
            End Using
            ' The fields are filled only when exactly one asset row comes back.
            If ds2.Tables(0).Rows.Count = 1 Then
                Me.txtAssetNumber.Text = ds2.Tables(0).Rows(0)("AssetNo")
                Me.txtAssetType.Text = ds2.Tables(0).Rows(0)("AssetTypeName")
                ' txtCleanWgt receives AssetSerialNo here, after the aTransactionInfo value set
                ' above. This is the text the control holds after load, and Save converts it to
                ' Decimal.
                Me.txtCleanWgt.Text = ds2.Tables(0).Rows(0)("AssetSerialNo")
            End If
        Catch ex As Exception
            MessageBox.Show("Error PopulateForm " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing one message. For
    ''' example, a txtCost of "abc" with everything else valid shows "Cost must be numeric" and
    ''' returns False.
    ''' </summary>
    Private Function validateform() As Boolean
        'Vaidate Form Entries
        Dim isvalid As Boolean = True
        Try
            ' dtDate returns DBNull when the user clears the picker.
            If Me.dtDate.Value Is DBNull.Value Then
                isvalid = False
                MessageBox.Show("Completion Date must not be empty")
            ElseIf Me.cbAssignedTo.Value = 0 Then
                isvalid = False
                MessageBox.Show("Assigned To must not be empty")
            ElseIf Me.cbCondition.Value = 0 Then
                isvalid = False
                MessageBox.Show("Condition must not be empty")
            ElseIf Me.txtCost.Text <> "" AndAlso Not IsNumeric(Me.txtCost.Text) Then
                isvalid = False
                MessageBox.Show("Cost must be numeric")
            ElseIf Not IsNumeric(Me.txtStartHours.Text) Then
                If (Me.txtStartHours.Text.Length > 0) Then ' only validate mileage if there is any data entered
                    isvalid = False
                    MessageBox.Show("Mileage must be numeric")
                End If
            End If
        Catch ex As Exception
            ' After an exception the function returns False.
            isvalid = False
            MessageBox.Show("Error Validate Form" & ex.Message)
        End Try
        ' True only when no check failed and nothing threw.
        validateform = isvalid
    End Function
    ''' <summary>
    ''' Sets eaAsset.AssetNextMaintenance from the asset's occurrence rule, counted from the current
    ''' date rather than the form's date. Any failure is shown.
    ''' </summary>
    Private Sub CalculateMaintenance(lngID As Long)
        Dim dstable As DataSet
        Dim iCounter As Integer
        Dim dtsubsequentdate As Date
        Dim intweeks As Integer
        Dim intdiffervalue As Integer
        Try
            ' Get Maintenance type
            dstable = clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, " _
                          & "eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, " _
                          & "eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, " _
                          & "eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, " _
                          & "eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaAsset.AssetNextMaintenance " _
                          & "FROM eaAsset INNER JOIN " _
                          & "eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN " _
                          & "eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " _
                          & "WHERE (eaAsset.AssetIsMaintained = 1) AND (eaAsset.AssetID = " & lngID & ")", "table1")
            ' The query returns rows only for a maintained asset (AssetIsMaintained = 1) that has
            ' a maintenance record and an occurrence rule. With no rows, the loop does not run and
            ' nothing is updated.
            For iCounter = 0 To dstable.Tables(0).Rows.Count - 1
                ' MaintenanceOccursTabSelected chooses the rule. 0 reads a date from the
                ' description, 1 is weekly, 2 is monthly, 3 is one year ahead and 4 is yesterday.
                ' Any other value leaves dtsubsequentdate unchanged, which on the first row is the
                ' default Date.
                Select Case dstable.Tables(0).Rows(iCounter)("MaintenanceOccursTabSelected")
                    Case 0
                        dtsubsequentdate = dstable.Tables(0).Rows(iCounter)("MaintenanceOccursDescription")
                    Case 1
                        ' Converts the week count into days for the offset below.
                        intweeks = dstable.Tables(0).Rows(iCounter)("MaintenanceOccursNoOfWeeks") * 7
                        intdiffervalue = dstable.Tables(0).Rows(iCounter)("MaintenanceOccursDayOfTheWeek")
                        Dim intdiffer As Integer
                        ' Counts days from today to a Monday. Monday to Saturday reach the next
                        ' Monday, while Sunday gets 8 and skips tomorrow to the Monday after. For
                        ' example, on a Wednesday with NoOfWeeks 2, the date moves 5 + 14 = 19
                        ' days.
                        Select Case System.DateTime.Now().DayOfWeek
                            Case DayOfWeek.Sunday
                                intdiffer = 8
                            Case DayOfWeek.Monday
                                intdiffer = 7
                            Case DayOfWeek.Tuesday
                                intdiffer = 6
                            Case DayOfWeek.Wednesday
                                intdiffer = 5
                            Case DayOfWeek.Thursday
                                intdiffer = 4
                            Case DayOfWeek.Friday
                                intdiffer = 3
                            Case DayOfWeek.Saturday
                                intdiffer = 2
                        End Select
                        ' The current time of day is kept here, but only the date part is written
                        ' by the UPDATE below.
                        dtsubsequentdate = System.DateTime.Now().AddDays(intdiffer + intweeks) 'determine
                    Case 2
                        Dim intmonths As Integer = dstable.Tables(0).Rows(iCounter)("MaintenanceOccursNoOfMonths")
                        Dim intdays As Integer = dstable.Tables(0).Rows(iCounter)("MaintenanceOccursNoOfDays")
                        Dim intdayoftheweek As Integer = dstable.Tables(0).Rows(iCounter)("MaintenanceOccursDayOfTheWeek")
                        intweeks = dstable.Tables(0).Rows(iCounter)("MaintenanceOccursNoOfDays") * 7
                        ' With no weekday set, the result is the given day number in the month
                        ' intmonths ahead. For example, on the 20th with 1 month and day 5,
                        ' back 15 days and then AddMonths(1) gives the 5th of next month.
                        If intdayoftheweek = 0 Then
                            ' If intdays is past today's day, the difference is negative and
                            ' AddDays moves forward. For example, on the 3rd with day 10, -7 times
                            ' -1 adds 7 days. AddMonths then clamps to the month's end: on Jan 31
                            ' with day 31 and 1 month, the result is the last day of February.
                            intdiffervalue = Now.Day - intdays
                            dtsubsequentdate = Now.AddDays(intdiffervalue * -1).AddMonths(intmonths)
                        Else
                            ' This steps back to day 1 of the target month, then forward to the
                            ' Monday after it plus intweeks, which is NoOfDays times seven. For
                            ' example, if that first day is a Wednesday and NoOfDays is 1, it moves
                            ' 5 + 7 = 12 days.
                            intdiffervalue = Now.Day - 1
                            ' Starting from day 1, AddMonths always lands on day 1 of the target
                            ' month.
                            dtsubsequentdate = Now.AddDays(intdiffervalue * -1).AddMonths(intmonths) 'first day of nextmonth
                            Dim intdiffer As Integer
                            ' Each branch adds intdays, and the AddDays below subtracts it again,
                            ' so intdays cancels out. Only the weekday offset and intweeks move
                            ' the date.
                            Select Case dtsubsequentdate.DayOfWeek
                                Case DayOfWeek.Sunday
                                    intdiffer = 8 + intdays
                                Case DayOfWeek.Monday
                                    intdiffer = 7 + intdays
                                Case DayOfWeek.Tuesday
                                    intdiffer = 6 + intdays
                                Case DayOfWeek.Wednesday
                                    intdiffer = 5 + intdays
                                Case DayOfWeek.Thursday
                                    intdiffer = 4 + intdays
                                Case DayOfWeek.Friday
                                    intdiffer = 3 + intdays
                                Case DayOfWeek.Saturday
                                    intdiffer = 2 + intdays
                            End Select
                            dtsubsequentdate = dtsubsequentdate.AddDays(intdiffer - intdays + intweeks)
                        End If
                    Case 3
                        ' A fixed one year from now.
                        dtsubsequentdate = Now.AddYears(1) ' determine
                    Case 4
                        ' One day before now, which makes the asset due immediately.
                        dtsubsequentdate = Now.AddDays(-1) ' determine
                End Select
                ' The date is written as yyyy-MM-dd with a fixed 12:00:00 time. CONVERT style 102
                ' lets SQL Server parse it regardless of the server's language settings.
                Dim ssqlstring As String = "UPDATE eaAsset SET AssetNextMaintenance = " _
                & "CONVERT(DATETIME, '" & Format(dtsubsequentdate, "yyyy-MM-dd") & " 12:00:00', 102) WHERE(AssetID = " & dstable.Tables(0).Rows(iCounter)("AssetID") & ")"
                ' One UPDATE runs per returned row, keyed by that row's AssetID.
                clsGeneralMethods.nonquerySQL(ssqlstring)
            Next
        Catch ex As Exception
            ' Any failure is shown under a "Maintenance" caption, and the remaining rows are
            ' skipped.
            MessageBox.Show(ex.Message, "Maintenance")
        End Try
    End Sub
    ''' <summary>
    ''' The combos are bound before PopulateForm so it can set their values against loaded lists.
    ''' dtDate and dtTime default to now, and PopulateForm overwrites them only when editing.
    ''' </summary>
    Private Sub frmMaintenanceEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Initialize Form
        Try
            Call PopulateAssignedTo()
            Call PopulateCondition()
            Call PopulateCustomers()
            Me.dtDate.Value = Now()
            Me.dtTime.Value = Now()
            ' Must come before PopulateForm, which sets cmbMachine.Value to a name that has to
            ' exist in this list.
            Call populateMachines()
            Call PopulateForm()
            ' The Past fields show only when g_strMELVIMEXIsActive converts to True. CBool throws
            ' on text that is neither a Boolean nor a number, which lands in the Catch.
            If CBool(g_strMELVIMEXIsActive) Then
                Me.txtModelPast.Visible = True
                Me.dtDatePast.Visible = True
                Me.txtStartHoursPast.Visible = True
                Me.txtEndHoursPast.Visible = True
            Else
                Me.txtModelPast.Visible = False
                Me.dtDatePast.Visible = False
                Me.txtStartHoursPast.Visible = False
                Me.txtEndHoursPast.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the whole path completes. It returns False on a validation failure, a
    ''' declined prompt or an exception. On success it shows a status for one second and closes the
    ''' form.
    ''' </summary>
    Private Function Save() As Boolean
        Dim strLastName As String = ""
        Dim strFirstName As String = ""
        Dim strSQL As String
        Dim dstable As DataSet
        Dim intentryType As Integer
        Dim strComments As String
        Dim intstatusid As Integer
        Dim isSaved As Boolean = False
        Dim dtCreateDate As DateTime
        Try
            If validateform() = True Then
                ' Checks whether the selected person is the asset's maintenance assignee. With
                ' "Company" chosen, the selected value is compared with the contact's CompanyID,
                ' otherwise with ContactID. A match supplies the first and last name directly.
                strSQL = "SELECT xContacts.ContactFirstName, xContacts.ContactLastName " _
               & "FROM eaMaintenance INNER JOIN " _
               & "xContacts ON eaMaintenance.MaintenanceAssignedToID = xContacts.ContactID INNER JOIN " _
               & "eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID " _
               & "WHERE(eaAsset.AssetID = " & ApplicationVariables.gAssetID & ") And (xContacts." & If(Me.osCheckedOutTo.Value = "Company", "CompanyID", "ContactID") & " = " & CLng(Me.cbAssignedTo.Value) & ")"
                dstable = clsGeneralMethods.returnSQLDataset(strSQL, "table")
                ' No match means the selected value is not the asset's assignee, or the asset has
                ' no maintenance record.
                If dstable.Tables(0).Rows.Count <= 0 Then
                    Dim strCustomer As String = mdlStartUp.Settings.Customer
                    ' With the MELVIMEX customer setting the name is looked up without asking.
                    ' Every other setting asks first.
                    Select Case strCustomer
                        Case "MELVIMEX"
                            ' The fallback always looks up by ContactID, even when "Company" is
                            ' chosen. No row gives empty names.
                            Dim strsql1 As String = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE ContactID = " & CLng(Me.cbAssignedTo.Value)
                            dstable.Clear()
                            dstable = clsGeneralMethods.returnSQLDataset(strsql1, "table")
                            If dstable.Tables(0).Rows.Count <= 0 Then
                                strFirstName = ""
                                strLastName = ""
                            Else
                                strFirstName = dstable.Tables(0).Rows(0)("ContactFirstName")
                                strLastName = dstable.Tables(0).Rows(0)("ContactLastName")
                            End If
                        Case Else
                            ' Answering No returns False before anything is written.
                            If MessageBox.Show("Maintenance was not done by assigned personel. Did you want to proceed?", "Maintnence Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                Exit Function
                            End If
                            Dim strsql1 As String = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE ContactID = " & CLng(Me.cbAssignedTo.Value)
                            dstable.Clear()
                            dstable = clsGeneralMethods.returnSQLDataset(strsql1, "table")
                            If dstable.Tables(0).Rows.Count <= 0 Then
                                strFirstName = ""
                                strLastName = ""
                            Else
                                strFirstName = dstable.Tables(0).Rows(0)("ContactFirstName")
                                strLastName = dstable.Tables(0).Rows(0)("ContactLastName")
                            End If
                    End Select
                Else
                    strFirstName = dstable.Tables(0).Rows(0)("ContactFirstName")
                    strLastName = dstable.Tables(0).Rows(0)("ContactLastName")
                End If
                ' The saved transaction always carries the logged-in user, not the user loaded
                ' with the transaction.
                intUserID = gUserID
                intentryType = 1 'Test Entry
                If String.IsNullOrEmpty(Me.txtComments.Text) Then
                    ' For example, a comment "oil" with start hours 1200 becomes "<now> - By :
                    ' First, Last(oil) Mileage 1200". PopulateForm splits this at "Mileage " when
                    ' the transaction is reopened.
                    strComments = Date.Now() & " - By : " & strFirstName & ", " & strLastName
                Else
                    strComments = Date.Now() & " - By : " & strFirstName & ", " & strLastName & "(" & Me.txtComments.Text & ")"
                End If
                If Me.txtStartHours.Text.Length > 0 Then
                    strComments = strComments & " Mileage " & Me.txtStartHours.Text
                End If
                ' Kept for the asset condition update, which happens only when maintenance is set.
                intstatusid = Me.cbCondition.Value
                If Me.txtCost.Text = "" Then
                    ' An empty cost becomes "0" so that CLng below succeeds. Cost is stored as
                    ' Long, so a fractional cost is rounded: "12.7" becomes 13.
                    Me.txtCost.Text = 0
                End If
                ' Only the date part of dtDate and the time part of dtTime are used.
                dtCreateDate = CDate(Me.dtDate.Value).Date.Add(CDate(Me.dtTime.Value).TimeOfDay)
                ' 0 or below inserts a new transaction. The update path passes the cost, PO and
                ' invoice through CleanInput and sends gDefaultContactID as the last value, while
                ' the insert sends the raw text.
                If gTransactionID <= 0 Then
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(1), dtCreateDate, 0, 0, ApplicationVariables.gAssetID, intUserID, intentryType, strComments, CLng(Me.txtCost.Text), Me.cbAssignedTo.Value, Me.txtPONo.Text, Me.txtInvoiceNo.Text, CStr(Me.osCheckedOutTo.Value), Me.cbAssignedTo.Value, Nothing)
                Else
                    clsDatabaseFunctions.TransactionUpdate(gTransactionID, clsDatabaseFunctions.getTransactionTypeID(1), dtCreateDate, 0, 0, gAssetID, intUserID, 1, strComments, CLng(clsGeneralMethods.CleanInput(Me.txtCost.Text)), Me.cbAssignedTo.Value, clsGeneralMethods.CleanInput(Me.txtPONo.Text), clsGeneralMethods.CleanInput(Me.txtInvoiceNo.Text), CStr(Me.osCheckedOutTo.Value), gDefaultContactID)
                End If
                ' Only for an asset with maintenance set, three writes run in this order. The
                ' maintenance start date is reset to now, the asset's condition is set to the
                ' chosen one, and the next maintenance date is recomputed. For other assets the
                ' condition is not written.
                If clsDatabaseFunctions.MaintenanceCheckIfSet(ApplicationVariables.gAssetID) Then
                    clsDatabaseFunctions.MaintenanceUpdateStartDate(CLng(clseaAsset.GetDataSet(ApplicationVariables.gAssetID).Tables(0).Rows(0)("MaintenanceID")), System.DateTime.Now)
                    clseaAsset.Update(ApplicationVariables.gAssetID, New SqlParameter("@ConditionID", intstatusid))
                    Call CalculateMaintenance(ApplicationVariables.gAssetID)
                End If
                Dim dtdirtywetwgt As Decimal
                Dim dtdirtydriedwgt As Decimal
                Dim dtdirtydriedbackpressure As Decimal
                Dim dtdirtydriedhumidity As Decimal
                Dim dtcleanwgt As Decimal
                Dim dtcleanbackpressure As Decimal
                Dim dtcleanhumidity As Decimal
                Dim dtstarthours As Decimal
                Dim dtendhours As Decimal

                ' The text is converted to Decimal implicitly, so a non-numeric reading throws.
                ' The Catch then shows the error and returns False, after the transaction and
                ' maintenance writes above have already run.
                If String.IsNullOrEmpty(Me.txtDirtyWetWgt.Text) Then
                    dtdirtywetwgt = 0.0
                Else
                    dtdirtywetwgt = Me.txtDirtyWetWgt.Text
                End If
                If String.IsNullOrEmpty(Me.txtDirtyDriedWgt.Text) Then
                    dtdirtydriedwgt = 0.0
                Else
                    dtdirtydriedwgt = Me.txtDirtyDriedWgt.Text
                End If
                If String.IsNullOrEmpty(Me.txtDirtyDriedBackPressure.Text) Then
                    dtdirtydriedbackpressure = 0.0
                Else
                    dtdirtydriedbackpressure = Me.txtDirtyDriedBackPressure.Text
                End If
                If String.IsNullOrEmpty(Me.txtDirtyDriedHumidity.Text) Then
                    dtdirtydriedhumidity = 0.0
                Else
                    dtdirtydriedhumidity = Me.txtDirtyDriedHumidity.Text
                End If
                If String.IsNullOrEmpty(Me.txtCleanWgt.Text) Then
                    dtcleanwgt = 0.0
                Else
                    dtcleanwgt = Me.txtCleanWgt.Text
                End If
                If String.IsNullOrEmpty(Me.txtCleanBackPressure.Text) Then
                    dtcleanbackpressure = 0.0
                Else
                    dtcleanbackpressure = Me.txtCleanBackPressure.Text
                End If
                If String.IsNullOrEmpty(Me.txtCleanHumidity.Text) Then
                    dtcleanhumidity = 0.0
                Else
                    dtcleanhumidity = Me.txtCleanHumidity.Text
                End If
                If String.IsNullOrEmpty(Me.txtStartHours.Text) Then
                    dtstarthours = 0.0
                Else
                    dtstarthours = Me.txtStartHours.Text
                End If
                If String.IsNullOrEmpty(Me.txtEndHours.Text) Then
                    dtendhours = 0.0
                Else
                    dtendhours = Me.txtEndHours.Text
                End If
                ' For a new entry, the ID is fetched by asset and assignee after the insert above.
                ' It stays in the global gTransactionID after this form closes.
                If gTransactionID <= 0 Then
                    gTransactionID = clsDatabaseFunctions.TransactionGetID(ApplicationVariables.gAssetID, Me.cbAssignedTo.Value)
                    clsaTransactionInfo.Insert(ApplicationVariables.gTransactionID, CLng(Me.cmbCustomer.Value), Me.txtTransactionNumber.Text, Me.cmbMachine.Text, Me.txtAirHumidity.Text, Me.txtAssetType.Text, dtdirtywetwgt, dtdirtydriedwgt, dtdirtydriedbackpressure, dtdirtydriedhumidity, dtcleanwgt, dtcleanbackpressure, dtcleanhumidity, dtstarthours, dtendhours, Me.txtModel.Text)
                Else
                    ' The existing aTransactionInfo row is found by its transaction ID and then
                    ' overwritten with every field.
                    clsaTransactionInfo.Update(clsaTransactionInfo.GetIDbyTransactionID(gTransactionID), ApplicationVariables.gTransactionID, CLng(Me.cmbCustomer.Value), Me.txtTransactionNumber.Text, Me.cmbMachine.Text, Me.txtAirHumidity.Text, Me.txtAssetType.Text, dtdirtywetwgt, dtdirtydriedwgt, dtdirtydriedbackpressure, dtdirtydriedhumidity, dtcleanwgt, dtcleanbackpressure, dtcleanhumidity, dtstarthours, dtendhours, Me.txtModel.Text)
                End If
                isSaved = True
                lblStatus.Text = "Maintance Saved..."
                lblStatus.Visible = True
                ' DoEvents lets the status label paint before the one-second sleep blocks the UI
                ' thread and the form closes.
                Application.DoEvents()
                Threading.Thread.Sleep(1000)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
        Save = isSaved
    End Function
    ''' <summary>
    ''' Dispatches on the group and item captions, so these strings must match the explorer bar
    ''' texts exactly.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim groupKey As String = e.Item.Group.Text
            Select Case groupKey
                Case "Maintenance"
                    Select Case e.Item.Text

                        Case "Print / Save"
                            ' Printing happens only when Save returned True.
                            If Not Save() Then Exit Sub
                            Dim pd As New System.Drawing.Printing.PrintDocument
                            AddHandler pd.PrintPage, AddressOf OnPrintPage
                            ' A landscape page pairs with OnPrintPage, which rotates the captured
                            ' image before drawing it.
                            pd.PrinterSettings.DefaultPageSettings.Landscape = True
                            ' Print raises PrintPage once. The handler never sets HasMorePages, so
                            ' one page is printed.
                            pd.Print()
                            pd.Dispose()
                        Case "Save"
                            ' The result is not used, since Save shows its own messages.
                            Save()
                        Case "Exit"
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows dirty dried weight minus clean weight, with an empty box counted as 0. For example,
    ''' 12.5 and 10 give "Weight Diff = 2.5". Text that cannot convert to Double throws, and the
    ''' message is shown.
    ''' </summary>
    Private Sub txtDirtyDriedWgt_ValueChanged(sender As Object, e As EventArgs) Handles txtDirtyDriedWgt.ValueChanged
        Try
            Dim intDeDriWgt As Double
            If String.IsNullOrEmpty(Me.txtDirtyDriedWgt.Text) Then
                intDeDriWgt = 0.0
            Else
                intDeDriWgt = Me.txtDirtyDriedWgt.Text
            End If
            Dim intCleanWgt As Double
            If String.IsNullOrEmpty(Me.txtCleanWgt.Text) Then
                intCleanWgt = 0.0
            Else
                intCleanWgt = Me.txtCleanWgt.Text
            End If
            Me.lblWeightDiff.Text = "Weight Diff = " & intDeDriWgt - intCleanWgt
        Catch ex As Exception
            MessageBox.Show("Value entered is not a numeric value.")
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the calculation in txtDirtyDriedWgt_ValueChanged, so the difference updates
    ''' whichever of the two boxes changes.
    ''' </summary>
    Private Sub txtCleanWgt_ValueChanged(sender As Object, e As EventArgs) Handles txtCleanWgt.ValueChanged
        Try
            Dim intDeDriWgt As Double
            If String.IsNullOrEmpty(Me.txtDirtyDriedWgt.Text) Then
                intDeDriWgt = 0.0
            Else
                intDeDriWgt = Me.txtDirtyDriedWgt.Text
            End If
            Dim intCleanWgt As Double
            If String.IsNullOrEmpty(Me.txtCleanWgt.Text) Then
                intCleanWgt = 0.0
            Else
                intCleanWgt = Me.txtCleanWgt.Text
            End If
            Me.lblWeightDiff.Text = "Weight Diff = " & intDeDriWgt - intCleanWgt
        Catch ex As Exception
            MessageBox.Show("Value entered is not a numeric value.")
        End Try
    End Sub
#Region "Print"
    ''' <summary>
    ''' Captures the form as a bitmap with PrintWindow into a memory DIB, rotates it 90 degrees and
    ''' stretches it onto the printed page.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Get the form image.
        Dim dest_hwnd As IntPtr = Me.Handle

        ' Get the window DC.
        Dim src_dc As IntPtr = Win32APICall.GetDC(IntPtr.Zero)

        ' Make a memory DC for the DIB.
        Dim dest_dc As IntPtr = Win32APICall.CreateCompatibleDC(src_dc)

        ' Release the window DC.
        Win32APICall.ReleaseDC(IntPtr.Zero, src_dc)

        ' Make a DIB to draw into.
        Dim bm_info As New Win32APICall.BITMAPINFOHEADER
        ' A 24-bit image the size of the form's outer bounds. A positive biHeight gives a
        ' bottom-up DIB.
        bm_info.biBitCount = 24
        bm_info.biClrImportant = 0
        bm_info.biClrUsed = 0
        bm_info.biCompression = 0
        bm_info.biSize = 40
        bm_info.biHeight = Me.Height
        bm_info.biPlanes = 1
        bm_info.biSizeImage = 0
        bm_info.biWidth = Me.Width
        bm_info.biXPelsPerMeter = 0
        bm_info.biYPelsPerMeter = 0
        Dim bits As IntPtr = Nothing
        ' The returned bits pointer is not read. The DIB handle alone is passed to
        ' Bitmap.FromHbitmap.
        Dim dib As IntPtr = Win32APICall.CreateDIBSection(dest_dc, _
             bm_info, 0, bits, IntPtr.Zero, 0)

        ' Selecting the DIB into the memory DC makes drawing on that DC land in the DIB. The
        ' previous object is kept so it can be restored.
        Dim old_dib As IntPtr = Win32APICall.SelectObject(dest_dc, dib)

        ' Print the window into it.
        Win32APICall.PatBlt(dest_dc, 0, 0, Me.Width, Me.Height, &HFF0062)
        ' Asks the window to render itself into the memory DC.
        Win32APICall.PrintWindow(dest_hwnd, dest_dc, 0)
        ' Restores the original object so the DIB is no longer selected in the DC before it is
        ' read and later deleted.
        Win32APICall.SelectObject(dest_dc, old_dib)

        ' Display the result.
        Dim bm As Bitmap = Bitmap.FromHbitmap(dib)
        ' Rotates clockwise so the image runs along the page's other axis.
        bm.RotateFlip(RotateFlipType.Rotate90FlipNone)

        ' Display roughly what it will look like.
        Dim wid As Integer = CInt(e.PageBounds.Width * 0.95)
        ' Each side is scaled to 95% of the page independently, so the aspect ratio is not kept.
        ' For example, a 1100 x 850 page gets a 1045 x 807 image.
        Dim hgt As Integer = CInt(e.PageBounds.Height * 0.95)
        e.Graphics.DrawImage(bm, 0, 0, wid, hgt)
        bm.Dispose()

        ' Dispose of system resources.
        Win32APICall.DeleteDC(dest_dc)
        ' The memory DC and the DIB are released here, after the Bitmap made from the DIB has been
        ' disposed.
        Win32APICall.DeleteObject(dib)
    End Sub
#End Region

End Class

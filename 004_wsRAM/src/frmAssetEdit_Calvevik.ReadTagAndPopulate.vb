' Reads an RFID tag on a background worker, checks whether an asset number already exists, and
' fills the asset edit form either from preset global values (new asset) or from the stored asset
' row. CallRFiDMonitor starts the worker, whose DoWork calls WaitForRFiDData off the UI thread.
' RunWorkerCompleted then writes the trimmed, length-limited tag into the asset number box and
' restores the button. The Load handler copies region, zone, site and location globals into
' fields, clears those globals, then fills labels, combo lists, the asset and its maintenance in
' that order. FormClosing resets the site and location globals and disposes the worker.
Imports System.ComponentModel

Partial Public Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the blocking serial-port read; WithEvents wires its DoWork and RunWorkerCompleted
    ''' handlers below.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

#Region "Read Tag"


    ''' <summary>
    ''' The button is disabled before the worker starts, so a second click cannot reach
    ''' RunWorkerAsync while a read is running; RunWorkerCompleted re-enables it and resets its
    ''' caption.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            ' Lets the button repaint with its new caption before the worker is started.
            Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called from FormClosing so the worker component is disposed with the form.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so no controls are touched here; the returned string becomes
    ''' e.Result for RunWorkerCompleted, and e.Argument is Nothing because RunWorkerAsync is called
    ''' without an argument.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim Worker = CType(sender, BackgroundWorker)
        e.Result = WaitForRFiDData(e.Argument, Worker, e)
    End Sub

    ''' <summary>
    ''' Runs after DoWork finishes; on an error only a message is shown and the asset number box is
    ''' left unchanged.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            MsgBox(e.Error.Message)
        ElseIf Not e.Cancelled Then
            ' Trim strips leading and trailing spaces, then Mid keeps the first intRFiDCodeLength
            ' characters; with a length of 10, " 0012345678AB " becomes "0012345678", and a
            ' shorter string is kept whole.
            txtAssetNo.Text = Mid(Trim(e.Result), 1, mdlStartUp.intRFiDCodeLength)
        End If
        ' Runs on both the error and success paths, undoing what CallRFiDMonitor set.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub


    ''' <summary>
    ''' Uses none of its parameters; a new reader is created on each call, and the worker thread
    ''' waits until MonitorSerialPort returns.
    ''' </summary>
    Function WaitForRFiDData(ByVal strRFiDData As String, worker As System.ComponentModel.BackgroundWorker, e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objReadRFiD As New clsReadRFiD
        Return objReadRFiD.MonitorSerialPort()
    End Function

#End Region


#Region "Check Asset"
    ''' <summary>
    ''' True when at least one eaAsset row has exactly this asset number; the N prefix makes the
    ''' literal Unicode, and any query error is rethrown to the caller.
    ''' </summary>
    Private Function CheckAssetExist(ByVal strAssetNo As String) As Boolean
        Try
            ' Single quotes are doubled to keep the value inside the literal; a % or _ in the
            ' asset number is compared as an ordinary character.
            Dim SQL As String = "SELECT AssetNo FROM eaAsset WHERE (AssetNo = N'" + Replace(strAssetNo, "'", "''") + "')"
            Dim ds As DataSet = clsGeneralMethods.returnSQLDataset(SQL, "table1")
            If ds.Tables(0).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region


#Region "Populate Form"

    ''' <summary>
    ''' An intID of 0 means a new asset: fields come from the preset globals, the asset tabs are
    ''' hidden, and the method returns before any database read.
    ''' </summary>
    Private Sub PopulateForm(ByVal intID As Long)
        If intID = 0 Then
            If gSiteID > 0 Then cbSite.Value = gSiteID
            If gLocationID > 0 Then cbLocation.Value = gLocationID
            ' IsNumeric is checked before CDbl so that text such as "" is skipped instead of
            ' throwing; "0" is also skipped, while "12" is assigned.
            If IsNumeric(gDeptCode) AndAlso CDbl(gDeptCode) > 0 Then cmbDeptCode.Value = gDeptCode
            txtSerialNo.Text = gSerialNo
            txtAssetNo.Text = gAssetNo
            ' -1 is the fallback for an unknown type code, and the next line then blanks the
            ' combo's text.
            cbType.Value = clsDatabaseFunctions.AssetTypeGetID(gAssetTypeCode, -1)
            If cbType.Value = -1 Then cbType.Text = ""
            chkMaintainAsset.Checked = False
            HideAssetTabs()
            Exit Sub
        Else
            ShowAssetTabs()
        End If
        Try
            ' Only the first row is used; if none comes back, Rows(0) throws and the Catch below
            ' reports it, leaving the fields set so far in place.
            Dim dsAsset As DataSet = clsDatabaseFunctions.AssetGetDatasetByID(intID)
            ' gAssetID is overwritten with the stored AssetID, which the region, zone and site
            ' lookups then use.
            gAssetID = dsAsset.Tables(0).Rows(0)("AssetID")
            cmbRegion.Value = clsDatabaseFunctions.AssetGetRegionID(gAssetID)
            cmbZone.Value = clsDatabaseFunctions.AssetGetZoneID(gAssetID)
            ' For a mobile update, site, location, department, serial, type and mileage come from
            ' the globals; every other field still comes from the stored row.
            If gblnUpdateAssetFromMobile = True Then
                cbSite.Value = gSiteID
                cbLocation.Value = gLocationID
                cmbDeptCode.Value = gDepartmentID
                txtSerialNo.Text = gSerialNo
                cbType.Value = gAssetTypeID
                txtUserDefined10.Text = gAssetMileage
            Else
                cbSite.Value = clsDatabaseFunctions.AssetGetSiteID(gAssetID)
                cbLocation.Value = dsAsset.Tables(0).Rows(0)("LocationID")
                cmbDeptCode.Value = dsAsset.Tables(0).Rows(0)("DepartmentID")
                txtSerialNo.Text = dsAsset.Tables(0).Rows(0)("AssetSerialNo")
                cbType.Value = dsAsset.Tables(0).Rows(0)("AssetTypeID")
                txtUserDefined10.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined10")
            End If
            cbCondition.Value = dsAsset.Tables(0).Rows(0)("ConditionID")
            txtAdditionalInfo.Text = dsAsset.Tables(0).Rows(0)("AssetAdditionalInfo")
            If dsAsset.Tables(0).Rows(0)("AssetIsMaintained") = True Then
                chkMaintainAsset.Checked = True
            Else
                chkMaintainAsset.Checked = False
            End If
            ' A null MaintenanceID sets gMaintenanceID to 0 and leaves gOccursID as it was.
            If dsAsset.Tables(0).Rows(0)("MaintenanceID") Is DBNull.Value Then
                gMaintenanceID = 0
            Else
                gMaintenanceID = dsAsset.Tables(0).Rows(0)("MaintenanceID")
                'get Occurence ID
                gOccursID = clsDatabaseFunctions.getOccursID(gMaintenanceID)
            End If
            ' A DBNull in any of these columns raises an exception when assigned, which the Catch
            ' below reports, so the remaining fields stay unfilled.
            txtUserDefined1.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined1")
            txtUserDefined2.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined2")
            txtUserDefined3.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined3")
            txtUserDefined4.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined4")
            txtUserDefined5.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined5")
            txtUserDefined6.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined6")
            txtUserDefined7.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined7")
            txtUserDefined8.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined8")
            txtUserDefined9.Text = dsAsset.Tables(0).Rows(0)("AssetUserDefined9")
            calUserDefined11.Value = dsAsset.Tables(0).Rows(0)("AssetUserDefined11")
            calUserDefined12.Value = dsAsset.Tables(0).Rows(0)("AssetUserDefined12")
            calUserDefined13.Value = dsAsset.Tables(0).Rows(0)("AssetUserDefined13")
            calUserDefined14.Value = dsAsset.Tables(0).Rows(0)("AssetUserDefined14")
            calUserDefined15.Value = dsAsset.Tables(0).Rows(0)("AssetUserDefined15")
            ' gAssetNo is replaced here, and the Load handler copies it to the asset number box.
            gAssetNo = dsAsset.Tables(0).Rows(0)("AssetNo")
            txtAssetNo.Text = gAssetNo
            ' The picture bytes are kept in m_objAssetPicture and shown only when the column is
            ' not null.
            If dsAsset.Tables(0).Rows(0)("AssetPicture") IsNot DBNull.Value Then
                m_objAssetPicture = dsAsset.Tables(0).Rows(0)("AssetPicture")
                pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(m_objAssetPicture)
            End If

            ' These loaders get the requested intID, not gAssetID.
            txtBarcode.Text = clseaAsset.GetBarcode(intID)
            PopulateDepreciation(intID)
            populateAttachmentDG()
            populateMaintenanceHistoryGrid()
            populateTransactionHistory()
        Catch ex As Exception
            MessageBox.Show("Error Populating Form " + ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Fields are filled only when a depreciation row exists; with no row they keep whatever
    ''' clearAllControls left.
    ''' </summary>
    Private Sub PopulateDepreciation(ByVal intAssetID As Long)
        Dim dsDepreciation As New DataSet
        Try
            dsDepreciation = clsDatabaseFunctions.DepreciationGetDataset(intAssetID)
            If dsDepreciation.Tables(0).Rows.Count > 0 Then
                txtDepreciationPO.Text = dsDepreciation.Tables(0).Rows(0)("DepreciationPurchaseOrder")
                cePurchaseCost.Text = dsDepreciation.Tables(0).Rows(0)("DepreciationPurchaseCost")
                ceSalvageValue.Text = dsDepreciation.Tables(0).Rows(0)("DepreciationSalvageValue")
                calPurchaseDate.Text = dsDepreciation.Tables(0).Rows(0)("DepreciationPurchaseDate")
                txtPeriod.Text = dsDepreciation.Tables(0).Rows(0)("DepreciationPeriod")
                ceCurrentValue.Value = dsDepreciation.Tables(0).Rows(0)("DepreciationCurrentValue")
                calDepreciationEndDate.Value = dsDepreciation.Tables(0).Rows(0)("DepreciationLastDepreciationDate")
                'Cant change this date, as this money is allocated already
                calDepreciationEndDate.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error Populate Depreciation " + ex.Message)
        End Try
    End Sub

    Private Sub PopulateLabels()
        Try
            ' Loads every configuration row whose key matches the pattern UserDefined%; keys
            ' without a case below are ignored, and label 10 has no case.
            Dim ds As DataSet = clsxConfigurations.GetDataSetLike(New SqlClient.SqlParameter("@ConfigurationKey", "UserDefined%"))
            For Each dr As DataRow In ds.Tables(0).Rows
                Select Case dr("ConfigurationKey")
                    Case "UserDefined1"
                        lblUserDefined1.Text = dr("ConfigurationValue")
                    Case "UserDefined2"
                        lblUserDefined2.Text = dr("ConfigurationValue")
                    Case "UserDefined3"
                        lblUserDefined3.Text = dr("ConfigurationValue")
                    Case "UserDefined4"
                        lblUserDefined4.Text = dr("ConfigurationValue")
                    Case "UserDefined5"
                        lblUserDefined5.Text = dr("ConfigurationValue")
                    Case "UserDefined6"
                        lblUserDefined6.Text = dr("ConfigurationValue")
                    Case "UserDefined7"
                        lblUserDefined7.Text = dr("ConfigurationValue")
                    Case "UserDefined8"
                        lblUserDefined8.Text = dr("ConfigurationValue")
                    Case "UserDefined9"
                        lblUserDefined9.Text = dr("ConfigurationValue")
                    Case "UserDefined11"
                        lblUserDefined11.Text = dr("ConfigurationValue")
                    Case "UserDefined12"
                        lblUserDefined12.Text = dr("ConfigurationValue")
                    Case "UserDefined13"
                        lblUserDefined13.Text = dr("ConfigurationValue")
                    Case "UserDefined14"
                        lblUserDefined14.Text = dr("ConfigurationValue")
                    Case "UserDefined15"
                        lblUserDefined15.Text = dr("ConfigurationValue")
                End Select
            Next
        Catch ex As Exception
            MessageBox.Show("Error PopulateLabels " + ex.Message)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Resetting the site and location globals stops the next opening of the form from presetting
    ''' them.
    ''' </summary>
    Private Sub frmAssetEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        gSiteID = 0
        gLocationID = 0
        StopThread()
    End Sub

    ''' <summary>
    ''' The region, zone, site and location globals are read once and cleared, controls are cleared,
    ''' and PopulateComboBoxes runs before PopulateForm assigns combo values.
    ''' </summary>
    Private Sub frmAssetEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Print Label is shown only when LabelActivate is non-empty and CBool turns it into True,
        ' such as "True"; an empty value or "False" hides it.
        If String.IsNullOrEmpty(mdlStartUp.Settings.LabelActivate) Then
            lstbarAction.Groups("Asset").Items("Print Label").Visible = False
        Else
            If Not CBool(mdlStartUp.Settings.LabelActivate) Then
                lstbarAction.Groups("Asset").Items("Print Label").Visible = False
            Else
                lstbarAction.Groups("Asset").Items("Print Label").Visible = True
            End If
        End If

        ' One customer setting renames the serial number caption.
        Select Case mdlStartUp.Settings.Customer
            Case = "MELVIMEX"
                lblSerialNumber.Text = "Dried (clean) wgt:"
        End Select
        'set form values, these should display on the form events after configuration
        m_strRegion = g_strRegion
        m_strZone = g_strZone
        m_strSite = g_strSite
        m_strLocation = g_strLocation
        'reset again so only once check for the form load
        g_strRegion = ""
        g_strZone = ""
        g_strSite = ""
        g_strLocation = ""
        clearAllControls()
        PopulateLabels()
        PopulateComboBoxes()
        ' gAssetID picks between the add path (0) and loading a stored asset.
        PopulateForm(gAssetID)
        PopulateMaintenance()

        ' The title follows gAssetID, so a new asset with a preset number is titled "Asset Add".
        If gAssetID = 0 Then
            Me.Text = "Asset Add"
        Else
            Me.Text = "Asset Edit"
            txtAssetNo.Text = gAssetNo
        End If

    End Sub

End Class

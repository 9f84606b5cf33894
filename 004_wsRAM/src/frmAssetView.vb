''' <summary>
''' Lists assets in a grid filtered by site, location, condition, serial number and asset number,
''' and lets the user open the edit dialog, add an asset or recalculate depreciation. On load it
''' copies the parent's maximized state, fills the combos, loads the grid with every filter empty
''' and, when RFiD reading is enabled, starts a BackgroundWorker that waits on a serial-port reader
''' and writes the tag into the asset box. The site combo drives the location combo: location stays
''' disabled until a site is picked, then is reloaded for that site and cleared. Search, the edit
''' dialog and the explorer bar actions all end by calling PopulateDG with the current filter text.
''' ApplicationVariables.gAssetID carries the chosen asset id across the modal edit dialog.
''' </summary>
Public Class frmAssetView

    ''' <summary>
    ''' PopulateLocation sets this to False and cbSite_ValueChanged sets it back to True right after
    ''' calling PopulateLocation, so it reads True after any site change.
    ''' </summary>
    Public boolResetLocationFlag As Boolean
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, and load then keeps the designer's
    ''' window state.
    ''' </summary>
    Private FormParent As Form = Nothing


    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Use this overload when the form should open maximized or normal to match frm.
    ''' </summary>
    Public Sub New(ByVal frm As Form)

        InitializeComponent()
        FormParent = frm

    End Sub

#Region "Control Form"

    Private Sub frmAssetView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent IsNot Nothing Then
            ' Only the maximized state is carried over; a parent in any other state, minimized
            ' included, gives this form Normal.
            If FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
        End If
        PopulateComboBoxes()
        PopulateDG("", "", "", "", "", "", "")

        ' With RFiD off the button is hidden, leaving the background worker idle.
        If blnRFiDIsEnable Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If

        'Set focus to the Asset Text box
        txtAsset.Focus()

    End Sub

#End Region

#Region "RFiD Routines"

    ''' <summary>
    ''' Runs the blocking wait for a tag off the UI thread; WithEvents wires its DoWork and
    ''' RunWorkerCompleted handlers below.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' The button text doubles as the reader state: btnReadTag_Click starts a read only when it
    ''' says "Read Tag", and RunWorkerCompleted restores that text. DoEvents repaints the button
    ''' before the worker starts.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            Me.btnReadTag.Enabled = False
            Me.btnReadTag.Text = "Waiting..."
            Application.DoEvents()

            ' Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception
            Call LogError("frmAssetView - CallRFiDMonitor:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called from FormClosing so the worker is released along with the form.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a pool thread, so it touches no controls; the string it gets is handed to
    ''' RunWorkerCompleted through e.Result. No argument is passed to RunWorkerAsync, so e.Argument
    ''' is Nothing.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim backgroundWorker As System.ComponentModel.BackgroundWorker = _
            CType(sender, System.ComponentModel.BackgroundWorker)

        e.Result = WaitForRFiDData(e.Argument, backgroundWorker, e)

    End Sub

    ''' <summary>
    ''' Runs back on the UI thread, so it may write to txtAsset. An error is shown in a message box,
    ''' a cancel leaves the text box as it was, and success trims the spaces and keeps the first
    ''' intRFiDCodeLength characters.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If Not (e.Error Is Nothing) Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
            ' Next, handle the case where the user canceled the
            ' operation.
        Else
            ' Finally, handle the case where the operation 
            ' succeeded.
            txtAsset.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)
        End If

        ' Reset in every outcome so the next click starts a fresh read.
        Me.btnReadTag.Enabled = True
        Me.btnReadTag.Text = "Read Tag"

    End Sub

    ''' <summary>
    ''' Builds a new reader on each call and blocks until MonitorSerialPort returns; that string
    ''' becomes the worker's result.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String

        Dim objRead As New clsReadRFiD

        Return objRead.MonitorSerialPort()

    End Function

#End Region

#Region "Populate Drop Down boxes"

    ''' <summary>
    ''' Builds a new dataset on each call, fills it through the adapter with the seven filters in
    ''' this order plus False, binds it and updates the "n of m" label. Every caller in this form
    ''' passes empty department and category values.
    ''' </summary>
    Private Sub PopulateDG(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String)

        Dim ds As New ZenlaRix.sAssetViewDataSet
        Dim da As New ZenlaRix.sAssetViewDataAdapter
        Try
            da.Fill(ds, strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, False)
            If Not ds Is Nothing Then
                dg.DataSource = ds
                ' Example: 25 matching rows activate the first row and show "1 of 25"; no rows
                ' show "0 of 0".
                If ds.Tables(0).Rows.Count = 0 Then
                    txtGridLocation.Text = "0 of 0"
                Else
                    dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                    ' Yields to the message loop after activating the first row and before the row
                    ' count is read.
                    Call Application.DoEvents()
                    txtGridLocation.Text = 1 & " of " & dg.Rows.Count
                End If
            End If
        Catch ex As Exception
            ' When Fill throws, dg.DataSource is not reassigned, so the grid keeps its previous
            ' rows and label.
            Call LogError("frmAssetView - PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are found by name, so the dataset must supply each of these names. The band allows
    ''' updates, but each visible column is set to NoEdit, so cells show data without editing. The
    ''' hidden first cell is read as the asset id by the double-click, Edit and SelectRow code.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        'Set columns widths

        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

        With dg.DisplayLayout.Bands(0)
            'AssetID
            .Columns("AssetID").Hidden = True

            .Columns("AssetNo").Width = 50
            .Columns("AssetNo").Header.Caption = "Asset No"
            .Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("AssetSerialNo").Width = 50
            .Columns("AssetSerialNo").Header.Caption = "Serial No"
            .Columns("AssetSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("AssetTypeDescription").Width = 100
            .Columns("AssetTypeDescription").Header.Caption = "Description"
            .Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("SiteDescription").Width = 100
            .Columns("SiteDescription").Header.Caption = "Site"
            .Columns("SiteDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("LocationDescription").Width = 50
            .Columns("LocationDescription").Header.Caption = "Location"
            .Columns("LocationDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("ConditionDescription").Width = 50
            .Columns("ConditionDescription").Header.Caption = "Condition"
            .Columns("ConditionDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("DepartmentName").Width = 80
            .Columns("DepartmentName").Header.Caption = "Department"
            .Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("AssetCategoryDescription").Width = 50
            .Columns("AssetCategoryDescription").Header.Caption = "Category"
            .Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Columns("AssetIsDisposed").Hidden = True


            .Columns("AssetIsCheckedOut").Width = 70
            .Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
            .Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit


        End With
    End Sub

    ''' <summary>
    ''' Reads the first cell as the asset id into gAssetID, remembers the row index, opens
    ''' frmAssetEdit modally, then reloads the grid with the current filters and goes back to the
    ''' same index.
    ''' </summary>
    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick

        If dg.ActiveRow IsNot Nothing AndAlso Not dg.ActiveRow.Cells(0).Value Is Nothing Then
            Dim lngAssetID As Long
            Dim intActiveRowNumber As Integer
            lngAssetID = 0
            intActiveRowNumber = 0
            Try
                lngAssetID = dg.ActiveRow.Cells(0).Value
                ApplicationVariables.gAssetID = lngAssetID
                intActiveRowNumber = dg.ActiveRow.Index
            Catch ex As Exception
                ApplicationVariables.gAssetID = 0

            End Try

            Dim frm As New frmAssetEdit
            frm.ShowDialog()
            frm.Dispose()

            'Reload grid
            PopulateDG(cbLocation.Text, cbSite.Text, cbCondition.Text, txtSerialNo.Text, "", "", txtAsset.Text)

            ' The row is restored by index, not by id. Example: the old index was 7 and the reload
            ' returns 5 rows, so 5 > 7 fails and the first row set by PopulateDG stays active.
            If dg.Rows.Count > intActiveRowNumber Then
                dg.ActiveRow = dg.Rows(intActiveRowNumber)
            End If

            txtAsset.Focus()
            Call Application.DoEvents()
        Else
            ' Reached when no row is active or its first cell is Nothing.
            MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")

        End If

    End Sub

#End Region

#Region "Condition Combo Box"

    ''' <summary>
    ''' Binds the first table of the condition dataset, with ConditionID as value and
    ''' ConditionDescription as display text. Search reads cbCondition.Text, the description, not
    ''' the id.
    ''' </summary>
    Private Sub PopulateCondition()
        ' cbCondition

        Try

            Dim ds As DataSet
            ds = clsDatabaseFunctions.ConditionGetDataset("", True)
            cbCondition.DataSource = ds.Tables(0)
            cbCondition.ValueMember = "ConditionID"
            cbCondition.DisplayMember = "ConditionDescription"
            cbCondition.DataBind()

        Catch ex As Exception
            Call LogError("frmAssetView - PopulateCondition:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Columns are set by position (0 id, 1 description, 2 active flag), so they rely on the column
    ''' order of the condition dataset. AlwaysInEditMode keeps the text part editable.
    ''' </summary>
    Private Sub cbCondition_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCondition.InitializeLayout

        'ConditionID
        cbCondition.DisplayLayout.Bands(0).Columns(0).Hidden = True

        'ConditionDescription
        cbCondition.DisplayLayout.Bands(0).Columns(1).Width = 200
        cbCondition.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Condition"

        'ConditionIsActive
        cbCondition.DisplayLayout.Bands(0).Columns(2).Hidden = True


        cbCondition.AlwaysInEditMode = True

    End Sub

    ''' <summary>
    ''' Sends focus back to the asset box after each pick so typing or tag entry carries on there.
    ''' </summary>
    Private Sub cbCondition_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCondition.ValueChanged
        'Set focus to the Asset Text box
        txtAsset.Focus()
        Call Application.DoEvents()
    End Sub

#End Region

#Region "Combo Box Populate"

    ''' <summary>
    ''' Site is filled first, and location stays disabled until a site value changes, because its
    ''' list depends on the chosen site. Condition has no dependency.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateSite()
        DisableLocation()
        PopulateCondition()
    End Sub

#End Region

#Region "Site Combo Box"

    ''' <summary>
    ''' Same binding pattern as condition. SiteID becomes cbSite.Value, which is then passed as the
    ''' site key when loading locations.
    ''' </summary>
    Private Sub PopulateSite()
        ' cbSite

        Try

            Dim ds As DataSet
            ds = clsDatabaseFunctions.SiteGetDataset("", True)
            cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

        Catch ex As Exception
            Call LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Width 0 as well as Hidden keeps the id and active columns out of view. Columns are set by
    ''' position, as in the condition combo.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout

        'SiteID
        cbSite.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(0).Hidden = True

        'SiteName
        cbSite.DisplayLayout.Bands(0).Columns(1).Width = 200
        cbSite.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Name"

        'SiteDescription
        cbSite.DisplayLayout.Bands(0).Columns(2).Width = 300
        cbSite.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"


        'SiteIsActive
        cbSite.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(3).Hidden = True


        cbSite.AlwaysInEditMode = True

    End Sub

    ''' <summary>
    ''' A new site enables location, reloads its list for cbSite.Value (converted to Long) and
    ''' clears the text so a location from the old site is not used in the next search.
    ''' </summary>
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        EnableLocation()
        PopulateLocation("", cbSite.Value)
        cbLocation.Text = ""
        boolResetLocationFlag = True
        txtAsset.Focus()
    End Sub

#End Region

#Region "Location Combo Box"

    ''' <summary>
    ''' The only caller passes an empty name, so the list is limited by site alone. The flag is
    ''' cleared before the lookup, even if the lookup then fails.
    ''' </summary>
    Private Sub PopulateLocation(ByVal strLocationName As String, ByVal intSiteID As Long)
        ' cbLocation

        Try
            Dim ds As DataSet
            boolResetLocationFlag = False
            ds = clsDatabaseFunctions.LocationGetDataset(strLocationName, intSiteID)
            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

        Catch ex As Exception
            Call LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Positions 0 to 4 are id, site id, name, description and active flag; only name and
    ''' description stay visible.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout

        'LocationID
        cbLocation.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True

        'SiteID
        cbLocation.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True

        'LocationName
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        'LocationDescription
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 150
        cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"

        'LocationIsActive
        cbLocation.DisplayLayout.Bands(0).Columns(4).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True

        cbLocation.AlwaysInEditMode = True

    End Sub

    ''' <summary>
    ''' Moves focus to the asset box, then pauses the UI thread for 100 ms before pumping pending
    ''' messages.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocation.ValueChanged
        'Set focus to the Asset Text box
        txtAsset.Focus()
        Call System.Threading.Thread.Sleep(100)
        Call Application.DoEvents()
    End Sub

#End Region

#Region "Location Menu Enable/Disable"

    ''' <summary>
    ''' Applied at load; only cbSite_ValueChanged turns the combo back on.
    ''' </summary>
    Private Sub DisableLocation()
        cbLocation.Enabled = False
    End Sub

    Private Sub EnableLocation()
        cbLocation.Enabled = True
    End Sub
#End Region

    Private Sub frmAssetView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call StopThread()
    End Sub

#Region "Search Fucntion"

    ''' <summary>
    ''' Filters use the visible text of each combo rather than its bound value, and department and
    ''' category are always blank.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(cbLocation.Text, cbSite.Text, cbCondition.Text, txtSerialNo.Text, "", "", txtAsset.Text)
        txtAsset.Focus()
    End Sub
#End Region


    ''' <summary>
    ''' Scans the rows in order and activates the first one whose first cell, as a Long, equals
    ''' lngAssetID. Example: ids 3, 8, 12 and lngAssetID 8 make row 1 active. With no match the
    ''' active row is left as it is.
    ''' </summary>
    Private Sub SelectRow(ByVal lngAssetID As Long)
        For i As Integer = 0 To dg.Rows.Count - 1

            If CLng(dg.Rows(i).Cells(0).Value.ToString()) = lngAssetID Then
                dg.ActiveRow = dg.Rows(i)
                Exit For
            End If
        Next
    End Sub

#Region "Explorer Bar Procedures"

    ''' <summary>
    ''' Chooses an action by the item's caption. After any case, Else included, the grid is reloaded
    ''' with the current filters, an added asset is selected and focus goes back to the asset box.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim lngAddedAssetID As Long = 0
            Select Case e.Item.Text
                ' Both shared values are cleared before the dialog opens. Afterward gAssetID is
                ' read back, and a nonzero value is selected once the grid is reloaded.
                Case "Add"

                    ApplicationVariables.gAssetID = 0
                    ApplicationVariables.gAssetNo = ""

                    Dim frm As New frmAssetEdit
                    frm.ShowDialog()
                    frm.Dispose()

                    lngAddedAssetID = ApplicationVariables.gAssetID

                ' With no active row, dg.ActiveRow.Cells throws a null reference exception, and
                ' the Catch below turns it into the selection message.
                Case "Edit"
                    If Not dg.ActiveRow.Cells(0).Value Is Nothing Then
                        Dim lngAssetID As Long
                        Dim intActiveRowNumber As Integer
                        intActiveRowNumber = 0
                        lngAssetID = dg.ActiveRow.Cells(0).Value
                        intActiveRowNumber = dg.ActiveRow.Index

                        Try
                            ApplicationVariables.gAssetID = lngAssetID
                        Catch ex As Exception
                            ApplicationVariables.gAssetID = 0
                        End Try

                        Dim frm As New frmAssetEdit
                        frm.ShowDialog()

                        If dg.Rows.Count > intActiveRowNumber Then
                            dg.ActiveRow = dg.Rows(intActiveRowNumber)
                        End If

                        txtAsset.Focus()
                        Call Application.DoEvents()
                    Else
                        MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
                    End If
                ' The user must confirm first. CalculateDepreciation runs on the UI thread;
                ' DoEvents repaints the label before the blocking call, and the one-second sleep
                ' keeps "Completed" visible before the label is cleared at the end.
                Case "Calculate Depreciation"
                    Dim dlgResult As DialogResult
                    dlgResult = MessageBox.Show("You are about to update the depreciation values for all assets... Are you sure you want to proceed?", "Depreciation Level Adjustment", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If dlgResult = Windows.Forms.DialogResult.Yes Then

                        lblInfo.Text = "Please wait adjusting depreciation values...."
                        Call Application.DoEvents()
                        Cursor.Current = Cursors.WaitCursor
                        clsGeneralMethods.CalculateDepreciation()
                        lblInfo.Text = "Completed successfully...."
                        Call Application.DoEvents()
                        System.Threading.Thread.Sleep(1000)
                        Cursor.Current = Cursors.Default
                    End If

                Case Else

            End Select
            ' A single reload after the Select keeps the grid current after any of the actions.
            PopulateDG(cbLocation.Text, cbSite.Text, cbCondition.Text, txtSerialNo.Text, "", "", txtAsset.Text)
            If lngAddedAssetID <> 0 Then
                Call SelectRow(lngAddedAssetID)
            End If
            txtAsset.Focus()
            Call Application.DoEvents()

        Catch ex As Exception
            Call LogError("frmAssetView - UltraExplorerBar1_ItemClick:" & ex.Message)
            ' An Edit click with no active row gets the selection message; any other failure shows
            ' the raw exception text.
            If e.Item.Text = "Edit" AndAlso dg.ActiveRow Is Nothing Then
                MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
            Else
                MsgBox(ex.Message)
            End If
        End Try

        ' Runs after success and after a handled failure, so the wait cursor and info text are
        ' always reset.
        lblInfo.Text = ""
        Cursor.Current = Cursors.Default

    End Sub

#End Region

    ''' <summary>
    ''' Clicking while the label reads "Read Tag" clears the asset box and starts a read; any other
    ''' label requests a cancel instead.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception
            Call LogError("frmAssetView - btnReadTag_Click:" & ex.Message)
        End Try
    End Sub

#Region "Grid Navigation"

    ''' <summary>
    ''' The navigation buttons act only when there is more than one row, and the label shows the
    ''' 1-based position. Example: active index 4 of 10 rows shows "5 of 10". With one row the label
    ''' stays "1 of 1".
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            Call LogError("frmAssetView - btnGridStart_Click:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Moves one row up and refreshes the position label.
    ''' </summary>
    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            Call LogError("frmAssetView - btnGridPrevious_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves one row down and refreshes the position label.
    ''' </summary>
    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.BelowRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            Call LogError("frmAssetView - btnGridNext_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the last row; with 10 rows the label reads "10 of 10".
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            Call LogError("frmAssetView - btnGridFinalRecord_Click:" & ex.Message)
        End Try
    End Sub

#End Region

End Class

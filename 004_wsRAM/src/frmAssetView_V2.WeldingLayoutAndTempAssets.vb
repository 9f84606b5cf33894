' Sets up the welding-consumables grid's columns and runs the temporary-asset grid together with
' its row edit template. The consumables layout handler fixes captions, widths and read-only
' cells, and shows or hides fifteen user-defined columns by what the configuration returns.
' Populate_dgTempAsset loads temporary assets through a filtered query, binds them and attaches
' dgTempAssetEdit as the band's row edit template. The template's OK button reads the ugcp proxy
' controls, checks the required fields and then inserts or updates a record. It decides between
' the two by whether the ID proxy is empty, then closes the template and calls
' Populate_dgTempAsset again. The OK path writes a new ID into dgTempAsset.ActiveRow, so it needs
' the row the template was opened for to still be active.
Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every column is looked up by key in band 0, so each name used here must exist in the bound
    ''' data's first band. Renaming a field in the data source would make its lookup fail while the
    ''' layout is being set up.
    ''' </summary>
    Private Sub dgWeldingConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgWeldingConsumables.InitializeLayout

        dgWeldingConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        ' Updates are allowed for the whole band, and each visible column below is then made
        ' NoEdit one by one. Of the columns set up here, that leaves Select as the only visible
        ' one the user can change.
        dgWeldingConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

        ' The selection column has no header text and takes display position 1, near the left
        ' edge.
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("Select").Header.Caption = ""
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("Select").Header.VisiblePosition = 1

        ' The two ID columns are hidden but stay in each row's data, where code can still read
        ' them.
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 100
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 250
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("LocationName").Width = 100
        ' The Location caption comes from an application-wide variable, so this label follows
        ' whatever name the application uses for locations.
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = ApplicationVariables.g_strLocationName
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 100
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' From here on, auto-resize sizes columns to their content, unlike the fixed widths used
        ' above.
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").PerformAutoResize()
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").PerformAutoResize()
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = "In Stock"
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ' Stock quantities are centred in their cells.
        dgWeldingConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ' This rule repeats for UserDefined1 to UserDefined15. When the configured value equals
        ' its own key, the matching AssetUserDefinedN column is hidden. Otherwise that value
        ' becomes the caption and the column is shown read-only. For example, "Heat No" for
        ' UserDefined1 gives a visible column headed "Heat No", while "UserDefined1" hides it.
        Dim strConfigureValue As String = clsxConfigurations.GetValue("UserDefined1")
        If strConfigureValue = "UserDefined1" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        ' The same variable is reused for each key, so every block must assign it before
        ' comparing. A block that skipped the GetValue call would test the previous key's value.
        strConfigureValue = clsxConfigurations.GetValue("UserDefined2")
        If strConfigureValue = "UserDefined2" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined3")
        If strConfigureValue = "UserDefined3" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined4")
        If strConfigureValue = "UserDefined4" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined5")
        If strConfigureValue = "UserDefined5" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined6")
        If strConfigureValue = "UserDefined6" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined7")
        If strConfigureValue = "UserDefined7" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined8")
        If strConfigureValue = "UserDefined8" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined9")
        If strConfigureValue = "UserDefined9" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined10")
        If strConfigureValue = "UserDefined10" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined11")
        If strConfigureValue = "UserDefined11" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        ' This block sets only the caption and read-only state, so the column keeps its current
        ' width instead of being auto-resized.
        strConfigureValue = clsxConfigurations.GetValue("UserDefined12")
        If strConfigureValue = "UserDefined12" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined12").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined12").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined12").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined13")
        If strConfigureValue = "UserDefined13" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined14")
        If strConfigureValue = "UserDefined14" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

        strConfigureValue = clsxConfigurations.GetValue("UserDefined15")
        If strConfigureValue = "UserDefined15" Then
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").Hidden = True
        Else
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").PerformAutoResize()
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").Header.Caption = strConfigureValue
            dgWeldingConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If

    End Sub

    ''' <summary>
    ''' Reloads the temporary-asset grid from the database using the three filter controls. Both
    ''' text filters are wrapped in % wildcards for a contains match: "AB" becomes "%AB%". An empty
    ''' box becomes "%%", which drops that filter for non-null values. The active flag is passed as
    ''' the checkbox state, and the column name "TemporyAssetReceivedDate" is passed first.
    ''' </summary>
    Private Sub Populate_dgTempAsset()

        Dim ds As DataSet = clsaTemporyAsset.GetDataSetLikeSort _
            (
            "TemporyAssetReceivedDate", _
            New System.Data.SqlClient.SqlParameter("@TemporyAssetCode", "%" & txtAsset.Text & "%"), _
            New System.Data.SqlClient.SqlParameter("@TemporyAssetDescription", "%" & txtTypeDescription.Text & "%"), _
            New System.Data.SqlClient.SqlParameter("@TemporyAssetIsActive", chkIsActive.Checked) _
            )
        ' Binding replaces the whole data set, so edits that exist only in the grid are lost on
        ' each reload.
        dgTempAsset.DataSource = ds
        dgTempAsset.DataBind()
        dgTempAsset.PerformLayout()
        ' Clears the active row after binding, so no record is current until the user picks one.
        ' The OK handler depends on the row active while the template is open.
        dgTempAsset.ActiveRow = Nothing
        ' The edit template is attached again after each reload and pinned to position 0,0.
        dgTempAsset.DisplayLayout.Bands(0).RowEditTemplate = dgTempAssetEdit
        dgTempAsset.DisplayLayout.Bands(0).RowEditTemplate.Left = 0
        dgTempAsset.DisplayLayout.Bands(0).RowEditTemplate.Top = 0

    End Sub

    ''' <summary>
    ''' Closing with False shuts the template without committing its proxy values to the grid row,
    ''' and nothing is written to the database.
    ''' </summary>
    Private Sub btnTemplateCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTemplateCancel.Click
        dgTempAssetEdit.Close(False)
    End Sub

    ''' <summary>
    ''' Validates the template's fields, normalises code, active flag and pickup date, and then
    ''' inserts or updates the record. It then closes the template and reloads the grid. Conversions
    ''' and data calls run inside the Try, so any failure ends in a message box and leaves the
    ''' template open.
    ''' </summary>
    Private Sub btnTemplateOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTemplateOk.Click
        Try

            ' The empty Guid is only a placeholder. Both branches below replace it, with a new
            ' Guid or the one parsed from the ID proxy.
            Dim intTemporyAssetID As Guid = New Guid
            Dim strTemporyAssetPO As String = ugcpTemporyAssetPO.Text
            Dim strTemporyAssetCode As String = ugcpTemporyAssetCode.Text
            Dim strTemporyAssetDescription As String = ugcpTemporyAssetDescription.Text
            ' The received date is converted implicitly from the proxy's text. Text that cannot be
            ' read as a date throws here and is reported by the Catch before any check runs.
            Dim dtTemporyAssetReceivedDate As Date = ugcpTemporyAssetReceivedDate.Text
            Dim strTemporyAssetReceivedBy As String = ugcpTemporyAssetReceivedBy.Text
            Dim strTemporyAssetFor As String = ugcpTemporyAssetFor.Text
            Dim strTemporyAssetPickupDate As String = ugcpTemporyAssetPickupDate.Text
            Dim strTemporyAssetPickupBy As String = ugcpTemporyAssetPickupBy.Text
            ' The active flag is converted from text, so the proxy must hold something VB can read
            ' as a Boolean. The value is overwritten below in both cases, so it never reaches the
            ' database as read.
            Dim blnTemporyAssetIsActive As Boolean = ugcpTemporyAssetIsActive.Text

            ' The required fields are checked in order: PO, description, received by, for. The
            ' first empty one shows a message and leaves without saving, and the template stays
            ' open for correction.
            If String.IsNullOrEmpty(strTemporyAssetPO) = True Then
                MessageBox.Show("Purchase Order is empty, it is a required field...", _
                                "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If String.IsNullOrEmpty(strTemporyAssetDescription) = True Then
                MessageBox.Show("Asset Description is empty, it is a required field...", _
                                "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If String.IsNullOrEmpty(strTemporyAssetReceivedBy) = True Then
                MessageBox.Show("Received By is empty, it is a required field...", _
                                "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If String.IsNullOrEmpty(strTemporyAssetFor) = True Then
                MessageBox.Show("For is empty, it is a required field...", _
                                "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' A blank code is replaced by a 12-digit timestamp of the save moment in ddMMyyHHmmss
            ' order. A save at 15:42:10 gives a code ending "154210". Two saves within the same
            ' second would get the same code.
            If String.IsNullOrEmpty(strTemporyAssetCode) = True Then
                strTemporyAssetCode = Format(Now, "ddMMyyHHmmss")
            End If

            ' Whether anyone picked the item up decides the active flag. No pickup person makes
            ' the record active and drops any pickup date entered. A pickup person makes it
            ' inactive, whatever the active proxy held.
            If String.IsNullOrEmpty(strTemporyAssetPickupBy) = True Then
                blnTemporyAssetIsActive = True
                strTemporyAssetPickupDate = Nothing
            Else
                blnTemporyAssetIsActive = False
            End If

            ' An empty ID proxy marks a row not yet stored, so a new Guid is generated and the
            ' record is inserted. Otherwise the existing ID is updated.
            If String.IsNullOrEmpty(ugcpTemporyAssetID.Text) = True Then

                intTemporyAssetID = Guid.NewGuid

                ' In VB a String compared with = Nothing is also equal when it is empty. A blank
                ' pickup date therefore takes this branch and is stored as Nothing, the same as a
                ' cleared one.
                If strTemporyAssetPickupDate = Nothing Then

                    ' Inserts without a pickup date, which is the case for every record still
                    ' active.
                    clsaTemporyAsset.Insert _
                    ( _
                    intTemporyAssetID, _
                    strTemporyAssetPO, _
                    strTemporyAssetCode, _
                    strTemporyAssetDescription, _
                    dtTemporyAssetReceivedDate, _
                    strTemporyAssetReceivedBy, _
                    strTemporyAssetFor, _
                    Nothing, _
                    strTemporyAssetPickupBy, _
                    blnTemporyAssetIsActive _
                    )

                Else

                    ' Keeps only the calendar day chosen for pickup and stamps it with the clock
                    ' time at save. A day picked as midnight and saved at 15:42:10 is stored with
                    ' 15:42:10. The day and the time are combined as dates, so no rebuilt text is
                    ' parsed again.
                    strTemporyAssetPickupDate = _
                        CDate _
                            ( _
                            CDate(strTemporyAssetPickupDate).Date.Add(New TimeSpan(Now.Hour, Now.Minute, Now.Second)) _
                            )

                    ' The stamped pickup date is held in a String variable, so it goes to Insert
                    ' as text converted from the combined Date.
                    clsaTemporyAsset.Insert _
                    ( _
                    intTemporyAssetID, _
                    strTemporyAssetPO, _
                    strTemporyAssetCode, _
                    strTemporyAssetDescription, _
                    dtTemporyAssetReceivedDate, _
                    strTemporyAssetReceivedBy, _
                    strTemporyAssetFor, _
                    strTemporyAssetPickupDate, _
                    strTemporyAssetPickupBy, _
                    blnTemporyAssetIsActive _
                    )

                End If

                ' The new ID is written into the grid row and pushed to the template after the
                ' insert. This relies on an active row, which the edit template is showing. From
                ' now on the ID proxy is no longer empty.
                dgTempAsset.ActiveRow.Cells("TemporyAssetID").Value = intTemporyAssetID
                ugcpTemporyAssetID.Update()

            Else

                ' An existing ID must be text in Guid format. Anything else throws here and is
                ' reported by the Catch before Update is called.
                intTemporyAssetID = New Guid(ugcpTemporyAssetID.Text)

                ' The same empty-or-Nothing rule as on the insert path decides whether a pickup
                ' date is sent.
                If strTemporyAssetPickupDate = Nothing Then

                    clsaTemporyAsset.Update _
                    ( _
                    intTemporyAssetID, _
                    strTemporyAssetPO, _
                    strTemporyAssetCode, _
                    strTemporyAssetDescription, _
                    dtTemporyAssetReceivedDate, _
                    strTemporyAssetReceivedBy, _
                    strTemporyAssetFor, _
                    Nothing, _
                    strTemporyAssetPickupBy, _
                    blnTemporyAssetIsActive _
                    )

                Else

                    ' Gives the same day-plus-current-time stamping as on the insert path. Saving
                    ' the same record again moves the stored pickup time to the new save time.
                    strTemporyAssetPickupDate = _
                        CDate _
                            ( _
                            CDate(strTemporyAssetPickupDate).Date.Add(New TimeSpan(Now.Hour, Now.Minute, Now.Second)) _
                            )

                    ' Updates the record with the stamped pickup date, using the same argument
                    ' order as Insert.
                    clsaTemporyAsset.Update _
                    ( _
                    intTemporyAssetID, _
                    strTemporyAssetPO, _
                    strTemporyAssetCode, _
                    strTemporyAssetDescription, _
                    dtTemporyAssetReceivedDate, _
                    strTemporyAssetReceivedBy, _
                    strTemporyAssetFor, _
                    strTemporyAssetPickupDate, _
                    strTemporyAssetPickupBy, _
                    blnTemporyAssetIsActive _
                    )

                End If

            End If

            ' Closing with True commits the proxy values to the grid row, just before the reload
            ' below replaces the grid's data.
            dgTempAssetEdit.Close(True)

            ' The reload shows what was stored, including a generated code, the derived active
            ' flag and the stamped pickup time, and not just what was typed.
            Populate_dgTempAsset()

        Catch ex As Exception
            ' Every failure in the handler ends here, including bad date, Boolean or Guid text and
            ' data-layer errors. A failure after Insert or Update has run leaves that stored
            ' change in place while the template stays open.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

End Class

' Provides a form that searches assets, consumables or active contacts and prints barcode labels
' for the rows the user ticks. The caption of btnType selects the mode, and both PopulateDG and
' dg_InitializeLayout branch on it, so the query that fills the grid and the column layout always
' agree. When the LabelActivate setting is true, PopulateDG adds a Boolean Select column.
' PrintLabels later reads that column to build a DataSet with AssetNo, Description and Quantity
' columns, and hands it to clsPrintLabel.PrintBulkLabels together with the label format file for
' the current mode.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmPrintLabels

    ''' <summary>
    ''' Row index to bring back into view after the next reload; PopulateDG only acts on it when it
    ''' is greater than zero, and resets it to zero once used.
    ''' </summary>
    Dim m_intSelectIndex As Integer

    ''' <summary>
    ''' Reloads the grid for the current mode. blnPrintSelect becomes the starting value of every
    ''' Select cell, so Select All and Clear All simply rebuild the grid with True or False rather
    ''' than editing the existing cells.
    ''' </summary>
    Private Sub PopulateDG(ByVal blnPrintSelect As Boolean)

        Dim dt = Now

        Try

            Dim strSQL As String
            Dim dsList As DataSet
            Dim intActiveRowPositions As Integer
            Dim strAssetNo As String
            Dim strAssetTypeName As String

            ' Both text boxes are wrapped in % wildcards for LIKE: typing 12 gives %12%, which
            ' matches any asset number containing 12. Empty boxes give %%, which matches every
            ' non-null value.
            If btnType.Text = "Assets" Then

                strAssetNo = "%" & txtAsset.Text & "%"
                strAssetTypeName = "%" & txtDescription.Text & "%"

                strSQL = "SELECT eaAsset.AssetID, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, " & _
                         " eaAssetType.AssetTypeName, eaAsset.AssetItemBarCode" & _
                         " FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID" & _
                         " INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID" & _
                         " WHERE (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeName LIKE @AssetTypeName) AND (eaAsset.AssetIsConsumable = @AssetIsConsumable)" & _
                         " ORDER BY eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo"

                Using conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    conn.Open()

                    Using cmd As New SqlClient.SqlCommand(strSQL, conn)
                        With cmd
                            .Parameters.AddWithValue("@AssetNo", strAssetNo)
                            .Parameters.AddWithValue("@AssetTypeName", strAssetTypeName)
                            ' The Assets and Consumables queries are identical except for this
                            ' flag, False here and True in the next branch.
                            .Parameters.AddWithValue("@AssetIsConsumable", False)
                        End With
                        Dim dp As New SqlClient.SqlDataAdapter(cmd)
                        dsList = New DataSet
                        dp.Fill(dsList, "eaAsset")
                    End Using
                    conn.Close()
                End Using

            ElseIf btnType.Text = "Consumables" Then

                strAssetNo = "%" & txtAsset.Text & "%"
                strAssetTypeName = "%" & txtDescription.Text & "%"

                strSQL = "SELECT eaAsset.AssetID, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, " & _
                         " eaAssetType.AssetTypeName, eaAsset.AssetItemBarCode" & _
                         " FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID" & _
                         " INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID" & _
                         " WHERE (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeName LIKE @AssetTypeName) AND (eaAsset.AssetIsConsumable = @AssetIsConsumable)" & _
                         " ORDER BY eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo"

                Using conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    conn.Open()

                    Using cmd As New SqlClient.SqlCommand(strSQL, conn)
                        With cmd
                            .Parameters.AddWithValue("@AssetNo", strAssetNo)
                            .Parameters.AddWithValue("@AssetTypeName", strAssetTypeName)
                            .Parameters.AddWithValue("@AssetIsConsumable", True)
                        End With
                        Dim dp As New SqlClient.SqlDataAdapter(cmd)
                        dsList = New DataSet
                        dp.Fill(dsList, "eaAsset")
                    End Using
                    conn.Close()
                End Using
            Else

                ' In contact mode the same two boxes are reused: txtAsset filters ContactCode and
                ' txtDescription filters the combined "Last, First" name. Only active contacts are
                ' returned.
                strAssetNo = "%" & txtAsset.Text & "%"
                strAssetTypeName = "%" & txtDescription.Text & "%"

                strSQL = "SELECT ContactID, ContactCode, ContactLastName + N', ' + ContactFirstName AS Name, ContactIsActive" & _
                         " FROM xContacts" & _
                " WHERE (ContactLastName + N', ' + ContactFirstName LIKE @Name) AND (ContactIsActive = 1) AND (ContactCode LIKE @ContactCode)" & _
                " ORDER BY Name"

                Using conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    conn.Open()
                    Using cmd As New SqlClient.SqlCommand(strSQL, conn)
                        With cmd
                            .Parameters.AddWithValue("@Name", strAssetTypeName)
                            .Parameters.AddWithValue("@ContactCode", strAssetNo)
                        End With
                        Dim dp As New SqlClient.SqlDataAdapter(cmd)
                        dsList = New DataSet
                        ' All three branches name the table eaAsset, and later code only uses
                        ' Tables(0), so the name carries no mode information.
                        dp.Fill(dsList, "eaAsset")
                    End Using
                    conn.Close()
                End Using
            End If
           ' The setting is a string, so it is checked for empty before CBool. Text that CBool
           ' cannot convert raises an exception that the outer Catch logs, and the grid is then
           ' left unchanged.
           If Not String.IsNullOrEmpty(mdlStartUp.Settings.LabelActivate) Then
           If CBool(mdlStartUp.Settings.LabelActivate) Then
                ' blnPrintSelect.GetType is always System.Boolean, so the grid shows Select as a
                ' check box. Without this column, PrintLabels finds no selected rows.
                dsList.Tables(0).Columns.Add("Select", blnPrintSelect.GetType)
                For Each dr As DataRow In dsList.Tables(0).Rows
                    dr.Item("Select") = blnPrintSelect
                Next
            End If
           End If
            If Not dsList Is Nothing Then
                ' Assigning the DataSource raises dg.InitializeLayout, which hides and captions
                ' columns. That handler expects exactly the columns returned by the query for the
                ' current btnType caption.
                dg.DataSource = dsList
                dg.ActiveRow = Nothing

                dg.DisplayLayout.Override.DefaultRowHeight = 50
                dg.DisplayLayout.Override.RowSelectorWidth = 50
                dg.DisplayLayout.Override.RowSelectorAppearance.BackColor = Color.LightGray
                dg.DisplayLayout.Override.RowSelectorAppearance.BackColor2 = Color.LightGray


                ' To restore a position, the code first activates a row one screen further down
                ' and then the target row, so the target ends up inside the visible region. For
                ' example, with index 40 and 10 visible rows, row 50 is activated first and then
                ' row 40.
                If m_intSelectIndex > 0 Then
                    Try
                        intActiveRowPositions = CInt(dg.ActiveRowScrollRegion.VisibleRows.Count)
                        dg.Rows(m_intSelectIndex + intActiveRowPositions).Activate()
                    Catch ex As Exception
                        intActiveRowPositions = CInt(dg.Rows.VisibleRowCount)
                        dg.Rows(intActiveRowPositions - 1).Activate()
                    End Try

                    Application.DoEvents()
                    dg.Rows(m_intSelectIndex).Activate()
                    m_intSelectIndex = 0
                End If

            End If

        Catch ex As Exception
            LogError("frmAssetView - PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the grid is rebound. It configures the Select column only when the setting is
    ''' true, and it lays out asset or contact columns according to the btnType caption.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dg.InitializeLayout

        With dg.DisplayLayout

            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

            ' A missing setting is stored as "False" and saved. PopulateDG then adds no Select
            ' column, so this branch does not need to configure one.
            If String.IsNullOrEmpty(mdlStartUp.Settings.LabelActivate) Then
                mdlStartUp.Settings.LabelActivate = "False"
                mdlStartUp.Settings.SaveSettings()
            ElseIf CBool(mdlStartUp.Settings.LabelActivate) Then
                ' This column exists only because PopulateDG added it under the same setting. If
                ' the two checks disagreed, the lookup by name would fail.
                e.Layout.Bands(0).Columns("Select").PerformAutoResize()
                e.Layout.Bands(0).Columns("Select").Header.Caption = ""
                e.Layout.Bands(0).Columns("Select").Width = 100
                e.Layout.Bands(0).Columns("Select").Header.VisiblePosition = 1
            End If

            If btnType.Text = "Assets" OrElse btnType.Text = "Consumables" Then

                e.Layout.Bands(0).Columns("AssetID").Hidden = True

                e.Layout.Bands(0).Columns("AssetNo").PerformAutoResize()
                e.Layout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No."
                e.Layout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit
                e.Layout.Bands(0).Columns("AssetNo").Width = 250

                e.Layout.Bands(0).Columns("AssetCategoryDescription").PerformAutoResize()
                e.Layout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
                e.Layout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit
                e.Layout.Bands(0).Columns("AssetCategoryDescription").Width = 250

                e.Layout.Bands(0).Columns("AssetTypeName").PerformAutoResize()
                e.Layout.Bands(0).Columns("AssetTypeName").Header.Caption = "Description"
                e.Layout.Bands(0).Columns("AssetTypeName").CellActivation = Activation.NoEdit

                ' The barcode column is fetched but hidden. PrintLabels prints AssetNo and
                ' AssetTypeName, not this column.
                e.Layout.Bands(0).Columns("AssetItemBarCode").Hidden = True

            Else
                e.Layout.Bands(0).Columns("ContactID").Hidden = True

                e.Layout.Bands(0).Columns("ContactCode").PerformAutoResize()
                e.Layout.Bands(0).Columns("ContactCode").Header.Caption = "Contact Code"
                e.Layout.Bands(0).Columns("ContactCode").CellActivation = Activation.NoEdit
                e.Layout.Bands(0).Columns("ContactCode").Width = 350

                e.Layout.Bands(0).Columns("Name").PerformAutoResize()
                e.Layout.Bands(0).Columns("Name").Header.Caption = "Name"
                e.Layout.Bands(0).Columns("Name").CellActivation = Activation.NoEdit
                e.Layout.Bands(0).Columns("Name").Width = 450

                e.Layout.Bands(0).Columns("ContactIsActive").Hidden = True
            End If
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmPrintLabels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The caption must be set before the first PopulateDG, because both the query branch and
        ' the layout branch read it.
        btnType.Text = "Assets"
        btnType.Appearance.BackColor = Color.LightSeaGreen
        btnType.Appearance.BackColor2 = Color.LightSeaGreen

        PopulateDG(False)
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        PopulateDG(True)
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        PopulateDG(False)
    End Sub

    Private Sub btnPrintLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintLabel.Click

        ' The quantity is reset to 1 before the dialog is shown. Whatever g_intQuantity holds
        ' after the dialog returns OK is written into every label row. Cancelling prints nothing.
        g_intQuantity = 1

        Dim frm As New frmQuantity("", 1)
        If frm.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        ' Maps the button caption to the key used by PrintLabels. Any caption other than Assets or
        ' Consumables, in practice Contacts, is treated as Contact.
        If btnType.Text = "Assets" Then
            PrintLabels("Asset")
        ElseIf btnType.Text = "Consumables" Then
            PrintLabels("Consumables")
        Else
            PrintLabels("Contact")
        End If


    End Sub

    ''' <summary>
    ''' Builds one table holding only ticked rows, with fixed column names AssetNo, Description and
    ''' Quantity that the label format reads. It then resolves the format file for the mode and
    ''' prints. If no rows are ticked, an empty table is still passed to the printer.
    ''' </summary>
    Private Sub PrintLabels(strType As String)

        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim dcAssetNo As New DataColumn("AssetNo", Type.GetType("System.String"))
        Dim dcAssetTypeName As New DataColumn("Description", Type.GetType("System.String"))
        Dim dcQuantity As New DataColumn("Quantity", Type.GetType("System.Int32"))
        Dim strLabelPath As String = Nothing

        dt.Columns.Add(dcAssetNo)
        dt.Columns.Add(dcAssetTypeName)
        dt.Columns.Add(dcQuantity)

        Select Case strType

            Case "Asset"

                For Each row As UltraGridRow In dg.Rows
                    ' A row is included only when the Select column exists and its cell text is
                    ' exactly "True". If LabelActivate is off, nothing is selected.
                    If row.Band.Columns.Exists("Select") AndAlso row.Cells("Select").Text = "True" Then
                        dr = dt.NewRow()
                        dr.Item("AssetNo") = row.Cells("AssetNo").Value
                        dr.Item("Description") = row.Cells("AssetTypeName").Value
                        dr.Item("Quantity") = g_intQuantity
                        dt.Rows.Add(dr)
                    End If
                Next

                ds.Tables.Add(dt)

                strLabelPath = mdlStartUp.Settings.AssetLabel

                If IO.File.Exists(strLabelPath) = False Then
                    MessageBox.Show("Missing asset label format : " & strLabelPath)
                    Exit Sub
                End If

            ' Consumables use the same columns and the same asset label format as assets.
            Case "Consumables"

                For Each row As UltraGridRow In dg.Rows
                    If row.Band.Columns.Exists("Select") AndAlso row.Cells("Select").Text = "True" Then
                        dr = dt.NewRow()
                        dr.Item("AssetNo") = row.Cells("AssetNo").Value
                        dr.Item("Description") = row.Cells("AssetTypeName").Value
                        dr.Item("Quantity") = g_intQuantity
                        dt.Rows.Add(dr)
                    End If
                Next

                ds.Tables.Add(dt)

                strLabelPath = mdlStartUp.Settings.AssetLabel

                If IO.File.Exists(strLabelPath) = False Then
                    MessageBox.Show("Missing asset label format : " & strLabelPath)
                    Exit Sub
                End If

            Case "Contact"

                For Each row As UltraGridRow In dg.Rows
                    If row.Band.Columns.Exists("Select") AndAlso row.Cells("Select").Text = "True" Then
                        dr = dt.NewRow()
                        ' Contact values are stored under the asset column names, so one label
                        ' data layout serves both formats: ContactCode goes to AssetNo and Name
                        ' goes to Description.
                        dr.Item("AssetNo") = row.Cells("ContactCode").Value
                        dr.Item("Description") = row.Cells("Name").Value
                        dr.Item("Quantity") = g_intQuantity
                        dt.Rows.Add(dr)
                    End If
                Next

                ds.Tables.Add(dt)

                strLabelPath = mdlStartUp.Settings.EmployeeLabel

                ' A missing format file stops the print with a message, and the table that was
                ' just built is discarded.
                If IO.File.Exists(strLabelPath) = False Then
                    MessageBox.Show("Missing employee label format : " & strLabelPath)
                    Exit Sub
                End If

        End Select

        Call clsPrintLabel.PrintBulkLabels(ds, strLabelPath)

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(False)
    End Sub

    ''' <summary>
    ''' Cycles the mode Assets → Consumables → Contacts → Assets, and relabels the filter boxes to
    ''' match the fields the next query will search.
    ''' </summary>
    Private Sub btnType_Click(sender As Object, e As EventArgs) Handles btnType.Click
        If btnType.Text = "Assets" Then
            btnType.Text = "Consumables"
            btnType.Appearance.BackColor = Color.LightBlue
            btnType.Appearance.BackColor2 = Color.LightBlue
            lblAssetNo.Text = "Asset No. :"
            lblDescription.Text = "Description :"
        ElseIf btnType.Text = "Consumables" Then
            btnType.Text = "Contacts"
            btnType.Appearance.BackColor = Color.LightBlue
            btnType.Appearance.BackColor2 = Color.LightBlue
            lblAssetNo.Text = "Code :"
            lblDescription.Text = "Name :"
        Else
            btnType.Text = "Assets"
            btnType.Appearance.BackColor = Color.LightSeaGreen
            btnType.Appearance.BackColor2 = Color.LightSeaGreen
            lblAssetNo.Text = "Asset No. :"
            lblDescription.Text = "Description :"
        End If

        ' Lets the new caption and colours repaint before the query runs, then reloads the grid
        ' with every Select cell cleared.
        Application.DoEvents()

        PopulateDG(False)

    End Sub
End Class

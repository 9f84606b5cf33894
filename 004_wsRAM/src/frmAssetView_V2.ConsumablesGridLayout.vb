' Sets up the consumables grid's columns when its layout is built, and deletes one inventory
' record when the user removes a row. The layout handler looks up columns by name, so the bound
' data needs every column it names. Deletion is split across two grid events that share the form
' field m_intInventoryID. BeforeRowsDeleted checks how many rows are selected, asks the user to
' confirm and stores the row's InventoryID. AfterRowsDeleted then runs the SQL DELETE for that ID
' and clears the field. A value of zero in the field means there is nothing to delete.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Transactions
Imports System.Data

Imports InTheHand.Net.Sockets

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ZenlaRixBusinessFramework

Imports EldaZo_Optimum_Service
Imports InTheHand.Net.Bluetooth

Imports System.Timers
Imports System.ComponentModel


Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The grid raises this when it builds its layout for the bound data. Each column is looked up
    ''' by name in band 0, which is the only band the handler sets up. Settings applied here
    ''' override the grid defaults for the columns it names. Columns it does not name keep their
    ''' default appearance and editing behaviour.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout

        dgConsumables.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched

        ' Updates are allowed for the whole band. Each visible column below then sets its own
        ' CellActivation to NoEdit or ActivateOnly. As a result, the named columns can be focused
        ' and selected but their values cannot be changed in the grid.
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

        ' InventoryID is hidden but must stay in the bound data, because deletion reads it from
        ' the row being deleted.
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        ' AssetID is hidden but stays in the row data, like InventoryID.
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        ' AssetNo is the only column that uses NoEdit rather than ActivateOnly. Either setting
        ' stops its value from being edited.
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 250
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.ActivateOnly

        ' Both sides are lower-cased, so the customer setting matches regardless of case. It must
        ' still match the whole string exactly. When it matches, the four organisation columns are
        ' hidden. Any other value shows them at a fixed width of 100.
        If LCase(clsxConfigurations.GetValue("Customer")) = LCase("ZALVITIA_Christmas Creek") Then
            dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Hidden = True
            dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Hidden = True
            dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Hidden = True
            dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Hidden = True
        Else
            ' Each of these columns gets the same fixed width, a caption and read-only activation.
            dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
            dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
            dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.ActivateOnly

            dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
            dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
            dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.ActivateOnly

            dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
            dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
            dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.ActivateOnly

            dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 100
            dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
            dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.ActivateOnly
        End If

        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Width = 100
        ' The header text comes from a global application variable, so this column's label is set
        ' at run time rather than fixed here.
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = ApplicationVariables.g_strLocationName
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.ActivateOnly


        ' PerformAutoResize sizes the column to its content instead of giving it a fixed width,
        ' unlike the columns above.
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").PerformAutoResize()
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.ActivateOnly

        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").PerformAutoResize()
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = "In Stock"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Activation.ActivateOnly
        ' The quantity columns are right-aligned so that numbers of different lengths line up by
        ' their last digit.
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellAppearance.TextHAlign = HAlign.Right

        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMaxStockQty").PerformAutoResize()
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMaxStockQty").Header.Caption = "Max Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMaxStockQty").CellActivation = Activation.ActivateOnly
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMaxStockQty").CellAppearance.TextHAlign = HAlign.Right

        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMinStockQty").PerformAutoResize()
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMinStockQty").Header.Caption = "Min Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMinStockQty").CellActivation = Activation.ActivateOnly
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryMinStockQty").CellAppearance.TextHAlign = HAlign.Right

        ' Each user-defined column follows one rule. If the configuration returns its own key
        ' name, the column is treated as unused and hidden. Any other value becomes the column
        ' caption. For example, GetValue("UserDefined1") returning "UserDefined1" hides
        ' AssetUserDefined1, while a return of "Colour" shows it with the header "Colour". The
        ' comparison is an exact string match.
        Dim strConfigurationValue As String = clsxConfigurations.GetValue("UserDefined1")
        If strConfigurationValue = "UserDefined1" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined1").CellActivation = Activation.ActivateOnly
        End If

        ' The same variable is reused for each key. It is overwritten before every comparison, so
        ' no value carries over from the previous column.
        strConfigurationValue = clsxConfigurations.GetValue("UserDefined2")
        If strConfigurationValue = "UserDefined2" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined2").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined3")
        If strConfigurationValue = "UserDefined3" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined3").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined4")
        If strConfigurationValue = "UserDefined4" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined4").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined5")
        If strConfigurationValue = "UserDefined5" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined5").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined6")
        If strConfigurationValue = "UserDefined6" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined6").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined7")
        If strConfigurationValue = "UserDefined7" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined7").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined8")
        If strConfigurationValue = "UserDefined8" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined8").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined9")
        If strConfigurationValue = "UserDefined9" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined9").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined10")
        If strConfigurationValue = "UserDefined10" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined10").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined11")
        If strConfigurationValue = "UserDefined11" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined11").CellActivation = Activation.ActivateOnly
        End If

        ' UserDefined12 uses the same show-or-hide rule as the others.
        strConfigurationValue = clsxConfigurations.GetValue("UserDefined12")
        If strConfigurationValue = "UserDefined12" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined12").Hidden = True
        Else
            ' Unlike the other user-defined columns, this branch does not call PerformAutoResize,
            ' so the column keeps its existing width.
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined12").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined12").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined13")
        If strConfigurationValue = "UserDefined13" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined13").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined14")
        If strConfigurationValue = "UserDefined14" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined14").CellActivation = Activation.ActivateOnly
        End If

        strConfigurationValue = clsxConfigurations.GetValue("UserDefined15")
        If strConfigurationValue = "UserDefined15" Then
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").Hidden = True
        Else
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").PerformAutoResize()
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").Header.Caption = strConfigurationValue
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetUserDefined15").CellActivation = Activation.ActivateOnly
        End If

    End Sub


    ''' <summary>
    ''' Runs before the grid removes the selected rows and can cancel the removal. It only records
    ''' which InventoryID to delete. The database delete happens later, in AfterRowsDeleted.
    ''' </summary>
    Private Sub dgConsumables_BeforeRowsDeleted(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles dgConsumables.BeforeRowsDeleted

        ' Turns off the grid's own delete prompt, so the user sees only the custom messages below
        ' and is not asked twice.
        e.DisplayPromptMsg = False

        ' Clearing the ID first means that any cancelled path leaves it at 0. AfterRowsDeleted
        ' then skips the SQL, and an ID left over from an earlier deletion can never be used.
        m_intInventoryID = 0
        ' The condition is true when more than one row is selected. In that case the whole
        ' deletion is cancelled. For example, with 3 rows selected the user gets the warning and
        ' no row is removed.
        If CInt(e.Rows.Length.ToString) > 1 Then
            MessageBox.Show("You can only delete 1 row at a time.", "Delete rows?", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True

        Else
            ' This branch is reached only when one row or fewer is selected. For a single row the
            ' prompt reads "Deleting 1 row(s). Continue ?".
            If MessageBox.Show("Deleting " & e.Rows.Length.ToString & " row(s). Continue ?", _
                        "Delete rows?", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                ' Answering No cancels the removal, and the ID stays 0.
                e.Cancel = True
            Else
                ' The ID is read from the row being deleted in e.Rows. It needs the hidden
                ' InventoryID column to still be in the bound data.
                m_intInventoryID = CInt(e.Rows(0).Cells("InventoryID").Value)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs after the grid has removed the row from its display. It sends the DELETE only when
    ''' BeforeRowsDeleted stored a positive ID. If the deletion was cancelled or no ID was stored,
    ''' it does nothing.
    ''' </summary>
    Private Sub dgConsumables_AfterRowsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConsumables.AfterRowsDeleted
        Dim strSQL As String

        If m_intInventoryID > 0 Then
            ' The integer ID is placed directly into the statement text. For an ID of 42 the
            ' statement is "DELETE FROM iInventory WHERE(InventoryID = 42)".
            strSQL = "DELETE FROM iInventory WHERE(InventoryID = " & m_intInventoryID & ")"
            ' The statement runs as plain text against the global connection string. No
            ' transaction is used here.
            SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, strSQL)
        End If


        ' Clears the field after each pass, so a later deletion that stores no ID cannot reuse
        ' this one.
        m_intInventoryID = 0

    End Sub


End Class

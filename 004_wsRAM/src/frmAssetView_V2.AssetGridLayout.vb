' Formats the asset grid's top band each time the grid raises InitializeLayout. Each column's
' caption, visibility, visible position and cell activation is chosen from configuration values,
' application variables and the startup customer setting, so the same bound columns can look
' different from one installation to another. Fifteen user-defined columns follow one rule: a
' configured value equal to its own key hides the column, and any other value becomes its header.
' Every column key named here must exist in band 0 of the bound data, because each column is
' fetched by its key.
Imports System.Drawing
Imports System.Runtime.InteropServices

Imports System.Diagnostics.Eventing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinEditors.ValidationError
Imports ZenlaRix.frmStockCount.StockCount

Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps run in one pass with no early exit. If any step throws, for example on a column
    ''' key the bound data lacks, every column after it keeps its default look.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' The border style is set from a raw number cast to the enum rather than from a named
        ' member.
        dg.DisplayLayout.BorderStyle = CType(11, UIElementBorderStyle)

        ' Only band 0 is formatted here; any child bands keep their default layout.
        dg.DisplayLayout.Bands(0).Columns("Select").Header.Caption = "Select"

        'Moving the check box to the first column-------------------------
        dg.DisplayLayout.Bands(0).Columns("Select").Header.VisiblePosition = 1
        ' This flag decides the fate of the Name column. When it is on, the column is moved to
        ' visible position 11; when it is off, the column is hidden and never repositioned.
        If clsxConfigurations.GetValue("ShowLastCheckOut") = True Then
            dg.DisplayLayout.Bands(0).Columns("Name").Header.VisiblePosition = 11
        Else
            dg.DisplayLayout.Bands(0).Columns("Name").Hidden = True
        End If
        ' AssetID is hidden for every customer but stays in the band, so code that reads row cells
        ' can still get its value.
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        'Hide Asset ID.
        'Show Asset No.
        dg.DisplayLayout.Bands(0).Columns("AssetNo").PerformAutoResize()
        ' The same column is captioned as an item or as an asset, depending on this application
        ' flag.
        If ApplicationVariables.IsIndependantParts Then
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        End If
        ' AssetNo gets activation value 1, while every other column formatted below gets 3, so its
        ' cells follow a different activation rule from theirs.
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = CType(1, Activation)

        'Hide Asset Serial No for MELVIMEX & Show for Others.
        Select Case mdlStartUp.Settings.Customer
            ' This customer check reads mdlStartUp.Settings, while the Region, Site and Zone block
            ' below reads the customer from clsxConfigurations; nothing here ties the two sources
            ' together.
            Case "MELVIMEX"
                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
            Case Else
                ' For every other customer, the serial column is sized to its content, captioned
                ' and given activation 3.
                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").PerformAutoResize()
                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
                dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = CType(3, Activation)
        End Select

        'Formatting 'Asset Type Description'
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").PerformAutoResize()
        ' The database name AssetTypeDescription is shown under the shorter header Description.
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = CType(3, Activation)

        'Formatting 'Region',Site,'Zone'
        Select Case LCase(clsxConfigurations.GetValue("Customer"))

            ' Both sides go through LCase, so a configured customer that differs only in letter
            ' case still matches. A match hides all three of the region, zone and site columns
            ' together.
            Case LCase("ZALVITIA_Christmas Creek")
                dg.DisplayLayout.Bands(0).Columns("RegionName").Hidden = True
                dg.DisplayLayout.Bands(0).Columns("ZoneName").Hidden = True
                dg.DisplayLayout.Bands(0).Columns("SiteName").Hidden = True
            Case Else
                ' For all other customers, the three columns are resized, captioned and activated
                ' the same way, in the order region, site, zone.
                dg.DisplayLayout.Bands(0).Columns("RegionName").PerformAutoResize()
                dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
                dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = CType(3, Activation)

                dg.DisplayLayout.Bands(0).Columns("SiteName").PerformAutoResize()
                dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
                dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = CType(3, Activation)

                dg.DisplayLayout.Bands(0).Columns("ZoneName").PerformAutoResize()
                dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
                dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = CType(3, Activation)
        End Select

        'Formatting 'Asset Item Barcode'
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").PerformAutoResize()
        ' The barcode column is always shown, whatever the customer.
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").Header.Caption = "Barcode"
        dg.DisplayLayout.Bands(0).Columns("AssetItemBarCode").CellActivation = CType(3, Activation)

        'Formatting 'Location'
        dg.DisplayLayout.Bands(0).Columns("LocationName").PerformAutoResize()
        ' The Location header is read from an application variable rather than a literal, so its
        ' wording is whatever that variable holds when the layout runs.
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = ApplicationVariables.g_strLocationName
        dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = CType(3, Activation)

        'Formatting 'Condition'
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").CellActivation = CType(3, Activation)

        'Formatting 'Asset Category'
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Hidden = True
        ' DepartmentName, just above, is hidden for every customer; the category column is shown
        ' with the header Category.
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = CType(3, Activation)

        'Hide Disposed Flag
        dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True      'FA2195

        'Show Checked Out Flag
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").PerformAutoResize()
        ' AssetIsDisposed, just above, is always hidden, while the checked-out flag is always
        ' shown.
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = CType(3, Activation)

        'Formatting 'UserDefined1'
        Dim UD1 As String = clsxConfigurations.GetValue("UserDefined1")
        ' A configured value equal to its own key means the field has not been renamed, so the
        ' column is hidden and is neither resized nor activated. Example: if UserDefined1 holds
        ' "Cost Centre", this test fails and the column is shown with the header "Cost Centre"; if
        ' it still holds "UserDefined1", the column is hidden.
        If UD1 = "UserDefined1" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined1").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined1").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined1").Header.Caption = UD1
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined1").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined2'
        Dim UD2 As String = clsxConfigurations.GetValue("UserDefined2")
        ' Same rule as UserDefined1. Each block reads its own key, so renaming one field in
        ' configuration affects only its matching AssetUserDefined column.
        If UD2 = "UserDefined2" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined2").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined2").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined2").Header.Caption = UD2
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined2").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined3'
        Dim UD3 As String = clsxConfigurations.GetValue("UserDefined3")
        ' Same rule again: a value of "UserDefined3" hides AssetUserDefined3, and anything else
        ' becomes its caption.
        If UD3 = "UserDefined3" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined3").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined3").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined3").Header.Caption = UD3
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined3").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined4'
        Dim UD4 As String = clsxConfigurations.GetValue("UserDefined4")
        If UD4 = "UserDefined4" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined4").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined4").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined4").Header.Caption = UD4
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined4").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined5'
        Dim UD5 As String = clsxConfigurations.GetValue("UserDefined5")
        ' The header is whatever text the configuration holds, so an empty value gives a visible
        ' column with a blank header, not a hidden one.
        If UD5 = "UserDefined5" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined5").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined5").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined5").Header.Caption = UD5
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined5").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined6'
        Dim UD6 As String = clsxConfigurations.GetValue("UserDefined6")
        If UD6 = "UserDefined6" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined6").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined6").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined6").Header.Caption = UD6
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined6").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined7'
        Dim UD7 As String = clsxConfigurations.GetValue("UserDefined7")
        ' Same rule: only an exact match with the key hides the column.
        If UD7 = "UserDefined7" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined7").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined7").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined7").Header.Caption = UD7
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined7").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined8'
        Dim UD8 As String = clsxConfigurations.GetValue("UserDefined8")
        If UD8 = "UserDefined8" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined8").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined8").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined8").Header.Caption = UD8
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined8").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined9'
        Dim UD9 As String = clsxConfigurations.GetValue("UserDefined9")
        If UD9 = "UserDefined9" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined9").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined9").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined9").Header.Caption = UD9
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined9").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined10'
        Dim UD10 As String = clsxConfigurations.GetValue("UserDefined10")
        ' The key and column names grow past one digit here, yet the test is still an equality
        ' check against the full key "UserDefined10", so a prefix cannot match it by chance.
        If UD10 = "UserDefined10" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined10").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined10").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined10").Header.Caption = UD10
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined10").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined11'
        Dim UD11 As String = clsxConfigurations.GetValue("UserDefined11")
        If UD11 = "UserDefined11" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined11").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined11").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined11").Header.Caption = UD11
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined11").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined12'
        Dim UD12 As String = clsxConfigurations.GetValue("UserDefined12")
        ' Same rule as the other user-defined blocks.
        If UD12 = "UserDefined12" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined12").Hidden = True
        Else
            ' Unlike the other user-defined columns, AssetUserDefined12 is not auto-resized when
            ' shown, so it keeps whatever width it already had.
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined12").Header.Caption = UD12
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined12").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined13'
        Dim UD13 As String = clsxConfigurations.GetValue("UserDefined13")
        If UD13 = "UserDefined13" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined13").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined13").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined13").Header.Caption = UD13
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined13").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined14'
        Dim UD14 As String = clsxConfigurations.GetValue("UserDefined14")
        ' Same hide-or-caption rule for AssetUserDefined14.
        If UD14 = "UserDefined14" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined14").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined14").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined14").Header.Caption = UD14
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined14").CellActivation = CType(3, Activation)
        End If

        'Formatting 'UserDefined15' 
        Dim UD15 As String = clsxConfigurations.GetValue("UserDefined15")
        ' The last user-defined block. Any column in band 0 not named in this handler keeps the
        ' grid's default caption, visibility and activation.
        If UD15 = "UserDefined15" Then
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined15").Hidden = True
        Else
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined15").PerformAutoResize()
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined15").Header.Caption = UD15
            dg.DisplayLayout.Bands(0).Columns("AssetUserDefined15").CellActivation = CType(3, Activation)
        End If
    End Sub

End Class

' Shows a grid of assets filtered by the application-wide site, location, department and asset
' type values. The Load handler and btnSearch_Click read the same shared ApplicationVariables
' values and pass them to PopulateDG. PopulateDG fetches a DataSet and binds its first table to
' the grid. Clicking any explorer bar item closes the form.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging

Public Class frmPreviewTransfer

    Private Sub PopulateDG(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetTypeName As String)
        Dim ds As New DataSet
        Try

            ' The called function takes site before location, the reverse of this method's
            ' parameter order, and the category value is not passed to it.
            ds = clsDatabaseFunctions.CommunicationGetAsset(strSiteName, strLocationName, strDepartmentName, strAssetTypeName)
            ' Tables(0) requires at least one returned table; if there is none, the exception is
            ' caught below and shown in a message box.
            dg.DataSource = ds.Tables(0)
            dg.DataBind()

        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        Finally
            ' ds now holds the DataSet returned by the query, so that is the one disposed here,
            ' not the empty instance created at declaration.
            ds.Dispose()

        End Try

    End Sub

    Private Sub dg_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dg.InitializeLayout

    End Sub

    Private Sub frmPreviewTransfer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim strLocationName As String = ApplicationVariables.gLocationName
        Dim strSiteName As String = ApplicationVariables.gSiteName
        Dim strDepartmentName As String = ApplicationVariables.gDeptCode
        Dim strCategoryDescription As String = ApplicationVariables.gCategoryCode
        Dim strAssetTypeName As String = ApplicationVariables.gAssetTypeCode

        PopulateDG(strLocationName, strSiteName, strDepartmentName, strCategoryDescription, strAssetTypeName)

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs)
        Dim strLocationName As String = ApplicationVariables.gLocationName
        Dim strSiteName As String = ApplicationVariables.gSiteName
        Dim strDepartmentName As String = ApplicationVariables.gDeptCode
        Dim strCategoryDescription As String = ApplicationVariables.gCategoryCode
        Dim strAssetTypeName As String = ApplicationVariables.gAssetTypeCode

        PopulateDG(strLocationName, strSiteName, strDepartmentName, strCategoryDescription, strAssetTypeName)

    End Sub


    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Both branches close the form, so every item, including "Select", closes it without
            ' passing anything back.
            Select Case e.Item.Text
                Case "Select"
                    Me.Close()
                Case Else
                    Me.Close()

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

End Class

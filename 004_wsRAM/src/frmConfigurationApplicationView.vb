' Lists configuration entries in a grid filtered by partial key and value text, and opens a modal
' edit form to add or edit one. The grid is refilled on load, on Search, and after each action-bar
' item. The selected row's first cell is passed to the edit form through the shared
' gConfigurationKey, which is set before that form is created. The window opens maximized only
' when the form given to the constructor is maximized.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmConfigurationApplicationView

    ''' <summary>
    ''' Stays Nothing with the parameterless constructor, so the form then opens Normal.
    ''' </summary>
    Dim FormParent As System.Windows.Forms.Form = Nothing

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal frm As System.Windows.Forms.Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm

    End Sub

    ''' <summary>
    ''' Each filter is wrapped in % wildcards, so key text "mail" becomes "%mail%" and matches
    ''' anywhere in the key.
    ''' </summary>
    Private Sub PopulateDG(ByVal strKey As String, ByVal strValue As String, ByVal strPC As String)
        Try
            Dim ds As DataSet = clsxConfigurations.GetDataSetLike(New SqlClient.SqlParameter() _
                                                           {New SqlClient.SqlParameter("@ConfigurationKey", "%" & strKey & "%"), _
                                                            New SqlClient.SqlParameter("@ConfigurationValue", "%" & strValue & "%")})
            ' Setting the data source raises InitializeLayout, which sizes and hides columns.
            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Dg " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        ' Columns are looked up by name, so the returned data must include all three of these
        ' columns or this throws.
        dg.DisplayLayout.Bands(0).Columns("ConfigurationKey").Width = 100
        dg.DisplayLayout.Bands(0).Columns("ConfigurationValue").Width = 100
        dg.DisplayLayout.Bands(0).Columns("ConfigurationPC").Hidden = True


    End Sub

    Private Sub frmConfigurations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window state follows the form passed to New(frm), if any.
        If FormParent IsNot Nothing AndAlso FormParent.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Else
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If

        PopulateDG(txtKey.Text, txtValue.Text, "")

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtKey.Text, txtValue.Text, "")
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick

        If dg.ActiveRow Is Nothing Then Exit Sub

        ' The first cell is read as the key, so the key column must stay first.
        Dim g As Object = dg.ActiveRow.Cells(0).Value

        ' A cell value that can't be converted, such as a database null, falls back to "".
        Try
            gConfigurationKey = g
        Catch ex As Exception
            gConfigurationKey = ""
        End Try

        Dim frm As frmConfigurationApplicationEdit = New frmConfigurationApplicationEdit
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Items are matched by their displayed text, so renaming an item in the designer
            ' changes which branch runs.
            Select Case e.Item.Text
                Case "Add"
                    ' Cleared so no earlier selection carries into the editor.
                    gConfigurationKey = ""
                    Dim frm As frmConfigurationApplicationEdit = New frmConfigurationApplicationEdit
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Edit"
                    Dim g As Object = dg.ActiveRow.Cells(0).Value
                    Try
                        gConfigurationKey = g
                    Catch ex As Exception
                        gConfigurationKey = ""
                    End Try
                    Dim frm As frmConfigurationApplicationEdit = New frmConfigurationApplicationEdit
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Delete"
                    MsgBox("Configuration settings can not be deleted?", MsgBoxStyle.Critical, "Deleting Configuration")
            End Select

            ' Runs after every item, Delete included, using the current filter text.
            PopulateDG(txtKey.Text, txtValue.Text, "")
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try


    End Sub
End Class

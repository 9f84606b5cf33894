' Lists the configuration entries whose key matches "UserDefined%" in a grid and opens an edit
' dialog for a chosen entry. On load it copies the maximized state of the form given to its
' constructor and then fills the grid. A double-click on a row, or the "Edit" explorer-bar item,
' puts the row's first cell into gConfigurationKey before showing frmConfigurationApplicationEdit
' modally. Only the explorer-bar path reloads the grid afterward.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win

Public Class frmUserDefinedView
    ''' <summary>
    ''' Set only by the constructor that takes a form; the Load handler reads its WindowState.
    ''' </summary>
    Dim FormParent As Form = Nothing
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after 
        ' the InitializeComponent() call.


    End Sub
    Public Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after 
        ' the InitializeComponent() call.
        FormParent = frm
    End Sub
    Private Sub PopulateDG()
        Try
            Dim ds As DataSet

            ds = clsxConfigurations.GetDataSetLike(New SqlParameter() {New SqlParameter("@ConfigurationKey", "UserDefined%")})
            dg.DataSource = ds
            dg.DataBind()

        Catch ex As Exception
            ' On failure the grid keeps whatever data source it had before.
            MessageBox.Show("Error Populate Dg " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        ' Fixes the first three columns of the top band to width 100.
        Me.dg.DisplayLayout.Bands(0).Columns(0).Width = 100
        Me.dg.DisplayLayout.Bands(0).Columns(1).Width = 100

        Me.dg.DisplayLayout.Bands(0).Columns(2).Width = 100
    End Sub

    Private Sub frmUserDefinedView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        PopulateDG()
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        ' Ignores double-clicks when no row is active.
        If dg.ActiveRow Is Nothing Then Exit Sub
        Dim MyString As Object = dg.ActiveRow.Cells(0).Value
        Try
            ' If this assignment throws, the key falls back to an empty string.
            gConfigurationKey = MyString
        Catch ex As Exception
            gConfigurationKey = ""
        End Try
        ' The selected key reaches this form only through gConfigurationKey, which is set just
        ' above.
        Dim fm As New frmConfigurationApplicationEdit
        fm.ShowDialog()
        fm.Dispose()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim MyString As Object
            Select Case e.Item.Text
                Case "Edit"
                    ' With no active row this throws, so the outer Catch shows the message and the
                    ' reload is skipped.
                    MyString = dg.ActiveRow.Cells(0).Value
                    Try
                        gConfigurationKey = MyString
                    Catch ex As Exception
                        gConfigurationKey = ""
                    End Try
                    Dim fm As New frmConfigurationApplicationEdit
                    fm.ShowDialog()
                    fm.Dispose()

            End Select
            ' Runs after any item click, not only "Edit", so the grid shows any edits.
            PopulateDG()

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

End Class

' Shows configuration entries whose keys start with "FileShare" in a grid and opens
' frmFileShareEdit to add or change one. The chosen row's first cell reaches the edit dialog
' through the shared gFileShareKey, which Add sets to empty. The grid reloads after each dialog
' closes. On load the form copies its parent's maximized state.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Public Class frmFileShareView
    ''' <summary>
    ''' Load reads this without a null check, so the form must be built with the constructor that
    ''' takes a parent.
    ''' </summary>
    Dim FormParent As Form = Nothing
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub
    Private Sub PopulateDG()
        Try
            Dim SqlParam(0) As SqlParameter
            ' The % is the SQL LIKE wildcard, so with a LIKE match this selects every key
            ' beginning with FileShare.
            SqlParam(0) = New SqlParameter("@ConfigurationKey", "FileShare%")
            Dim ds As DataSet = clsxConfigurations.GetDataSetLike(SqlParam)
            dg.DataSource = ds
            dg.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Dg " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        ' Columns are addressed by position, so the result must have at least three columns; the
        ' third is hidden.
        dg.DisplayLayout.Bands(0).Columns(0).Width = 100
        dg.DisplayLayout.Bands(0).Columns(1).Width = 100
        dg.DisplayLayout.Bands(0).Columns(2).Width = 100
        dg.DisplayLayout.Bands(0).Columns(2).Hidden = True

    End Sub
    Private Sub frmFileShareView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized

        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateDG()
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        ' A double-click with no active row opens nothing.
        If dg.ActiveRow Is Nothing Then Return
        Dim objKey As Object = dg.ActiveRow.Cells(0).Value

        ' A key that cannot convert to String, such as a DBNull cell, falls back to empty, the
        ' same value Add uses.
        Try
            gFileShareKey = CType(objKey, String)
        Catch ex As Exception
            gFileShareKey = ""
        End Try
        Dim frmE As New frmFileShareEdit()
        frmE.ShowDialog()
        frmE.Dispose()
        PopulateDG()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            Select Case e.Item.Text
                Case "Add"
                    gFileShareKey = ""
                    Dim frmE As New frmFileShareEdit()
                    frmE.ShowDialog()
                    frmE.Dispose()

                Case "Edit"
                    ' With no active row this throws, so the outer Catch shows the message and the
                    ' reload is skipped.
                    Dim objKey As Object = dg.ActiveRow.Cells(0).Value

                    Try
                        gFileShareKey = CType(objKey, String)
                    Catch ex As Exception
                        gFileShareKey = ""
                    End Try
                    Dim frmE As New frmFileShareEdit()
                    frmE.ShowDialog()
                    frmE.Dispose()
            End Select
            ' Runs after any item click, not only Add and Edit.
            PopulateDG()
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub


End Class

' Shows configuration entries in a grid, filtered by the key and value text boxes, and reloads it
' on load, on Search and after each explorer bar action. The edit dialogs get the chosen key
' through the shared gConfigurationKey, so it is set before each dialog opens, and Add clears it.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmConfigurationMachineView

    ''' <summary>
    ''' The form given to New(frm); Load copies its window state. Nothing with New().
    ''' </summary>
    Private FormParent As System.Windows.Forms.Form = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        FormParent = frm
    End Sub
    Private Sub PopulateDG(ByVal strKey As String, ByVal strValue As String)

    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = CType(11, UIElementBorderStyle)
        ' Assumes band 0 has at least two columns; with fewer, setting the second width throws.
        dg.DisplayLayout.Bands(0).Columns(0).Width = 100
        dg.DisplayLayout.Bands(0).Columns(1).Width = 100

    End Sub


    Private Sub frmConfigurations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only a maximized parent is copied; any other parent state, or no parent from New(),
        ' leaves this form Normal.
        If FormParent IsNot Nothing AndAlso FormParent.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If

        PopulateDG(txtKey.Text, txtValue.Text)

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        PopulateDG(txtKey.Text, txtValue.Text)

    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dg.MouseDoubleClick

        Dim strKey As Object

        ' Without an active row, no key is set and no dialog opens.
        If dg.ActiveRow Is Nothing Then Exit Sub
        strKey = dg.ActiveRow.Cells(0).Value

        ' If the cell value cannot be assigned to gConfigurationKey, the edit dialog opens with an
        ' empty key instead.
        Try
            gConfigurationKey = strKey
        Catch ex As Exception
            gConfigurationKey = ""
        End Try

        Dim frm As New frmConfigurationMachineEdit

        frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frm.Dispose()

    End Sub
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try

            ' Matches the item's caption text, so renaming a bar item stops its action without
            ' error.
            Select Case e.Item.Text
                Case "Add"
                    gConfigurationKey = ""
                    Dim frm As New frmConfigurationApplicationEdit
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Edit"
                    Dim strKey As Object
                    ' With no active row this throws, the outer Catch shows the message, and no
                    ' reload follows.
                    strKey = dg.ActiveRow.Cells(0).Value
                    Try
                        gConfigurationKey = strKey
                    Catch ex As Exception
                        gConfigurationKey = ""
                    End Try
                    Dim frm As New frmConfigurationMachineEdit
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Delete"

                    MsgBox("Configuration settings can not be deleted?", MsgBoxStyle.Critical, "Deleting Configuration")

            End Select


            ' Runs after every item, including Delete and unmatched captions, reloading with the
            ' current filters.
            PopulateDG(txtKey.Text, txtValue.Text)

        Catch ex As Exception

            MessageBox.Show("Error Action Bar " & ex.Message)

        End Try

    End Sub
End Class

Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinExplorerBar


Public Class frmSalutationView

    Private FormParent As Form = Nothing

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Overloaded Constructor
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub


    ''' <summary>
    ''' Populate the Datagrid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateDG(ByVal strSalutation As String)
        Try
            Dim ds As DataSet

            ds = clsxSalutation.GetDataSetLikeSort("SalutationName", New SqlParameter("@SalutationName", "%" & strSalutation & "%")) 'Pass the sort column

            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Retrieve the clicked row and pass the salutation id to the edit form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick

        If dg.ActiveRow Is Nothing Then Exit Sub

        Dim vId As Object = dg.ActiveRow.Cells(0).Value

        Try
            ' A null or non-numeric ID falls back to 0, the same value Add sets.
            gSalutationID = CLng(vId)
        Catch ex As Exception
            gSalutationID = 0
        End Try


        Dim frmEdit As New frmSalutationEdit
        frmEdit.ShowDialog()
        frmEdit.Dispose()
        PopulateDG(txtSalutation.Text)

    End Sub

    ''' <summary>
    ''' Set the grid border style and hide the ID Column for Visual aspect.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' Column 0 holds the ID that the double-click, Edit and Delete handlers read through
        ' Cells(0), so it must stay first in the result set.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
    End Sub

    ''' <summary>
    ''' Make the Child From Maximize when Parent From is Maximized.
    ''' Otherwise Make the Child From Normal
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSalutationView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This needs FormParent, which only the New(frm) constructor sets.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        PopulateDG("")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtSalutation.Text)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim vId As Object

            ' Dispatch matches the item Text, not its Key, so renaming an item's caption in the
            ' designer stops its action from running.
            Select Case e.Item.Text
                Case "Add"
                    gSalutationID = CLng(0)
                    Dim frmEdit As New frmSalutationEdit()
                    frmEdit.ShowDialog()
                    frmEdit.Dispose()

                Case "Edit"
                    ' With no active row this throws, the outer handler shows the message, and the
                    ' grid is not reloaded.
                    vId = dg.ActiveRow.Cells(0).Value

                    Try
                        ' A null or non-numeric ID falls back to 0, the same value Add sets.
                        gSalutationID = CLng(vId)
                    Catch ex As Exception
                        gSalutationID = 0
                    End Try

                    Dim frmEdit As New frmSalutationEdit()
                    frmEdit.ShowDialog()
                    frmEdit.Dispose()

                Case "Delete"
                    If MsgBox("Are you sure you want to delete user?", MsgBoxStyle.OkCancel, "Deleting User") = MsgBoxResult.Ok Then
                        Try
                            ' Any failure here, including having no active row, goes to the outer
                            ' handler, which shows the message, and the grid is not reloaded.
                            vId = dg.ActiveRow.Cells(0).Value
                            clsxSalutation.Delete(CLng(vId))
                        Catch ex As Exception
                            Throw
                        End Try

                    End If


            End Select

            ' This runs only after the modal dialog closes, so the grid shows the changes made
            ' there and keeps the current search text.
            PopulateDG(txtSalutation.Text)


        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

End Class

' Lists users in a grid filtered by user name, privilege description and active flag, and opens
' the edit or deactivate actions for a chosen row. On load the form copies the parent's maximized
' state, fills the privileges combo, ticks the active box and loads all active users. Search
' reloads the grid with the current filters. Add, Edit and a grid double-click set the shared
' gUserID and then open frmUserEdit modally. Delete confirms first, then marks the user inactive
' through clsxUsers.Update.
Imports System.Data.SqlClient

Public Class frmUsersView
    Dim FormParent As Form = Nothing

    ' ==========================================
    ' BINDING CONTROL
    ' ========================================== 
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Load reads this parent's WindowState before it fills anything, so the form expects to be
    ''' built through this overload.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub

    ''' <summary>
    ''' The filters go straight to clsxUsers.GetDataSet. On any error a message box is shown and the
    ''' grid keeps whatever it held before.
    ''' </summary>
    Private Sub PopulateDG(ByVal strUserName As String, ByVal strPrivilege As String, ByVal blnIsActive As Boolean)
        Try
            Dim ds As DataSet
            ds = clsxUsers.GetDataSet(strUserName, strPrivilege, blnIsActive)

            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub


    ' ==========================================
    ' DATA GRID CONTROL
    ' ==========================================  
    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        If dg.ActiveRow Is Nothing Then Exit Sub
        ' Cell 0 holds the user ID, which the layout hides from view.
        Dim lngHeaderID As Object = dg.ActiveRow.Cells(0).Value
        Try
            ' If the cell can't convert to Long, for example when it is empty, the ID falls back
            ' to 0, the same value the Add path uses.
            gUserID = CType(lngHeaderID, Long)
        Catch ex As Exception
            gUserID = 0
        End Try
        ' The dialog is modal. Unlike the action bar path, the grid is not reloaded after it
        ' closes.
        Dim frm As New frmUserEdit
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4


        ' These positions depend on the column order the users data set returns. Column 0 must
        ' stay the ID that Edit and Delete read.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Width = 100
        dg.DisplayLayout.Bands(0).Columns(2).Width = 100
        dg.DisplayLayout.Bands(0).Columns(3).Width = 100
        dg.DisplayLayout.Bands(0).Columns(4).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(5).Width = 100
    End Sub

    ' ==========================================
    ' COMBO BOX CONTROL
    ' ========================================== 
    Private Sub PopulateCombo()
        Try
            Dim ds As DataSet
            ds = clsxPrivileges.GetDataSet
            cmbPrivileges.DataSource = ds
            ' Because the display member is the description, cmbPrivileges.Text, which Search
            ' passes as the privilege filter, is a description and not an ID.
            cmbPrivileges.DisplayMember = "PrivilegeDescription"

            cmbPrivileges.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating combo " & ex.Message)
        End Try
    End Sub

    Private Sub cmbPrivileges_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbPrivileges.InitializeLayout
        'do some formatting of the combo window
        cmbPrivileges.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cmbPrivileges.DisplayLayout.Bands(0).Columns(1).Width = 100
        cmbPrivileges.DisplayLayout.Bands(0).Columns(2).Width = 250
    End Sub

    ' ========================================== 
    ' FORM PARENT
    ' ========================================== 
    Private Sub frmUsersView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'check if the main form is maximized, so we can maximize the child form on load 
            If FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If


            Call PopulateCombo()


            ' Ticking the box before the first load, with empty name and privilege filters, makes
            ' the opening list all active users.
            chkIsActive.Checked = True

            PopulateDG("", "", chkIsActive.Checked)
        Catch ex As Exception
            MessageBox.Show("Error On Load " & ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtUserName.Text, cmbPrivileges.Text, chkIsActive.Checked)
    End Sub


    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Dispatch matches the item's visible caption exactly, so renaming an item in the
            ' designer stops its case from running.
            Select Case e.Item.Text
                Case "Add"
                    gUserID = 0
                    Dim frm As New frmUserEdit
                    frm.ShowDialog()
                    frm.Dispose()

                Case "Edit"
                    If dg.ActiveRow Is Nothing Then
                        MessageBox.Show("Must Select a User to Edit")
                        Exit Select
                    End If
                    Dim lngHeaderID As Object = dg.ActiveRow.Cells(0).Value
                    Try
                        gUserID = CType(lngHeaderID, Long)
                    Catch ex As Exception
                        gUserID = 0
                    End Try
                    Dim frm As New frmUserEdit
                    frm.ShowDialog()
                    frm.Dispose()

                Case "Delete"
                    If dg.ActiveRow Is Nothing Then
                        MessageBox.Show("Must Select a User to Delete")
                        Exit Select
                    End If
                    ' Delete only sets the user inactive. With the active filter ticked, the
                    ' refresh below drops the row from the list.
                    If MsgBox("Are you sure you want to make user inactive?", MsgBoxStyle.OkCancel, "Inactive") = MsgBoxResult.Ok Then
                        Dim lngHeaderID As Object = dg.ActiveRow.Cells(0).Value
                        ' This conversion has no inner Try, so a bad ID reaches the outer handler,
                        ' which shows the error and skips the refresh.
                        clsxUsers.Update(CType(lngHeaderID, Long), New SqlParameter("@UserIsActive", False))
                    End If
            End Select

            ' The grid reloads after every item, including the cases that left early because no
            ' row was selected.
            PopulateDG(txtUserName.Text, cmbPrivileges.Text, chkIsActive.Checked)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

End Class

' Lists jobs in a grid, filtered by an active flag and by prefix matches on job number and
' description, and lets the user add, edit or mark a job inactive. The chosen job id reaches the
' add/edit dialog only through the shared ApplicationVariables.gJobID, which is set just before
' each dialog opens. PopulateDG reloads the grid on load, on search and after every explorer bar
' action. Load reads FormParent, which only the one-argument constructor sets.
Imports System.Data.SqlClient

Imports System.ComponentModel

Public Class frmJobView

    ''' <summary>
    ''' Set by the form-taking constructor; Load copies its maximized state.
    ''' </summary>
    Private FormParent As Form = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub


    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub

    ' POPULATE DG'S
    Private Sub PopulateDG()

        Const METHOD_NAME As String = "PopulateDG"
        Try

            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@JobIsActive", chkIsActive.Checked)
            ' Appending the % wildcard turns the typed text into a prefix pattern, so "J1" becomes
            ' "J1%" and an empty box becomes just "%".
            params(1) = New SqlParameter("@JobNumber", txtJobNumber.Text & "%")
            params(2) = New SqlParameter("@JobDescription", txtJobDescription.Text & "%")
            ' The rows come back ordered by the JobNumber column named here.
            Dim ds As DataSet = clsjJobs.GetDataSetLikeSort("JobNumber", params)
            dg.DataSource = ds
            dg.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub

    Private Sub dg_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dg.MouseDoubleClick
        Const METHOD_NAME As String = "dg_MouseDoubleClick"
        Try
            ' The first cell of the active row is taken as the job id. With no active row the call
            ' throws, and the catch shows the message.
            ApplicationVariables.gJobID = CLng(dg.ActiveRow.Cells(0).Value) ' getting the detail id
            Dim frmMyTaskAddEdit As New frmJobAddEdit()
            frmMyTaskAddEdit.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("Error Double Click " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        Const METHOD_NAME As String = "dg_InitializeLayout"

        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        ' Each column key named here must exist in the returned data. Only the number and
        ' description stay visible.
        e.Layout.Bands(0).Columns("JobID").Hidden = True
        e.Layout.Bands(0).Columns("JobNumber").PerformAutoResize()
        e.Layout.Bands(0).Columns("JobNumber").Header.Caption = "Job Number"
        e.Layout.Bands(0).Columns("JobDate").Hidden = True
        e.Layout.Bands(0).Columns("JobDate").Header.Caption = "Date"
        e.Layout.Bands(0).Columns("JobDate").Format = "dd/MM/yyyy"
        e.Layout.Bands(0).Columns("JobIsActive").Hidden = True
        e.Layout.Bands(0).Columns("JobDescription").PerformAutoResize()
        e.Layout.Bands(0).Columns("JobDescription").Header.Caption = "Job Description"
        e.Layout.Bands(0).Columns("CompanyID").Hidden = True

    End Sub

    Private Sub frmJobView_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Const METHOD_NAME As String = "frmJobView_Load"

        ' Follows the parent's maximized state; any other parent state opens this form as Normal.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateDG()

    End Sub

    ' EVENTS

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Const METHOD_NAME As String = "UltraExplorerBar1_ItemClick"
        Try

            Select Case e.Item.Key
                Case "Add"
                    ' Add clears the shared id to 0, while Edit passes the selected row's id.
                    ApplicationVariables.gJobID = 0
                    Dim frmJobDetailAddEdit As New frmJobAddEdit()
                    frmJobDetailAddEdit.ShowDialog()

                Case "Edit"
                    ApplicationVariables.gJobID = CLng(dg.ActiveRow.Cells(0).Value) ' getting the detail id
                    Dim frmJobDetailAddEdit As New frmJobAddEdit()
                    frmJobDetailAddEdit.ShowDialog()
                Case "Delete"
                    ' MsgBox returns a MsgBoxResult, compared here with Ok. Delete never removes
                    ' the row; it only updates JobIsActive to False for the selected id.
                    Dim intAnswer As Integer = MsgBox("Are you sure you want to set as inactive?", MsgBoxStyle.OkCancel, "Inactive")
                    If intAnswer = MsgBoxResult.Ok Then
                        Dim params(0) As SqlParameter
                        params(0) = New SqlParameter("@JobIsActive", False)
                        clsjJobs.Update(CInt(dg.ActiveRow.Cells(0).Value), params)
                    End If

            End Select

            ' Runs after any key, and after the dialog closes, so the grid shows the latest data.
            PopulateDG()

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Despite the handler's name, it handles the search button and reruns the query with the
    ''' current filter boxes.
    ''' </summary>
    Private Sub btnSaveExit_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        PopulateDG()
    End Sub

End Class

' Lets the user pick a GL code and a date range, then opens the report viewer for that selection.
' On load, the range runs from the most recent July 1 up to now, the window state copies the
' parent form's, and the GL code list is loaded and focused. Clicking the "Open" item on the
' explorer bar checks the range, copies the GL code text and both dates into the globals gGLCode,
' gdtFrom and gdtTo, and then shows frmReportsViewer modally.
Imports ZenlaRixBusinessFramework
Public Class frmSummary
    Private FormParent As Windows.Forms.Form
    Public Sub New(ByRef frm As Windows.Forms.Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

    Private Sub frmSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In months 1 to 6 the start is July 1 of last year; in month 9 it is July 1 of this year.
        If Now.Month < 7 Then
            Me.dtpkDepreciationFrom.Value = New Date(Now.Year - 1, 7, 1)
        Else
            Me.dtpkDepreciationFrom.Value = New Date(Now.Year, 7, 1)
        End If
        Dim focused As Boolean
        Me.dtpkDepreciationTo.Value = Now

        If Me.FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateGLCode()
        Me.cbGLCode.Select()
        focused = Me.cbGLCode.Focus()
    End Sub
    Private Sub PopulateYearCombo()
        Dim dc As DataColumn
        Dim dr As DataRow
        Dim dt As DataTable
        Dim i As Integer
        Dim yCnt As Integer = 50
        Dim yNow As Integer = Now.Year

        dt = New DataTable("table")

        dc = New DataColumn("Year")
        dc.DataType = Type.GetType("System.Int32")
        dt.Columns.Add(dc)

        ' From July onward the list holds 51 years ending at this year; before July it holds 50
        ' years ending at last year. The last year in the list is then selected.
        If Now.Month > 6 Then
            For i = yNow - 50 To yNow

                dr = dt.NewRow
                dr("Year") = i
                dt.Rows.Add(dr)
            Next
        Else
            yNow = yNow - 1
            For i = yNow - 49 To yNow
                dr = dt.NewRow
                dr("Year") = i
                dt.Rows.Add(dr)
            Next
        End If

        Me.cboYear.DataSource = dt
        Me.cboYear.DataBind()

        Me.cboYear.Value = yNow
    End Sub
    Private Sub PopulateGLCode()
        Try
            Dim ds As DataSet
            ' Binds the first table of the dataset, keeping DepreciationClassID as the value and
            ' showing GLCode. On any error a message is shown and the combo is left unbound.
            ds = clsDatabaseFunctions.GLCodeGetDataset()

            Me.cbGLCode.DataSource = ds.Tables(0)
            Me.cbGLCode.ValueMember = "DepreciationClassID"
            Me.cbGLCode.DisplayMember = "GLCode"
            Me.cbGLCode.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateGLCode :" & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' The range is checked before the item name, so any item click with From after To is
            ' refused.
            If CDate(dtpkDepreciationFrom.Value) > CDate(dtpkDepreciationTo.Value) Then
                MsgBox("From Date must be < To Date!", MsgBoxStyle.Information, "Invalid Date")
                Exit Sub
            End If
            Dim ItemName As String
            ItemName = e.Item.Text
            If ItemName = "Open" Then
                ' The displayed text is stored, not the ID value.
                gGLCode = Me.cbGLCode.Text
                gdtFrom = CDate(Me.dtpkDepreciationFrom.Value)
                gdtTo = CDate(Me.dtpkDepreciationTo.Value)
                Using frmServices As New frmReportsViewer
                    Call frmServices.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    Private Sub cbGLCode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbGLCode.InitializeLayout
        cbGLCode.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        ' These column names must be in the bound table, or the layout event throws.
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassID").Hidden = True
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassName").Header.Caption = "Name"
    End Sub

    Private Sub btnGLCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmDep As New frmDepreciationClassEdit
        frmDep.ShowDialog()
        ' Reloads the list after the edit dialog closes so that edited classes appear.
        Call PopulateGLCode()
    End Sub
End Class

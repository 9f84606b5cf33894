''' <summary>
''' Shows import log entries for a time window in a grid: either constructor sets the window, the
''' Load handler fills the grid from the database, and the layout handler renames, sizes and hides
''' its columns.
''' </summary>
Public Class frmImportErrorView

    Private StartDate As Date
    Private EndDate As Date

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        StartDate = Now.AddMinutes(-2)
        EndDate = Now

    End Sub

    Public Sub New(ByVal dtStart As Date, ByVal dtEnd As Date)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        StartDate = dtStart
        EndDate = dtEnd

    End Sub

    Private Sub Populatedg()
        Dim dsErrors As DataSet = clsDatabaseFunctions.ImportLogGetDataset(StartDate, EndDate)
        Me.dg.DataSource = dsErrors
        Me.dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        ' Columns are looked up by name, so these keys follow the column names of the import log
        ' dataset.
        Me.dg.DisplayLayout.Bands(0).Columns("ImportLogID").Hidden = True
        Me.dg.DisplayLayout.Bands(0).Columns("ImportLogAssetNo").Width = 100
        Me.dg.DisplayLayout.Bands(0).Columns("ImportLogAssetNo").Header.Caption = "Asset Number"
        Me.dg.DisplayLayout.Bands(0).Columns("ImportLogDescription").Width = 300
        Me.dg.DisplayLayout.Bands(0).Columns("ImportLogDescription").Header.Caption = "Description"
        Me.dg.DisplayLayout.Bands(0).Columns("ImportLogDate").Width = 80
        Me.dg.DisplayLayout.Bands(0).Columns("ImportLogDate").Header.Caption = "Date/Time"

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmImportErrorView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the grid using StartDate and EndDate, which the constructor has already set.
        Populatedg()
    End Sub
End Class

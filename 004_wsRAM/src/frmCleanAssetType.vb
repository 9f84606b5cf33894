' Lists the asset types that no asset refers to and deletes them on request, while a background
' worker strips quote characters from every asset type's name and description. On load,
' populate_dg fills the grid and then the worker starts. The worker opens one connection and uses
' it for two passes, each selecting rows and then updating them. Any failure inside the worker is
' caught and kept in m_strErrorMsg, which the completion handler shows. Proceed walks the grid
' rows, deletes each type that clseaAsset.CheckAssetType rejects, and reloads the grid.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.Runtime.InteropServices

Public Class frmCleanAssetType

  ''' <summary>
  ''' The worker thread writes this when it fails, and RunWorkerCompleted reads it. DoWork swallows
  ''' its exceptions, so this field, not e.Error, carries the message.
  ''' </summary>
  Private m_strErrorMsg As String

  ''' <summary>
  ''' Both worker flags are set before RunWorkerAsync. The form's Load handler calls this.
  ''' </summary>
  Public Sub bg_CleanAsseType_Start()
    bg_CleanAsseType.WorkerSupportsCancellation = True
    bg_CleanAsseType.WorkerReportsProgress = True
    bg_CleanAsseType.RunWorkerAsync()
  End Sub

  Private Sub bg_CleanAsseType_Cancel()
    bg_CleanAsseType.CancelAsync()
  End Sub

  Private WithEvents bg_CleanAsseType As New System.ComponentModel.BackgroundWorker

  Private Sub bg_CleanAsseType_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_CleanAsseType.DoWork
    Dim strSQL As String
    Dim ds As DataSet
    Dim strString As String

    Try
      Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
        conn.Open()

        ' The LIKE patterns match a name that holds a double quote (doubled inside the VB string)
        ' or a single quote (doubled inside the SQL literal).
        strSQL = "SELECT AssetTypeID, AssetTypeName, AssetTypeDescription FROM eaAssetType " & _
                        "WHERE (AssetTypeName Like N'%""%') OR (AssetTypeName Like N'%''%')"
        Using comm As New SqlCommand(strSQL, conn)
          Dim da As New SqlDataAdapter(comm)
          ds = New DataSet
          da.Fill(ds, "eaAssetType")
        End Using

        For Each dr As DataRow In ds.Tables(0).Rows
          strString = CStr(dr.Item("AssetTypeName"))

          ' For example, Joe's "Big" Pump becomes Joes Big Pump. The row is then written back by
          ' its ID, with only the changed column passed as a parameter.
          strString = Replace(strString, """", "")
          strString = Replace(strString, "'", "")

          clseaAssetType.Update(conn, CLng(dr.Item("AssetTypeID")), New SqlParameter() {New SqlParameter("@AssetTypeName", strString)})
        Next
        ds.Dispose()

        ' This second pass repeats the same steps for descriptions. It runs after the name
        ' updates, so a row that matches both passes gets both columns cleaned.
        strSQL = "SELECT AssetTypeID, AssetTypeName, AssetTypeDescription FROM eaAssetType " & _
                                "WHERE (AssetTypeDescription Like N'%""%') OR (AssetTypeDescription Like N'%''%')"
        Using comm As New SqlCommand(strSQL, conn)
          Dim da As New SqlDataAdapter(comm)
          ds = New DataSet
          da.Fill(ds, "eaAssetType")
        End Using

        For Each dr As DataRow In ds.Tables(0).Rows
          ' Every row here matched LIKE, so its description is not null and CStr succeeds.
          strString = CStr(dr.Item("AssetTypeDescription"))

          strString = Replace(strString, """", "")
          strString = Replace(strString, "'", "")

          clseaAssetType.Update(conn, CLng(dr.Item("AssetTypeID")), New SqlParameter() {New SqlParameter("@AssetTypeDescription", strString)})
        Next
        ds.Dispose()

        conn.Close()
      End Using

    Catch ex As Exception

      ' Only the message is kept. The remaining rows of that pass, and any later pass, are
      ' skipped.
      Me.m_strErrorMsg = ex.Message

    End Try

  End Sub

  Private Sub bg_CleanAsseType_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_CleanAsseType.RunWorkerCompleted

    ' e.Error stays Nothing because DoWork catches everything, so the message is shown in the
    ' branches below.
    If e.Error IsNot Nothing Then

    ElseIf e.Cancelled = True Then

      If Not String.IsNullOrEmpty(Me.m_strErrorMsg) Then
        MessageBox.Show(Me.m_strErrorMsg)
      End If


    Else

      If Not String.IsNullOrEmpty(Me.m_strErrorMsg) Then
        MessageBox.Show(Me.m_strErrorMsg)
      End If
      ' The message is cleared only on normal completion, so a later run starts without a stale
      ' message.
      m_strErrorMsg = ""

    End If
  End Sub

  Private Sub populate_dg()
    Try
      Dim strSQL As String
      Dim ds As DataSet

      Using conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        conn.Open()
        ' The right outer join with AssetID IS NULL keeps only asset types that have no matching
        ' asset.
        strSQL = "SELECT eaAsset.AssetID, eaAssetType.AssetTypeID, eaAssetType.AssetTypeName, eaAssetType.AssetTypeDescription " & _
                  "FROM eaAsset RIGHT OUTER JOIN " & _
                  "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                  "WHERE (eaAsset.AssetID Is NULL)"
        Using comm As New SqlClient.SqlCommand(strSQL, conn)
          Dim da As New SqlClient.SqlDataAdapter(comm)
          ds = New DataSet
          da.Fill(ds, "eaAsset")
        End Using
        conn.Close()
      End Using

      ' The grid binds to the whole DataSet, and its single table becomes band 0, which
      ' dg_InitializeLayout sets up.
      Me.dg.DataSource = ds
      Me.dg.DataBind()

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

    ' The IDs stay in the bound data so btnProceed can read them, but the user doesn't see them.
    e.Layout.Bands(0).Columns("AssetID").Hidden = True
    e.Layout.Bands(0).Columns("AssetTypeID").Hidden = True
    e.Layout.Bands(0).Columns("AssetTypeName").Header.Caption = "Name"
    e.Layout.Bands(0).Columns("AssetTypeName").PerformAutoResize()
    e.Layout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
    e.Layout.Bands(0).Columns("AssetTypeDescription").PerformAutoResize()

  End Sub

  Private Sub frmSync_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

  End Sub

  Private Sub frmSync_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    lblMsg.Text = ""
    ' The grid is filled synchronously before the worker starts, so it shows names and
    ' descriptions as they were before the quotes are stripped.
    populate_dg()

    bg_CleanAsseType_Start()

  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

  End Sub

  Private Sub btnProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProceed.Click
    Try
      Dim nAssetTypeID As Integer

      Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
        conn.Open()

        ' Each grid row is checked against the database again at click time, all on one open
        ' connection. Only types for which CheckAssetType returns False are deleted.
        Dim dgEnum As RowEnumerator = Me.dg.Rows.GetEnumerator
        While dgEnum.MoveNext
          nAssetTypeID = CInt(dgEnum.Current.Cells("AssetTypeID").Value)
          If Not clseaAsset.CheckAssetType(conn, nAssetTypeID) Then
            clseaAssetType.Delete(conn, nAssetTypeID)
          End If
        End While

        conn.Close()

      End Using

      ' Reloading rebinds the grid, so the deleted types disappear from it.
      populate_dg()

      MessageBox.Show("Unuse asset type deleted successfully...")

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try

  End Sub
End Class

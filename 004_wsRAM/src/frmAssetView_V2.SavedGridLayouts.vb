' Restores saved column layouts for two grids on the asset view form, and opens the pictured image
' in its own dialog on double-click. Each layout routine queries xFormGrid for rows saved under
' the form's name, the current user's ID and the grid's name. If no rows come back, it reads the
' rows stored under "All" instead. Each row then sets one column's visibility, visible position
' and, when positive, width in the grid's first band. Both routines use the shared
' m_SqlConnection, and the grid's columns must exist before they run.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinEditors
Imports ZenlaRixBusinessFramework.BasicBusinessFramework
Imports Infragistics.Win
Imports System.Drawing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinScheduleCommon
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinEditors.BeforeValueChangedEventArgs

Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Applies the saved layout to dg. The per-user rows are keyed by the user ID in the
    ''' FormGridMachineName column rather than by a machine name.
    ''' </summary>
    Private Sub DataGridLayout()
        Dim FormDataSet As New DataSet
        Dim SQL As String
        Try
            SQL = "Select FormName, FormGridName, FormGridColumName, FormGridColumVisible, FormGridColumSort, FormGridColumOrder, FormGridIsActive, FormGridMachineName, FormGridColumWidth " & _
                  "FROM xFormGrid WHERE (FormName = @FormName) And (FormGridMachineName = @FormGridMachineName) And (FormGridName = @FormGridName) ORDER BY FormGridColumOrder, FormGridName"
            Dim FormCommand As New SqlCommand(SQL, m_SqlConnection)
            With FormCommand
                .Parameters.AddWithValue("@FormName", Me.Name).Value = Me.Name
                ' CStr turns the numeric user ID into the string that is stored in
                ' FormGridMachineName, for example 42 becomes "42".
                .Parameters.AddWithValue("@FormGridMachineName", CStr(ApplicationVariables.gUserID))
                .Parameters.AddWithValue("@FormGridName", "dg").Value = "dg"
            End With
            Dim FormAdapter As New SqlDataAdapter(FormCommand)
            ' Fill creates the table as the first one in the data set, so the code below reads it
            ' as Tables(0) rather than by its name.
            FormAdapter.Fill(FormDataSet, "tTransactions")
        Catch ex As Exception
            MessageBox.Show("(" & CStr(ApplicationVariables.gUserID) & ") DataGridLayout - " & ex.Message)
            ' A fresh, table-less data set makes the check below choose the fallback query instead
            ' of failing on Tables(0).
            FormDataSet = New DataSet
        End Try
        Try
            ' If the first fill threw, the data set has no table, so the shared default layout
            ' is tried instead.
            If FormDataSet.Tables.Count = 0 OrElse FormDataSet.Tables(0).Rows.Count = 0 Then
                ' The old data set is released before its variable is pointed at the new one that
                ' holds the "All" rows.
                FormDataSet.Dispose()
                SQL = "Select FormName, FormGridName, FormGridColumName, FormGridColumVisible, FormGridColumSort, FormGridColumOrder, FormGridIsActive, FormGridMachineName, FormGridColumWidth " & _
                      "FROM xFormGrid WHERE (FormName = @FormName) And (FormGridMachineName = @FormGridMachineName) And (FormGridName = @FormGridName) ORDER BY FormGridColumOrder, FormGridName"
                Dim AlertCommand As New SqlCommand(SQL, m_SqlConnection)
                With AlertCommand
                    .Parameters.AddWithValue("@FormName", Me.Name).Value = Me.Name
                    ' "All" marks the layout shared by every user; it is read only when the user
                    ' has no rows of their own.
                    .Parameters.AddWithValue("@FormGridMachineName", "All")
                    .Parameters.AddWithValue("@FormGridName", "dg").Value = "dg"
                End With
                Dim AlertAdapter As New SqlDataAdapter(AlertCommand)
                FormDataSet = New DataSet
                AlertAdapter.Fill(FormDataSet, "tTransactions")
            End If
            Dim FormDataRow As DataRow
            Dim IsHidden As Boolean
            ' If the fallback also returns nothing, the loop does not run and dg keeps its
            ' designer layout. If the fallback query throws, the outer Catch reports it.
            For Each FormDataRow In FormDataSet.Tables(0).Rows
                Try
                    ' Each row is applied inside its own Try. A column name not found in band 0,
                    ' or a value that will not convert, skips only that row, and the rest still
                    ' apply.
                    If CBool(FormDataRow("FormGridColumVisible")) Then
                        IsHidden = False
                    Else
                        IsHidden = True
                    End If

                    Me.dg.DisplayLayout.Bands(0).Columns(FormDataRow("FormGridColumName").ToString).Hidden = IsHidden
                    ' Rows arrive sorted by FormGridColumOrder, so positions are set in ascending
                    ' order. For example, rows with order 0, 1 and 2 place their columns first,
                    ' second and third.
                    Me.dg.DisplayLayout.Bands(0).Columns(FormDataRow("FormGridColumName").ToString).Header.VisiblePosition = CInt(FormDataRow("FormGridColumOrder"))

                    ' A stored width of 0 or less leaves the column at its current width, so only
                    ' visibility and order are restored.
                    If FormDataRow("FormGridColumWidth") > 0 Then
                        Me.dg.DisplayLayout.Bands(0).Columns(FormDataRow("FormGridColumName").ToString).Width = CType(FormDataRow("FormGridColumWidth"), Integer)
                    End If

                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            MessageBox.Show("(" & CStr(ApplicationVariables.gUserID) & ") DataGridLayout - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same two-step lookup and per-row apply as DataGridLayout, but for dgConsumables
    ''' under the grid name "dgConsumables". Its error messages still carry the "DataGridLayout"
    ''' label.
    ''' </summary>
    Private Sub DataGridLayoutConsumable()
        Dim FormDataSet As New DataSet
        Dim SQL As String

        Try
            SQL = "Select FormName, FormGridName, FormGridColumName, FormGridColumVisible, FormGridColumSort, FormGridColumOrder, FormGridIsActive, FormGridMachineName, FormGridColumWidth " & _
                  "FROM xFormGrid WHERE (FormName = @FormName) And (FormGridMachineName = @FormGridMachineName) And (FormGridName = @FormGridName) ORDER BY FormGridColumOrder, FormGridName"
            Dim FormCommand As New SqlCommand(SQL, m_SqlConnection)
            With FormCommand
                .Parameters.AddWithValue("@FormName", Me.Name).Value = Me.Name
                .Parameters.AddWithValue("@FormGridMachineName", CStr(ApplicationVariables.gUserID))
                .Parameters.AddWithValue("@FormGridName", "dgConsumables")
            End With
            Dim FormAdapter As New SqlDataAdapter(FormCommand)
            FormAdapter.Fill(FormDataSet, "tTransactions")
        Catch ex As Exception
            MessageBox.Show("(" & CStr(ApplicationVariables.gUserID) & ") DataGridLayout - " & ex.Message)
            FormDataSet = New DataSet
        End Try
        Try
            ' The fallback to the "All" layout is taken when the user's query failed or returned
            ' no rows for this grid.
            If FormDataSet.Tables.Count = 0 OrElse FormDataSet.Tables(0).Rows.Count = 0 Then
                FormDataSet.Dispose()
                SQL = "Select FormName, FormGridName, FormGridColumName, FormGridColumVisible, FormGridColumSort, FormGridColumOrder, FormGridIsActive, FormGridMachineName, FormGridColumWidth " & _
                      "FROM xFormGrid WHERE (FormName = @FormName) And (FormGridMachineName = @FormGridMachineName) And (FormGridName = @FormGridName) ORDER BY FormGridColumOrder, FormGridName"
                Dim AlertCommand As New SqlCommand(SQL, m_SqlConnection)
                With AlertCommand
                    .Parameters.AddWithValue("@FormName", Me.Name).Value = Me.Name
                    .Parameters.AddWithValue("@FormGridMachineName", "All")
                    .Parameters.AddWithValue("@FormGridName", "dgConsumables")
                End With
                Dim AlertAdapter As New SqlDataAdapter(AlertCommand)
                FormDataSet = New DataSet
                AlertAdapter.Fill(FormDataSet, "tTransactions")
            End If
            Dim FormDataRow As DataRow
            Dim IsHidden As Boolean
            ' Unknown or unconvertible rows are skipped one at a time, just as they are for dg.
            For Each FormDataRow In FormDataSet.Tables(0).Rows
                Try
                    If CBool(FormDataRow("FormGridColumVisible")) Then
                        IsHidden = False
                    Else
                        IsHidden = True
                    End If

                    Me.dgConsumables.DisplayLayout.Bands(0).Columns(FormDataRow("FormGridColumName").ToString).Hidden = IsHidden
                    Me.dgConsumables.DisplayLayout.Bands(0).Columns(FormDataRow("FormGridColumName").ToString).Header.VisiblePosition = CInt(FormDataRow("FormGridColumOrder"))

                    If FormDataRow("FormGridColumWidth") > 0 Then
                        Me.dgConsumables.DisplayLayout.Bands(0).Columns(FormDataRow("FormGridColumName").ToString).Width = CType(FormDataRow("FormGridColumWidth"), Integer)
                    End If

                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            MessageBox.Show("(" & CStr(ApplicationVariables.gUserID) & ") DataGridLayout - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the current picture in frmAssetImage as a modal dialog. It is disposed explicitly
    ''' afterwards, because closing a form shown with ShowDialog only hides it.
    ''' </summary>
    Private Sub picImage_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImage.DoubleClick
        Dim oImage As New frmAssetImage(Me.picImage.Image)
        oImage.ShowDialog()
        oImage.Dispose()
    End Sub

End Class

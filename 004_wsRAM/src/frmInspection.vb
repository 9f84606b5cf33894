' Builds an in-memory table of the active template questions, ordered by InspectionTemplateOrder,
' and binds it to the grid, where the user fills in the Answer column. On save, the asset number
' typed in txtAsset is resolved to an ID, and clstInspection.Insert writes one row per grid row
' under the current user. Every row from a single save shares one timestamp.
Imports System.Data.SqlClient

''' <summary>
''' Records one inspection of an asset: the active questions of the inspection template
''' (frmInspectionCreate), each with its answer, saved as tInspection rows for the asset.
''' </summary>
Public Class frmInspection

    Private Sub PopulateDG()
        Try
            Dim dsTemplate As DataSet = clstInspectionTemplate.GetDataSetSort("InspectionTemplateOrder", New SqlParameter("@InspectionTemplateIsActive", True))
            ' The Question column takes the template key, DataType takes the template value, and
            ' Answer starts as the template default, so a row the user does not edit saves that
            ' default.
            Dim dt As New DataTable("Inspection")
            dt.Columns.Add("Header", GetType(String))
            dt.Columns.Add("Question", GetType(String))
            dt.Columns.Add("DataType", GetType(String))
            dt.Columns.Add("Answer", GetType(String))
            For Each dr As DataRow In dsTemplate.Tables(0).Rows
                dt.Rows.Add(dr.Item("InspectionTemplateHeader").ToString, dr.Item("InspectionTemplateKey").ToString, dr.Item("InspectionTemplateValue").ToString, dr.Item("InspectionTemplateDefault").ToString)
            Next
            dg.DataSource = dt
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' Header, Question and DataType are read-only, so Answer is the only column the user can
        ' change.
        e.Layout.Bands(0).Columns("Header").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("Question").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("Question").Width = 300
        e.Layout.Bands(0).Columns("DataType").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        e.Layout.Bands(0).Columns("DataType").Header.Caption = "Data Type"
        e.Layout.Bands(0).Columns("Answer").Width = 200
    End Sub

    Private Sub frmInspection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateDG()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim lngAssetID As Long = clseaAsset.GetID(txtAsset.Text.Trim)
            ' A result of 0 or less counts as not found. Nothing is inserted and focus returns to
            ' the asset box.
            If lngAssetID <= 0 Then
                MessageBox.Show("Asset No entered is not in the system.")
                txtAsset.Focus()
                Exit Sub
            End If

            ' The time is taken once before the loop, so every answer of this inspection carries
            ' the same time.
            Dim dtInspection As Date = Now
            For Each dr As DataRow In CType(dg.DataSource, DataTable).Rows
                ' Rows are inserted one at a time. If an Insert throws, the catch shows the
                ' message, the form stays open, and any rows inserted before it remain.
                clstInspection.Insert(CInt(lngAssetID), dtInspection, dr.Item("Question").ToString, dr.Item("Answer").ToString, CInt(gUserID))
            Next

            MessageBox.Show("Inspection saved.")
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save " & ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

' Lets the user edit the inspection question templates in a grid and save them. On load, a fixed
' list of data type names is bound to a dropdown, then the grid is filled with template rows from
' clstInspectionTemplate. When the grid binds, InitializeLayout hides the ID column, renames the
' headers and attaches that dropdown to the data type column. The Create button walks each grid
' row and either inserts or updates it, depending on whether a template with the same header and
' question already exists.
Imports Infragistics.Win.UltraWinGrid


Public Class frmInspectionCreate

#Region " Methods "

    ''' <summary>
    ''' Builds a one-column in-memory table holding six fixed type names, which become the choices
    ''' offered in the grid's data type column.
    ''' </summary>
    Private Sub populate_cmbDataType()
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim dc As New DataColumn("DataType", System.Type.GetType("System.String"))

        dt.Columns.Add(dc)
        ' Integer
        dr = dt.NewRow
        dr("DataType") = "Integer"
        dt.Rows.Add(dr)

        ' Decimal
        dr = dt.NewRow
        dr("DataType") = "Decimal"
        dt.Rows.Add(dr)

        'Text 
        dr = dt.NewRow
        dr("DataType") = "Text"
        dt.Rows.Add(dr)

        ' Option
        dr = dt.NewRow
        dr("DataType") = "Option"
        dt.Rows.Add(dr)

        ' Boolean
        dr = dt.NewRow
        dr("DataType") = "Boolean"
        dt.Rows.Add(dr)

        ' Date
        dr = dt.NewRow
        dr("DataType") = "Date"
        dt.Rows.Add(dr)

        ds.Tables.Add(dt)

        cmbDataType.DataSource = ds
        cmbDataType.DataBind()
    End Sub

    Private Sub populate_dg()
        Dim ds As New DataSet

        ' Replaces the empty DataSet made above. The rows come back sorted by
        ' InspectionTemplateOrder.
        ds = clstInspectionTemplate.GetDataSetSort("InspectionTemplateOrder")

        dg.DataSource = ds
        dg.DataBind()
    End Sub

#End Region

    ''' <summary>
    ''' Column keys must match the column names returned by GetDataSetSort, or the lookup fails when
    ''' the grid binds.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        e.Layout.Bands(0).Columns("InspectionTemplateID").Hidden = True

        e.Layout.Bands(0).Columns("InspectionTemplateHeader").PerformAutoResize()
        e.Layout.Bands(0).Columns("InspectionTemplateHeader").Header.Caption = "Group Header"

        e.Layout.Bands(0).Columns("InspectionTemplateOrder").PerformAutoResize()
        e.Layout.Bands(0).Columns("InspectionTemplateOrder").Header.Caption = "Order"

        e.Layout.Bands(0).Columns("InspectionTemplateKey").Width = 350
        e.Layout.Bands(0).Columns("InspectionTemplateKey").Header.Caption = "Question"
        ' New rows start with an empty string instead of a null value, so the String casts in
        ' btnCreate_Click receive text.
        e.Layout.Bands(0).Columns("InspectionTemplateKey").DefaultCellValue = ""

        e.Layout.Bands(0).Columns("InspectionTemplateValue").PerformAutoResize()
        e.Layout.Bands(0).Columns("InspectionTemplateValue").Header.Caption = "Data Type"
        e.Layout.Bands(0).Columns("InspectionTemplateValue").ValueList = cmbDataType

        e.Layout.Bands(0).Columns("InspectionTemplateDefault").PerformAutoResize()
        e.Layout.Bands(0).Columns("InspectionTemplateDefault").Header.Caption = "Default Answer"
        e.Layout.Bands(0).Columns("InspectionTemplateDefault").DefaultCellValue = ""

        e.Layout.Bands(0).Columns("InspectionTemplateIsActive").PerformAutoResize()
        e.Layout.Bands(0).Columns("InspectionTemplateIsActive").Header.Caption = "Is Active"
        ' Rows the user adds start out active.
        e.Layout.Bands(0).Columns("InspectionTemplateIsActive").DefaultCellValue = True

    End Sub

    Private Sub frmInspectionCreate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The dropdown is filled first so that it already holds its items when the grid's layout
        ' attaches it as the value list.
        populate_cmbDataType()
        populate_dg()
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Try
            Dim strHeaderDescription As String
            Dim intOrder As Integer
            Dim strQuestion As String
            Dim strDataType As String
            Dim strDefaultAnswer As String
            Dim blnIsActive As Boolean
            Dim guidOutput As Guid

            ' Rows are saved one at a time. An exception ends the loop, and any rows saved before
            ' it stay saved.
            For Each row As UltraGridRow In dg.Rows
                strHeaderDescription = CType(row.Cells("InspectionTemplateHeader").Value, String)
                intOrder = CType(row.Cells("InspectionTemplateOrder").Value, Integer)
                strQuestion = CType(row.Cells("InspectionTemplateKey").Value, String)
                strDataType = CType(row.Cells("InspectionTemplateValue").Value, String)
                strDefaultAnswer = CType(row.Cells("InspectionTemplateDefault").Value, String)
                blnIsActive = CType(row.Cells("InspectionTemplateIsActive").Value, Boolean)

                ' The header and question together identify a template, and Guid.Empty means no
                ' match. For example, if an existing row's question text is edited, the lookup
                ' finds no match and a new template is inserted.
                guidOutput = clstInspectionTemplate.GetID(strHeaderDescription, strQuestion)
                If guidOutput = Nothing Then
                    clstInspectionTemplate.Insert(strHeaderDescription, intOrder, strQuestion, strDataType, strDefaultAnswer, blnIsActive)
                Else
                    clstInspectionTemplate.Update(guidOutput, strHeaderDescription, intOrder, strQuestion, strDataType, strDefaultAnswer, blnIsActive)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Not all rows were saved: " & ex.Message, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Opens frmInspection modally. Grid edits on this form are not saved by this path.
        Dim form As New frmInspection
        form.ShowDialog()
    End Sub
End Class

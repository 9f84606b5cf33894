' A dialog that records one maintenance note against a single asset. The constructor stores the
' asset's ID, number, description and group ID. Load shows the asset, fills the action and
' employee combos, and defaults the date from the shared g_dtLastCostSynch value. Saving, by
' button or F1, stores the chosen date back into that shared value and inserts the note through
' clseaMaintenanceAdditional.Insert. The Last Note button or F2 copies the asset's most recent
' note into the text box.
Imports System.Data
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmMaintenanceNote

    ''' <summary>
    ''' Not used by the form itself; passed unchanged to the insert on save.
    ''' </summary>
    Private m_guidGroupID As Guid
    Private m_strAssetNumber As String
    Private m_strAssetDescription As String
    Private m_lngAssetID As Long

    ''' <summary>
    ''' The arguments are only stored here; Load and the save paths read them later, and none are
    ''' validated.
    ''' </summary>
    Public Sub New(ByVal lngAssetID As Long, ByVal strAssetNumber As String, ByVal strAssetDescription As String, ByVal guidGroupID As Guid)


        InitializeComponent()
        m_guidGroupID = guidGroupID
        m_lngAssetID = lngAssetID
        m_strAssetNumber = strAssetNumber
        m_strAssetDescription = strAssetDescription

    End Sub

    ''' <summary>
    ''' Builds a one-column in-memory table of four fixed actions; display and value are both the
    ''' action text, so cmbAction.Text is exactly what the save paths store.
    ''' </summary>
    Private Sub populate_cmbAction()
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim drRow As DataRow
        Dim dcColumn As New DataColumn("Action", Type.GetType("System.String"))

        dt.Columns.Add(dcColumn)

        drRow = dt.NewRow()
        drRow("Action") = "Install"
        dt.Rows.Add(drRow)

        drRow = dt.NewRow()
        drRow("Action") = "Re-build"
        dt.Rows.Add(drRow)

        drRow = dt.NewRow()
        drRow("Action") = "Repair"
        dt.Rows.Add(drRow)

        drRow = dt.NewRow()
        drRow("Action") = "Service"
        dt.Rows.Add(drRow)

        ds.Tables.Add(dt)

        cmbAction.DataSource = ds
        cmbAction.DisplayMember = "Action"
        cmbAction.ValueMember = "Action"
        cmbAction.DataBind()

    End Sub

    ''' <summary>
    ''' Lists full names of active contacts whose company type is Internal; the SQL trims the joined
    ''' name, so first "Ann" with last "" yields "Ann" rather than "Ann ".
    ''' </summary>
    Private Sub populate_cmbEmployee()
        Dim dsT As New DataSet

        Dim strSQL01 As String = "SELECT RTRIM(LTRIM(xContacts.ContactFirstName + N' ' + xContacts.ContactLastName)) AS Name FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xContacts.ContactIsActive = 1) And (xCompanyTypes.CompanyTypeName = N'Internal')"

        Using Connection01 As New SqlConnection(gConnectionString)
            Connection01.Open()

            Using Command01 As New SqlCommand(strSQL01, Connection01)

                Dim da01 As New SqlDataAdapter(Command01)
                da01.Fill(dsT, "xContacts")

            End Using

            Connection01.Close()

        End Using

        cmbEmployee.DataSource = dsT
        cmbEmployee.DisplayMember = ""
        cmbEmployee.ValueMember = ""
        cmbEmployee.DataBind()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Labels and combos are filled before the date is set, and the date comes from the value the
    ''' last save wrote, so consecutive notes default to the same day.
    ''' </summary>
    Private Sub frmMaintenanceNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblAssetNo.Text = "Asset No.: " & m_strAssetNumber
        lblDescription.Text = "Asset Description.: " & m_strAssetDescription

        populate_cmbAction()
        populate_cmbEmployee()
        dtMaintenance.Value = g_dtLastCostSynch
        txtNote.Focus()

        ' With KeyPreview on, F1 and F2 reach frmMaintenanceNote_KeyDown even while a child
        ' control has focus.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' The insert gets Now as the record time and the picked date as the maintenance date; setting
    ''' DialogResult closes the modal dialog.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        g_dtLastCostSynch = dtMaintenance.Value
        clseaMaintenanceAdditional.Insert(Now, dtMaintenance.Value, m_lngAssetID, txtNote.Text, m_guidGroupID, cmbAction.Text, cmbEmployee.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    ''' <summary>
    ''' F1 repeats btnSave_Click and F2 calls the same routine as btnLastNote_Click, so changes to
    ''' either path must be made in both.
    ''' </summary>
    Private Sub frmMaintenanceNote_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                g_dtLastCostSynch = dtMaintenance.Value
                clseaMaintenanceAdditional.Insert(Now, dtMaintenance.Value, m_lngAssetID, txtNote.Text, m_guidGroupID, cmbAction.Text, cmbEmployee.Text)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Keys.F2
                GetLastNote()

        End Select
    End Sub

    ''' <summary>
    ''' Fetches the newest note for this asset by AdditionalDateTime; TOP (1) returns at most one
    ''' row, and a missing row or NULL leaves strLastNote empty.
    ''' </summary>
    Private Sub GetLastNote()
        Dim strSQL01 As String
        Dim strLastNote As String = ""

        strSQL01 = "SELECT TOP (1) AdditionalNote FROM eaMaintenanceAdditional WHERE (AssetID = @AssetID) ORDER BY AdditionalDateTime DESC"

        Using Connection01 As New SqlConnection(gConnectionString)
            Connection01.Open()

            Using Command01 As New SqlCommand(strSQL01, Connection01)

                Command01.Parameters.AddWithValue("@AssetID", m_lngAssetID).Value = m_lngAssetID

                Dim r01 As SqlDataReader = Command01.ExecuteReader()
                While r01.Read()
                    If Not r01.Item(0) Is DBNull.Value Then
                        strLastNote = r01.Item(0)
                    End If
                End While
                r01.Close()

            End Using

            Connection01.Close()

        End Using

        ' Replaces whatever the user typed, clearing the box when no note was found.
        txtNote.Text = Trim(strLastNote)

    End Sub

    Private Sub btnLastNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastNote.Click
        GetLastNote()
    End Sub
End Class

' Loads one company into the edit controls and writes it back through clsxCompanies, either as an
' insert or as an update of the existing row. Load binds the type combo first, then presets the
' type, and calls PopulateForm last, so a stored company's own type replaces any preset. The date
' and GUID are never shown on the form: m_dtCompanyDate and m_guidCompanyGUID carry them from
' PopulateForm to Update so an edit keeps them. An insert instead stamps Now and a fresh Guid.
Imports System.Data.SqlClient

''' <summary>
''' Adds (gCompanyID = 0) or edits the company gCompanyID. A new company's ID is left in
''' gCompanyID. The type comes from New(type ID), else from gCompanyType when a caller set it.
''' </summary>
Public Class frmCompanyEdit

    ''' <summary>
    ''' Zero means no type was passed to New, and Load then falls back to gCompanyType.
    ''' </summary>
    Private m_lngCompanyTypeID As Long
    ''' <summary>
    ''' Stays Nothing when the stored CompanyGUID is NULL, and in that case Nothing is passed back
    ''' to Update.
    ''' </summary>
    Private m_guidCompanyGUID As Guid? = Nothing
    ''' <summary>
    ''' Keeps the time the form was created unless PopulateForm reads a non-NULL CompanyDate. Only
    ''' Update uses it, because Insert passes Now.
    ''' </summary>
    Private m_dtCompanyDate As Date = Now

    Public Sub New()

        InitializeComponent()

    End Sub

    Public Sub New(ByVal lngCompanyTypeID As Long)

        InitializeComponent()

        m_lngCompanyTypeID = lngCompanyTypeID
    End Sub

    Private Sub PopulateCombo()
        Try
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@CompanyTypeShow", True)
            Dim dtb As DataSet = clsxCompanyTypes.GetDataSet(params)
            cmbType.DataSource = dtb
            cmbType.DisplayMember = "CompanyTypeName"
            cmbType.ValueMember = "CompanyTypeID"
            cmbType.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Combo " & ex.Message)
        End Try
    End Sub

    Private Sub cmbType_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbType.InitializeLayout
        ' The ID and show-flag columns are hidden, so the dropdown lists names only, while Value
        ' still returns CompanyTypeID through ValueMember.
        cmbType.DisplayLayout.Bands(0).Columns("CompanyTypeID").Hidden = True
        cmbType.DisplayLayout.Bands(0).Columns("CompanyTypeName").Header.Caption = "Company Type"
        cmbType.DisplayLayout.Bands(0).Columns("CompanyTypeName").Width = 200
        cmbType.DisplayLayout.Bands(0).Columns("CompanyTypeShow").Hidden = True
    End Sub

    Private Sub PopulateForm(ByVal lngCompanyID As Long)
        Try
            ' An ID of 0 is a new company, so the controls keep their designer defaults and any
            ' type preset from Load.
            If lngCompanyID = 0 Then
                Exit Sub
            End If
            Dim dr As DataRow = clsxCompanies.GetDataRow(lngCompanyID)
            If dr Is Nothing Then
                Exit Sub
            End If
            ' ToString turns DBNull into "", so NULL text columns show as empty boxes and are
            ' saved back as "".
            txtCode.Text = dr.Item("CompanyCode").ToString
            txtName.Text = dr.Item("CompanyName").ToString
            txtABN.Text = dr.Item("CompanyABN").ToString
            txtWebsite.Text = dr.Item("CompanyWebsite").ToString
            txtNote.Text = dr.Item("CompanyNote").ToString
            If Not IsDBNull(dr.Item("CompanyIsActive")) Then chkIsActive.Checked = CBool(dr.Item("CompanyIsActive"))
            ' This runs after PopulateCombo has bound the list, so the value can select a row, and
            ' it replaces the preset chosen in Load.
            If Not IsDBNull(dr.Item("CompanyTypeID")) Then cmbType.Value = CLng(dr.Item("CompanyTypeID"))
            If Not IsDBNull(dr.Item("CompanyDate")) Then m_dtCompanyDate = CDate(dr.Item("CompanyDate"))
            If Not IsDBNull(dr.Item("CompanyGUID")) Then m_guidCompanyGUID = CType(dr.Item("CompanyGUID"), Guid)
        Catch ex As Exception
            MessageBox.Show("Error Populating Form  " & ex.Message)
        End Try
    End Sub

    Private Sub frmCompanyEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateCombo()

        ' The combo must be bound before Value or Text is set. gCompanyType is matched against the
        ' displayed name through Text, not against the ID.
        If m_lngCompanyTypeID <> 0 Then
            cmbType.Value = m_lngCompanyTypeID
        ElseIf Not String.IsNullOrEmpty(gCompanyType) Then
            cmbType.Text = gCompanyType
        End If

        PopulateForm(gCompanyID)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            ' Only the name and the type are required. Code, ABN, website and note may be blank.
            If String.IsNullOrEmpty(txtName.Text.Trim) Then
                MsgBox("Company Name is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If
            If cmbType.Value Is Nothing OrElse IsDBNull(cmbType.Value) Then
                MsgBox("Select a Company Type.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub
            End If

            If gCompanyID = 0 Then
                ' Each text field is trimmed before saving, so " Acme " is stored as "Acme".
                gCompanyID = clsxCompanies.Insert(txtCode.Text.Trim, txtName.Text.Trim, txtABN.Text.Trim, Now, chkIsActive.Checked, txtNote.Text.Trim, CLng(cmbType.Value), txtWebsite.Text.Trim, Guid.NewGuid)
            Else
                clsxCompanies.Update(gCompanyID, txtCode.Text.Trim, txtName.Text.Trim, txtABN.Text.Trim, m_dtCompanyDate, chkIsActive.Checked, txtNote.Text.Trim, CLng(cmbType.Value), txtWebsite.Text.Trim, m_guidCompanyGUID)
            End If

            ' The form closes only after a successful save. If Insert or Update throws, the
            ' message is shown and the form stays open with the user's input.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Save and Exit  " & ex.Message)
        End Try
    End Sub

End Class

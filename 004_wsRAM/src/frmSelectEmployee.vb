' Lists contacts in a grid for picking on a touch screen: either active employees whose first
' name, last name or code starts with the search text, or customers through
' clsxContacts.GetCustomerDataset, depending on the flag passed to New. The search button, or the
' on-screen keyboard when it is enabled, refills the grid through PopulateDG. Select or a
' double-click hands the active row to SelectContact, which writes it into the
' ApplicationVariables globals that the caller reads after the dialog closes.
Imports System.Data.SqlClient

''' <summary>
''' Touch-screen picker of the check in/out screens. New(True) lists employees and returns the
''' choice in gEmployeeID; New(False) lists customers and returns it in gCustomerID. Both leave the
''' contact's code in gContactCode. Closing without a choice leaves the ID as it was.
''' </summary>
Public Class frmSelectEmployee

    ''' <summary>
    ''' Fixed in New; it chooses the query, the title, the prompt and which global receives the ID.
    ''' </summary>
    Private m_blnIsEmployee As Boolean

    Public Sub New(ByVal blnIsEmployee As Boolean)

        InitializeComponent()

        m_blnIsEmployee = blnIsEmployee
    End Sub

    Private Sub PopulateDG(ByVal strName As String)
        Try
            Dim objDS As DataSet
            If m_blnIsEmployee Then
                ' The same @Name feeds all three LIKE tests as a prefix: "Sm" matches a last name
                ' starting with "Sm", and the empty text used on load matches every active
                ' employee.
                Dim strSQL As String = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName" & _
                                       " FROM xContacts" & _
                                       " WHERE (xContacts.ContactIsEmployee = 1) AND (xContacts.ContactIsActive = 1)" & _
                                       " AND ((xContacts.ContactFirstName LIKE @Name + '%') OR (xContacts.ContactLastName LIKE @Name + '%') OR (xContacts.ContactCode LIKE @Name + '%'))" & _
                                       " ORDER BY xContacts.ContactFirstName, xContacts.ContactLastName"
                Dim params(0) As SqlParameter
                params(0) = New SqlParameter("@Name", strName)
                objDS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, params)
            Else
                ' The customer data set must carry the same ContactID, ContactCode,
                ' ContactFirstName and ContactLastName columns, because the layout and
                ' SelectContact look them up by name.
                objDS = clsxContacts.GetCustomerDataset(strName, "", "", True)
            End If

            dg.DataSource = objDS
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' Every column is hidden first, so extra columns in either data set never show; only the
        ' three named below are made visible again.
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In e.Layout.Bands(0).Columns
            col.Hidden = True
        Next
        e.Layout.Bands(0).Columns("ContactCode").Hidden = False
        e.Layout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        e.Layout.Bands(0).Columns("ContactCode").Width = 150
        e.Layout.Bands(0).Columns("ContactFirstName").Hidden = False
        e.Layout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        e.Layout.Bands(0).Columns("ContactFirstName").Width = 180
        e.Layout.Bands(0).Columns("ContactLastName").Hidden = False
        e.Layout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        e.Layout.Bands(0).Columns("ContactLastName").Width = 180
    End Sub

    Private Sub SelectContact()
        If dg.ActiveRow Is Nothing Then
            MessageBox.Show(IIf(m_blnIsEmployee, "Select an Employee", "Select a Customer"))
            Exit Sub
        End If

        ' The ID comes from the hidden ContactID column. ContactCode is written before it, and
        ' both stay in the globals until the next selection overwrites them.
        Dim lngContactID As Long = CLng(dg.ActiveRow.Cells("ContactID").Value)
        ApplicationVariables.gContactCode = CStr(dg.ActiveRow.Cells("ContactCode").Value)
        If m_blnIsEmployee Then
            ApplicationVariables.gEmployeeID = lngContactID
        Else
            ApplicationVariables.gCustomerID = lngContactID
        End If
        ' DialogResult is never set, so ShowDialog returns Cancel even after a choice; callers
        ' learn of the choice only from the globals.
        Me.Close()
    End Sub

    Private Sub frmSelectEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_blnIsEmployee Then
            Me.Text = "Select Employee"
        Else
            Me.Text = "Select Customer"
        End If
        PopulateDG("")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtName.Text.Trim)
    End Sub

    Private Sub txtName_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtName.MouseClick
        ' Typed text is searched at once; closing the keyboard without OK leaves the box and the
        ' grid unchanged.
        If g_blnEnableKeyboard = True Then
            Using Keyboard = New frmKeypadAlpha("Please enter a name:", txtName.Text)
                If Keyboard.ShowDialog() = DialogResult.OK Then
                    txtName.Text = Keyboard.Value
                    PopulateDG(txtName.Text.Trim)
                End If
            End Using
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectContact()
    End Sub

    Private Sub dg_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dg.DoubleClickRow
        SelectContact()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

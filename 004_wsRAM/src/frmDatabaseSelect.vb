''' <summary>
''' Lets the user pick a database site from a grid and switch the application-wide connection string
''' to it. Loading the form fills the grid through Populate_dg, and the grid's layout handler hides
''' the ID, connection-string and shared-folder columns. On Select, the active row's local
''' connection string becomes ApplicationVariables.gConnectionString, either directly for the "Head
''' Quarter" row or after a successful test connection. A failed test puts back the string that was
''' current when the button was pressed.
''' </summary>
Public Class frmDatabaseSelect
    ''' <summary>
    ''' Splits on ";" and keeps each piece whose text contains a wanted key, then returns the text
    ''' after its first "=". For "Data Source=SRV1;Initial Catalog=Stock" it returns "SRV1" when
    ''' blnserver is True and "Stock" otherwise. A null or empty input returns "". If the wanted key
    ''' is absent, indexing element (1) throws, the exception is swallowed, and the function returns
    ''' Nothing.
    ''' </summary>
    Private Function ExtractConnectionString(ByVal strConnection As String, ByVal blnserver As Boolean) As String
        Dim x As Integer
        Dim connection() As String
        Dim DataSource As String
        Dim InitialCatalog As String
        Dim UserID As String
        Dim Password As String
        Dim DataSourceSplit As String()
        Dim InitialCatalogSplit As String()
        Dim UserIDSplit As String()
        Dim PasswordSplit As String()
        Try
            If String.IsNullOrEmpty(strConnection) = True Then
                Return ""
            Else
                connection = Split(strConnection, ";")
                For x = 0 To connection.Length - 1
                    If InStr(connection(x), "Data Source") > 0 Then
                        DataSource = connection(x)
                    ElseIf InStr(connection(x), "Initial Catalog") > 0 Then
                        InitialCatalog = connection(x)
                    ElseIf InStr(connection(x), "User ID") > 0 Then
                        UserID = connection(x)
                    ElseIf InStr(connection(x), "Password") > 0 Then
                        Password = connection(x)
                    End If
                Next
                DataSourceSplit = Split(DataSource, "=")
                InitialCatalogSplit = Split(InitialCatalog, "=")
                UserIDSplit = Split(UserID, "=")
                PasswordSplit = Split(Password, "=")
                If blnserver Then
                    Return DataSourceSplit(1)
                Else
                    Return InitialCatalogSplit(1)
                End If

            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' The grid is bound sorted by site name with no active row, so Select stays refused until the
    ''' user picks a row.
    ''' </summary>
    Private Sub Populate_dg()
        Dim ds As DataSet
        ds = clsxDatabase.GetDataSetSort("DatabaseSiteName")
        dg.DataSource = ds
        dg.DataBind()
        dg.ActiveRow = Nothing
    End Sub
    ''' <summary>
    ''' These column names must match the columns returned by GetDataSetSort, and they stay in the
    ''' bound data even when hidden.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        dg.DisplayLayout.Bands(0).Columns("DatabaseID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("DatabaseSiteName").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("DatabaseSiteName").Header.Caption = "Site Name"

        dg.DisplayLayout.Bands(0).Columns("DatabaseName").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("DatabaseName").Header.Caption = "Database"

        dg.DisplayLayout.Bands(0).Columns("DatabaseLocalConnectionString").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DatabaseRemoteConnectionString").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DatabaseSharedFolder").Hidden = True

    End Sub

    Private Sub frmDatabaseSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Populate_dg()
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' The current string is captured before any change so the failure branch can restore it.
        Dim strTempConnection As String = ApplicationVariables.gConnectionString
        If dg.ActiveRow Is Nothing Then
            MessageBox.Show("Select a database.")
            Exit Sub
        End If
        ' The HQ row is applied without a connection test. Every other row is applied only if
        ' ConnectToDatabase reports success.
        If dg.ActiveRow.Cells("DatabaseSiteName").Value = "Head Quarter" Then
            ApplicationVariables.gConnectionString = dg.ActiveRow.Cells("DatabaseLocalConnectionString").Value
        ElseIf clsGeneralMethods.ConnectToDatabase(dg.ActiveRow.Cells("DatabaseLocalConnectionString").Value) Then
            ApplicationVariables.gConnectionString = dg.ActiveRow.Cells("DatabaseLocalConnectionString").Value
        Else
            MessageBox.Show("Can not connect to database. restore to HQ database...")
            ApplicationVariables.gConnectionString = strTempConnection
        End If
        Me.Close()
    End Sub
End Class

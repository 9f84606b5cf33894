' Provides lookups and searches over the xContacts table, joined where needed to companies,
' company types and salutations. The searches return DataSets or DataTables; the other lookups
' translate between a contact's ID, code and name, build the next free contact code for a company,
' and give a GUID to every contact that lacks one. Most methods open and close their own
' connection from gConnectionString. The overloads that take a SqlConnection expect it to be open
' already and leave it open, so a caller can run several lookups on one connection. Failure
' handling differs by method: some rethrow, some log, one shows a message box, and several swallow
' the error and return Nothing, 0 or "".
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxContacts

#Region "Subs & Functions"

    ''' <summary>
    ''' Searches one company's contacts, matching code, first name and last name as substrings, and
    ''' returns them in a table named "xContacts" ordered by first and then last name. Exceptions
    ''' are not caught and reach the caller.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal strCode As String, ByVal strFirstName As String, ByVal strLastName As String,
                                               ByVal lngCompanyID As Long) As DataSet

        Dim SQLstring As String
        ' The INNER JOIN to xSalutation means a contact whose SalutationID has no matching
        ' salutation row is left out of the results entirely.
        SQLstring = "Select xContacts.ContactID, xContacts.ContactCode, xContacts.ContactPosition, " &
                    "xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactInitials, xContacts.ContactPhone1, " &
                    "xContacts.ContactPhone2, xContacts.ContactMobile, xContacts.ContactFax, xContacts.ContactEmail, xContacts.ContactNote, " &
                    "xContacts.ContactIsActive, xSalutation.SalutationName, xContacts.CompanyID, xContacts.DepartmentID " &
                    "FROM xContacts INNER JOIN xSalutation On xContacts.SalutationID = xSalutation.SalutationID " &
                    "WHERE (xContacts.ContactCode Like @ContactCode) And " &
                    "(xContacts.ContactFirstName Like @ContactFirstName) And " &
                    "(xContacts.ContactLastName Like @ContactLastName) And " &
                    "(xContacts.CompanyID = @CompanyID) " &
                    "ORDER BY ContactFirstName, ContactLastName"

        Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
            Dim objCommand As SqlCommand = New SqlCommand(SQLstring, SQLConnection)

            SQLConnection.Open()
            With objCommand
                ' Each term is wrapped in % wildcards, so an empty string becomes "%%" and matches
                ' every non-NULL value. A contact whose code or name column is NULL never matches
                ' LIKE and is always excluded.
                .Parameters.AddWithValue("@ContactCode", "%" & strCode & "%").Value = "%" & strCode & "%"
                .Parameters.AddWithValue("@ContactFirstName", "%" & strFirstName & "%").Value = "%" & strFirstName & "%"
                .Parameters.AddWithValue("@ContactLastName", "%" & strLastName & "%").Value = "%" & strLastName & "%"
                .Parameters.AddWithValue("@CompanyID", lngCompanyID).Value = lngCompanyID
            End With

            ' Load contacts in a dataset
            Dim objDataSet As New DataSet
            Dim objDataAdapter As New SqlDataAdapter(objCommand)
            objDataAdapter.Fill(objDataSet, "xContacts")

            SQLConnection.Close()
            Return objDataSet
        End Using

    End Function

    ''' <summary>
    ''' Looks up the company type name of the contact's company through two joins. It returns ""
    ''' when the contact has no row and "Employee" when the type is "Internal". Only SqlException is
    ''' caught here, and it is reported to the user rather than rethrown.
    ''' </summary>
    Friend Shared Function GetTypeByID(ByVal lngContactID As Long) As String

        Dim strType As String = ""
        Dim strSQL As String
        Try
            Using cnn As New SqlClient.SqlConnection(gConnectionString)
            cnn.Open()
            strSQL = "Select xCompanyTypes.CompanyTypeName " &
                     "FROM xContacts INNER JOIN xCompanies On xContacts.CompanyID = xCompanies.CompanyID " &
                     "INNER JOIN xCompanyTypes On xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " &
                     "WHERE(xContacts.ContactID = @ContactID)"

            Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@ContactID", lngContactID)

            Dim reader As SqlClient.SqlDataReader
            reader = cmd.ExecuteReader
            ' Exit While makes the first row read decide the type, even if the joins yield more
            ' than one row.
            While reader.Read
                strType = CStr(reader.Item(0))
                Exit While
            End While
            reader.Close()
            cmd.Dispose()
            cnn.Close()
            cnn.Dispose()
            End Using

            ' Internal company types are reported to callers as "Employee", which matches how
            ' GetEmployeeDataset treats Internal companies.
            If strType = "Internal" Then strType = "Employee"

        Catch ex As SqlException
            MessageBox.Show("Error CheckInventoryQty :" & ex.Message)
        End Try

        Return strType

    End Function

    ''' <summary>
    ''' Lists active contacts whose ContactIsEmployee flag is set, in no defined order. The company
    ''' type is not checked here. If anything throws, the error is logged, ds is never assigned, and
    ''' Nothing is returned.
    ''' </summary>
    Friend Shared Function GetEmployees() As DataSet
        Dim strSQL As String
        Dim ds As DataSet

        Try
            strSQL = "SELECT xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactID, xCompanies.CompanyID " &
                "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " &
                "WHERE(xContacts.ContactIsEmployee = 1) And (xContacts.ContactIsActive = 1)"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

                ' Load data Into a dataset
                cnn.Open()
                Dim objDataAdapter As New SqlDataAdapter(cmd)
                ds = New DataSet
                objDataAdapter.Fill(ds, "tTransactions")
                cnn.Close()
            End Using

        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Lists active contacts whose company type is "Internal", with first and last name joined into
    ''' a single Name column. This is a different rule from GetEmployees, which goes by the
    ''' contact's flag. Errors are swallowed and leave ds as Nothing. Under SQL Server's default
    ''' null handling, Name comes back NULL when either name part is NULL.
    ''' </summary>
    Friend Shared Function GetEmployeeDataset() As DataSet
        Dim strSQL As String
        Dim ds As DataSet

        Try
            strSQL = "SELECT xContacts.ContactFirstName +' ' +xContacts.ContactLastName AS Name, xCompanies.CompanyID, xContacts.ContactID " &
                "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN xCompanyTypes ON " &
                "xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanyTypes.CompanyTypeName = N'Internal') AND (xContacts.ContactIsActive = 1)"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

                ' Load data Into a dataset
                cnn.Open()
                Dim objDataAdapter As New SqlDataAdapter(cmd)
                ds = New DataSet
                objDataAdapter.Fill(ds, "xContacts")
                cnn.Close()
            End Using

        Catch ex As Exception
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Searches active or inactive contacts of "Customer" companies by substring of first name,
    ''' last name and company name, ordered by name. Any exception is swallowed and Nothing is
    ''' returned.
    ''' </summary>
    Friend Shared Function GetCustomerDataset(ByVal strFirstName As String,
                                    ByVal strLastName As String, ByVal strCompanyName As String, Optional ByVal blnIsActive As Boolean = True) As DataSet
        Dim strSQL As String
        Dim ds As DataSet

        Try
            strSQL = "SELECT xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName, xCompanies.CompanyID, " &
                        "xContacts.ContactID, xContacts.ContactNote " &
                        "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " &
                        "INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " &
                        "WHERE (xCompanyTypes.CompanyTypeName = N'Customer') AND (xContacts.ContactIsActive = @ContactIsActive) " &
                        "AND (xContacts.ContactFirstName LIKE @ContactFirstName) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (xCompanies.CompanyName LIKE @CompanyName) " &
                        "ORDER BY xContacts.ContactFirstName, xContacts.ContactLastName"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

                cnn.Open()
                With cmd
                    .Parameters.AddWithValue("@ContactFirstName", "%" & strFirstName & "%").Value = "%" & strFirstName & "%"
                    .Parameters.AddWithValue("@ContactLastName", "%" & strLastName & "%").Value = "%" & strLastName & "%"
                    .Parameters.AddWithValue("@CompanyName", "%" & strCompanyName & "%").Value = "%" & strCompanyName & "%"
                    ' The flag is compared for equality, so passing False returns only inactive
                    ' customers, not all of them.
                    .Parameters.AddWithValue("@ContactIsActive", blnIsActive).Value = blnIsActive
                End With

                'Load data Into a dataset
                ds = New DataSet
                Dim objDataAdapter As New SqlDataAdapter(cmd)
                objDataAdapter.Fill(ds, "xContacts")

                cnn.Close()
            End Using
        Catch ex As Exception
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Works like GetCustomerDataset but for "Supplier" companies. There is no active parameter:
    ''' only active contacts are returned. Errors also yield Nothing.
    ''' </summary>
    Friend Shared Function GetSupplierDataset(ByVal strFirstName As String,
                                    ByVal strLastName As String, ByVal strCompanyName As String) As DataSet
        Dim strSQL As String
        Dim ds As DataSet

        Try
            strSQL = "SELECT xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName, xCompanies.CompanyID, xContacts.ContactID " &
                        "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " &
                        "INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " &
                        "WHERE (xCompanyTypes.CompanyTypeName = N'Supplier') AND (xContacts.ContactIsActive = 1) " &
                        "AND (xContacts.ContactFirstName LIKE @ContactFirstName) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (xCompanies.CompanyName LIKE @CompanyName) " &
                        "ORDER BY xContacts.ContactFirstName, xContacts.ContactLastName"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

                cnn.Open()
                With cmd
                    .Parameters.AddWithValue("@ContactFirstName", "%" & strFirstName & "%").Value = "%" & strFirstName & "%"
                    .Parameters.AddWithValue("@ContactLastName", "%" & strLastName & "%").Value = "%" & strLastName & "%"
                    .Parameters.AddWithValue("@CompanyName", "%" & strCompanyName & "%").Value = "%" & strCompanyName & "%"
                End With

                'Load data Into a dataset
                ds = New DataSet
                Dim objDataAdapter As New SqlDataAdapter(cmd)
                objDataAdapter.Fill(ds, "xContacts")

                cnn.Close()
            End Using
        Catch ex As Exception
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Filters by code substring, an exact company type name, the employee flag and the active
    ''' flag, and orders the rows by ContactCode. All four conditions must hold. Errors are
    ''' swallowed and Nothing is returned.
    ''' </summary>
    Friend Shared Function GetContactDataset(ByVal strContactCode As String, ByVal strType As String, ByVal blnIsEmployee As Boolean, Optional ByVal blnIsActive As Boolean = True) As DataSet
        Dim strSQL As String
        Dim ds As DataSet

        Try
            strSQL = "SELECT xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactID, xContacts.CompanyID, xContacts.ContactNote
                        FROM xContacts 
                        INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID
                        INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID
                        WHERE (xContacts.ContactIsActive = @ContactIsActive) AND (xContacts.ContactCode LIKE @ContactCode) AND (xCompanyTypes.CompanyTypeName = @CompanyTypeName)
                        AND (xContacts.ContactIsEmployee = @ContactIsEmployee)
                        ORDER BY xContacts.ContactCode;"

            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

                cnn.Open()
                With cmd
                    ' Only the code is wrapped in wildcards. strType must equal the
                    ' CompanyTypeName exactly, so passing "" matches no ordinary type name.
                    .Parameters.AddWithValue("@ContactCode", "%" & strContactCode & "%")
                    .Parameters.AddWithValue("@CompanyTypeName", strType)
                    .Parameters.AddWithValue("@ContactIsEmployee", blnIsEmployee)
                    .Parameters.AddWithValue("@ContactIsActive", blnIsActive)
                End With

                'Load data Into a dataset
                ds = New DataSet
                Dim objDataAdapter As New SqlDataAdapter(cmd)
                objDataAdapter.Fill(ds, "xContacts")

                cnn.Close()
            End Using
        Catch ex As Exception
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Loads a single contact by ID into an unnamed DataTable. If no contact has that ID, the table
    ''' still has its columns but holds zero rows. Exceptions reach the caller.
    ''' </summary>
    Friend Shared Function GetContactDataTable(ByVal intContactID As Integer) As DataTable

        Dim strSQL As String
        strSQL = "SELECT xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactID, 
                        xContacts.CompanyID, xContacts.ContactPosition, xContacts.ContactIsActive, xContacts.ContactGUID, xContacts.ContactNote
                        FROM xContacts WHERE (xContacts.ContactID = @ContactID);"

        Using cnn As New SqlConnection(gConnectionString)
            Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

            cnn.Open()
            cmd.Parameters.AddWithValue("@ContactID", intContactID)

            Dim dt As New DataTable
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dt)

            cnn.Close()

            Return dt

        End Using

    End Function

    ''' <summary>
    ''' Loads the contacts whose code equals strCode exactly; LIKE wildcards are not applied here.
    ''' The table has zero rows when the code is unknown. Exceptions propagate.
    ''' </summary>
    Friend Shared Function GetContactByCode(ByVal strCode As String) As DataTable

        Dim strSQL As String
        strSQL = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactFirstName, xContacts.ContactLastName, xContacts.ContactID, 
                        xContacts.CompanyID, xContacts.ContactPosition, xContacts.ContactIsActive, xContacts.ContactGUID, xContacts.ContactNote
                        FROM xContacts WHERE (xContacts.ContactCode = @ContactCode);"

        Using cnn As New SqlConnection(gConnectionString)
            Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

            cnn.Open()
            cmd.Parameters.AddWithValue("@ContactCode", strCode)

            Dim dt As New DataTable
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dt)

            cnn.Close()

            Return dt

        End Using

    End Function

    ''' <summary>
    ''' Returns the ContactCode for an ID using its own connection. The loop keeps the value from
    ''' the last row read. If no row matches, strCode is never assigned and Nothing is returned
    ''' rather than "".
    ''' </summary>
    Friend Shared Function GetCode(ByVal lngContactID As Long) As String
        Dim SQLString As String
        Dim strCode As String

        SQLString = "SELECT ContactCode FROM xContacts WHERE (ContactID LIKE @ContactID)"

        Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
            Dim objCommand As SqlCommand = New SqlCommand(SQLString, SQLConnection)

            SQLConnection.Open()
            With objCommand
                .Parameters.AddWithValue("@ContactID", lngContactID).Value = lngContactID
            End With

            Dim reader As SqlDataReader = objCommand.ExecuteReader
            While reader.Read
                strCode = reader("ContactCode")
            End While
            reader.Close()
            SQLConnection.Close()
        End Using
        Return strCode
    End Function

    ''' <summary>
    ''' Same lookup as the overload above, but on the caller's connection, which must already be
    ''' open and is left open. With no matching row, the result is Nothing.
    ''' </summary>
    Friend Shared Function GetCode(ByVal cnn As SqlConnection, ByVal lngContactID As Long) As String
        Dim SQLString As String
        Dim strCode As String

        SQLString = "SELECT ContactCode FROM xContacts WHERE (ContactID LIKE @ContactID)"

        Dim objCommand As SqlCommand

        objCommand = New SqlCommand(SQLString, cnn)

        With objCommand
            .Parameters.AddWithValue("@ContactID", lngContactID).Value = lngContactID
        End With

        ' The Using block closes the reader, so the command can be followed by other commands on
        ' the same connection.
        Using reader As SqlDataReader = objCommand.ExecuteReader
        While reader.Read
            strCode = reader("ContactCode")
        End While
        reader.Close()
        End Using

        Return strCode
    End Function

    'GetCodeByName
    Friend Shared Function GetCodeByName(ByVal strFirstName As String, ByVal strLastName As String) As String
        Dim SQLString As String
        Dim strCode As String

        ' The names are used as the LIKE patterns exactly as given, with no % added. A contact
        ' matches if either name matches, so a shared first name alone is enough. When several
        ' contacts match, the last row read supplies the code, and with none the result is
        ' Nothing.
        SQLString = "SELECT ContactCode FROM xContacts WHERE (ContactFirstName LIKE @ContactFirstName) OR (ContactLastName LIKE @ContactLastName)"

        Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
            Dim objCommand As SqlCommand = New SqlCommand(SQLString, SQLConnection)

            SQLConnection.Open()
            With objCommand
                .Parameters.AddWithValue("@ContactFirstName", strFirstName).Value = strFirstName
                .Parameters.AddWithValue("@ContactLastName", strLastName).Value = strLastName
            End With

            Dim reader As SqlDataReader = objCommand.ExecuteReader
            While reader.Read
                strCode = reader("ContactCode")
            End While
            reader.Close()
            SQLConnection.Close()
        End Using
        Return strCode

    End Function

    ' GetNextCodeNumber
    Friend Shared Function GetNextCodeNumber(ByVal lngCompanyID As Long) As String

        ' Builds the next contact code for a company as a prefix plus a number. The prefix is the
        ' company's CompanyCode, or the first four characters of CompanyName when that code is
        ' NULL or empty. The number is one more than the largest numeric suffix found among the
        ' contact codes that start with that prefix.
        Dim strCode As String = ""
        Dim SQLstring As String
        Dim dblMax As Double = 0
        Dim strNumber As String
        Dim strMaxLead As String

        Try
            SQLstring = "SELECT CompanyCode, CompanyName FROM xCompanies WHERE (CompanyID = @CompanyID)"

            Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
                Dim objCommand As SqlCommand = New SqlCommand(SQLstring, SQLConnection)

                SQLConnection.Open()
                With objCommand
                    .Parameters.AddWithValue("@CompanyID", lngCompanyID).Value = lngCompanyID
                End With

                ' Read recordObject
                Dim reader As SqlDataReader = objCommand.ExecuteReader

                While reader.Read
                    ' IsDBNull is tested first because an empty-string check on a DBNull value
                    ' would not give a usable result.
                    If Not IsDBNull(reader("CompanyCode")) AndAlso Not String.IsNullOrEmpty(reader("CompanyCode")) Then
                        strCode = reader("CompanyCode")
                    Else
                        ' Mid is 1-based, so a company named "Northwind" with no code gets the
                        ' prefix "Nort". A name shorter than four characters is used whole.
                        strCode = Mid(reader("CompanyName"), 1, 4)
                    End If
                End While


                reader.Close()
                SQLConnection.Close()
            End Using


            SQLstring = "SELECT ContactCode FROM xContacts WHERE (ContactCode LIKE @ContactCode)"

            Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
                Dim objCommand As SqlCommand = New SqlCommand(SQLstring, SQLConnection)

                SQLConnection.Open()
                With objCommand
                    ' This prefix search also picks up codes of other companies whose code merely
                    ' starts with this prefix. Their suffixes count toward the maximum only if
                    ' they turn out numeric once the prefix is removed.
                    .Parameters.AddWithValue("@ContactCode", strCode & "%")
                End With

                ' Read recordObject
                Dim reader As SqlDataReader = objCommand.ExecuteReader
                While reader.Read
                    ' Replace removes every occurrence of the prefix, not just the leading one.
                    ' The rest is trimmed and must pass IsNumeric. For prefix "ABC" and codes
                    ' "ABC001", "ABC007" and "ABCX", the numeric suffixes are 1 and 7, so dblMax
                    ' ends at 7.
                    strMaxLead = Trim(Replace(reader(0), strCode, ""))
                    If IsNumeric(strMaxLead) Then
                        If dblMax < CDbl(strMaxLead) Then
                            dblMax = CDbl(strMaxLead)
                        End If
                    End If
                End While

                reader.Close()
                SQLConnection.Close()

            End Using


            ' When no existing code has a numeric suffix, dblMax stays 0 and becomes 1, so the
            ' first code is, for example, "ABC001".
            dblMax = dblMax + 1

            ' Numbers of up to three digits are zero-padded to three, so 8 becomes "008". A number
            ' such as 1000 is kept unpadded, giving "ABC1000".
            If CStr(dblMax).Length <= 3 Then
                strNumber = Right("000" & dblMax.ToString, 3)
            Else
                strNumber = dblMax
            End If

        Catch ex As Exception
            ' On any error the number part is dropped, so the result is just the prefix if it was
            ' read, or "" if the failure came earlier.
            strNumber = ""
        End Try

        Return strCode & strNumber

    End Function

    ''' <summary>
    ''' Returns "First Last" for an ID on the caller's connection, which must be open and stays
    ''' open. The result is "" when no row matches, and the last row read wins.
    ''' </summary>
    Friend Shared Function GetName(ByVal cnn As SqlConnection, ByVal lngContactID As Long) As String
        Dim strSQL As String
        Dim strName As String = ""

        strSQL = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE (ContactID LIKE @ContactID)"
        Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@ContactID", lngContactID)

        Dim reader As SqlDataReader = cmd.ExecuteReader
        While reader.Read
            strName = reader("ContactFirstName") & " " & reader("ContactLastName")
        End While
        reader.Close()

        Return strName
    End Function

    ''' <summary>
    ''' Same as the overload above, but it opens and closes its own connection. It returns "" for an
    ''' unknown ID.
    ''' </summary>
    Friend Shared Function GetName(ByVal lngContactID As Long) As String
        Dim strSQL As String
        Dim strName As String = ""

        strSQL = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE (ContactID LIKE @ContactID)"

        Using cnn As New SqlConnection(gConnectionString)
            Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)
            cnn.Open()

            cmd.Parameters.AddWithValue("@ContactID", lngContactID)

            Dim reader As SqlDataReader = cmd.ExecuteReader
            While reader.Read
                strName = reader("ContactFirstName") & " " & reader("ContactLastName")
            End While
            reader.Close()
            cnn.Close()
        End Using

        Return strName
    End Function

    ''' <summary>
    ''' strCode is compared exactly, % and _ included; if several rows share it, the last row read
    ''' decides the ID. Returns 0 when nothing matches. The connection must be open and stays open.
    ''' </summary>
    Friend Shared Function GetID(ByVal cnn As SqlConnection, ByVal strCode As String) As Long
        Dim strSQL As String
        Dim lngContactID As Long = 0

        strSQL = "SELECT ContactID FROM xContacts WHERE (ContactCode = @ContactCode)"
        Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)

        cmd.Parameters.AddWithValue("@ContactCode", strCode)

        Dim reader As SqlDataReader = cmd.ExecuteReader

        While reader.Read
            lngContactID = reader(0)
        End While
        reader.Close()

        Return lngContactID
    End Function

    ''' <summary>
    ''' Same exact-code lookup as the overload above, but on its own connection. It returns 0 when
    ''' no contact has the code and the last match when several do. Exceptions are not caught.
    ''' </summary>
    Friend Shared Function GetID(ByVal strCode As String) As Long
        Dim strSQL As String
        Dim lngContactID As Long = 0

        strSQL = "SELECT ContactID FROM xContacts WHERE (ContactCode = @ContactCode)"

        Using cnn As New SqlConnection(gConnectionString)
            Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)
            cnn.Open()

            cmd.Parameters.AddWithValue("@ContactCode", strCode).Value = strCode

            Dim reader As SqlDataReader = cmd.ExecuteReader
            While reader.Read
                lngContactID = reader(0)
            End While
            reader.Close()
            cnn.Close()
        End Using

        Return lngContactID
    End Function

    ''' <summary>
    ''' Matches contacts whose code is LIKE strCode, or whose "First Last" full name is LIKE
    ''' strName. Both arguments are patterns used exactly as passed, so any % must come from the
    ''' caller. The ID of the last row read is returned, or 0 when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal strCode As String, ByVal strName As String) As Long
        Dim strSQL As String
        Dim lngContactID As Long = 0

        strSQL = "SELECT ContactID 
                    FROM xContacts 
                    WHERE (ContactCode LIKE @ContactCode) OR (ContactFirstName + N' ' + ContactLastName LIKE @Name)"

        Using cnn As New SqlConnection(gConnectionString)
            Dim cmd As SqlCommand = New SqlCommand(strSQL, cnn)
            cnn.Open()

            cmd.Parameters.AddWithValue("@ContactCode", strCode).Value = strCode
            cmd.Parameters.AddWithValue("@Name", strName).Value = strName

            Dim reader As SqlDataReader = cmd.ExecuteReader
            While reader.Read
                lngContactID = reader(0)
            End While
            reader.Close()
            cnn.Close()
        End Using

        Return lngContactID
    End Function

    ''' <summary>
    ''' A failed query is swallowed and also returns 0, so 0 means either no such code or an error.
    ''' The code is compared exactly, and the last match wins.
    ''' </summary>
    Friend Shared Function CheckCodeImport(ByVal strCode As String) As Long
        'Use this function to check if a given code exists; returns its ContactID, or 0 if it doesn't exist
        Dim SQLString As String
        Dim lngContactID As Long = 0
        'test Existence of contact
        Try
            SQLString = "SELECT ContactID FROM xContacts WHERE ContactCode = @Code"

            Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
                Dim objCommand As SqlCommand = New SqlCommand(SQLString, SQLConnection)

                SQLConnection.Open()
                With objCommand
                    .Parameters.AddWithValue("@Code", strCode).Value = strCode
                End With

                Dim reader As SqlDataReader = objCommand.ExecuteReader
                While reader.Read
                    lngContactID = reader(0)
                End While
                reader.Close()
            End Using

        Catch ex As Exception
        End Try
        Return lngContactID
    End Function

    ''' <summary>
    ''' Exact-code existence check on the caller's open connection, which stays open. As in the
    ''' overload above, errors are swallowed and 0 means either no match or a failure.
    ''' </summary>
    Friend Shared Function CheckCodeImport(ByVal SQLConnection As SqlConnection, ByVal strCode As String) As Long

        'Use this function to check if a given code exists; returns its ContactID, or 0 if it doesn't exist
        Dim SQLString As String
        Dim lngContactID As Long = 0
        'test Existence of contact
        Try
            SQLString = "SELECT ContactID FROM xContacts WHERE ContactCode = @Code"

            Dim objCommand As SqlCommand = New SqlCommand(SQLString, SQLConnection)
            With objCommand
                .Parameters.AddWithValue("@Code", strCode).Value = strCode
            End With

            Dim reader As SqlDataReader = objCommand.ExecuteReader
            While reader.Read
                lngContactID = reader(0)
            End While
            reader.Close()

        Catch ex As Exception
        End Try
        Return lngContactID

    End Function

    ''' <summary>
    ''' Gives each contact with a NULL ContactGUID its own new GUID. Contacts that already have a
    ''' GUID are never changed. With no such contacts, the loop does not run and nothing is updated.
    ''' Exceptions propagate, and updates already executed remain in place.
    ''' </summary>
    Friend Shared Sub UpdateGUID()

        Dim SQLstring As String
        Dim dsContacts As New DataSet
        Dim NewGUID As Guid

        ' The IDs to fix are first loaded fully into a DataSet and that connection is closed. This
        ' way no data reader is still open while the UPDATE commands run in the second phase.
        SQLstring = "SELECT ContactID FROM xContacts WHERE(ContactGUID Is NULL)"

        Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
            Dim objCommand As SqlCommand = New SqlCommand(SQLstring, SQLConnection)
            SQLConnection.Open()

            Dim Adapter As New SqlDataAdapter(objCommand)
            Adapter.Fill(dsContacts, "xContacts")
            SQLConnection.Close()
        End Using

        ' All updates share one connection, and each row is updated by its own command with its
        ' own parameters.
        Using SQLConnection As SqlConnection = New SqlConnection(gConnectionString)
            SQLConnection.Open()

            For i As Integer = 0 To dsContacts.Tables(0).Rows.Count - 1 Step +1
                ' A fresh GUID is generated for each row, so no two contacts updated in this run
                ' share a value.
                NewGUID = System.Guid.NewGuid()
                SQLstring = "UPDATE xContacts SET ContactGUID = @ContactGUID WHERE (ContactID = @ContactID)"
                Using objCommand As SqlCommand = New SqlCommand(SQLstring, SQLConnection)

                    objCommand.Parameters.AddWithValue("@ContactID", dsContacts.Tables(0).Rows(i).Item("ContactID"))
                    objCommand.Parameters.AddWithValue("@ContactGUID", NewGUID)
                    objCommand.ExecuteNonQuery()
                End Using

            Next
            SQLConnection.Close()
        End Using

    End Sub

#End Region

End Class

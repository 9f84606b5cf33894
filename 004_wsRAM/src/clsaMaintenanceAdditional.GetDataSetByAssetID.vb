#Region " Imports "

Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinEditors

#End Region

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region "Procedures"

    ''' <summary>
    ''' Always returns a DataSet, even though the declared type is Object, so callers must cast it.
    ''' The table is named "aMaintenanceAdditional" and holds zero or one row: the newest matching
    ''' transaction for the asset.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(lngAssetID As Long) As Object

        ' <summary>
        ' Return Maintenance Detail
        ' </summary>
        ' <returns></returns>
        ' <remarks>
        ' The ADO.NET is included in the application creation objects. You do not have to do anything special
        ' to the code to allow the use of this namespace. It is automatically done by just using the objects.
        '   1. Return either a DataReader or a Dataset
        '   2. Use the ToTable() function to make a Datatable from a DataView or DataReade
        '   3. Make a Function so the returned value can be easily manipullated
        ' </remarks>
        Dim dsMaintenance As DataSet
        Dim strSql As String
        Dim sqlCmd As SqlCommand
        Dim sqlDataAdapter As SqlDataAdapter

        'Create Instance of DataSet
        dsMaintenance = New DataSet

        'Sql Statement. This is the SQL statement we are going to use and not the Embedded SQL like the
        'job being done in the OpenTransaction() procedure. Notice the use of variables as parameter values
        'The advantage as already stated is that the Sql Parameter values can be altered without being SQL
        'Injected.
        strSql = "SELECT TOP (1) aMaintenanceAdditional.MaintenanceAdditionalID, aMaintenanceAdditional.TransactionID, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalAssetLink, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalProject, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalProjectDetail, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalEmployee, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalFuelCard, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalFleetNo, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalOnHireDate, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalPartNo, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalCIVNo, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalDescription, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalModel, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalVIN, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalYear, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalRegPlate, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalChassisNo, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalEngineNo, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalSerialNo, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalRegoDate, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalCalibration, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalPlantLocation, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalServiceType, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalServiceInterval, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalLastServiceHr, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalLastServiceKm, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalLastServiceDate, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalNextServiceDue, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalCurrentHr, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalCurrentKm, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalServiceRequired, " & _
                                "aMaintenanceAdditional.MaintenanceAdditionalComment, " & _
                            "eaTransaction.AssetID, " & _
                            "eaTransactionTypes.TransactionTypeDescription, " & _
                            "eaTransaction.TransactionDate " & _
                         "FROM eaTransaction INNER JOIN eaTransactionTypes " & _
                         "ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                         "INNER JOIN aMaintenanceAdditional " & _
                         "ON eaTransaction.TransactionID = aMaintenanceAdditional.TransactionID " & _
                          "WHERE (eaTransaction.AssetID = @AssetID) AND (eaTransactionTypes.TransactionTypeDescription = @TransactionTypeDescription) " & _
                          "ORDER BY eaTransaction.TransactionDate DESC"

        ' End Using disposes the connection even if Open or Fill throws. There is no Catch, so SQL
        ' and connection errors reach the caller. gConnectionString must already be set before
        ' this is called.
        Using sqlConn As New SqlConnection(gConnectionString)

            'Create Instance of Command Object and pass through the Sql Statement and the Connection to the constructor
            sqlCmd = New SqlCommand(strSql, sqlConn)
            ' The connection is opened here before Fill, so Fill leaves it open instead of opening
            ' and closing it itself. That is why it is closed explicitly below and again by End
            ' Using.
            sqlConn.Open()

            ' AddWithValue takes the parameter type from the value, so @AssetID is sent as a
            ' bigint and the description as nvarchar.
            With sqlCmd

                'SqlParameter Values
                'AddWithValue method is nice because it first checks to see if the parameter name is found in the Sql
                'and it just substitutes the value. Having said this even though the Parameters.Add method is called
                'you still have to Add a value to the Parameter because it doesn't do this automatically. Its not a 'query
                'method that is coming back with values like the Find method of a BindngSource
                .Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
                ' The type filter matches the literal text "Maintenance" exactly, so renaming that
                ' row in eaTransactionTypes makes every lookup come back empty. Because of the
                ' inner join to aMaintenanceAdditional, maintenance transactions with no
                ' additional row are skipped rather than returned with blank fields.
                .Parameters.AddWithValue("@TransactionTypeDescription", "Maintenance").Value = "Maintenance"

                'No need to worry about the state of the Connection because the DataAdapter Object will do tthis
                sqlDataAdapter = New SqlDataAdapter(sqlCmd)

                'Fill the Dataset with the returned dataTable
                'Use a TableMapping to make the DataTable Identifiable
                sqlDataAdapter.Fill(dsMaintenance, "aMaintenanceAdditional")

                'Close the connection. The DataReader has completed filling the Dataset. No longer required
                'This is also done by using the End Using statement.
                sqlConn.Close()

            End With

        End Using

        ' When the asset has no matching transaction, the table still exists but has no rows, so
        ' callers should check Rows.Count before reading Rows(0). If two transactions share the
        ' latest TransactionDate, which one TOP (1) picks is not fixed.
        Return dsMaintenance

    End Function

#End Region


End Class

' Looks up asset-type rows in the eaAssetType table by name or ID, reads a type's checkout length,
' and fills DataSets for a filtered search list and a single-type view. Each query is
' parameterised, and its results are read with a SqlDataReader or a SqlDataAdapter. Methods
' without a connection argument open and close their own connection from
' ApplicationVariables.gConnectionString. Overloads that take a SqlConnection expect the caller to
' have opened it, and leave it open afterwards.
Imports System.Data.SqlClient

Partial Friend Class clseaAssetType

    ''' <summary>
    ''' Returns 0 when no asset type has this exact name. If several rows share the name, the loop
    ''' keeps the ID from the last row read.
    ''' </summary>
    Public Shared Function GetID(ByVal strAssetTypeName As String) As Long

        Dim lngID As Long = 0

        Dim sSQL As String = "SELECT AssetTypeID FROM eaAssetType" & _
                             " WHERE (AssetTypeName = @AssetTypeName)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmd As New SqlCommand(sSQL, cnn)
            cnn.Open()

            With cmd
                .Parameters.AddWithValue("@AssetTypeName", strAssetTypeName).Value = strAssetTypeName
            End With 'cmd

            Dim dr As SqlDataReader

            dr = cmd.ExecuteReader

            While dr.Read

                lngID = CType(dr.Item(0), Long)

            End While

            dr.Close()
            cnn.Close()

        End Using 'cnn

        Return lngID

    End Function

    ''' <summary>
    ''' The caller must pass a connection that is already open, and this method leaves it open. It
    ''' returns 0 when the name is not found.
    ''' </summary>
    Public Shared Function GetID(ByVal cnn As SqlConnection, ByVal strAssetTypeName As String) As Long

        Dim lngID As Long = 0

        Dim strSQL As String = "SELECT AssetTypeID FROM eaAssetType" & _
                               " WHERE (AssetTypeName = @AssetTypeName)"

        Dim cmd As New SqlCommand(strSQL, cnn)

        With cmd
            .Parameters.AddWithValue("@AssetTypeName", strAssetTypeName).Value = strAssetTypeName
        End With 'cmd

        Dim dr As SqlDataReader

        ' On this connection, no other reader may still be open when this executes, or SqlClient
        ' throws.
        dr = cmd.ExecuteReader

        While dr.Read

            lngID = CType(dr.Item(0), Long)

        End While

        dr.Close()

        Return lngID

    End Function

    ''' <summary>
    ''' Returns the same ID when a row with it exists and 0 otherwise, so callers can use it as an
    ''' existence check. For example, passing 42 returns 42 if that row is present.
    ''' </summary>
    Public Shared Function GetID(ByVal cnn As SqlConnection, ByVal lngAssetypeID As Long) As Long

        Dim lngID As Long = 0

        Dim strSQL As String = "SELECT AssetTypeID FROM eaAssetType" & _
                               " WHERE (AssetTypeID = @AssetTypeID)"

        Dim cmd As New SqlCommand(strSQL, cnn)

        With cmd
            .Parameters.AddWithValue("@AssetTypeID", lngAssetypeID)
        End With 'cmd

        Dim dr As SqlDataReader

        dr = cmd.ExecuteReader

        While dr.Read

            lngID = CType(dr.Item(0), Long)

        End While

        dr.Close()

        Return lngID

    End Function

    ''' <summary>
    ''' Defaults to 1 when the type ID has no row.
    ''' </summary>
    Friend Shared Function GetCheckOutLength(ByVal intTypeID As Integer) As Integer

        Dim lngLength As Long = 1

        Dim sSQL As String = "SELECT AssetTypeCheckoutLength FROM eaAssetType" & _
                             " WHERE (AssetTypeID = @AssetTypeID)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmd As New SqlCommand(sSQL, cnn)
            cnn.Open()

            With cmd
                .Parameters.AddWithValue("@AssetTypeID", intTypeID).Value = intTypeID
            End With 'cmd

            Dim dr As SqlDataReader

            dr = cmd.ExecuteReader

            While dr.Read

                ' A NULL AssetTypeCheckoutLength makes this conversion throw rather than keep the
                ' default.
                lngLength = CType(dr.Item(0), Long)

            End While

            dr.Close()
            cnn.Close()

        End Using 'cnn

        ' CInt throws an OverflowException if the stored length exceeds the Integer range.
        Return CInt(lngLength)

    End Function

    ''' <summary>
    ''' Each filter is a substring match, and the results are sorted by type name. The inner joins
    ''' drop types whose company or category row is missing.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal strSupplierName As String, ByVal strCategory As String, ByVal strTypeName As String, ByVal strTypeDescription As String) As DataSet

        Dim ds As New DataSet

        Dim sSQL As String = "SELECT eaAssetType.AssetTypeID, eaAssetType.AssetTypeName," & _
                             " eaAssetType.AssetTypeDescription" & _
                             " FROM eaAssetType INNER JOIN" & _
                             " xCompanies ON eaAssetType.CompanyID = xCompanies.CompanyID INNER JOIN" & _
                             " eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID" & _
                             " WHERE (xCompanies.CompanyName LIKE @CompanyName)" & _
                             " AND (eaAssetCategory.AssetCategoryDescription LIKE @AssetCategoryDescription)" & _
                             " AND (eaAssetType.AssetTypeName LIKE @AssetTypeName) AND " & _
                             " (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription)" & _
                             " ORDER BY eaAssetType.AssetTypeName"

        Using Cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim sqlCmd As New SqlCommand(sSQL, Cnn)
            Cnn.Open()

            With sqlCmd

                ' Wrapping each value in % makes an empty filter match every non-NULL value, while
                ' rows with NULL in a filtered column never match. For example, "lap" becomes
                ' "%lap%" and matches "Laptop". A % or _ typed by the user also acts as a
                ' wildcard.
                .Parameters.AddWithValue("@CompanyName", "%" & strSupplierName & "%").Value = "%" & strSupplierName & "%"

                .Parameters.AddWithValue("@AssetCategoryDescription", "%" & strCategory & "%").Value = "%" & strCategory & "%"

                .Parameters.AddWithValue("@AssetTypeName", "%" & strTypeName & "%").Value = "%" & strTypeName & "%"

                .Parameters.AddWithValue("@AssetTypeDescription", "%" & strTypeDescription & "%").Value = "%" & strTypeDescription & "%"

            End With 'sqlCmd

            Dim da As New SqlDataAdapter(sqlCmd)

            ' Rows land in a table named "eaAssetType", so callers must read
            ' ds.Tables("eaAssetType").
            da.Fill(ds, "eaAssetType")

            Cnn.Close()

        End Using 'Cnn

        Return ds

    End Function

    ''' <summary>
    ''' Returns at most one row, joined to its category description. The table stays empty when the
    ''' ID does not exist.
    ''' </summary>
    Friend Shared Function GetDataSetView(ByVal lngAssetTypeID As Long) As DataSet

        Dim ds As New DataSet

        Dim strSQL As String = "SELECT eaAssetType.AssetTypeID, eaAssetType.AssetTypeDescription," &
                               " eaAssetType.AssetTypeModel, eaAssetCategory.AssetCategoryDescription," &
                               " eaAssetType.AssetManufacturerID, eaAssetType.CompanyID" &
                               " FROM eaAssetType INNER JOIN" &
                               " eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID" &
                               " WHERE (eaAssetType.AssetTypeID = @AssetTypeID)"

        Using Cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim sqlCmd As New SqlCommand(strSQL, Cnn)
            Cnn.Open()

            With sqlCmd

                .Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID).Value = lngAssetTypeID

            End With 'sqlCmd

            Dim da As New SqlDataAdapter(sqlCmd)

            da.Fill(ds, "eaAssetType")

            Cnn.Close()

        End Using 'Cnn

        Return ds

    End Function


End Class

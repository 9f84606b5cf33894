' Adds typed Insert and Update overloads to clsiInventory that run on a connection the caller
' supplies. Insert forwards its values to the Insert overload that also takes a sync value,
' passing Nothing for it. Update wraps each value in a SqlParameter named "@" plus its column and
' hands the list to the ParamArray Update, which turns each name into a SET assignment.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsiInventory

    ''' <summary>
    ''' Insert on the caller's open connection for callers that have no sync value (stored as NULL);
    ''' returns the generated InventoryID.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal intInventoryMinStockQty As Integer, ByVal intInventoryMaxStockQty As Integer, ByVal intInventoryReorderStockQty As Integer, ByVal intInventoryPackedQty As Integer, ByVal intInventoryInStockQty As Integer, ByVal decAssetID As Decimal, ByVal strInventoryUnit As String, ByVal decInventoryCost As Decimal, ByVal decLocationID As Decimal, ByVal decDepartmentID As Decimal) As Long
        ' Every value is passed on unchanged, and the generated InventoryID is returned as that
        ' overload gives it.
        Return Insert(scConnection, intInventoryMinStockQty, intInventoryMaxStockQty, intInventoryReorderStockQty, intInventoryPackedQty, intInventoryInStockQty, decAssetID, strInventoryUnit, decInventoryCost, decLocationID, decDepartmentID, Nothing)
    End Function

    ''' <summary>
    ''' Update every value column of one iInventory record on the caller's open connection.
    ''' InventorySync is left as it is when no sync value is given.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long, ByVal intInventoryMinStockQty As Integer, ByVal intInventoryMaxStockQty As Integer, ByVal intInventoryReorderStockQty As Integer, ByVal intInventoryPackedQty As Integer, ByVal intInventoryInStockQty As Integer, ByVal decAssetID As Decimal, ByVal strInventoryUnit As String, ByVal decInventoryCost As Decimal, ByVal decLocationID As Decimal, ByVal decDepartmentID As Decimal, Optional ByVal strInventorySync As String = Nothing)
        ' The names must be "@" plus a real iInventory column, because the ParamArray Update turns
        ' @InventoryCost into "[InventoryCost] = @InventoryCost" in the SET list.
        Dim lstParams As New List(Of SqlParameter) From {
            New SqlParameter("@InventoryMinStockQty", SqlDbType.Int) With {.Value = intInventoryMinStockQty},
            New SqlParameter("@InventoryMaxStockQty", SqlDbType.Int) With {.Value = intInventoryMaxStockQty},
            New SqlParameter("@InventoryReorderStockQty", SqlDbType.Int) With {.Value = intInventoryReorderStockQty},
            New SqlParameter("@InventoryPackedQty", SqlDbType.Int) With {.Value = intInventoryPackedQty},
            New SqlParameter("@InventoryInStockQty", SqlDbType.Int) With {.Value = intInventoryInStockQty},
            New SqlParameter("@AssetID", SqlDbType.Decimal) With {.Value = decAssetID},
            New SqlParameter("@InventoryUnit", SqlDbType.VarChar) With {.Value = strInventoryUnit},
            New SqlParameter("@InventoryCost", SqlDbType.Decimal) With {.Value = decInventoryCost},
            New SqlParameter("@LocationID", SqlDbType.Decimal) With {.Value = decLocationID},
            New SqlParameter("@DepartmentID", SqlDbType.Decimal) With {.Value = decDepartmentID}}
        ' When the sync value is Nothing, InventorySync is left out of the SET list, so the column
        ' keeps its stored value. An empty string is not Nothing, so it is written.
        If strInventorySync IsNot Nothing Then lstParams.Add(New SqlParameter("@InventorySync", SqlDbType.NVarChar) With {.Value = strInventorySync})
        ' The ParamArray overload runs ExecuteNonQuery on scConnection without opening it, so the
        ' connection must already be open. Any failure comes back as an ApplicationException with
        ' the original exception inside.
        Update(scConnection, lngInventoryID, lstParams.ToArray())
    End Sub

End Class

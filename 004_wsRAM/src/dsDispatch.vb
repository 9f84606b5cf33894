''' <summary>
''' Typed DataSet for the dispatch screen: one table aTemporyAsset (items received for someone and
''' waiting to be picked up), filled and saved by dsDispatchTableAdapters.aTemporyAssetTableAdapter.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Serializable()>
Partial Public Class dsDispatch
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Holds the one table. The default constructor creates it, and the deserializing constructor
    ''' looks it up by name, so the aTemporyAsset property returns the object that is in Tables.
    ''' </summary>
    Private tableaTemporyAsset As aTemporyAssetDataTable

    ''' <summary>
    ''' Builds the empty table with its columns and registers it in Tables, so DataSet-wide
    ''' operations and the typed property work on the same instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDispatch"
        Me.tableaTemporyAsset = New aTemporyAssetDataTable()
        Me.Tables.Add(Me.tableaTemporyAsset)
    End Sub

    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        ' The lookup uses the name "aTemporyAsset" given in the table constructor. If the
        ' serialized data has no table by that name, Tables returns Nothing and the field stays
        ' Nothing.
        Me.tableaTemporyAsset = CType(Me.Tables("aTemporyAsset"), aTemporyAssetDataTable)
    End Sub

    Public ReadOnly Property aTemporyAsset() As aTemporyAssetDataTable
        Get
            Return Me.tableaTemporyAsset
        End Get
    End Property

    <Global.System.Serializable()>
    Partial Public Class aTemporyAssetDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("aTemporyAsset")
            Me.Columns.Add("TemporyAssetID", GetType(Global.System.Guid))
            Me.Columns.Add("TemporyAssetPO", GetType(String))
            Me.Columns.Add("TemporyAssetCode", GetType(String))
            Me.Columns.Add("TemporyAssetDescription", GetType(String))
            Me.Columns.Add("TemporyAssetReceivedDate", GetType(Date))
            Me.Columns.Add("TemporyAssetReceivedBy", GetType(String))
            Me.Columns.Add("TemporyAssetFor", GetType(String))
            Me.Columns.Add("TemporyAssetPickupDate", GetType(Date))
            Me.Columns.Add("TemporyAssetPickupBy", GetType(String))
            Me.Columns.Add("TemporyAssetIsActive", GetType(Boolean))
            ' Setting the Guid column as primary key makes it unique and non-null. Adding a row
            ' with a duplicate or missing TemporyAssetID raises a constraint error, and Rows.Find
            ' looks rows up by this Guid.
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("TemporyAssetID")}
        End Sub

        ''' <summary>
        ''' On deserialization the columns and key come from the serialized data, not from the
        ''' Columns.Add calls above.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Return CType(MyBase.Clone(), aTemporyAssetDataTable)
        End Function

        ''' <summary>
        ''' The base Clone and Copy create their result through this method, which is why the cast
        ''' in Clone to the typed table succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New aTemporyAssetDataTable()
        End Function

    End Class

End Class

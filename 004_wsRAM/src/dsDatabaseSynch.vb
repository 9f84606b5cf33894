''' <summary>
''' Typed DataSet behind the database grid of frmDatabaseSelect_V2 (design-time binding source; the
''' form fills the grid from clsxDatabase at run time). It holds no table of its own.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Serializable()>
Partial Public Class dsDatabaseSynch
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDatabaseSynch"
    End Sub

    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

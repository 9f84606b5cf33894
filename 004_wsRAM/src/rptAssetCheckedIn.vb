'------------------------------------------------------------------------------
' The report class of the layout rptAssetCheckedIn.rpt, which CachedrptX.Designer.vb creates.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

''' <summary>
''' Wraps the Crystal Reports engine class. ResourceName always returns the fixed .rpt name, and its
''' empty setter discards anything assigned.
''' </summary>
Public Class rptAssetCheckedIn
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "rptAssetCheckedIn.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

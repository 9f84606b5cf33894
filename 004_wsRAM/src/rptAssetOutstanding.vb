'------------------------------------------------------------------------------
' The report class of the layout rptAssetOutstanding.rpt, which CachedrptX.Designer.vb creates.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

''' <summary>
''' Only adds a fixed ResourceName to the Crystal Reports base class. Setting the property does
''' nothing, so the layout name cannot change.
''' </summary>
Public Class rptAssetOutstanding
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "rptAssetOutstanding.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

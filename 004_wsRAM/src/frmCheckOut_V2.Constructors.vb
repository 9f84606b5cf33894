' Sets up the check-out form. Both constructors run the designer setup first, then seed the
' region, zone and site from the application-wide defaults. The constructor that takes a form also
' records it as FormParent.
Imports System.ComponentModel
Imports Infragistics.Excel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Valtatia.DB.ValtatiaDB
Imports Cyrofen.AssetManager.BusinessManager.User
Imports Infragistics.Win.UltraWinTree
Imports ExLabel.SDK

Partial Public Class frmCheckOut_V2
    Inherits System.Windows.Forms.Form

    Private blnIsConsumable As Boolean = False
    Private strSearchData As String = ""
    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    ''' <summary>
    ''' Neither constructor gives the location a default, so it stays empty after construction.
    ''' </summary>
    Private m_strLocation As String = ""
    ' BackgroundWorker1: declared once, WithEvents and created, in frmCheckOut_V2.LocationTreeReaderAndGrid.vb.

    Public Sub New(ByRef frm As System.Windows.Forms.Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The parameterless constructor skips this step and never assigns FormParent itself.
        FormParent = frm
        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_strRegion = ApplicationVariables.g_strDefaultRegion
        m_strZone = ApplicationVariables.g_strDefaultZone
        m_strSite = ApplicationVariables.g_strDefaultSite
    End Sub

End Class

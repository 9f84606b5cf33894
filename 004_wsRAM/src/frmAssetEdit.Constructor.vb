' Declares four private string fields, each starting empty rather than Nothing, and a constructor
' that builds the form's controls.
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win
Imports ZenlaRixBusinessFramework.BusinessObjects

Partial Public Class frmAssetEdit

	'fields
	Private m_strRegion As String = ""
	Private m_strZone As String = ""
	Private m_strSite As String = ""
	Private m_strLocation As String = ""

	''' <summary>
	''' InitializeComponent runs first so that controls exist before anything touches them.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

End Class

' Partial Windows Forms form holding two fields, an empty string and False, and its constructor.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Printing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports ZenlaRixBusinessFramework

Partial Public Class frmCheckIn
    Inherits System.Windows.Forms.Form

    Dim strSearchData As String = ""
    Dim blnIsConsumable As Boolean = False

    ''' <summary>
    ''' Builds the designer's controls, which exist only after InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class

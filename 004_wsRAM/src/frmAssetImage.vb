''' <summary>
''' Shows an asset's picture at full size (double-click on the picture in frmAssetView_V2).
''' </summary>
Public Class frmAssetImage

    Public Sub New(ByVal imgAsset As Image)

        InitializeComponent()

        picImage.Image = imgAsset
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

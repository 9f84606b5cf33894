''' <summary>
''' On load, reads xLogo and shows the first row's first column, as image bytes, in the picture box;
''' with no rows the picture stays unchanged.
''' </summary>
Public Class frmImageTest

    Private Sub frmImageTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String = "SELECT * FROM xLogo"
        Dim ds As DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
        If ds.Tables(0).Rows.Count > 0 Then
            Dim myImage As Byte() = ds.Tables(0).Rows(0).Item(0)
            Me.PictureBox1.Image = clsGeneralMethods.GetImageFromByteArray(myImage)

        End If

    End Sub
End Class

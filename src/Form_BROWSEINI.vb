Public Class Form_BROWSEINI

    Public strIniFilePath As String = "" 'カメラのINIファイル。空ならカメラを使用しない
    Public UseFileFlg As Boolean 'カメラを使用せずに画像ファイルを読み込む

    '「参照...」クリック
    Private Sub ButtonBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        Dim FileOpenDialog As New OpenFileDialog

        FileOpenDialog.Filter = "INI ファイル (*.ini)|*.ini"
        If FileOpenDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBoxIniFile.Text = FileOpenDialog.FileName
        End If
    End Sub

    '「OK」クリック
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        UseFileFlg = CheckBoxUseFile.Checked
        If UseFileFlg Then
            strIniFilePath = ""
        Else
            strIniFilePath = TextBoxIniFile.Text
        End If
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class

Public Class dialogLicence

    '「OK」クリック: キーがライブラリのライセンスチェックに通ったときだけ OK で閉じる
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If FVIL.CFviLicence.Check(TextBoxKey.Text) Then
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("ライセンスキーが正しくありません。", _
                            "Error", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End If
    End Sub

End Class

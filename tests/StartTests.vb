'起動、ライセンスダイアログ、INI ダイアログ
Public Class StartTests

    <Fact()>
    Public Sub ShownAsksForTheLicenceRefusesTheKeyAndCancelCloses()
        Using w As New Window()
            ' The first answer is for the licence dialog opened by Show. The refusal appears as a
            ' message box, which the timer records and dismisses. The second answer cancels the
            ' next modal dialog, and that must end in the form being disposed.
            w.Answer(Sub(d)
                         Window.Find(Of TextBox)(d, "TextBoxKey").Text = "ANY-KEY"
                         Window.Click(d, "OK_Button")
                     End Sub,
                     Sub(d) Window.Click(d, "Cancel_Button"))
            w.Form.Show()
            ' Pumps messages so the timer can answer the dialogs. The ten-second deadline keeps a
            ' dialog that never closes from hanging the test.
            Dim until As Date = Date.Now.AddSeconds(10)
            While Not w.Form.IsDisposed AndAlso Date.Now < until
                Application.DoEvents()
            End While
            Assert.Equal({"ライセンスキーが正しくありません。"}, w.Messages)
            Assert.True(w.Form.IsDisposed)
        End Using
    End Sub

    <Fact()>
    Public Sub UseFilesWithoutACameraDisablesGrabOne()
        ' An empty path ticks CheckBoxUseFile in the INI dialog, so startup goes on with image
        ' files and no camera.
        Using w As New Window("")
            Assert.False(w.Form.IsDisposed)
            Assert.False(w.Find(Of Button)("ButtonGrabOne").Enabled)
            Assert.Equal(3, w.Find(Of ComboBox)("ComboBoxTrigger").Items.Count)
            Assert.Equal(0, w.Find(Of ComboBox)("ComboBoxColorType").SelectedIndex)
        End Using
    End Sub

    <Fact()>
    Public Sub CancelOnTheIniDialogClosesTheProgram()
        Using w As New Window(Nothing)
            ' The INI dialog is cancelled, so the constructor returns early and skips the image
            ' setup.
            Assert.True(w.Form.IsDisposed)
        End Using
    End Sub

End Class

'画像ファイル、実行、リスト、処理範囲、保存、表示倍率、Ascope
Public Class ImageTests

    Private Shared ReadOnly Sample As String = IO.Path.Combine(Window.Folder, "camera.png")

    <Fact()>
    Public Sub ExecuteListsAndDrawsEverySymbol()
        Using w As New Window("")
            w.LoadFile(Sample)
            w.Click("ButtonExecute")
            Dim rows As List(Of String()) = w.Rows()
            Assert.Equal({"LOT-0001", "SERIAL 12345"}, rows.Select(Function(r) r(0)))
            Assert.InRange(CDbl(rows(0)(1)), 130, 142) '80 + 14 × 8 / 2
            Assert.InRange(CDbl(rows(0)(2)), 190, 202) '140 + 14 × 8 / 2
            Using shot As Bitmap = w.Shot()
                Dim inside As Color = shot.GetPixel(100, 200) '最初のシンボルの中: 青く塗られた枠
                Assert.True(inside.B > inside.R, inside.ToString())
            End Using
        End Using
    End Sub

    <Fact()>
    Public Sub ExecuteOnAnEmptyImageShowsItsErrorCode()
        Using w As New Window("")
            w.Click("ButtonExecute")
            Assert.Equal({"ErrorCode= " & CInt(FVIL.FviError.InvalidImage)}, w.Messages)
            Assert.Empty(w.Rows())
        End Using
    End Sub

    <Fact()>
    Public Sub WhiteSymbolsNeedTheWhiteColourType()
        Using w As New Window("")
            w.LoadFile(IO.Path.Combine(Window.Folder, "white.png"))
            w.Click("ButtonExecute")
            Assert.Empty(w.Rows())
            w.Find(Of ComboBox)("ComboBoxColorType").SelectedIndex = 1
            w.Click("ButtonExecute")
            Assert.Equal({"WHITE-01"}, w.Rows().Select(Function(r) r(0)))
        End Using
    End Sub

    <Theory()>
    <InlineData("broken.png", " : code=FileOpen func=LoadImageFile")>
    <InlineData("broken.raw", "broken.raw : この形式の画像ファイルは扱えません。")>
    Public Sub LoadFileErrorsAreShown(ByVal name As String, ByVal message As String)
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), name)
        IO.File.WriteAllText(path, "not a picture")
        Using w As New Window("")
            w.LoadFile(path)
            Assert.EndsWith(message, w.Messages.Single())
        End Using
    End Sub

    <Fact()>
    Public Sub SelectedRowsShowOnlyTheirFigures()
        Using w As New Window("")
            w.LoadFile(Sample)
            w.Click("ButtonExecute")
            Dim figures As List(Of FVIL.GDI.CFviGdiFigure) = DirectCast(w.Field("m_overlay"), FVIL.GDI.CFviOverlay).Figures
            Dim list As ListView = w.Find(Of ListView)("ListView")
            Dim handle As IntPtr = list.Handle 'Mono のリストはハンドルができてから選択を知らせる
            list.Items(1).Selected = True
            Assert.Equal({False, True}, figures.Select(Function(f) f.Enable))
            list.Items(1).Selected = False
            Assert.Equal({True, True}, figures.Select(Function(f) f.Enable))
        End Using
    End Sub

    <Fact()>
    Public Sub ProcessingAreaButtonShowsAndHidesOverlay3()
        Using w As New Window("")
            w.Click("ButtonProcessSetArea")
            Assert.True(w.View.GetOverlayActive(3))
            w.Click("ButtonProcessSetArea")
            Assert.False(w.View.GetOverlayActive(3))
        End Using
    End Sub

    <Fact()>
    Public Sub SaveImageWritesTheFormatOfItsExtension()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".bmp")
        Using w As New Window("")
            w.Answer(Window.FileDialog(path))
            w.Click("ButtonSaveImage")
            Assert.StartsWith("ライブラリが例外を発行しました。code=InvalidImage func=SaveImageFile", w.Messages.Single())
            w.LoadFile(Sample)
            w.Answer(Window.FileDialog(path))
            w.Click("ButtonSaveImage")
            Using saved As Image = Image.FromFile(path)
                Assert.Equal(Imaging.ImageFormat.Bmp, saved.RawFormat)
                Assert.Equal(New Size(640, 480), saved.Size)
            End Using
        End Using
    End Sub

    <Fact()>
    Public Sub DisplaySizeButtons()
        Using w As New Window("")
            Dim display As FVIL.GDI.CFviDisplay = w.View.Display
            w.Click("ButtonPlus")
            Assert.Equal(1.5, display.Magnification)
            For Each expected As Double In {1.0, 0.5, 0.1}
                w.Click("ButtonMinus")
                Assert.Equal(expected, display.Magnification, 6)
            Next
            w.Click("ButtonMag1")
            Assert.Equal(1.0, display.Magnification)
            w.LoadFile(Sample)
            w.Click("ButtonFit")
            Assert.Equal(Math.Min(w.View.ClientSize.Width / 640, w.View.ClientSize.Height / 480), display.Magnification)
        End Using
    End Sub

    <Fact()>
    Public Sub AscopeShowsAndHidesTheProfile()
        Using w As New Window("")
            w.LoadFile(Sample)
            '背景(濃度 230)のプロファイルは y = 480 × (1 - 230 / 255) ≈ 47 に描かれる
            Dim lime As Func(Of Integer) = Function()
                                               Using shot As Bitmap = w.Shot()
                                                   Return Enumerable.Range(0, 640).Count(Function(x) shot.GetPixel(x, 47).ToArgb() = Color.Lime.ToArgb())
                                               End Using
                                           End Function
            w.Find(Of CheckBox)("CheckBoxAscope").Checked = True
            Assert.True(lime() > 100)
            w.Find(Of CheckBox)("CheckBoxAscope").Checked = False
            Assert.Equal(0, lime())
        End Using
    End Sub

End Class

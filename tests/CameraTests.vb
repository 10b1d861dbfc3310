'スタンドインのカメラ: INI、Grab One、トリガと露光、終了
Public Class CameraTests

    <Fact()>
    Public Sub SampleIniShowsItsTriggerExposureAndTheParserDefaults()
        Using w As New Window(IO.Path.Combine(Window.Folder, "camera.ini"))
            Assert.Empty(w.Messages)
            Assert.Equal(1, w.Find(Of ComboBox)("ComboBoxTrigger").SelectedIndex)
            Assert.Equal(2000D, w.Find(Of NumericUpDown)("NumericUpDownExposure").Value)
            Assert.Equal(144D, w.Find(Of NumericUpDown)("NumericUpDownSizeMax").Value)
            Assert.True(w.Find(Of Button)("ButtonGrabOne").Enabled)
        End Using
    End Sub

    <Theory()>
    <InlineData("DEVICE_NONE", "ErrorCode=InvalidParameter")>
    <InlineData(Nothing, "ErrorCode=FileOpen")>
    Public Sub BadIniShowsItsErrorCode(ByVal deviceType As String, ByVal message As String)
        Dim ini As String = If(deviceType Is Nothing, "missing.ini", Window.WriteIni(deviceType))
        Using w As New Window(ini)
            Assert.Equal({message}, w.Messages)
            Assert.False(w.Find(Of Button)("ButtonGrabOne").Enabled)
        End Using
    End Sub

    <Theory()>
    <InlineData("DEVICE_FHL5412")>
    <InlineData("DEVICE_FHC3312_CONT")>
    <InlineData("DEVICE_FHC3313_CONT")>
    Public Sub GrabOneFillsTheImageAndExecuteDecodesIt(ByVal deviceType As String)
        Using w As New Window(Window.WriteIni(deviceType))
            w.Click("ButtonGrabOne")
            Assert.NotEqual("0", w.Find(Of TextBox)("TextBoxTime").Text)
            Assert.Equal(0, FVIL.DM.CFviDM.CheckValidity(w.Field("m_image")))
            w.Click("ButtonExecute")
            Assert.Empty(w.Messages)
            Assert.Equal(2, w.Rows().Count)
            w.Click("ButtonGrabOne")
            Assert.Empty(w.Rows())
        End Using
    End Sub

    <Fact()>
    Public Sub TriggerAndExposureReachTheCameraAndClosingClosesIt()
        Using w As New Window(Window.WriteIni("DEVICE_FHL5412"))
            Dim video As FVIL.Video.CFviVideo = w.Field("m_video")
            w.Find(Of ComboBox)("ComboBoxTrigger").SelectedIndex = 2
            w.Find(Of NumericUpDown)("NumericUpDownExposure").Value = 5000
            Assert.Equal(2UI, video.Trigger)
            Assert.Equal(5000UI, video.ExposureTime)
            w.Form.Close()
            Dim ex As FVIL.CFviException = Assert.Throws(Of FVIL.CFviException)(Sub() video.GrabImageSync(New FVIL.Data.CFviImage()))
            Assert.Equal(FVIL.FviError.DeviceClosed, ex.ErrorCode)
        End Using
    End Sub

End Class

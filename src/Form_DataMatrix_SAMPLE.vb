' Reads Data Matrix codes from a camera frame or an image file with the FVIL library, and shows
' the decoded text, the centres and the corner outlines. One image object, m_image, is the grab
' target, the parser's first source image and the viewer's image, so grabbing or loading a file
' changes what the next Execute parses without any re-wiring. Load initialises the library and the
' combo boxes, and Shown then requires the licence dialog, picks camera or file mode and wires the
' image and overlay. The execute handler adds overlay clusters and list rows in the same order,
' and the list-selection handler depends on that pairing by index.
Imports System.Drawing.Imaging
Imports FVIL

Public Class Form_DataMatrix_SAMPLE

    ''' <summary>
    ''' Created with the form, so it is never Nothing, and every handler can read or write it before
    ''' any camera exists.
    ''' </summary>
    Private m_image As New Data.CFviImage() '画像オブジェクト

    ''' <summary>
    ''' Stays Nothing until fnSetIniFile creates it from an INI file, and m_flgVideoOpened tells
    ''' whether it can be used.
    ''' </summary>
    Private m_video As Video.CFviVideo '映像オブジェクト

    ''' <summary>
    ''' Its Param values seed the numeric controls in camera mode and are written back from those
    ''' controls before every run.
    ''' </summary>
    Private m_DataMatrix As New DM.CFviDM 'データマトリクスコードパーサーオブジェクト
    ''' <summary>
    ''' Each Start/Stop pair returns the elapsed time, which the handlers show with three decimals.
    ''' </summary>
    Private m_timer As New CFviTimeCounter '経過時間測定タイマー
    'オーバーレイ
    Private m_overlay As New GDI.CFviOverlay '描画オブジェクト
    ''' <summary>
    ''' Holds the result of the image validity check, where any nonzero value stops the run.
    ''' </summary>
    Private intErr As Int32

    ''' <summary>
    ''' An empty string after the INI dialog means no camera is used.
    ''' </summary>
    Public m_strIniFilePath As String
    ''' <summary>
    ''' Guards every handler that touches m_video and the Close call made while the form is closing.
    ''' </summary>
    Private m_flgVideoOpened As Boolean
    ''' <summary>
    ''' Runs before Shown, so the controls hold these defaults while the licence dialog is open.
    ''' </summary>
    Private Sub FormMainLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ビジョンライブラリ初期化
        _SetUp.InitVisionLibrary()
        'Videoを開放しているフラグをFalseに
        m_flgVideoOpened = False
        '各コントロールの初期化
        TextBoxTime.Text = "0"
        ' The item order counts as a value, because the trigger handler casts SelectedIndex 0, 1
        ' and 2 straight to the camera's trigger value.
        ComboBoxTrigger.Items.Clear()
        ComboBoxTrigger.Items.Add("ノーマル")
        ComboBoxTrigger.Items.Add("内部トリガ")
        ComboBoxTrigger.Items.Add("外部トリガ")
        ' Setting SelectedIndex raises the trigger handler, but the flag is False here, so nothing
        ' is sent to a camera.
        ComboBoxTrigger.SelectedIndex = 0
        ' Index 0 means black symbols and any other index means white, as the execute handler maps
        ' it.
        ComboBoxColorType.Items.Clear()
        ComboBoxColorType.Items.Add("黒シンボル(背景白)")
        ComboBoxColorType.Items.Add("白シンボル(背景黒)")
        ComboBoxColorType.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' The order matters: licence first, then camera or file mode, then the image and overlay are
    ''' wired to the viewer and the parser.
    ''' </summary>
    Private Sub formMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'ライセンスのキーの入力画面を表示
        '無事にキーを入れてOKを押すと、初期化のINIファイルを読み込む
        Dim formLicence As New dialogLicence
        ' Any result other than OK closes the form before any camera or image setup happens.
        If formLicence.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            Close()
            Return
        End If


        ' This may call Close itself, and the wiring below still runs once it returns.
        fnSetIniFile()
        'イメージをImageViewに接続
        CFviImageView1.Image = m_image
        ' The parser shares the viewer's image object, so later grabs and file loads become parser
        ' input directly.
        m_DataMatrix.SrcImages(0) = m_image
        'オーバーレイを登録
        CFviImageView1.Display.Overlays.Add(m_overlay)

    End Sub
    '終了時にVideoを解放しているかチェック
    Private Sub FormMainFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag stays False if CreateInstance threw, so no Close is attempted on a camera that
        ' was never created.
        If m_flgVideoOpened = True Then
            m_video.Close()
            m_flgVideoOpened = False
        End If
    End Sub

    'IniFile指定もしくは「カメラを使用せずに画像ファイルを読み込む」を選択するダイアログを表示
    Private Sub fnSetIniFile()
        ' Cleared first so that cancelling the dialog leaves an empty path and selects the
        ' no-camera branch.
        m_strIniFilePath = ""
        ' The dialog's strIniFilePath and UseFileFlg properties are read after it closes, so their
        ' values outlive ShowDialog.
        If Form_BROWSEINI.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_strIniFilePath = Form_BROWSEINI.strIniFilePath
        End If

        ' A non-empty path selects camera mode; an empty one falls back to file-only mode or
        ' closes the form.
        If m_strIniFilePath.Length > 0 Then
            'カメラ使用
            Try
                ' If this throws, the flag stays False and Grab One ends up disabled.
                m_video = FVIL.Video.Function.CreateInstance(m_strIniFilePath)
                ' The flag is set before the trigger combo is updated, so its change handler
                ' writes the value back to the camera and waits 350 ms. A later exception in this
                ' Try still leaves the camera marked as open.
                m_flgVideoOpened = True
                'トリガの状態を表示
                ComboBoxTrigger.SelectedIndex = CType(m_video.Trigger, Int32)
                'VideoがFHC331xでないならExpoの変更を可能に
                'Expoを操作する場合はこのように処理したほうが良い
                If m_video.DeviceType <> Video.DeviceType.DEVICE_FHC3312 Then
                    ' Exposure is editable for every device type except DEVICE_FHC3312. Setting
                    ' Value raises ExposureValueChanged, which sends the value to the camera
                    ' because the flag is already True.
                    NumericUpDownExposure.Enabled = True 'APIのnumericにて実装
                    NumericUpDownExposure.Value = m_video.ExposureTime
                Else
                    ' The control keeps its designer value here and cannot raise exposure changes.
                    NumericUpDownExposure.Enabled = False
                End If

                ' Runs only in camera mode, so file-only mode keeps the designer defaults. A value
                ' outside a control's Minimum/Maximum makes NumericUpDown throw, which the general
                ' handler catches.
                NumericUpDownSlantAllowance.Value = m_DataMatrix.Param.SlantAllowance
                NumericUpDownSizeMin.Value = m_DataMatrix.Param.SizeMin
                NumericUpDownSizeMax.Value = m_DataMatrix.Param.SizeMax
                NumericUpDownCellWidthMin.Value = m_DataMatrix.Param.CellWidthMin
                NumericUpDownCellWidthMax.Value = m_DataMatrix.Param.CellWidthMax
                NumericUpDownMinVar.Value = m_DataMatrix.Param.MinVar

                ' COLOR_BLACK maps to index 0, and any other colour type maps to index 1.
                If m_DataMatrix.Param.ColorType = DM.ColorType.COLOR_BLACK Then
                    ComboBoxColorType.SelectedIndex = 0
                Else
                    ComboBoxColorType.SelectedIndex = 1
                End If
            Catch ex As CFviException
                ' Library exceptions are reported by their error code only.
                MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), _
                                "Error", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            Catch ex As Exception
                ' Other failures, such as an out-of-range control value, show the .NET message.
                MessageBox.Show(ex.Message, _
                                "Error", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End Try
            ' Grab One stays enabled only when the camera was opened.
            ButtonGrabOne.Enabled = m_flgVideoOpened
        Else
            'カメラ未使用
            If Form_BROWSEINI.UseFileFlg = True Then
                'ボタンを無効
                ButtonGrabOne.Enabled = False
            Else
                ' Neither an INI file nor file mode was chosen, so the form closes.
                Close()
                Return
            End If
        End If
    End Sub

    '「GrabOne」クリック
    Private Sub ButtonGrabOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGrabOne.Click
        ' Stays 0.0 when the device type matches no case below; then nothing is grabbed and
        ' "0.000" is shown.
        Dim time As Double = 0.0

        Try

            ' Clearing here keeps the overlay figures and the list rows paired, because both go
            ' empty together.
            m_overlay.Figures.Clear() '図を全てクリア
            ListView.Items.Clear() 'リストを全てクリア
            Select Case m_video.DeviceType
                ' For these device types m_image is resized to the camera format and then filled
                ' synchronously, and the timer covers only the grab.
                Case Video.DeviceType.DEVICE_FHC3312, Video.DeviceType.DEVICE_FHC3612, Video.DeviceType.DEVICE_FHL3412, Video.DeviceType.DEVICE_FHL5412, Video.DeviceType.DEVICE_FHL6412, Video.DeviceType.DEVICE_FVL5412
                    m_video.ChangeImageSize(m_image)
                    m_timer.Start()
                    m_video.GrabImageSync(m_image)
                    time = m_timer.Stop()
                ' The continuous-grab variants need the concrete video type to reach
                ' ContinuousGrab. GrabSync receives no image, so m_image reaches the grab only
                ' through the earlier MemoryLock call.
                Case Video.DeviceType.DEVICE_FHC3312_CONT
                    Dim cont As Video.CFviContinuousGrabFHC3312
                    Dim obj As Video.CFviVideoFHC3312
                    ' DirectCast throws InvalidCastException if the object is not this type, and
                    ' the general handler below catches it.
                    obj = DirectCast(m_video, Video.CFviVideoFHC3312)
                    cont = obj.ContinuousGrab
                    obj.ChangeImageSize(m_image)
                    cont.MemoryLock(m_image)
                    m_timer.Start()
                    cont.GrabSync(1)
                    time = m_timer.Stop()
                ' Same sequence as the case above, for the FHC3313 continuous-grab type.
                Case Video.DeviceType.DEVICE_FHC3313_CONT
                    Dim cont As Video.CFviContinuousGrabFHC3313
                    Dim obj As Video.CFviVideoFHC3313
                    obj = DirectCast(m_video, Video.CFviVideoFHC3313)
                    cont = obj.ContinuousGrab
                    obj.ChangeImageSize(m_image)
                    cont.MemoryLock(m_image)
                    m_timer.Start()
                    cont.GrabSync(1)
                    time = m_timer.Stop()
            End Select


            TextBoxTime.Text = time.ToString("0.000")
            ' Clears the dialog's file-mode flag after a successful grab.
            Form_BROWSEINI.UseFileFlg = False
            CFviImageView1.Refresh()

        Catch ex As CFviException
            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), _
                        "Error", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
        Catch ex As Exception
            ' Non-library failures are reported with the camera's own error code.
            MessageBox.Show(String.Format("ErrorCode={0}", m_video.ErrorCode), _
                        "Error", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
        End Try

    End Sub

    '「LoadFile」クリック
    Private Sub ButtonLoadFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLoadFile.Click
        Dim FileOpenDialog As New OpenFileDialog

        ' Cleared before the dialog opens, so even a cancelled load removes the old results.
        m_overlay.Figures.Clear() '図を全てクリア
        ListView.Items.Clear() 'リストを全てクリア

        ' The first entry combines every image extension and is the one selected by default.
        FileOpenDialog.Filter = "画像ファイル(*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat)|*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat"
        FileOpenDialog.Filter += "|Bitmap ファイル (*.bmp;*.dib)|*.bmp;*.dib"
        FileOpenDialog.Filter += "|Png ファイル (*.png)|*.png"
        FileOpenDialog.Filter += "|Jpeg ファイル (*.jpg;*.jpeg)|*.jpg;*.jpeg"
        FileOpenDialog.Filter += "|Tiff ファイル (*.tif;*.tiff)|*.tif;*.tiff"
        FileOpenDialog.Filter += "|Raw ファイル (*.raw)|*.raw"
        FileOpenDialog.Filter += "|すべてのファイル (*.*)|*.*"

        If FileOpenDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Try
                ' Loads into the shared m_image as 16-bit monochrome, so the next Execute parses
                ' this file.
                FVIL.File.Function.LoadImageFile(FileOpenDialog.FileName, _
                                                     m_image, _
                                                     PixelMode.PIXEL_MONO16)
                CFviImageView1.Refresh()
            Catch ex As FVIL.CFviException
                ' The message includes the error code and the library function that raised it.
                Dim msg As String = String.Format(" : code={0} func={1}", ex.ErrorCode, ex.Function)

                MessageBox.Show(msg, _
                                "ファイル読み込みでエラーが発生しました。", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            Catch ex As NotSupportedException
                ' Unsupported formats or paths surface as NotSupportedException and show its
                ' message.
                Dim msg As String = ex.Message

                MessageBox.Show(msg, _
                                "ファイル読み込みでエラーが発生しました。", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    '「実行」クリック
    Private Sub ButtonExecute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExecute.Click
        Dim timeEt As Double = 0.0
        Dim data As DM.CFviDMData
        Dim liItem As ListViewItem
        Dim figPoint As GDI.CFviGdiPoint
        Dim figCluster As GDI.CFviGdiCluster
        Dim figPolyline As GDI.CFviGdiPolyline
        Dim ix As Integer
        ' Cleared before the validity check, so an early return leaves an empty overlay and list.
        m_overlay.Figures.Clear() '図を全てクリア
        ListView.Items.Clear() 'リストを全てクリア
        Try
            '画像チェック
            intErr = DM.CFviDM.CheckValidity(m_image)
            If (intErr <> 0) Then
                MessageBox.Show("ErrorCode= " + intErr.ToString, _
                  "Error", _
                  MessageBoxButtons.OK, _
                  MessageBoxIcon.Error)
                Return
            End If
            'パラメータをセット
            m_DataMatrix.Param.SlantAllowance = NumericUpDownSlantAllowance.Value
            ' Parameters are copied from the controls on every run, so the parser always uses what
            ' the form shows.
            m_DataMatrix.Param.SizeMin = NumericUpDownSizeMin.Value
            m_DataMatrix.Param.SizeMax = NumericUpDownSizeMax.Value
            m_DataMatrix.Param.CellWidthMin = NumericUpDownCellWidthMin.Value
            m_DataMatrix.Param.CellWidthMax = NumericUpDownCellWidthMax.Value
            m_DataMatrix.Param.MinVar = NumericUpDownMinVar.Value

            ' Index 0 means black symbols on a white background; any other index means white
            ' symbols.
            If (ComboBoxColorType.SelectedIndex = 0) Then
                m_DataMatrix.Param.ColorType = DM.ColorType.COLOR_BLACK
            Else
                m_DataMatrix.Param.ColorType = DM.ColorType.COLOR_WHITE
            End If

            'パース実行
            m_timer.Start()
            ' Parses SrcImages(0), the shared m_image, wired in the Shown handler.
            m_DataMatrix.Execute()
            timeEt = m_timer.Stop()
            TextBoxTime.Text = timeEt.ToString("0.000")

            ' One data object is reused: Handle points it at the result, and each Index set below
            ' selects which decoded code its Center, Text and corners describe.
            data = New DM.CFviDMData
            data.Handle = m_DataMatrix.Result.Handle

            'コードデータをListViewに表示
            For ix = 0 To m_DataMatrix.Result.DecodedIndexes.Count - 1
                data.Index = m_DataMatrix.Result.DecodedIndexes(ix)
                '図形
                figCluster = New GDI.CFviGdiCluster
                '中心点
                figPoint = New GDI.CFviGdiPoint
                ' The red marker copies the code's centre, and that centre also becomes the
                ' cluster's base position.
                figPoint.CopyFrom(data.Center)
                figPoint.Pen.Color = Color.FromArgb(255, 0, 0)
                figPoint.Style = CType(2, GDI.FigureStyle)
                figPoint.Size = New System.Drawing.Size(5, 3)
                'コーナー
                figPolyline = New GDI.CFviGdiPolyline
                ' The blue polyline traces the code's corners and is drawn filled, with FillAlpha
                ' 63.
                figPolyline.CopyFrom(data.GetCornerAsCFviPolyline())
                figPolyline.Pen.Color = Color.FromArgb(0, 0, 255)
                figPolyline.FillAlpha = 63
                figPolyline.FillColor = Color.FromArgb(0, 0, 255)
                figPolyline.FillEnable = True
                ' Grouping the point and the outline in one cluster lets a single Enable flag show
                ' or hide both.
                figCluster.Figures.Clear()
                figCluster.Figures.Add(figPoint)
                figCluster.Figures.Add(figPolyline)
                figCluster.BasePosition = figPoint.ToCFviPoint()
                ' One cluster per decoded code, appended in loop order, so Figures(ix) belongs to
                ' row ix.
                m_overlay.Figures.Add(figCluster)
                ' These display settings are the same on every pass, so setting them again changes
                ' nothing.
                m_overlay.Enable = True
                m_overlay.Scaling = True
                m_overlay.ScalingMode = CType(1, GDI.ScalingMode)
                'ListView
                liItem = New ListViewItem(ix.ToString) 'Noをセット
                ListView.Items.Add(liItem)
                ' The columns are decoded text, then the centre X and Y with two decimals.
                liItem.SubItems.Add(New ListViewItem.ListViewSubItem(liItem, data.Text.ToString())) 'Code
                liItem.SubItems.Add(New ListViewItem.ListViewSubItem(liItem, data.Center.X.ToString("0.00"))) 'X
                liItem.SubItems.Add(New ListViewItem.ListViewSubItem(liItem, data.Center.Y.ToString("0.00"))) 'Y
            Next
            ' Enables the overlay even when nothing was decoded.
            m_overlay.Enable = True

            CFviImageView1.Refresh()

        Catch ex As CFviException

            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), _
                            "Error", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        Catch ex As Exception
            ' Without a camera the .NET message is shown; otherwise the camera's error code is.
            MessageBox.Show(If(m_video Is Nothing, ex.Message, String.Format("ErrorCode={0}", m_video.ErrorCode)), _
                            "Error", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '「処理範囲設定」クリック
    Private Sub ButtonProcessSetArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonProcessSetArea.Click
        ' Reads the current state of the viewer's overlay slot 3 and flips it.
        If CFviImageView1.GetOverlayActive(3) Then '処理範囲図形(4番目のオーバーレイ)が表示されているとき
            CFviImageView1.SetOverlayActive(3, False) '処理範囲図形を非表示
        Else
            CFviImageView1.SetOverlayActive(3, True) '処理範囲図形を表示
        End If
        CFviImageView1.Refresh()
    End Sub

    '「Save Image」クリック
    Private Sub ButtonSaveImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSaveImage.Click
        Dim FileSaveDialog As New SaveFileDialog

        FileSaveDialog.Filter = "画像ファイル(*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat)|*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat"
        FileSaveDialog.Filter += "|Bitmap ファイル (*.bmp;*.dib)|*.bmp;*.dib"
        FileSaveDialog.Filter += "|Png ファイル (*.png)|*.png"
        FileSaveDialog.Filter += "|Jpeg ファイル (*.jpg;*.jpeg)|*.jpg;*.jpeg"
        FileSaveDialog.Filter += "|Tiff ファイル (*.tif;*.tiff)|*.tif;*.tiff"
        FileSaveDialog.Filter += "|Raw ファイル (*.raw)|*.raw"
        FileSaveDialog.Filter += "|すべてのファイル (*.*)|*.*"

        ' Asks before an existing file is replaced.
        FileSaveDialog.OverwritePrompt = True
        If FileSaveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Try
                ' Saves the viewer's image, which is the same object as m_image.
                FVIL.File.Function.SaveImageFile(FileSaveDialog.FileName, 
                                                 Me.CFviImageView1.Image)

            Catch ex As FVIL.CFviException
                Dim msg As String

                msg = String.Format("ライブラリが例外を発行しました。code={0} func={1}", ex.ErrorCode, ex.Function)
                ' For InvalidBitDepth or InvalidBufferCondition the message adds a hint to save in
                ' Raw format.
                Select Case ex.ErrorCode
                    Case FviError.InvalidBitDepth, FviError.InvalidBufferCondition
                        msg = msg & vbCrLf & "サポートされていない画像オブジェクトです。"
                        msg = msg & vbCrLf & "Raw 形式で保存してください。"
                End Select
                MessageBox.Show(msg, _
                       "Error", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Error)
            Catch ex As Exception
                MessageBox.Show(ex.Message, _
                    "Error", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    'リストビュー内で選択された項目が変更されたとき、図形の表示/非表示変更
    Private Sub ListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView.SelectedIndexChanged
        Dim ix As Int32 '数え   
        Dim liItem As ListViewItem
        Dim flg As Boolean

        ' Visits every row and sets the figure with the same index.
        For ix = 0 To ListView.Items.Count - 1
            liItem = ListView.Items(ix)
            '選択されている項目が1つ以上ある時のみ処理→対象が選択or表示に
            If (ListView.SelectedItems.Count > 0) Then
                flg = liItem.Checked Or liItem.Selected
            Else
                flg = True
            End If
            ' Figures(ix) is the cluster added for row ix in ButtonExecute_Click. This holds
            ' only while the overlay and the list are cleared and filled together, one figure per
            ' row and in the same order.
            m_overlay.Figures(ix).Enable = flg
        Next

        CFviImageView1.Refresh()

    End Sub

    ''' <summary>
    ''' Also fires from the Load and fnSetIniFile assignments, so only the flag keeps the camera
    ''' from being touched before it is open.
    ''' </summary>
    Private Sub ComboBoxTrigger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxTrigger.SelectedIndexChanged
        Try
            If (m_flgVideoOpened = True) Then
                ' The combo index is cast straight to the trigger value, so the item order must
                ' match the library's trigger values.
                m_video.Trigger = CType(ComboBoxTrigger.SelectedIndex, UInt32)
                ' Blocks the UI thread for 350 ms after each trigger change that reaches the
                ' camera.
                System.Threading.Thread.Sleep(350)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video.ErrorCode), _
                        "Error", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Also fires when fnSetIniFile loads the camera's exposure, writing the same value back.
    ''' </summary>
    Private Sub ExposureValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownExposure.ValueChanged
        Try
            If m_flgVideoOpened = True Then
                ' CType rounds any fractional Decimal to the nearest whole number before it is
                ' sent as UInt32.
                m_video.ExposureTime = CType(NumericUpDownExposure.Value, UInt32)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video.ErrorCode), _
            "Error", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try
    End Sub

    '倍率＝1にする
    Private Sub ButtonMag1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMag1.Click
        ' Resets to 1.0 and redraws, leaving the scroll position to the viewer.
        CFviImageView1.Display.Magnification = 1.0
        CFviImageView1.Refresh()
    End Sub

    '画面に合わせる
    Private Sub ButtonFit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFit.Click
        ' Lets the viewer choose the magnification that fits the image to the control.
        CFviImageView1.FitImageSize()
        CFviImageView1.Refresh()
    End Sub


    '倍率＋0.5
    Private Sub ButtonPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPlus.Click
        ' No upper limit: for example 1.0 becomes 1.5, then 2.0, and so on.
        Dim mag As Double = CFviImageView1.Display.Magnification
        mag = mag + 0.5
        CFviImageView1.Display.Magnification = mag
        CFviImageView1.Refresh()
    End Sub

    '倍率-0.5
    Private Sub ButtonMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMinus.Click
        ' Clamps at the low end: 0.5 gives 0.0, which becomes 0.1, and 0.1 gives -0.4, which also
        ' becomes 0.1.
        Dim mag As Double = CFviImageView1.Display.Magnification
        mag = mag - 0.5
        If (mag <= 0.0) Then
            mag = 0.1
        End If
        CFviImageView1.Display.Magnification = mag
        CFviImageView1.Refresh()
    End Sub

    'Ascopeの表示・非表示を切り替え
    Private Sub CheckBoxAscope_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAscope.CheckedChanged

        ' Checked and Indeterminate both count as on, and Enable and Active always change
        ' together.
        If CheckBoxAscope.CheckState <> CheckState.Unchecked Then
            CFviImageView1.Display.OverlayAscope.Enable = True
            CFviImageView1.Display.OverlayAscope.Active = True
        Else
            CFviImageView1.Display.OverlayAscope.Enable = False
            CFviImageView1.Display.OverlayAscope.Active = False
        End If

        CFviImageView1.Refresh()
    End Sub


End Class

' Test helper: opens the real main window where formMain_Shown goes on after the licence dialog
' (whose check refuses every key) and answers its modal dialogs as a user would.
Imports System.Reflection

Friend Class Window
    Implements IDisposable

    ''' <summary>
    ''' The folder of the test assembly. WriteIni points the INI's ImageFile at camera.png in this
    ''' folder.
    ''' </summary>
    Public Shared ReadOnly Folder As String = IO.Path.GetDirectoryName(GetType(Window).Assembly.Location)
    Public ReadOnly Form As New Form_DataMatrix_SAMPLE()
    Public ReadOnly Messages As New List(Of String) '表示されたメッセージボックスの本文
    Private ReadOnly m_answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' True while a queued answer runs on the dialog's message loop. It stops Tick from dequeuing a
    ''' second answer before the first has returned.
    ''' </summary>
    Private m_answering As Boolean
    ''' <summary>
    ''' Enabled at construction, so polling for dialogs starts before the constructor body runs.
    ''' </summary>
    Private WithEvents m_timer As New Timer With {.Interval = 20, .Enabled = True}

    'iniPath: カメラの INI、"" ならカメラを使用しない、Nothing なら INI ダイアログをキャンセル
    Public Sub New(ByVal iniPath As String)
        ' Calls OnLoad directly instead of Show, so the Load handlers run but Shown is never
        ' raised.
        Invoke(Form, "OnLoad", EventArgs.Empty)
        ' Queued before fnSetIniFile so the timer can answer the INI dialog while fnSetIniFile
        ' waits on it.
        Answer(Sub(d)
                   '既定のインスタンスは前のテストの選択を持つので、起動したばかりの状態に戻す
                   DirectCast(d, Form_BROWSEINI).UseFileFlg = False
                   If iniPath Is Nothing Then
                       Click(d, "ButtonCancel")
                       Return
                   End If
                   Find(Of TextBox)(d, "TextBoxIniFile").Text = iniPath
                   Find(Of CheckBox)(d, "CheckBoxUseFile").Checked = (iniPath = "")
                   Click(d, "ButtonOK")
               End Sub)
        Invoke(Form, "fnSetIniFile")
        ' Cancelling the INI dialog disposes the form, and then there is nothing left to wire.
        If Form.IsDisposed Then Return
        ' Puts the form's private image into the view and into source image 0 of m_DataMatrix, and
        ' adds m_overlay to the view's display.
        Dim image As FVIL.Data.CFviImage = Field("m_image")
        View.Image = image
        DirectCast(Field("m_DataMatrix"), FVIL.DM.CFviDM).SrcImages(0) = image
        View.Display.Overlays.Add(Field("m_overlay"))
    End Sub

    ''' <summary>
    ''' Leaves the form unloaded, for tests that call Show themselves and answer the licence dialog.
    ''' </summary>
    Public Sub New()
    End Sub

    Public ReadOnly Property View As FVIL.Forms.CFviImageView
        Get
            Return Find(Of FVIL.Forms.CFviImageView)(Form, "CFviImageView1")
        End Get
    End Property

    Public Function Field(ByVal name As String) As Object
        ' GetField returns Nothing for an unknown name, so a misspelt field fails here with a
        ' NullReferenceException.
        Return Form.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form)
    End Function

    Public Function Find(Of T As Control)(ByVal name As String) As T
        Return Find(Of T)(Form, name)
    End Function

    Public Sub Click(ByVal name As String)
        Click(Form, name)
    End Sub

    'ファイルダイアログで path を選んで「Load File」
    Public Sub LoadFile(ByVal path As String)
        Answer(FileDialog(path))
        Click("ButtonLoadFile")
    End Sub

    'ビューが描く画面
    Public Function Shot() As Bitmap
        Dim picture As New Bitmap(View.Width, View.Height)
        View.DrawToBitmap(picture, New Rectangle(Point.Empty, picture.Size))
        Return picture
    End Function

    'リストの行: コード, X, Y
    Public Function Rows() As List(Of String())
        ' SubItems(0) is the item's own text, so Skip(1) leaves only the code, X and Y columns.
        Return Find(Of ListView)("ListView").Items.Cast(Of ListViewItem)() _
            .Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(c) c.Text).ToArray()).ToList()
    End Function

    '同じフォルダの camera.png を返すカメラの INI を書く
    Public Shared Function WriteIni(ByVal deviceType As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(path, {"DeviceType=" & deviceType, "ImageFile=" & IO.Path.Combine(Folder, "camera.png"), "Trigger=0", "ExposureTime=500"})
        Return path
    End Function

    Public Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        ' Searches every descendant, and Single throws unless exactly one control has the name.
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    Public Shared Sub Click(ByVal parent As Control, ByVal name As String)
        ' Calls the protected OnClick, which raises Click without any mouse input.
        Invoke(parent.Controls.Find(name, True).Single(), "OnClick", EventArgs.Empty)
    End Sub

    Public Shared Sub Invoke(ByVal target As Object, ByVal method As String, ByVal ParamArray args As Object())
        ' Overloads are told apart only by argument count. The first method whose name and count
        ' match is the one invoked.
        Dim m As MethodInfo = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public) _
                              .First(Function(x) x.Name = method AndAlso x.GetParameters().Length = args.Length)
        m.Invoke(target, args)
    End Sub

    '次に開くモーダルダイアログ(メッセージボックス以外)への応答を順に積む
    Public Sub Answer(ByVal ParamArray steps As Action(Of Form)())
        For Each s As Action(Of Form) In steps
            m_answers.Enqueue(s)
        Next
    End Sub

    'ファイルダイアログにパスを入力して開く/保存する。ダイアログは画像のないフォルダで開かせる
    '(Mono のファイルダイアログは画像のサムネイルを作る途中で閉じるとデッドロックする)
    Public Shared Function FileDialog(ByVal path As String) As Action(Of Form)
        ' Creates the empty folder, or reuses it, and stores it as the dialog's last folder
        ' through Mono's internal MWFConfig.
        Dim empty As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "dialog")).FullName
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig") _
            .GetMethod("SetValue", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic) _
            .Invoke(Nothing, {"FileDialog", "LastFolder", empty})
        Return Sub(d)
                   ' d is the dialog window. Its private owner field holds the FileDialog, whose
                   ' private combo box and open/save button are filled in and clicked.
                   Dim owner As Object = d.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d)
                   Dim fields As Func(Of String, Object) = Function(n) GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
                   DirectCast(fields("fileNameComboBox"), ComboBox).Text = path
                   DirectCast(fields("openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        ' The last modal, visible open form is taken as the dialog currently on top.
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing Then Return
        ' Only the message box form has a msgbox_text field. Every other dialog gets Nothing here
        ' and falls through to the queued answers.
        Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If text IsNot Nothing Then
            Messages.Add(CStr(text.GetValue(dialog)))
            ' Message boxes are handled even while m_answering is set. This matters when a queued
            ' answer's click opens a message box and blocks until it closes.
            dialog.Controls.OfType(Of Button)().First().PerformClick()
        ElseIf Not m_answering AndAlso m_answers.Count > 0 Then
            'タイマーの外で応答する (応答中に開くダイアログにもタイマーが応えられるように)
            Dim respond As Action(Of Form) = m_answers.Dequeue()
            m_answering = True
            dialog.BeginInvoke(New MethodInvoker(Sub()
                                                     respond(dialog)
                                                     ' Reset only after respond returns, so a dialog that
                                                     ' respond opens and waits on can still be answered
                                                     ' by the message box branch.
                                                     m_answering = False
                                                 End Sub))
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Close runs only when the form is still open. The timer is then disposed so it stops
        ' polling for dialogs.
        If Not Form.IsDisposed Then Form.Close()
        Form.Dispose()
        m_timer.Dispose()
    End Sub
End Class

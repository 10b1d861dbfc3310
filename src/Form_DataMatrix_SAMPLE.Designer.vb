<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DataMatrix_SAMPLE
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DataMatrix_SAMPLE))
        Me.CFviImageView1 = New FVIL.Forms.CFviImageView()
        Me.TextBoxTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonGrabOne = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ButtonMinus = New System.Windows.Forms.Button()
        Me.ButtonPlus = New System.Windows.Forms.Button()
        Me.ButtonFit = New System.Windows.Forms.Button()
        Me.ButtonMag1 = New System.Windows.Forms.Button()
        Me.CheckBoxAscope = New System.Windows.Forms.CheckBox()
        Me.ButtonSaveImage = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ButtonProcessSetArea = New System.Windows.Forms.Button()
        Me.ButtonExecute = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxColorType = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownMinVar = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownCellWidthMax = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownCellWidthMin = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownSizeMax = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownSizeMin = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownSlantAllowance = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonLoadFile = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NumericUpDownExposure = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBoxTrigger = New System.Windows.Forms.ComboBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ListView = New System.Windows.Forms.ListView()
        Me.ColumnHeaderNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderDecoded = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderPosX = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderPosY = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDownMinVar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownCellWidthMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownCellWidthMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSizeMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSizeMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSlantAllowance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownExposure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CFviImageView1
        '
        Me.CFviImageView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CFviImageView1.Display = CType(resources.GetObject("CFviImageView1.Display"), FVIL.GDI.CFviDisplay)
        Me.CFviImageView1.Location = New System.Drawing.Point(3, 3)
        Me.CFviImageView1.Name = "CFviImageView1"
        Me.CFviImageView1.Size = New System.Drawing.Size(594, 485)
        Me.CFviImageView1.TabIndex = 0
        '
        'TextBoxTime
        '
        Me.TextBoxTime.Location = New System.Drawing.Point(12, 17)
        Me.TextBoxTime.Name = "TextBoxTime"
        Me.TextBoxTime.ReadOnly = True
        Me.TextBoxTime.Size = New System.Drawing.Size(65, 19)
        Me.TextBoxTime.TabIndex = 8
        Me.TextBoxTime.TabStop = False
        Me.TextBoxTime.Text = "0"
        Me.TextBoxTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "ms"
        '
        'ButtonGrabOne
        '
        Me.ButtonGrabOne.Location = New System.Drawing.Point(96, 12)
        Me.ButtonGrabOne.Name = "ButtonGrabOne"
        Me.ButtonGrabOne.Size = New System.Drawing.Size(85, 28)
        Me.ButtonGrabOne.TabIndex = 0
        Me.ButtonGrabOne.Text = "Grab One"
        Me.ButtonGrabOne.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonMinus)
        Me.GroupBox3.Controls.Add(Me.ButtonPlus)
        Me.GroupBox3.Controls.Add(Me.ButtonFit)
        Me.GroupBox3.Controls.Add(Me.ButtonMag1)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 421)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 59)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Display Size"
        '
        'ButtonMinus
        '
        Me.ButtonMinus.Location = New System.Drawing.Point(184, 18)
        Me.ButtonMinus.Name = "ButtonMinus"
        Me.ButtonMinus.Size = New System.Drawing.Size(47, 31)
        Me.ButtonMinus.TabIndex = 3
        Me.ButtonMinus.Text = "－"
        Me.ButtonMinus.UseVisualStyleBackColor = True
        '
        'ButtonPlus
        '
        Me.ButtonPlus.Location = New System.Drawing.Point(129, 18)
        Me.ButtonPlus.Name = "ButtonPlus"
        Me.ButtonPlus.Size = New System.Drawing.Size(47, 31)
        Me.ButtonPlus.TabIndex = 2
        Me.ButtonPlus.Text = "＋"
        Me.ButtonPlus.UseVisualStyleBackColor = True
        '
        'ButtonFit
        '
        Me.ButtonFit.Location = New System.Drawing.Point(74, 18)
        Me.ButtonFit.Name = "ButtonFit"
        Me.ButtonFit.Size = New System.Drawing.Size(47, 31)
        Me.ButtonFit.TabIndex = 1
        Me.ButtonFit.Text = "Fit"
        Me.ButtonFit.UseVisualStyleBackColor = True
        '
        'ButtonMag1
        '
        Me.ButtonMag1.Location = New System.Drawing.Point(19, 18)
        Me.ButtonMag1.Name = "ButtonMag1"
        Me.ButtonMag1.Size = New System.Drawing.Size(47, 31)
        Me.ButtonMag1.TabIndex = 0
        Me.ButtonMag1.Text = "x１"
        Me.ButtonMag1.UseVisualStyleBackColor = True
        '
        'CheckBoxAscope
        '
        Me.CheckBoxAscope.AutoSize = True
        Me.CheckBoxAscope.Location = New System.Drawing.Point(199, 486)
        Me.CheckBoxAscope.Name = "CheckBoxAscope"
        Me.CheckBoxAscope.Size = New System.Drawing.Size(62, 16)
        Me.CheckBoxAscope.TabIndex = 7
        Me.CheckBoxAscope.Text = "Ascope"
        Me.CheckBoxAscope.UseVisualStyleBackColor = True
        '
        'ButtonSaveImage
        '
        Me.ButtonSaveImage.Location = New System.Drawing.Point(151, 537)
        Me.ButtonSaveImage.Name = "ButtonSaveImage"
        Me.ButtonSaveImage.Size = New System.Drawing.Size(95, 27)
        Me.ButtonSaveImage.TabIndex = 6
        Me.ButtonSaveImage.Text = "Save Image"
        Me.ButtonSaveImage.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonProcessSetArea)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonExecute)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonLoadFile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonSaveImage)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBoxTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBoxAscope)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonGrabOne)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(884, 590)
        Me.SplitContainer1.SplitterDistance = 280
        Me.SplitContainer1.TabIndex = 11
        '
        'ButtonProcessSetArea
        '
        Me.ButtonProcessSetArea.Location = New System.Drawing.Point(34, 495)
        Me.ButtonProcessSetArea.Name = "ButtonProcessSetArea"
        Me.ButtonProcessSetArea.Size = New System.Drawing.Size(95, 27)
        Me.ButtonProcessSetArea.TabIndex = 14
        Me.ButtonProcessSetArea.Text = "処理範囲設定"
        Me.ButtonProcessSetArea.UseVisualStyleBackColor = True
        '
        'ButtonExecute
        '
        Me.ButtonExecute.Location = New System.Drawing.Point(34, 537)
        Me.ButtonExecute.Name = "ButtonExecute"
        Me.ButtonExecute.Size = New System.Drawing.Size(95, 27)
        Me.ButtonExecute.TabIndex = 13
        Me.ButtonExecute.Text = "実行"
        Me.ButtonExecute.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboBoxColorType)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownMinVar)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownCellWidthMax)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownCellWidthMin)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownSizeMax)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownSizeMin)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownSlantAllowance)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 151)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 213)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Data Matrix Parameter"
        '
        'ComboBoxColorType
        '
        Me.ComboBoxColorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxColorType.FormattingEnabled = True
        Me.ComboBoxColorType.Location = New System.Drawing.Point(117, 177)
        Me.ComboBoxColorType.Name = "ComboBoxColorType"
        Me.ComboBoxColorType.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxColorType.TabIndex = 14
        '
        'NumericUpDownMinVar
        '
        Me.NumericUpDownMinVar.Location = New System.Drawing.Point(117, 151)
        Me.NumericUpDownMinVar.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.NumericUpDownMinVar.Name = "NumericUpDownMinVar"
        Me.NumericUpDownMinVar.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownMinVar.TabIndex = 13
        Me.NumericUpDownMinVar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownMinVar.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'NumericUpDownCellWidthMax
        '
        Me.NumericUpDownCellWidthMax.Location = New System.Drawing.Point(117, 125)
        Me.NumericUpDownCellWidthMax.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NumericUpDownCellWidthMax.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDownCellWidthMax.Name = "NumericUpDownCellWidthMax"
        Me.NumericUpDownCellWidthMax.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownCellWidthMax.TabIndex = 12
        Me.NumericUpDownCellWidthMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownCellWidthMax.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NumericUpDownCellWidthMin
        '
        Me.NumericUpDownCellWidthMin.Location = New System.Drawing.Point(117, 100)
        Me.NumericUpDownCellWidthMin.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NumericUpDownCellWidthMin.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDownCellWidthMin.Name = "NumericUpDownCellWidthMin"
        Me.NumericUpDownCellWidthMin.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownCellWidthMin.TabIndex = 11
        Me.NumericUpDownCellWidthMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownCellWidthMin.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NumericUpDownSizeMax
        '
        Me.NumericUpDownSizeMax.Location = New System.Drawing.Point(117, 74)
        Me.NumericUpDownSizeMax.Maximum = New Decimal(New Integer() {144, 0, 0, 0})
        Me.NumericUpDownSizeMax.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUpDownSizeMax.Name = "NumericUpDownSizeMax"
        Me.NumericUpDownSizeMax.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownSizeMax.TabIndex = 10
        Me.NumericUpDownSizeMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSizeMax.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'NumericUpDownSizeMin
        '
        Me.NumericUpDownSizeMin.Location = New System.Drawing.Point(117, 48)
        Me.NumericUpDownSizeMin.Maximum = New Decimal(New Integer() {144, 0, 0, 0})
        Me.NumericUpDownSizeMin.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUpDownSizeMin.Name = "NumericUpDownSizeMin"
        Me.NumericUpDownSizeMin.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownSizeMin.TabIndex = 9
        Me.NumericUpDownSizeMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSizeMin.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDownSlantAllowance
        '
        Me.NumericUpDownSlantAllowance.Location = New System.Drawing.Point(117, 22)
        Me.NumericUpDownSlantAllowance.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NumericUpDownSlantAllowance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSlantAllowance.Name = "NumericUpDownSlantAllowance"
        Me.NumericUpDownSlantAllowance.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownSlantAllowance.TabIndex = 8
        Me.NumericUpDownSlantAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSlantAllowance.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "ColorType："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "MinVar："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "CellWidthMax："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "CellWidthMin："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "SizeMax："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "SizeMin："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "SlantAllowance："
        '
        'ButtonLoadFile
        '
        Me.ButtonLoadFile.Location = New System.Drawing.Point(187, 12)
        Me.ButtonLoadFile.Name = "ButtonLoadFile"
        Me.ButtonLoadFile.Size = New System.Drawing.Size(85, 28)
        Me.ButtonLoadFile.TabIndex = 10
        Me.ButtonLoadFile.Text = "Load File"
        Me.ButtonLoadFile.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownExposure)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.ComboBoxTrigger)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 72)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Trigger"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(225, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "us"
        '
        'NumericUpDownExposure
        '
        Me.NumericUpDownExposure.Location = New System.Drawing.Point(117, 44)
        Me.NumericUpDownExposure.Maximum = New Decimal(New Integer() {3276750, 0, 0, 0})
        Me.NumericUpDownExposure.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownExposure.Name = "NumericUpDownExposure"
        Me.NumericUpDownExposure.Size = New System.Drawing.Size(107, 19)
        Me.NumericUpDownExposure.TabIndex = 2
        Me.NumericUpDownExposure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownExposure.ThousandsSeparator = True
        Me.NumericUpDownExposure.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Video Exposure："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Trigger Mode："
        '
        'ComboBoxTrigger
        '
        Me.ComboBoxTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTrigger.FormattingEnabled = True
        Me.ComboBoxTrigger.Location = New System.Drawing.Point(117, 18)
        Me.ComboBoxTrigger.Name = "ComboBoxTrigger"
        Me.ComboBoxTrigger.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxTrigger.TabIndex = 1
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.CFviImageView1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ListView)
        Me.SplitContainer2.Size = New System.Drawing.Size(600, 590)
        Me.SplitContainer2.SplitterDistance = 491
        Me.SplitContainer2.TabIndex = 1
        '
        'ListView
        '
        Me.ListView.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderNo, Me.ColumnHeaderDecoded, Me.ColumnHeaderPosX, Me.ColumnHeaderPosY})
        Me.ListView.FullRowSelect = True
        Me.ListView.GridLines = True
        Me.ListView.Location = New System.Drawing.Point(0, 0)
        Me.ListView.Name = "ListView"
        Me.ListView.Size = New System.Drawing.Size(597, 92)
        Me.ListView.TabIndex = 20
        Me.ListView.UseCompatibleStateImageBehavior = False
        Me.ListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderNo
        '
        Me.ColumnHeaderNo.Text = "No"
        Me.ColumnHeaderNo.Width = 50
        '
        'ColumnHeaderDecoded
        '
        Me.ColumnHeaderDecoded.Text = "コード"
        Me.ColumnHeaderDecoded.Width = 320
        '
        'ColumnHeaderPosX
        '
        Me.ColumnHeaderPosX.Text = "中心位置-X座標"
        Me.ColumnHeaderPosX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeaderPosX.Width = 100
        '
        'ColumnHeaderPosY
        '
        Me.ColumnHeaderPosY.Text = "中心位置-Y座標"
        Me.ColumnHeaderPosY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeaderPosY.Width = 100
        '
        'Form_DataMatrix_SAMPLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 590)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Form_DataMatrix_SAMPLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Matrix Sample"
        Me.GroupBox3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDownMinVar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownCellWidthMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownCellWidthMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSizeMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSizeMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSlantAllowance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownExposure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CFviImageView1 As FVIL.Forms.CFviImageView
    Friend WithEvents TextBoxTime As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonGrabOne As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonFit As System.Windows.Forms.Button
    Friend WithEvents ButtonMag1 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAscope As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonSaveImage As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownExposure As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTrigger As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonLoadFile As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonProcessSetArea As System.Windows.Forms.Button
    Friend WithEvents ButtonExecute As System.Windows.Forms.Button
    Friend WithEvents ListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderDecoded As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderPosX As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderPosY As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents NumericUpDownSlantAllowance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownCellWidthMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownCellWidthMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSizeMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSizeMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxColorType As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownMinVar As System.Windows.Forms.NumericUpDown

End Class

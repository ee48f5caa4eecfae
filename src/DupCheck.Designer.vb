<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DupCheck
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'フォームが Windows フォーム デザイナーに必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents ButtonMasterDir As System.Windows.Forms.Button
    Public WithEvents ButtonEnd As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents CheckMasterOnly As System.Windows.Forms.CheckBox
    Public WithEvents ButtonMasterClear As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownSikii As System.Windows.Forms.NumericUpDown
    Public WithEvents ButtonAppendClear As System.Windows.Forms.Button
    Public WithEvents ButtonAppendDir As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents CheckSeikiName As System.Windows.Forms.CheckBox
    Public WithEvents LabelUserDel As System.Windows.Forms.Label
	Public WithEvents txtUserDelName As System.Windows.Forms.TextBox
    Public WithEvents CheckUserDel As System.Windows.Forms.CheckBox
	Public WithEvents CheckSpaceDel As System.Windows.Forms.CheckBox
	Public WithEvents CheckHiraKana As System.Windows.Forms.CheckBox
	Public WithEvents CheckOneTwoByte As System.Windows.Forms.CheckBox
	Public WithEvents CheckSmallBig As System.Windows.Forms.CheckBox
    Public WithEvents LabelMasterFile As System.Windows.Forms.Label
    Public WithEvents LabelAppendFile As System.Windows.Forms.Label
    Public WithEvents ButtonMasterListMake As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents CheckMasterFileRead As System.Windows.Forms.CheckBox
    Public WithEvents CheckAppendFileRead As System.Windows.Forms.CheckBox
    Friend WithEvents ComboTxtMaster As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTxtAppend As System.Windows.Forms.ComboBox
    Public WithEvents CheckNumThrough As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents ButtonDupCheck As System.Windows.Forms.Button
    Public WithEvents CheckSubDir As System.Windows.Forms.CheckBox
    Public WithEvents CheckExtension As System.Windows.Forms.CheckBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ButtonMasterDir = New System.Windows.Forms.Button()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonMasterClear = New System.Windows.Forms.Button()
        Me.ButtonAppendClear = New System.Windows.Forms.Button()
        Me.ButtonAppendDir = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelUserDel = New System.Windows.Forms.Label()
        Me.LabelMasterFile = New System.Windows.Forms.Label()
        Me.LabelAppendFile = New System.Windows.Forms.Label()
        Me.ButtonMasterListMake = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.CheckMasterFileRead = New System.Windows.Forms.CheckBox()
        Me.CheckAppendFileRead = New System.Windows.Forms.CheckBox()
        Me.ComboTxtAppend = New System.Windows.Forms.ComboBox()
        Me.ComboTxtMaster = New System.Windows.Forms.ComboBox()
        Me.CheckSpaceDel = New System.Windows.Forms.CheckBox()
        Me.CheckUserDel = New System.Windows.Forms.CheckBox()
        Me.txtUserDelName = New System.Windows.Forms.TextBox()
        Me.CheckSeikiName = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckSmallBig = New System.Windows.Forms.CheckBox()
        Me.CheckOneTwoByte = New System.Windows.Forms.CheckBox()
        Me.CheckHiraKana = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonDupCheck = New System.Windows.Forms.Button()
        Me.CheckSubDir = New System.Windows.Forms.CheckBox()
        Me.CheckNumThrough = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownSikii = New System.Windows.Forms.NumericUpDown()
        Me.CheckMasterOnly = New System.Windows.Forms.CheckBox()
        Me.CheckExtension = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDownSikii, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonMasterDir
        '
        Me.ButtonMasterDir.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMasterDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMasterDir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMasterDir.Location = New System.Drawing.Point(531, 39)
        Me.ButtonMasterDir.Name = "ButtonMasterDir"
        Me.ButtonMasterDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMasterDir.Size = New System.Drawing.Size(41, 19)
        Me.ButtonMasterDir.TabIndex = 7
        Me.ButtonMasterDir.Text = "Ｄｉｒ"
        Me.ButtonMasterDir.UseVisualStyleBackColor = False
        '
        'ButtonEnd
        '
        Me.ButtonEnd.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonEnd.Location = New System.Drawing.Point(578, 278)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonEnd.Size = New System.Drawing.Size(41, 42)
        Me.ButtonEnd.TabIndex = 47
        Me.ButtonEnd.Text = "終了"
        Me.ButtonEnd.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(166, 14)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "マスターデータディレクトリ"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(168, 17)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "重複っぽいファイルチェック処理"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(21, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(38, 16)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "閾値："
        '
        'ButtonMasterClear
        '
        Me.ButtonMasterClear.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMasterClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMasterClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMasterClear.Location = New System.Drawing.Point(578, 39)
        Me.ButtonMasterClear.Name = "ButtonMasterClear"
        Me.ButtonMasterClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMasterClear.Size = New System.Drawing.Size(41, 19)
        Me.ButtonMasterClear.TabIndex = 8
        Me.ButtonMasterClear.Text = "Clear"
        Me.ButtonMasterClear.UseVisualStyleBackColor = False
        '
        'ButtonAppendClear
        '
        Me.ButtonAppendClear.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAppendClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonAppendClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonAppendClear.Location = New System.Drawing.Point(578, 89)
        Me.ButtonAppendClear.Name = "ButtonAppendClear"
        Me.ButtonAppendClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonAppendClear.Size = New System.Drawing.Size(41, 19)
        Me.ButtonAppendClear.TabIndex = 18
        Me.ButtonAppendClear.Text = "Clear"
        Me.ButtonAppendClear.UseVisualStyleBackColor = False
        '
        'ButtonAppendDir
        '
        Me.ButtonAppendDir.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAppendDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonAppendDir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonAppendDir.Location = New System.Drawing.Point(531, 89)
        Me.ButtonAppendDir.Name = "ButtonAppendDir"
        Me.ButtonAppendDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonAppendDir.Size = New System.Drawing.Size(41, 19)
        Me.ButtonAppendDir.TabIndex = 17
        Me.ButtonAppendDir.Text = "Ｄｉｒ"
        Me.ButtonAppendDir.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(166, 14)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "追加データディレクトリ"
        '
        'LabelUserDel
        '
        Me.LabelUserDel.BackColor = System.Drawing.SystemColors.Control
        Me.LabelUserDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUserDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUserDel.Location = New System.Drawing.Point(363, 22)
        Me.LabelUserDel.Name = "LabelUserDel"
        Me.LabelUserDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUserDel.Size = New System.Drawing.Size(77, 16)
        Me.LabelUserDel.TabIndex = 65
        Me.LabelUserDel.Text = "入力文字列 ："
        '
        'LabelMasterFile
        '
        Me.LabelMasterFile.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMasterFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMasterFile.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMasterFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMasterFile.Location = New System.Drawing.Point(14, 66)
        Me.LabelMasterFile.Name = "LabelMasterFile"
        Me.LabelMasterFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMasterFile.Size = New System.Drawing.Size(599, 17)
        Me.LabelMasterFile.TabIndex = 67
        Me.LabelMasterFile.Visible = False
        '
        'LabelAppendFile
        '
        Me.LabelAppendFile.BackColor = System.Drawing.SystemColors.Control
        Me.LabelAppendFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAppendFile.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelAppendFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelAppendFile.Location = New System.Drawing.Point(14, 113)
        Me.LabelAppendFile.Name = "LabelAppendFile"
        Me.LabelAppendFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAppendFile.Size = New System.Drawing.Size(599, 19)
        Me.LabelAppendFile.TabIndex = 68
        Me.LabelAppendFile.Visible = False
        '
        'ButtonMasterListMake
        '
        Me.ButtonMasterListMake.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMasterListMake.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMasterListMake.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMasterListMake.Location = New System.Drawing.Point(466, 278)
        Me.ButtonMasterListMake.Name = "ButtonMasterListMake"
        Me.ButtonMasterListMake.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMasterListMake.Size = New System.Drawing.Size(106, 42)
        Me.ButtonMasterListMake.TabIndex = 46
        Me.ButtonMasterListMake.Text = "マスターデータファイルリスト出力"
        Me.ButtonMasterListMake.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CheckMasterFileRead
        '
        Me.CheckMasterFileRead.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckMasterFileRead.BackColor = System.Drawing.SystemColors.Control
        Me.CheckMasterFileRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMasterFileRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMasterFileRead.Location = New System.Drawing.Point(466, 39)
        Me.CheckMasterFileRead.Name = "CheckMasterFileRead"
        Me.CheckMasterFileRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckMasterFileRead.Size = New System.Drawing.Size(59, 19)
        Me.CheckMasterFileRead.TabIndex = 6
        Me.CheckMasterFileRead.Text = "FileRead"
        Me.CheckMasterFileRead.UseVisualStyleBackColor = False
        '
        'CheckAppendFileRead
        '
        Me.CheckAppendFileRead.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckAppendFileRead.BackColor = System.Drawing.SystemColors.Control
        Me.CheckAppendFileRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAppendFileRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAppendFileRead.Location = New System.Drawing.Point(466, 89)
        Me.CheckAppendFileRead.Name = "CheckAppendFileRead"
        Me.CheckAppendFileRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckAppendFileRead.Size = New System.Drawing.Size(59, 19)
        Me.CheckAppendFileRead.TabIndex = 16
        Me.CheckAppendFileRead.Text = "FileRead"
        Me.CheckAppendFileRead.UseVisualStyleBackColor = False
        '
        'ComboTxtAppend
        '
        Me.ComboTxtAppend.FormattingEnabled = True
        Me.ComboTxtAppend.Location = New System.Drawing.Point(12, 111)
        Me.ComboTxtAppend.MaxDropDownItems = 5
        Me.ComboTxtAppend.Name = "ComboTxtAppend"
        Me.ComboTxtAppend.Size = New System.Drawing.Size(607, 20)
        Me.ComboTxtAppend.TabIndex = 15
        '
        'ComboTxtMaster
        '
        Me.ComboTxtMaster.FormattingEnabled = True
        Me.ComboTxtMaster.Location = New System.Drawing.Point(12, 65)
        Me.ComboTxtMaster.MaxDropDownItems = 5
        Me.ComboTxtMaster.Name = "ComboTxtMaster"
        Me.ComboTxtMaster.Size = New System.Drawing.Size(607, 20)
        Me.ComboTxtMaster.TabIndex = 5
        '
        'CheckSpaceDel
        '
        Me.CheckSpaceDel.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSpaceDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSpaceDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSpaceDel.Location = New System.Drawing.Point(6, 18)
        Me.CheckSpaceDel.Name = "CheckSpaceDel"
        Me.CheckSpaceDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSpaceDel.Size = New System.Drawing.Size(97, 23)
        Me.CheckSpaceDel.TabIndex = 36
        Me.CheckSpaceDel.Text = "空白除去比較"
        Me.CheckSpaceDel.UseVisualStyleBackColor = False
        '
        'CheckUserDel
        '
        Me.CheckUserDel.BackColor = System.Drawing.SystemColors.Control
        Me.CheckUserDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckUserDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckUserDel.Location = New System.Drawing.Point(109, 18)
        Me.CheckUserDel.Name = "CheckUserDel"
        Me.CheckUserDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckUserDel.Size = New System.Drawing.Size(137, 23)
        Me.CheckUserDel.TabIndex = 37
        Me.CheckUserDel.Text = "指定文字列除去比較"
        Me.CheckUserDel.UseVisualStyleBackColor = False
        '
        'txtUserDelName
        '
        Me.txtUserDelName.AcceptsReturn = True
        Me.txtUserDelName.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserDelName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserDelName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserDelName.Location = New System.Drawing.Point(446, 18)
        Me.txtUserDelName.MaxLength = 0
        Me.txtUserDelName.Name = "txtUserDelName"
        Me.txtUserDelName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserDelName.Size = New System.Drawing.Size(156, 19)
        Me.txtUserDelName.TabIndex = 39
        '
        'CheckSeikiName
        '
        Me.CheckSeikiName.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSeikiName.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSeikiName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSeikiName.Location = New System.Drawing.Point(252, 18)
        Me.CheckSeikiName.Name = "CheckSeikiName"
        Me.CheckSeikiName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSeikiName.Size = New System.Drawing.Size(105, 23)
        Me.CheckSeikiName.TabIndex = 38
        Me.CheckSeikiName.Text = "正規表現入力"
        Me.CheckSeikiName.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckSmallBig)
        Me.GroupBox1.Controls.Add(Me.CheckOneTwoByte)
        Me.GroupBox1.Controls.Add(Me.CheckHiraKana)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(607, 50)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "比較方法設定"
        '
        'CheckSmallBig
        '
        Me.CheckSmallBig.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSmallBig.Checked = My.MySettings.Default.DefCheck10
        Me.CheckSmallBig.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSmallBig.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DefCheck10", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckSmallBig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSmallBig.Location = New System.Drawing.Point(6, 18)
        Me.CheckSmallBig.Name = "CheckSmallBig"
        Me.CheckSmallBig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSmallBig.Size = New System.Drawing.Size(162, 23)
        Me.CheckSmallBig.TabIndex = 31
        Me.CheckSmallBig.Text = "小文字・大文字の区別"
        Me.CheckSmallBig.UseVisualStyleBackColor = False
        '
        'CheckOneTwoByte
        '
        Me.CheckOneTwoByte.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOneTwoByte.Checked = My.MySettings.Default.DefCheck9
        Me.CheckOneTwoByte.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOneTwoByte.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DefCheck9", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckOneTwoByte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOneTwoByte.Location = New System.Drawing.Point(174, 18)
        Me.CheckOneTwoByte.Name = "CheckOneTwoByte"
        Me.CheckOneTwoByte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOneTwoByte.Size = New System.Drawing.Size(194, 23)
        Me.CheckOneTwoByte.TabIndex = 32
        Me.CheckOneTwoByte.Text = "１バイト文字・２バイト文字の区別"
        Me.CheckOneTwoByte.UseVisualStyleBackColor = False
        '
        'CheckHiraKana
        '
        Me.CheckHiraKana.BackColor = System.Drawing.SystemColors.Control
        Me.CheckHiraKana.Checked = My.MySettings.Default.DefCheck3
        Me.CheckHiraKana.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckHiraKana.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DefCheck3", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckHiraKana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckHiraKana.Location = New System.Drawing.Point(374, 18)
        Me.CheckHiraKana.Name = "CheckHiraKana"
        Me.CheckHiraKana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckHiraKana.Size = New System.Drawing.Size(187, 23)
        Me.CheckHiraKana.TabIndex = 33
        Me.CheckHiraKana.Text = "平仮名・カタカナの区別"
        Me.CheckHiraKana.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckSpaceDel)
        Me.GroupBox2.Controls.Add(Me.CheckSeikiName)
        Me.GroupBox2.Controls.Add(Me.txtUserDelName)
        Me.GroupBox2.Controls.Add(Me.LabelUserDel)
        Me.GroupBox2.Controls.Add(Me.CheckUserDel)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 222)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(607, 50)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "比較文字列設定"
        '
        'ButtonDupCheck
        '
        Me.ButtonDupCheck.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonDupCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonDupCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonDupCheck.Location = New System.Drawing.Point(354, 278)
        Me.ButtonDupCheck.Name = "ButtonDupCheck"
        Me.ButtonDupCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonDupCheck.Size = New System.Drawing.Size(106, 42)
        Me.ButtonDupCheck.TabIndex = 45
        Me.ButtonDupCheck.Text = "重複ファイル抽出"
        Me.ButtonDupCheck.UseVisualStyleBackColor = False
        '
        'CheckSubDir
        '
        Me.CheckSubDir.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSubDir.Checked = My.MySettings.Default.DefcheckSub
        Me.CheckSubDir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckSubDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSubDir.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DefcheckSub", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckSubDir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSubDir.Location = New System.Drawing.Point(386, 137)
        Me.CheckSubDir.Name = "CheckSubDir"
        Me.CheckSubDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSubDir.Size = New System.Drawing.Size(194, 23)
        Me.CheckSubDir.TabIndex = 27
        Me.CheckSubDir.Text = "サブディレクトリ検索"
        Me.CheckSubDir.UseVisualStyleBackColor = False
        '
        'CheckNumThrough
        '
        Me.CheckNumThrough.BackColor = System.Drawing.SystemColors.Control
        Me.CheckNumThrough.Checked = My.MySettings.Default.DefCheck5
        Me.CheckNumThrough.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckNumThrough.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DefCheck5", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckNumThrough.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckNumThrough.Location = New System.Drawing.Point(18, 278)
        Me.CheckNumThrough.Name = "CheckNumThrough"
        Me.CheckNumThrough.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckNumThrough.Size = New System.Drawing.Size(194, 23)
        Me.CheckNumThrough.TabIndex = 41
        Me.CheckNumThrough.Text = "数字のみ異なるファイル名の検出"
        Me.CheckNumThrough.UseVisualStyleBackColor = False
        '
        'NumericUpDownSikii
        '
        Me.NumericUpDownSikii.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "DefNum", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDownSikii.Location = New System.Drawing.Point(59, 137)
        Me.NumericUpDownSikii.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownSikii.Name = "NumericUpDownSikii"
        Me.NumericUpDownSikii.Size = New System.Drawing.Size(39, 19)
        Me.NumericUpDownSikii.TabIndex = 25
        Me.NumericUpDownSikii.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSikii.Value = My.MySettings.Default.DefNum
        '
        'CheckMasterOnly
        '
        Me.CheckMasterOnly.BackColor = System.Drawing.SystemColors.Control
        Me.CheckMasterOnly.Checked = My.MySettings.Default.DefCheck
        Me.CheckMasterOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMasterOnly.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DefCheck", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckMasterOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMasterOnly.Location = New System.Drawing.Point(186, 137)
        Me.CheckMasterOnly.Name = "CheckMasterOnly"
        Me.CheckMasterOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckMasterOnly.Size = New System.Drawing.Size(194, 23)
        Me.CheckMasterOnly.TabIndex = 26
        Me.CheckMasterOnly.Text = "マスターディレクトリ内のみ検索"
        Me.CheckMasterOnly.UseVisualStyleBackColor = False
        '
        'CheckExtension
        '
        Me.CheckExtension.BackColor = System.Drawing.SystemColors.Control
        Me.CheckExtension.Checked = My.MySettings.Default.DefCheckExt
        Me.CheckExtension.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckExtension.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DefCheckExt", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckExtension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckExtension.Location = New System.Drawing.Point(18, 307)
        Me.CheckExtension.Name = "CheckExtension"
        Me.CheckExtension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckExtension.Size = New System.Drawing.Size(194, 23)
        Me.CheckExtension.TabIndex = 69
        Me.CheckExtension.Text = "ファイル名に拡張子を含め検索"
        Me.CheckExtension.UseVisualStyleBackColor = False
        '
        'DupCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 335)
        Me.Controls.Add(Me.CheckExtension)
        Me.Controls.Add(Me.CheckSubDir)
        Me.Controls.Add(Me.ButtonDupCheck)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckNumThrough)
        Me.Controls.Add(Me.CheckAppendFileRead)
        Me.Controls.Add(Me.CheckMasterFileRead)
        Me.Controls.Add(Me.ButtonMasterListMake)
        Me.Controls.Add(Me.LabelAppendFile)
        Me.Controls.Add(Me.LabelMasterFile)
        Me.Controls.Add(Me.ButtonAppendClear)
        Me.Controls.Add(Me.ButtonAppendDir)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NumericUpDownSikii)
        Me.Controls.Add(Me.ButtonMasterClear)
        Me.Controls.Add(Me.CheckMasterOnly)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonMasterDir)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboTxtMaster)
        Me.Controls.Add(Me.ComboTxtAppend)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "formMain", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Location = My.MySettings.Default.formMain
        Me.MaximizeBox = False
        Me.Name = "DupCheck"
        Me.Text = "重複っぽいファイルチェックツール"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDownSikii, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class

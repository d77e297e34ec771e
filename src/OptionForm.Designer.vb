Partial Class OptionForm
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DecideButton As System.Windows.Forms.Button
    Friend WithEvents PrintSetGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesHeaderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents NoHeaderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EnDecodeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesPassRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoPassRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents JumpGroup As System.Windows.Forms.GroupBox
    Friend WithEvents WordJumpRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ByteJumpRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Set1TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Set2TabPage As System.Windows.Forms.TabPage
    Friend WithEvents WebHomeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents WebHomeLabel As System.Windows.Forms.Label
    Friend WithEvents WebHomeBox As System.Windows.Forms.TextBox
    Friend WithEvents OptionTab As System.Windows.Forms.TabControl
    Friend WithEvents SubToolBarGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesSubToolRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SubToolBarLabel As System.Windows.Forms.Label
    Friend WithEvents NoSubToolRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GrepFileSearchGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesErrorRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GrepFileSearchLabel As System.Windows.Forms.Label
    Friend WithEvents NoErrorRadio As System.Windows.Forms.RadioButton
    Friend WithEvents StringSearchGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DirectFixRadio1 As System.Windows.Forms.RadioButton
    Friend WithEvents DirectFixRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents DirectFixRadio3 As System.Windows.Forms.RadioButton
    Friend WithEvents DirectFixRadio4 As System.Windows.Forms.RadioButton
    Friend WithEvents DirectFixRadio0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Set3TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Memo2DoGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NewOpenRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NextOpenRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TextFileGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RCDCRLFLabel As System.Windows.Forms.Label
    Friend WithEvents YesRCDCrlfRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoRCDCrlfRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MaxSizeBox As System.Windows.Forms.TextBox
    Friend WithEvents MaxSizeLabel As System.Windows.Forms.Label
    Friend WithEvents MaxByteLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SubFolderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesSubFolderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoSubFolderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptDefaultButton As System.Windows.Forms.Button
    Friend WithEvents CanButton As System.Windows.Forms.Button
    Friend WithEvents Set4TabPage As System.Windows.Forms.TabPage
    Friend WithEvents ScrnTitleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ScrnTitleSizeLabel As System.Windows.Forms.Label
    Friend WithEvents ScrnTitleSizeBox As System.Windows.Forms.TextBox
    Friend WithEvents ScrnTitleLabel As System.Windows.Forms.Label
    Friend WithEvents FExtensionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FExtensionBox As System.Windows.Forms.TextBox
    Friend WithEvents OutFileCopyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesCopyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoCopyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TargetLineReadGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FromTargetLineBox As System.Windows.Forms.TextBox
    Friend WithEvents ToTargetLineBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents OptionFormToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Set5TabPage As System.Windows.Forms.TabPage
    Friend WithEvents OtherProcessOpenGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesOtherProcessRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoOtherProcessRadio As System.Windows.Forms.RadioButton
    Friend WithEvents KeySendGroup As System.Windows.Forms.GroupBox
    Friend WithEvents YesKeySendRadio As System.Windows.Forms.RadioButton
    Friend WithEvents KeySendLabel As System.Windows.Forms.Label
    Friend WithEvents NoKeySendRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TextPartReadCheck As System.Windows.Forms.CheckBox
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionForm))
        Me.DecideButton = New System.Windows.Forms.Button()
        Me.PrintSetGroup = New System.Windows.Forms.GroupBox()
        Me.YesHeaderRadio = New System.Windows.Forms.RadioButton()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.NoHeaderRadio = New System.Windows.Forms.RadioButton()
        Me.EnDecodeGroup = New System.Windows.Forms.GroupBox()
        Me.YesPassRadio = New System.Windows.Forms.RadioButton()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.NoPassRadio = New System.Windows.Forms.RadioButton()
        Me.JumpGroup = New System.Windows.Forms.GroupBox()
        Me.WordJumpRadio = New System.Windows.Forms.RadioButton()
        Me.ByteJumpRadio = New System.Windows.Forms.RadioButton()
        Me.OptionTab = New System.Windows.Forms.TabControl()
        Me.Set1TabPage = New System.Windows.Forms.TabPage()
        Me.Set2TabPage = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SubToolBarGroup = New System.Windows.Forms.GroupBox()
        Me.YesSubToolRadio = New System.Windows.Forms.RadioButton()
        Me.SubToolBarLabel = New System.Windows.Forms.Label()
        Me.NoSubToolRadio = New System.Windows.Forms.RadioButton()
        Me.WebHomeGroup = New System.Windows.Forms.GroupBox()
        Me.WebHomeBox = New System.Windows.Forms.TextBox()
        Me.WebHomeLabel = New System.Windows.Forms.Label()
        Me.GrepFileSearchGroup = New System.Windows.Forms.GroupBox()
        Me.YesErrorRadio = New System.Windows.Forms.RadioButton()
        Me.GrepFileSearchLabel = New System.Windows.Forms.Label()
        Me.NoErrorRadio = New System.Windows.Forms.RadioButton()
        Me.StringSearchGroup = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DirectFixRadio0 = New System.Windows.Forms.RadioButton()
        Me.DirectFixRadio4 = New System.Windows.Forms.RadioButton()
        Me.DirectFixRadio3 = New System.Windows.Forms.RadioButton()
        Me.DirectFixRadio2 = New System.Windows.Forms.RadioButton()
        Me.DirectFixRadio1 = New System.Windows.Forms.RadioButton()
        Me.OutFileCopyGroup = New System.Windows.Forms.GroupBox()
        Me.YesCopyRadio = New System.Windows.Forms.RadioButton()
        Me.NoCopyRadio = New System.Windows.Forms.RadioButton()
        Me.Set3TabPage = New System.Windows.Forms.TabPage()
        Me.SubFolderGroup = New System.Windows.Forms.GroupBox()
        Me.YesSubFolderRadio = New System.Windows.Forms.RadioButton()
        Me.NoSubFolderRadio = New System.Windows.Forms.RadioButton()
        Me.TextFileGroup = New System.Windows.Forms.GroupBox()
        Me.TextPartReadCheck = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MaxByteLabel = New System.Windows.Forms.Label()
        Me.MaxSizeBox = New System.Windows.Forms.TextBox()
        Me.MaxSizeLabel = New System.Windows.Forms.Label()
        Me.YesRCDCrlfRadio = New System.Windows.Forms.RadioButton()
        Me.NoRCDCrlfRadio = New System.Windows.Forms.RadioButton()
        Me.RCDCRLFLabel = New System.Windows.Forms.Label()
        Me.Memo2DoGroup = New System.Windows.Forms.GroupBox()
        Me.NewOpenRadio = New System.Windows.Forms.RadioButton()
        Me.NextOpenRadio = New System.Windows.Forms.RadioButton()
        Me.Set4TabPage = New System.Windows.Forms.TabPage()
        Me.TargetLineReadGroup = New System.Windows.Forms.GroupBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToTargetLineBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FromTargetLineBox = New System.Windows.Forms.TextBox()
        Me.FExtensionGroup = New System.Windows.Forms.GroupBox()
        Me.FExtensionBox = New System.Windows.Forms.TextBox()
        Me.ScrnTitleGroup = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ScrnTitleSizeLabel = New System.Windows.Forms.Label()
        Me.ScrnTitleSizeBox = New System.Windows.Forms.TextBox()
        Me.ScrnTitleLabel = New System.Windows.Forms.Label()
        Me.Set5TabPage = New System.Windows.Forms.TabPage()
        Me.OtherProcessOpenGroup = New System.Windows.Forms.GroupBox()
        Me.YesOtherProcessRadio = New System.Windows.Forms.RadioButton()
        Me.NoOtherProcessRadio = New System.Windows.Forms.RadioButton()
        Me.OptDefaultButton = New System.Windows.Forms.Button()
        Me.CanButton = New System.Windows.Forms.Button()
        Me.OptionFormToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeySendGroup = New System.Windows.Forms.GroupBox()
        Me.YesKeySendRadio = New System.Windows.Forms.RadioButton()
        Me.KeySendLabel = New System.Windows.Forms.Label()
        Me.NoKeySendRadio = New System.Windows.Forms.RadioButton()
        Me.PrintSetGroup.SuspendLayout()
        Me.EnDecodeGroup.SuspendLayout()
        Me.JumpGroup.SuspendLayout()
        Me.OptionTab.SuspendLayout()
        Me.Set1TabPage.SuspendLayout()
        Me.Set2TabPage.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubToolBarGroup.SuspendLayout()
        Me.WebHomeGroup.SuspendLayout()
        Me.GrepFileSearchGroup.SuspendLayout()
        Me.StringSearchGroup.SuspendLayout()
        Me.OutFileCopyGroup.SuspendLayout()
        Me.Set3TabPage.SuspendLayout()
        Me.SubFolderGroup.SuspendLayout()
        Me.TextFileGroup.SuspendLayout()
        Me.Memo2DoGroup.SuspendLayout()
        Me.Set4TabPage.SuspendLayout()
        Me.TargetLineReadGroup.SuspendLayout()
        Me.FExtensionGroup.SuspendLayout()
        Me.ScrnTitleGroup.SuspendLayout()
        Me.Set5TabPage.SuspendLayout()
        Me.OtherProcessOpenGroup.SuspendLayout()
        Me.KeySendGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'DecideButton
        '
        Me.DecideButton.BackColor = System.Drawing.Color.Gray
        Me.DecideButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.DecideButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DecideButton.ForeColor = System.Drawing.Color.White
        Me.DecideButton.Location = New System.Drawing.Point(256, 293)
        Me.DecideButton.Name = "DecideButton"
        Me.DecideButton.Size = New System.Drawing.Size(75, 23)
        Me.DecideButton.TabIndex = 0
        Me.DecideButton.Text = "OK"
        Me.DecideButton.UseVisualStyleBackColor = False
        '
        'PrintSetGroup
        '
        Me.PrintSetGroup.Controls.Add(Me.YesHeaderRadio)
        Me.PrintSetGroup.Controls.Add(Me.HeaderLabel)
        Me.PrintSetGroup.Controls.Add(Me.NoHeaderRadio)
        Me.PrintSetGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PrintSetGroup.Location = New System.Drawing.Point(8, 16)
        Me.PrintSetGroup.Name = "PrintSetGroup"
        Me.PrintSetGroup.Size = New System.Drawing.Size(376, 48)
        Me.PrintSetGroup.TabIndex = 4
        Me.PrintSetGroup.TabStop = False
        Me.PrintSetGroup.Text = "印刷設定"
        Me.OptionFormToolTip.SetToolTip(Me.PrintSetGroup, "印刷時における「ページ数、ファイル名」のヘッダ出力")
        '
        'YesHeaderRadio
        '
        Me.YesHeaderRadio.Checked = True
        Me.YesHeaderRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesHeaderRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesHeaderRadio.Location = New System.Drawing.Point(320, 18)
        Me.YesHeaderRadio.Name = "YesHeaderRadio"
        Me.YesHeaderRadio.Size = New System.Drawing.Size(40, 20)
        Me.YesHeaderRadio.TabIndex = 7
        Me.YesHeaderRadio.TabStop = True
        Me.YesHeaderRadio.Text = "有"
        Me.YesHeaderRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HeaderLabel.Location = New System.Drawing.Point(16, 18)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(80, 20)
        Me.HeaderLabel.TabIndex = 5
        Me.HeaderLabel.Text = "ヘッダ使用"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoHeaderRadio
        '
        Me.NoHeaderRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoHeaderRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoHeaderRadio.Location = New System.Drawing.Point(256, 18)
        Me.NoHeaderRadio.Name = "NoHeaderRadio"
        Me.NoHeaderRadio.Size = New System.Drawing.Size(40, 20)
        Me.NoHeaderRadio.TabIndex = 6
        Me.NoHeaderRadio.Text = "無"
        Me.NoHeaderRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EnDecodeGroup
        '
        Me.EnDecodeGroup.Controls.Add(Me.YesPassRadio)
        Me.EnDecodeGroup.Controls.Add(Me.PasswordLabel)
        Me.EnDecodeGroup.Controls.Add(Me.NoPassRadio)
        Me.EnDecodeGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EnDecodeGroup.Location = New System.Drawing.Point(8, 72)
        Me.EnDecodeGroup.Name = "EnDecodeGroup"
        Me.EnDecodeGroup.Size = New System.Drawing.Size(376, 48)
        Me.EnDecodeGroup.TabIndex = 8
        Me.EnDecodeGroup.TabStop = False
        Me.EnDecodeGroup.Text = "暗号化・復号化"
        Me.OptionFormToolTip.SetToolTip(Me.EnDecodeGroup, "テキスト暗号化・復号化におけるパスワード入力")
        '
        'YesPassRadio
        '
        Me.YesPassRadio.Checked = True
        Me.YesPassRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesPassRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesPassRadio.Location = New System.Drawing.Point(320, 18)
        Me.YesPassRadio.Name = "YesPassRadio"
        Me.YesPassRadio.Size = New System.Drawing.Size(40, 20)
        Me.YesPassRadio.TabIndex = 11
        Me.YesPassRadio.TabStop = True
        Me.YesPassRadio.Text = "有"
        Me.YesPassRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PasswordLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PasswordLabel.Location = New System.Drawing.Point(16, 18)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(80, 20)
        Me.PasswordLabel.TabIndex = 9
        Me.PasswordLabel.Text = "パスワード"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoPassRadio
        '
        Me.NoPassRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoPassRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoPassRadio.Location = New System.Drawing.Point(256, 18)
        Me.NoPassRadio.Name = "NoPassRadio"
        Me.NoPassRadio.Size = New System.Drawing.Size(40, 20)
        Me.NoPassRadio.TabIndex = 10
        Me.NoPassRadio.Text = "無"
        Me.NoPassRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JumpGroup
        '
        Me.JumpGroup.Controls.Add(Me.WordJumpRadio)
        Me.JumpGroup.Controls.Add(Me.ByteJumpRadio)
        Me.JumpGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JumpGroup.Location = New System.Drawing.Point(8, 128)
        Me.JumpGroup.Name = "JumpGroup"
        Me.JumpGroup.Size = New System.Drawing.Size(376, 48)
        Me.JumpGroup.TabIndex = 12
        Me.JumpGroup.TabStop = False
        Me.JumpGroup.Text = "文字列操作単位"
        Me.OptionFormToolTip.SetToolTip(Me.JumpGroup, "文字列操作する際のカウント単位")
        '
        'WordJumpRadio
        '
        Me.WordJumpRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WordJumpRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.WordJumpRadio.Location = New System.Drawing.Point(256, 18)
        Me.WordJumpRadio.Name = "WordJumpRadio"
        Me.WordJumpRadio.Size = New System.Drawing.Size(80, 20)
        Me.WordJumpRadio.TabIndex = 14
        Me.WordJumpRadio.Text = "文字数"
        Me.WordJumpRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ByteJumpRadio
        '
        Me.ByteJumpRadio.Checked = True
        Me.ByteJumpRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ByteJumpRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ByteJumpRadio.Location = New System.Drawing.Point(56, 18)
        Me.ByteJumpRadio.Name = "ByteJumpRadio"
        Me.ByteJumpRadio.Size = New System.Drawing.Size(80, 20)
        Me.ByteJumpRadio.TabIndex = 13
        Me.ByteJumpRadio.TabStop = True
        Me.ByteJumpRadio.Text = "バイト数"
        Me.ByteJumpRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptionTab
        '
        Me.OptionTab.Controls.Add(Me.Set1TabPage)
        Me.OptionTab.Controls.Add(Me.Set2TabPage)
        Me.OptionTab.Controls.Add(Me.Set3TabPage)
        Me.OptionTab.Controls.Add(Me.Set4TabPage)
        Me.OptionTab.Controls.Add(Me.Set5TabPage)
        Me.OptionTab.Location = New System.Drawing.Point(8, 8)
        Me.OptionTab.Name = "OptionTab"
        Me.OptionTab.SelectedIndex = 0
        Me.OptionTab.Size = New System.Drawing.Size(400, 277)
        Me.OptionTab.TabIndex = 3
        '
        'Set1TabPage
        '
        Me.Set1TabPage.Controls.Add(Me.KeySendGroup)
        Me.Set1TabPage.Controls.Add(Me.PrintSetGroup)
        Me.Set1TabPage.Controls.Add(Me.EnDecodeGroup)
        Me.Set1TabPage.Controls.Add(Me.JumpGroup)
        Me.Set1TabPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Set1TabPage.Location = New System.Drawing.Point(4, 21)
        Me.Set1TabPage.Name = "Set1TabPage"
        Me.Set1TabPage.Size = New System.Drawing.Size(392, 252)
        Me.Set1TabPage.TabIndex = 0
        Me.Set1TabPage.Text = "≪１≫"
        Me.Set1TabPage.UseVisualStyleBackColor = True
        '
        'Set2TabPage
        '
        Me.Set2TabPage.Controls.Add(Me.PictureBox1)
        Me.Set2TabPage.Controls.Add(Me.SubToolBarGroup)
        Me.Set2TabPage.Controls.Add(Me.WebHomeGroup)
        Me.Set2TabPage.Controls.Add(Me.GrepFileSearchGroup)
        Me.Set2TabPage.Controls.Add(Me.StringSearchGroup)
        Me.Set2TabPage.Controls.Add(Me.OutFileCopyGroup)
        Me.Set2TabPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Set2TabPage.Location = New System.Drawing.Point(4, 21)
        Me.Set2TabPage.Name = "Set2TabPage"
        Me.Set2TabPage.Size = New System.Drawing.Size(392, 252)
        Me.Set2TabPage.TabIndex = 1
        Me.Set2TabPage.Text = "≪２≫"
        Me.Set2TabPage.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(232, 146)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'SubToolBarGroup
        '
        Me.SubToolBarGroup.Controls.Add(Me.YesSubToolRadio)
        Me.SubToolBarGroup.Controls.Add(Me.SubToolBarLabel)
        Me.SubToolBarGroup.Controls.Add(Me.NoSubToolRadio)
        Me.SubToolBarGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SubToolBarGroup.Location = New System.Drawing.Point(8, 72)
        Me.SubToolBarGroup.Name = "SubToolBarGroup"
        Me.SubToolBarGroup.Size = New System.Drawing.Size(376, 48)
        Me.SubToolBarGroup.TabIndex = 22
        Me.SubToolBarGroup.TabStop = False
        Me.SubToolBarGroup.Text = "サブツールバー"
        Me.OptionFormToolTip.SetToolTip(Me.SubToolBarGroup, "サブツールバーの表示")
        '
        'YesSubToolRadio
        '
        Me.YesSubToolRadio.Checked = True
        Me.YesSubToolRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesSubToolRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesSubToolRadio.Location = New System.Drawing.Point(320, 18)
        Me.YesSubToolRadio.Name = "YesSubToolRadio"
        Me.YesSubToolRadio.Size = New System.Drawing.Size(40, 20)
        Me.YesSubToolRadio.TabIndex = 25
        Me.YesSubToolRadio.TabStop = True
        Me.YesSubToolRadio.Text = "有"
        Me.YesSubToolRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SubToolBarLabel
        '
        Me.SubToolBarLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SubToolBarLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SubToolBarLabel.Location = New System.Drawing.Point(16, 18)
        Me.SubToolBarLabel.Name = "SubToolBarLabel"
        Me.SubToolBarLabel.Size = New System.Drawing.Size(80, 20)
        Me.SubToolBarLabel.TabIndex = 23
        Me.SubToolBarLabel.Text = "初期表示"
        Me.SubToolBarLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoSubToolRadio
        '
        Me.NoSubToolRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoSubToolRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoSubToolRadio.Location = New System.Drawing.Point(256, 18)
        Me.NoSubToolRadio.Name = "NoSubToolRadio"
        Me.NoSubToolRadio.Size = New System.Drawing.Size(40, 20)
        Me.NoSubToolRadio.TabIndex = 24
        Me.NoSubToolRadio.Text = "無"
        Me.NoSubToolRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WebHomeGroup
        '
        Me.WebHomeGroup.Controls.Add(Me.WebHomeBox)
        Me.WebHomeGroup.Controls.Add(Me.WebHomeLabel)
        Me.WebHomeGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WebHomeGroup.Location = New System.Drawing.Point(8, 16)
        Me.WebHomeGroup.Name = "WebHomeGroup"
        Me.WebHomeGroup.Size = New System.Drawing.Size(376, 48)
        Me.WebHomeGroup.TabIndex = 19
        Me.WebHomeGroup.TabStop = False
        Me.WebHomeGroup.Text = "Ｗｅｂホーム"
        Me.OptionFormToolTip.SetToolTip(Me.WebHomeGroup, "Ｗｅｂ起動時におけるホームＵＲＬ設定")
        '
        'WebHomeBox
        '
        Me.WebHomeBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WebHomeBox.Location = New System.Drawing.Point(96, 18)
        Me.WebHomeBox.MaxLength = 0
        Me.WebHomeBox.Name = "WebHomeBox"
        Me.WebHomeBox.Size = New System.Drawing.Size(272, 19)
        Me.WebHomeBox.TabIndex = 21
        Me.WebHomeBox.Text = "http://www."
        '
        'WebHomeLabel
        '
        Me.WebHomeLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WebHomeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.WebHomeLabel.Location = New System.Drawing.Point(16, 18)
        Me.WebHomeLabel.Name = "WebHomeLabel"
        Me.WebHomeLabel.Size = New System.Drawing.Size(70, 20)
        Me.WebHomeLabel.TabIndex = 20
        Me.WebHomeLabel.Text = "アドレス"
        Me.WebHomeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrepFileSearchGroup
        '
        Me.GrepFileSearchGroup.Controls.Add(Me.YesErrorRadio)
        Me.GrepFileSearchGroup.Controls.Add(Me.GrepFileSearchLabel)
        Me.GrepFileSearchGroup.Controls.Add(Me.NoErrorRadio)
        Me.GrepFileSearchGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GrepFileSearchGroup.Location = New System.Drawing.Point(8, 128)
        Me.GrepFileSearchGroup.Name = "GrepFileSearchGroup"
        Me.GrepFileSearchGroup.Size = New System.Drawing.Size(216, 48)
        Me.GrepFileSearchGroup.TabIndex = 26
        Me.GrepFileSearchGroup.TabStop = False
        Me.GrepFileSearchGroup.Text = "Ｇｒｅｐ・ファイル検索"
        Me.OptionFormToolTip.SetToolTip(Me.GrepFileSearchGroup, "Ｇｒｅｐ・ファイル検索時におけるエラーＭＳＧ出力")
        '
        'YesErrorRadio
        '
        Me.YesErrorRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesErrorRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesErrorRadio.Location = New System.Drawing.Point(168, 18)
        Me.YesErrorRadio.Name = "YesErrorRadio"
        Me.YesErrorRadio.Size = New System.Drawing.Size(40, 20)
        Me.YesErrorRadio.TabIndex = 29
        Me.YesErrorRadio.Text = "有"
        Me.YesErrorRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrepFileSearchLabel
        '
        Me.GrepFileSearchLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GrepFileSearchLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GrepFileSearchLabel.Location = New System.Drawing.Point(16, 18)
        Me.GrepFileSearchLabel.Name = "GrepFileSearchLabel"
        Me.GrepFileSearchLabel.Size = New System.Drawing.Size(80, 20)
        Me.GrepFileSearchLabel.TabIndex = 27
        Me.GrepFileSearchLabel.Text = "エラー出力"
        Me.GrepFileSearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoErrorRadio
        '
        Me.NoErrorRadio.Checked = True
        Me.NoErrorRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoErrorRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoErrorRadio.Location = New System.Drawing.Point(104, 18)
        Me.NoErrorRadio.Name = "NoErrorRadio"
        Me.NoErrorRadio.Size = New System.Drawing.Size(40, 20)
        Me.NoErrorRadio.TabIndex = 28
        Me.NoErrorRadio.TabStop = True
        Me.NoErrorRadio.Text = "無"
        Me.NoErrorRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StringSearchGroup
        '
        Me.StringSearchGroup.Controls.Add(Me.Label2)
        Me.StringSearchGroup.Controls.Add(Me.Label1)
        Me.StringSearchGroup.Controls.Add(Me.DirectFixRadio0)
        Me.StringSearchGroup.Controls.Add(Me.DirectFixRadio4)
        Me.StringSearchGroup.Controls.Add(Me.DirectFixRadio3)
        Me.StringSearchGroup.Controls.Add(Me.DirectFixRadio2)
        Me.StringSearchGroup.Controls.Add(Me.DirectFixRadio1)
        Me.StringSearchGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StringSearchGroup.Location = New System.Drawing.Point(8, 184)
        Me.StringSearchGroup.Name = "StringSearchGroup"
        Me.StringSearchGroup.Size = New System.Drawing.Size(376, 48)
        Me.StringSearchGroup.TabIndex = 33
        Me.StringSearchGroup.TabStop = False
        Me.StringSearchGroup.Text = "テキスト検索方向の固定"
        Me.OptionFormToolTip.SetToolTip(Me.StringSearchGroup, "テキスト検索時の初期条件")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(350, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = ">>"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(82, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "<<"
        '
        'DirectFixRadio0
        '
        Me.DirectFixRadio0.Checked = True
        Me.DirectFixRadio0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirectFixRadio0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DirectFixRadio0.Location = New System.Drawing.Point(24, 18)
        Me.DirectFixRadio0.Name = "DirectFixRadio0"
        Me.DirectFixRadio0.Size = New System.Drawing.Size(40, 20)
        Me.DirectFixRadio0.TabIndex = 34
        Me.DirectFixRadio0.TabStop = True
        Me.DirectFixRadio0.Text = "無"
        Me.DirectFixRadio0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DirectFixRadio4
        '
        Me.DirectFixRadio4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirectFixRadio4.ForeColor = System.Drawing.Color.Blue
        Me.DirectFixRadio4.Location = New System.Drawing.Point(296, 18)
        Me.DirectFixRadio4.Name = "DirectFixRadio4"
        Me.DirectFixRadio4.Size = New System.Drawing.Size(56, 20)
        Me.DirectFixRadio4.TabIndex = 39
        Me.DirectFixRadio4.Text = "末尾"
        Me.DirectFixRadio4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DirectFixRadio3
        '
        Me.DirectFixRadio3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirectFixRadio3.ForeColor = System.Drawing.Color.Blue
        Me.DirectFixRadio3.Location = New System.Drawing.Point(232, 18)
        Me.DirectFixRadio3.Name = "DirectFixRadio3"
        Me.DirectFixRadio3.Size = New System.Drawing.Size(56, 20)
        Me.DirectFixRadio3.TabIndex = 38
        Me.DirectFixRadio3.Text = "前へ"
        Me.DirectFixRadio3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DirectFixRadio2
        '
        Me.DirectFixRadio2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirectFixRadio2.ForeColor = System.Drawing.Color.Blue
        Me.DirectFixRadio2.Location = New System.Drawing.Point(168, 18)
        Me.DirectFixRadio2.Name = "DirectFixRadio2"
        Me.DirectFixRadio2.Size = New System.Drawing.Size(56, 20)
        Me.DirectFixRadio2.TabIndex = 37
        Me.DirectFixRadio2.Text = "次へ"
        Me.DirectFixRadio2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DirectFixRadio1
        '
        Me.DirectFixRadio1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DirectFixRadio1.ForeColor = System.Drawing.Color.Blue
        Me.DirectFixRadio1.Location = New System.Drawing.Point(104, 18)
        Me.DirectFixRadio1.Name = "DirectFixRadio1"
        Me.DirectFixRadio1.Size = New System.Drawing.Size(56, 20)
        Me.DirectFixRadio1.TabIndex = 36
        Me.DirectFixRadio1.Text = "先頭"
        Me.DirectFixRadio1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OutFileCopyGroup
        '
        Me.OutFileCopyGroup.Controls.Add(Me.YesCopyRadio)
        Me.OutFileCopyGroup.Controls.Add(Me.NoCopyRadio)
        Me.OutFileCopyGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OutFileCopyGroup.ForeColor = System.Drawing.Color.Blue
        Me.OutFileCopyGroup.Location = New System.Drawing.Point(256, 128)
        Me.OutFileCopyGroup.Name = "OutFileCopyGroup"
        Me.OutFileCopyGroup.Size = New System.Drawing.Size(128, 48)
        Me.OutFileCopyGroup.TabIndex = 30
        Me.OutFileCopyGroup.TabStop = False
        Me.OutFileCopyGroup.Text = "<結果ﾌｧｲﾙｺﾋﾟｰ>"
        Me.OptionFormToolTip.SetToolTip(Me.OutFileCopyGroup, "Ｇｒｅｐ・ファイル検索結果の指定フォルダへのコピー")
        '
        'YesCopyRadio
        '
        Me.YesCopyRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesCopyRadio.Location = New System.Drawing.Point(72, 18)
        Me.YesCopyRadio.Name = "YesCopyRadio"
        Me.YesCopyRadio.Size = New System.Drawing.Size(40, 20)
        Me.YesCopyRadio.TabIndex = 32
        Me.YesCopyRadio.Text = "有"
        Me.YesCopyRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoCopyRadio
        '
        Me.NoCopyRadio.Checked = True
        Me.NoCopyRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoCopyRadio.Location = New System.Drawing.Point(24, 18)
        Me.NoCopyRadio.Name = "NoCopyRadio"
        Me.NoCopyRadio.Size = New System.Drawing.Size(40, 20)
        Me.NoCopyRadio.TabIndex = 31
        Me.NoCopyRadio.TabStop = True
        Me.NoCopyRadio.Text = "無"
        Me.NoCopyRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Set3TabPage
        '
        Me.Set3TabPage.Controls.Add(Me.SubFolderGroup)
        Me.Set3TabPage.Controls.Add(Me.TextFileGroup)
        Me.Set3TabPage.Controls.Add(Me.Memo2DoGroup)
        Me.Set3TabPage.Location = New System.Drawing.Point(4, 21)
        Me.Set3TabPage.Name = "Set3TabPage"
        Me.Set3TabPage.Size = New System.Drawing.Size(392, 252)
        Me.Set3TabPage.TabIndex = 2
        Me.Set3TabPage.Text = "≪３≫"
        Me.Set3TabPage.UseVisualStyleBackColor = True
        '
        'SubFolderGroup
        '
        Me.SubFolderGroup.Controls.Add(Me.YesSubFolderRadio)
        Me.SubFolderGroup.Controls.Add(Me.NoSubFolderRadio)
        Me.SubFolderGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SubFolderGroup.Location = New System.Drawing.Point(8, 184)
        Me.SubFolderGroup.Name = "SubFolderGroup"
        Me.SubFolderGroup.Size = New System.Drawing.Size(376, 48)
        Me.SubFolderGroup.TabIndex = 53
        Me.SubFolderGroup.TabStop = False
        Me.SubFolderGroup.Text = "サブフォルダ（Ｇｒｅｐ／ファイル検索）"
        Me.OptionFormToolTip.SetToolTip(Me.SubFolderGroup, "Ｇｒｅｐ・ファイル検索時のサブフォルダ検索条件")
        '
        'YesSubFolderRadio
        '
        Me.YesSubFolderRadio.Checked = True
        Me.YesSubFolderRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesSubFolderRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesSubFolderRadio.Location = New System.Drawing.Point(256, 18)
        Me.YesSubFolderRadio.Name = "YesSubFolderRadio"
        Me.YesSubFolderRadio.Size = New System.Drawing.Size(96, 20)
        Me.YesSubFolderRadio.TabIndex = 55
        Me.YesSubFolderRadio.TabStop = True
        Me.YesSubFolderRadio.Text = "対象にする"
        Me.YesSubFolderRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoSubFolderRadio
        '
        Me.NoSubFolderRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoSubFolderRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoSubFolderRadio.Location = New System.Drawing.Point(56, 18)
        Me.NoSubFolderRadio.Name = "NoSubFolderRadio"
        Me.NoSubFolderRadio.Size = New System.Drawing.Size(112, 20)
        Me.NoSubFolderRadio.TabIndex = 54
        Me.NoSubFolderRadio.Text = "対象にしない"
        Me.NoSubFolderRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextFileGroup
        '
        Me.TextFileGroup.Controls.Add(Me.TextPartReadCheck)
        Me.TextFileGroup.Controls.Add(Me.Label3)
        Me.TextFileGroup.Controls.Add(Me.MaxByteLabel)
        Me.TextFileGroup.Controls.Add(Me.MaxSizeBox)
        Me.TextFileGroup.Controls.Add(Me.MaxSizeLabel)
        Me.TextFileGroup.Controls.Add(Me.YesRCDCrlfRadio)
        Me.TextFileGroup.Controls.Add(Me.NoRCDCrlfRadio)
        Me.TextFileGroup.Controls.Add(Me.RCDCRLFLabel)
        Me.TextFileGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextFileGroup.Location = New System.Drawing.Point(8, 72)
        Me.TextFileGroup.Name = "TextFileGroup"
        Me.TextFileGroup.Size = New System.Drawing.Size(376, 104)
        Me.TextFileGroup.TabIndex = 44
        Me.TextFileGroup.TabStop = False
        Me.TextFileGroup.Text = "テキストファイル警告・補正"
        Me.OptionFormToolTip.SetToolTip(Me.TextFileGroup, "テキストに対する各種警告・補正")
        '
        'TextPartReadCheck
        '
        Me.TextPartReadCheck.Checked = True
        Me.TextPartReadCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TextPartReadCheck.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextPartReadCheck.ForeColor = System.Drawing.Color.Red
        Me.TextPartReadCheck.Location = New System.Drawing.Point(216, 72)
        Me.TextPartReadCheck.Name = "TextPartReadCheck"
        Me.TextPartReadCheck.Size = New System.Drawing.Size(144, 20)
        Me.TextPartReadCheck.TabIndex = 52
        Me.TextPartReadCheck.Text = "超過→ﾃｷｽﾄ部分読込"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 20)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "※０バイト指定で、警告なし"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaxByteLabel
        '
        Me.MaxByteLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaxByteLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaxByteLabel.Location = New System.Drawing.Point(280, 48)
        Me.MaxByteLabel.Name = "MaxByteLabel"
        Me.MaxByteLabel.Size = New System.Drawing.Size(80, 20)
        Me.MaxByteLabel.TabIndex = 50
        Me.MaxByteLabel.Text = "バイト以上"
        Me.MaxByteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaxSizeBox
        '
        Me.MaxSizeBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaxSizeBox.Location = New System.Drawing.Point(112, 48)
        Me.MaxSizeBox.MaxLength = 0
        Me.MaxSizeBox.Name = "MaxSizeBox"
        Me.MaxSizeBox.Size = New System.Drawing.Size(160, 19)
        Me.MaxSizeBox.TabIndex = 49
        Me.MaxSizeBox.Text = "0"
        Me.MaxSizeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MaxSizeLabel
        '
        Me.MaxSizeLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaxSizeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MaxSizeLabel.Location = New System.Drawing.Point(16, 48)
        Me.MaxSizeLabel.Name = "MaxSizeLabel"
        Me.MaxSizeLabel.Size = New System.Drawing.Size(88, 20)
        Me.MaxSizeLabel.TabIndex = 48
        Me.MaxSizeLabel.Text = "②警告サイズ"
        Me.MaxSizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'YesRCDCrlfRadio
        '
        Me.YesRCDCrlfRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesRCDCrlfRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesRCDCrlfRadio.Location = New System.Drawing.Point(320, 18)
        Me.YesRCDCrlfRadio.Name = "YesRCDCrlfRadio"
        Me.YesRCDCrlfRadio.Size = New System.Drawing.Size(40, 20)
        Me.YesRCDCrlfRadio.TabIndex = 47
        Me.YesRCDCrlfRadio.Text = "有"
        Me.YesRCDCrlfRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoRCDCrlfRadio
        '
        Me.NoRCDCrlfRadio.Checked = True
        Me.NoRCDCrlfRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoRCDCrlfRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoRCDCrlfRadio.Location = New System.Drawing.Point(256, 18)
        Me.NoRCDCrlfRadio.Name = "NoRCDCrlfRadio"
        Me.NoRCDCrlfRadio.Size = New System.Drawing.Size(40, 20)
        Me.NoRCDCrlfRadio.TabIndex = 46
        Me.NoRCDCrlfRadio.TabStop = True
        Me.NoRCDCrlfRadio.Text = "無"
        Me.NoRCDCrlfRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RCDCRLFLabel
        '
        Me.RCDCRLFLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCDCRLFLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RCDCRLFLabel.Location = New System.Drawing.Point(16, 18)
        Me.RCDCRLFLabel.Name = "RCDCRLFLabel"
        Me.RCDCRLFLabel.Size = New System.Drawing.Size(191, 20)
        Me.RCDCRLFLabel.TabIndex = 45
        Me.RCDCRLFLabel.Text = "①改行コード補正（CRLFに統一）"
        Me.RCDCRLFLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Memo2DoGroup
        '
        Me.Memo2DoGroup.Controls.Add(Me.NewOpenRadio)
        Me.Memo2DoGroup.Controls.Add(Me.NextOpenRadio)
        Me.Memo2DoGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Memo2DoGroup.Location = New System.Drawing.Point(8, 16)
        Me.Memo2DoGroup.Name = "Memo2DoGroup"
        Me.Memo2DoGroup.Size = New System.Drawing.Size(376, 48)
        Me.Memo2DoGroup.TabIndex = 41
        Me.Memo2DoGroup.TabStop = False
        Me.Memo2DoGroup.Text = "めもめも起動"
        Me.OptionFormToolTip.SetToolTip(Me.Memo2DoGroup, "めもめも起動時の起動条件")
        '
        'NewOpenRadio
        '
        Me.NewOpenRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NewOpenRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NewOpenRadio.Location = New System.Drawing.Point(256, 18)
        Me.NewOpenRadio.Name = "NewOpenRadio"
        Me.NewOpenRadio.Size = New System.Drawing.Size(96, 20)
        Me.NewOpenRadio.TabIndex = 43
        Me.NewOpenRadio.Text = "新規に開く"
        Me.NewOpenRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NextOpenRadio
        '
        Me.NextOpenRadio.Checked = True
        Me.NextOpenRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextOpenRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NextOpenRadio.Location = New System.Drawing.Point(56, 18)
        Me.NextOpenRadio.Name = "NextOpenRadio"
        Me.NextOpenRadio.Size = New System.Drawing.Size(96, 20)
        Me.NextOpenRadio.TabIndex = 42
        Me.NextOpenRadio.TabStop = True
        Me.NextOpenRadio.Text = "次面で開く"
        Me.NextOpenRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Set4TabPage
        '
        Me.Set4TabPage.Controls.Add(Me.TargetLineReadGroup)
        Me.Set4TabPage.Controls.Add(Me.FExtensionGroup)
        Me.Set4TabPage.Controls.Add(Me.ScrnTitleGroup)
        Me.Set4TabPage.Location = New System.Drawing.Point(4, 21)
        Me.Set4TabPage.Name = "Set4TabPage"
        Me.Set4TabPage.Size = New System.Drawing.Size(392, 252)
        Me.Set4TabPage.TabIndex = 3
        Me.Set4TabPage.Text = "≪４≫"
        Me.Set4TabPage.UseVisualStyleBackColor = True
        '
        'TargetLineReadGroup
        '
        Me.TargetLineReadGroup.Controls.Add(Me.ClearButton)
        Me.TargetLineReadGroup.Controls.Add(Me.Label7)
        Me.TargetLineReadGroup.Controls.Add(Me.ToTargetLineBox)
        Me.TargetLineReadGroup.Controls.Add(Me.Label5)
        Me.TargetLineReadGroup.Controls.Add(Me.Label6)
        Me.TargetLineReadGroup.Controls.Add(Me.FromTargetLineBox)
        Me.TargetLineReadGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TargetLineReadGroup.Location = New System.Drawing.Point(8, 160)
        Me.TargetLineReadGroup.Name = "TargetLineReadGroup"
        Me.TargetLineReadGroup.Size = New System.Drawing.Size(376, 72)
        Me.TargetLineReadGroup.TabIndex = 63
        Me.TargetLineReadGroup.TabStop = False
        Me.TargetLineReadGroup.Text = "指定行間読込"
        Me.OptionFormToolTip.SetToolTip(Me.TargetLineReadGroup, "指定行間読込を行う際の開始行・終了行の設定")
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.White
        Me.ClearButton.ForeColor = System.Drawing.Color.Red
        Me.ClearButton.Location = New System.Drawing.Point(336, 42)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(30, 23)
        Me.ClearButton.TabIndex = 69
        Me.ClearButton.Text = "Ｃ"
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(306, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "行まで"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToTargetLineBox
        '
        Me.ToTargetLineBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToTargetLineBox.Location = New System.Drawing.Point(176, 18)
        Me.ToTargetLineBox.MaxLength = 0
        Me.ToTargetLineBox.Name = "ToTargetLineBox"
        Me.ToTargetLineBox.Size = New System.Drawing.Size(130, 19)
        Me.ToTargetLineBox.TabIndex = 66
        Me.ToTargetLineBox.Text = "0"
        Me.ToTargetLineBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(16, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 20)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "※０行指定で、全行読込"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(146, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 20)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "行～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FromTargetLineBox
        '
        Me.FromTargetLineBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FromTargetLineBox.Location = New System.Drawing.Point(16, 18)
        Me.FromTargetLineBox.MaxLength = 0
        Me.FromTargetLineBox.Name = "FromTargetLineBox"
        Me.FromTargetLineBox.Size = New System.Drawing.Size(130, 19)
        Me.FromTargetLineBox.TabIndex = 64
        Me.FromTargetLineBox.Text = "0"
        Me.FromTargetLineBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FExtensionGroup
        '
        Me.FExtensionGroup.Controls.Add(Me.FExtensionBox)
        Me.FExtensionGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FExtensionGroup.Location = New System.Drawing.Point(8, 96)
        Me.FExtensionGroup.Name = "FExtensionGroup"
        Me.FExtensionGroup.Size = New System.Drawing.Size(376, 56)
        Me.FExtensionGroup.TabIndex = 61
        Me.FExtensionGroup.TabStop = False
        Me.FExtensionGroup.Text = "取扱テキストファイル拡張子"
        Me.OptionFormToolTip.SetToolTip(Me.FExtensionGroup, "取扱ファイル拡張子の設定")
        '
        'FExtensionBox
        '
        Me.FExtensionBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FExtensionBox.Location = New System.Drawing.Point(16, 22)
        Me.FExtensionBox.MaxLength = 0
        Me.FExtensionBox.Name = "FExtensionBox"
        Me.FExtensionBox.Size = New System.Drawing.Size(344, 19)
        Me.FExtensionBox.TabIndex = 62
        '
        'ScrnTitleGroup
        '
        Me.ScrnTitleGroup.Controls.Add(Me.Label4)
        Me.ScrnTitleGroup.Controls.Add(Me.ScrnTitleSizeLabel)
        Me.ScrnTitleGroup.Controls.Add(Me.ScrnTitleSizeBox)
        Me.ScrnTitleGroup.Controls.Add(Me.ScrnTitleLabel)
        Me.ScrnTitleGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ScrnTitleGroup.Location = New System.Drawing.Point(8, 16)
        Me.ScrnTitleGroup.Name = "ScrnTitleGroup"
        Me.ScrnTitleGroup.Size = New System.Drawing.Size(376, 72)
        Me.ScrnTitleGroup.TabIndex = 56
        Me.ScrnTitleGroup.TabStop = False
        Me.ScrnTitleGroup.Text = "各画面タイトル名称"
        Me.OptionFormToolTip.SetToolTip(Me.ScrnTitleGroup, "タイトルバー等の表示文字数制限")
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(16, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 20)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "※０文字指定で、全桁表示"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScrnTitleSizeLabel
        '
        Me.ScrnTitleSizeLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ScrnTitleSizeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ScrnTitleSizeLabel.Location = New System.Drawing.Point(288, 18)
        Me.ScrnTitleSizeLabel.Name = "ScrnTitleSizeLabel"
        Me.ScrnTitleSizeLabel.Size = New System.Drawing.Size(60, 20)
        Me.ScrnTitleSizeLabel.TabIndex = 59
        Me.ScrnTitleSizeLabel.Text = "文字まで"
        Me.ScrnTitleSizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScrnTitleSizeBox
        '
        Me.ScrnTitleSizeBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ScrnTitleSizeBox.Location = New System.Drawing.Point(104, 18)
        Me.ScrnTitleSizeBox.MaxLength = 0
        Me.ScrnTitleSizeBox.Name = "ScrnTitleSizeBox"
        Me.ScrnTitleSizeBox.Size = New System.Drawing.Size(176, 19)
        Me.ScrnTitleSizeBox.TabIndex = 58
        Me.ScrnTitleSizeBox.Text = "0"
        Me.ScrnTitleSizeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ScrnTitleLabel
        '
        Me.ScrnTitleLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ScrnTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ScrnTitleLabel.Location = New System.Drawing.Point(16, 18)
        Me.ScrnTitleLabel.Name = "ScrnTitleLabel"
        Me.ScrnTitleLabel.Size = New System.Drawing.Size(75, 20)
        Me.ScrnTitleLabel.TabIndex = 57
        Me.ScrnTitleLabel.Text = "表示文字数"
        Me.ScrnTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Set5TabPage
        '
        Me.Set5TabPage.Controls.Add(Me.OtherProcessOpenGroup)
        Me.Set5TabPage.Location = New System.Drawing.Point(4, 21)
        Me.Set5TabPage.Name = "Set5TabPage"
        Me.Set5TabPage.Size = New System.Drawing.Size(392, 252)
        Me.Set5TabPage.TabIndex = 4
        Me.Set5TabPage.Text = "≪５≫"
        Me.Set5TabPage.UseVisualStyleBackColor = True
        '
        'OtherProcessOpenGroup
        '
        Me.OtherProcessOpenGroup.Controls.Add(Me.YesOtherProcessRadio)
        Me.OtherProcessOpenGroup.Controls.Add(Me.NoOtherProcessRadio)
        Me.OtherProcessOpenGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OtherProcessOpenGroup.Location = New System.Drawing.Point(8, 16)
        Me.OtherProcessOpenGroup.Name = "OtherProcessOpenGroup"
        Me.OtherProcessOpenGroup.Size = New System.Drawing.Size(376, 48)
        Me.OtherProcessOpenGroup.TabIndex = 70
        Me.OtherProcessOpenGroup.TabStop = False
        Me.OtherProcessOpenGroup.Text = "他プロセスで開いている書込禁止ファイルへのアクセス"
        Me.OptionFormToolTip.SetToolTip(Me.OtherProcessOpenGroup, "他プロセスで開いている書込禁止ファイルへのアクセス可否")
        '
        'YesOtherProcessRadio
        '
        Me.YesOtherProcessRadio.Checked = True
        Me.YesOtherProcessRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesOtherProcessRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesOtherProcessRadio.Location = New System.Drawing.Point(256, 18)
        Me.YesOtherProcessRadio.Name = "YesOtherProcessRadio"
        Me.YesOtherProcessRadio.Size = New System.Drawing.Size(100, 20)
        Me.YesOtherProcessRadio.TabIndex = 72
        Me.YesOtherProcessRadio.TabStop = True
        Me.YesOtherProcessRadio.Text = "許可する"
        Me.YesOtherProcessRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoOtherProcessRadio
        '
        Me.NoOtherProcessRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoOtherProcessRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoOtherProcessRadio.Location = New System.Drawing.Point(56, 18)
        Me.NoOtherProcessRadio.Name = "NoOtherProcessRadio"
        Me.NoOtherProcessRadio.Size = New System.Drawing.Size(100, 20)
        Me.NoOtherProcessRadio.TabIndex = 71
        Me.NoOtherProcessRadio.Text = "許可しない"
        Me.NoOtherProcessRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptDefaultButton
        '
        Me.OptDefaultButton.BackColor = System.Drawing.Color.Black
        Me.OptDefaultButton.ForeColor = System.Drawing.Color.Lime
        Me.OptDefaultButton.Location = New System.Drawing.Point(8, 293)
        Me.OptDefaultButton.Name = "OptDefaultButton"
        Me.OptDefaultButton.Size = New System.Drawing.Size(88, 23)
        Me.OptDefaultButton.TabIndex = 2
        Me.OptDefaultButton.Text = "デフォルト"
        Me.OptionFormToolTip.SetToolTip(Me.OptDefaultButton, "初期状態に戻す")
        Me.OptDefaultButton.UseVisualStyleBackColor = False
        '
        'CanButton
        '
        Me.CanButton.BackColor = System.Drawing.Color.Gray
        Me.CanButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CanButton.ForeColor = System.Drawing.Color.White
        Me.CanButton.Location = New System.Drawing.Point(331, 293)
        Me.CanButton.Name = "CanButton"
        Me.CanButton.Size = New System.Drawing.Size(75, 23)
        Me.CanButton.TabIndex = 1
        Me.CanButton.Text = "Cancel"
        Me.CanButton.UseVisualStyleBackColor = False
        '
        'KeySendGroup
        '
        Me.KeySendGroup.Controls.Add(Me.YesKeySendRadio)
        Me.KeySendGroup.Controls.Add(Me.KeySendLabel)
        Me.KeySendGroup.Controls.Add(Me.NoKeySendRadio)
        Me.KeySendGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KeySendGroup.Location = New System.Drawing.Point(8, 184)
        Me.KeySendGroup.Name = "KeySendGroup"
        Me.KeySendGroup.Size = New System.Drawing.Size(376, 48)
        Me.KeySendGroup.TabIndex = 15
        Me.KeySendGroup.TabStop = False
        Me.KeySendGroup.Text = "キー送信"
        Me.OptionFormToolTip.SetToolTip(Me.KeySendGroup, "キー送信の事前走行確認メッセージ有無の設定")
        '
        'YesKeySendRadio
        '
        Me.YesKeySendRadio.Checked = True
        Me.YesKeySendRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YesKeySendRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.YesKeySendRadio.Location = New System.Drawing.Point(320, 18)
        Me.YesKeySendRadio.Name = "YesKeySendRadio"
        Me.YesKeySendRadio.Size = New System.Drawing.Size(40, 20)
        Me.YesKeySendRadio.TabIndex = 18
        Me.YesKeySendRadio.TabStop = True
        Me.YesKeySendRadio.Text = "有"
        Me.YesKeySendRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeySendLabel
        '
        Me.KeySendLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KeySendLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.KeySendLabel.Location = New System.Drawing.Point(16, 18)
        Me.KeySendLabel.Name = "KeySendLabel"
        Me.KeySendLabel.Size = New System.Drawing.Size(94, 20)
        Me.KeySendLabel.TabIndex = 16
        Me.KeySendLabel.Text = "事前走行確認"
        Me.KeySendLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoKeySendRadio
        '
        Me.NoKeySendRadio.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoKeySendRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NoKeySendRadio.Location = New System.Drawing.Point(256, 18)
        Me.NoKeySendRadio.Name = "NoKeySendRadio"
        Me.NoKeySendRadio.Size = New System.Drawing.Size(40, 20)
        Me.NoKeySendRadio.TabIndex = 17
        Me.NoKeySendRadio.Text = "無"
        Me.NoKeySendRadio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptionForm
        '
        Me.AcceptButton = Me.DecideButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
        Me.CancelButton = Me.CanButton
        Me.Text = "オプション設定"
        Me.ClientSize = New System.Drawing.Size(419, 323)
        Me.ControlBox = False
        Me.Controls.Add(Me.CanButton)
        Me.Controls.Add(Me.OptDefaultButton)
        Me.Controls.Add(Me.OptionTab)
        Me.Controls.Add(Me.DecideButton)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.PrintSetGroup.ResumeLayout(False)
        Me.EnDecodeGroup.ResumeLayout(False)
        Me.JumpGroup.ResumeLayout(False)
        Me.OptionTab.ResumeLayout(False)
        Me.Set1TabPage.ResumeLayout(False)
        Me.Set2TabPage.ResumeLayout(False)
        Me.Set2TabPage.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SubToolBarGroup.ResumeLayout(False)
        Me.WebHomeGroup.ResumeLayout(False)
        Me.WebHomeGroup.PerformLayout()
        Me.GrepFileSearchGroup.ResumeLayout(False)
        Me.StringSearchGroup.ResumeLayout(False)
        Me.StringSearchGroup.PerformLayout()
        Me.OutFileCopyGroup.ResumeLayout(False)
        Me.Set3TabPage.ResumeLayout(False)
        Me.SubFolderGroup.ResumeLayout(False)
        Me.TextFileGroup.ResumeLayout(False)
        Me.TextFileGroup.PerformLayout()
        Me.Memo2DoGroup.ResumeLayout(False)
        Me.Set4TabPage.ResumeLayout(False)
        Me.TargetLineReadGroup.ResumeLayout(False)
        Me.TargetLineReadGroup.PerformLayout()
        Me.FExtensionGroup.ResumeLayout(False)
        Me.FExtensionGroup.PerformLayout()
        Me.ScrnTitleGroup.ResumeLayout(False)
        Me.ScrnTitleGroup.PerformLayout()
        Me.Set5TabPage.ResumeLayout(False)
        Me.OtherProcessOpenGroup.ResumeLayout(False)
        Me.KeySendGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrowserForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer


    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents GoButton As System.Windows.Forms.Button
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents ChangeButton As System.Windows.Forms.Button
    Friend WithEvents WebHomeButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents NewWindowButton As System.Windows.Forms.Button
    Friend WithEvents UrlButton As System.Windows.Forms.Button
    Friend WithEvents StrSizeButton As System.Windows.Forms.Button
    Friend WithEvents ViewPercentButton As System.Windows.Forms.Button
    Friend WithEvents BrowserFromToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents WebTabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents NewTabMoveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TabCloseButton As System.Windows.Forms.Button
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrowserForm))
        Me.BackButton = New System.Windows.Forms.Button
        Me.GoButton = New System.Windows.Forms.Button
        Me.UpdateButton = New System.Windows.Forms.Button
        Me.StrSizeButton = New System.Windows.Forms.Button
        Me.ChangeButton = New System.Windows.Forms.Button
        Me.WebHomeButton = New System.Windows.Forms.Button
        Me.StopButton = New System.Windows.Forms.Button
        Me.NewWindowButton = New System.Windows.Forms.Button
        Me.UrlButton = New System.Windows.Forms.Button
        Me.ViewPercentButton = New System.Windows.Forms.Button
        Me.BrowserFromToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.NewTabMoveCheck = New System.Windows.Forms.CheckBox
        Me.TabCloseButton = New System.Windows.Forms.Button
        Me.WebTabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.WebTabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackButton
        '
        Me.BackButton.BackColor = System.Drawing.Color.Gray
        Me.BackButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackButton.ForeColor = System.Drawing.Color.White
        Me.BackButton.Image = CType(resources.GetObject("BackButton.Image"), System.Drawing.Image)
        Me.BackButton.Location = New System.Drawing.Point(0, 0)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(40, 23)
        Me.BackButton.TabIndex = 0
        Me.BrowserFromToolTip.SetToolTip(Me.BackButton, "戻る")
        Me.BackButton.UseVisualStyleBackColor = False
        '
        'GoButton
        '
        Me.GoButton.BackColor = System.Drawing.Color.Gray
        Me.GoButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GoButton.ForeColor = System.Drawing.Color.White
        Me.GoButton.Image = CType(resources.GetObject("GoButton.Image"), System.Drawing.Image)
        Me.GoButton.Location = New System.Drawing.Point(40, 0)
        Me.GoButton.Name = "GoButton"
        Me.GoButton.Size = New System.Drawing.Size(40, 23)
        Me.GoButton.TabIndex = 1
        Me.BrowserFromToolTip.SetToolTip(Me.GoButton, "進む")
        Me.GoButton.UseVisualStyleBackColor = False
        '
        'UpdateButton
        '
        Me.UpdateButton.BackColor = System.Drawing.Color.Gray
        Me.UpdateButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UpdateButton.ForeColor = System.Drawing.Color.White
        Me.UpdateButton.Image = CType(resources.GetObject("UpdateButton.Image"), System.Drawing.Image)
        Me.UpdateButton.Location = New System.Drawing.Point(80, 0)
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(40, 23)
        Me.UpdateButton.TabIndex = 2
        Me.BrowserFromToolTip.SetToolTip(Me.UpdateButton, "更新")
        Me.UpdateButton.UseVisualStyleBackColor = False
        '
        'StrSizeButton
        '
        Me.StrSizeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StrSizeButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StrSizeButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StrSizeButton.Location = New System.Drawing.Point(280, 0)
        Me.StrSizeButton.Name = "StrSizeButton"
        Me.StrSizeButton.Size = New System.Drawing.Size(40, 23)
        Me.StrSizeButton.TabIndex = 7
        Me.StrSizeButton.Text = "Size"
        Me.BrowserFromToolTip.SetToolTip(Me.StrSizeButton, "文字サイズ変更")
        Me.StrSizeButton.UseVisualStyleBackColor = False
        '
        'ChangeButton
        '
        Me.ChangeButton.BackColor = System.Drawing.Color.Gray
        Me.ChangeButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChangeButton.ForeColor = System.Drawing.Color.Aqua
        Me.ChangeButton.Location = New System.Drawing.Point(552, 0)
        Me.ChangeButton.Name = "ChangeButton"
        Me.ChangeButton.Size = New System.Drawing.Size(40, 23)
        Me.ChangeButton.TabIndex = 12
        Me.ChangeButton.Text = "▽"
        Me.BrowserFromToolTip.SetToolTip(Me.ChangeButton, "めもめも４本体へ遷移")
        Me.ChangeButton.UseVisualStyleBackColor = False
        '
        'WebHomeButton
        '
        Me.WebHomeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.WebHomeButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WebHomeButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WebHomeButton.Image = CType(resources.GetObject("WebHomeButton.Image"), System.Drawing.Image)
        Me.WebHomeButton.Location = New System.Drawing.Point(200, 0)
        Me.WebHomeButton.Name = "WebHomeButton"
        Me.WebHomeButton.Size = New System.Drawing.Size(40, 23)
        Me.WebHomeButton.TabIndex = 5
        Me.BrowserFromToolTip.SetToolTip(Me.WebHomeButton, "ホームへ")
        Me.WebHomeButton.UseVisualStyleBackColor = False
        '
        'StopButton
        '
        Me.StopButton.BackColor = System.Drawing.Color.Gray
        Me.StopButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StopButton.ForeColor = System.Drawing.Color.White
        Me.StopButton.Image = CType(resources.GetObject("StopButton.Image"), System.Drawing.Image)
        Me.StopButton.Location = New System.Drawing.Point(120, 0)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(40, 23)
        Me.StopButton.TabIndex = 3
        Me.BrowserFromToolTip.SetToolTip(Me.StopButton, "中止")
        Me.StopButton.UseVisualStyleBackColor = False
        '
        'NewWindowButton
        '
        Me.NewWindowButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.NewWindowButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NewWindowButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewWindowButton.Image = CType(resources.GetObject("NewWindowButton.Image"), System.Drawing.Image)
        Me.NewWindowButton.Location = New System.Drawing.Point(320, 0)
        Me.NewWindowButton.Name = "NewWindowButton"
        Me.NewWindowButton.Size = New System.Drawing.Size(40, 23)
        Me.NewWindowButton.TabIndex = 8
        Me.BrowserFromToolTip.SetToolTip(Me.NewWindowButton, "新しいタブで開く")
        Me.NewWindowButton.UseVisualStyleBackColor = False
        '
        'UrlButton
        '
        Me.UrlButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.UrlButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UrlButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UrlButton.Image = CType(resources.GetObject("UrlButton.Image"), System.Drawing.Image)
        Me.UrlButton.Location = New System.Drawing.Point(240, 0)
        Me.UrlButton.Name = "UrlButton"
        Me.UrlButton.Size = New System.Drawing.Size(40, 23)
        Me.UrlButton.TabIndex = 6
        Me.BrowserFromToolTip.SetToolTip(Me.UrlButton, "ＵＲＬ編集・履歴選択")
        Me.UrlButton.UseVisualStyleBackColor = False
        '
        'ViewPercentButton
        '
        Me.ViewPercentButton.BackColor = System.Drawing.Color.Gray
        Me.ViewPercentButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ViewPercentButton.ForeColor = System.Drawing.Color.White
        Me.ViewPercentButton.Image = CType(resources.GetObject("ViewPercentButton.Image"), System.Drawing.Image)
        Me.ViewPercentButton.Location = New System.Drawing.Point(160, 0)
        Me.ViewPercentButton.Name = "ViewPercentButton"
        Me.ViewPercentButton.Size = New System.Drawing.Size(40, 23)
        Me.ViewPercentButton.TabIndex = 4
        Me.BrowserFromToolTip.SetToolTip(Me.ViewPercentButton, "透過度変更")
        Me.ViewPercentButton.UseVisualStyleBackColor = False
        '
        'NewTabMoveCheck
        '
        Me.NewTabMoveCheck.Checked = True
        Me.NewTabMoveCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NewTabMoveCheck.ForeColor = System.Drawing.Color.Blue
        Me.NewTabMoveCheck.Location = New System.Drawing.Point(400, 0)
        Me.NewTabMoveCheck.Name = "NewTabMoveCheck"
        Me.NewTabMoveCheck.Size = New System.Drawing.Size(80, 23)
        Me.NewTabMoveCheck.TabIndex = 11
        Me.NewTabMoveCheck.Text = "新ﾀﾌﾞ遷移"
        Me.BrowserFromToolTip.SetToolTip(Me.NewTabMoveCheck, "新タブへの自動遷移")
        '
        'TabCloseButton
        '
        Me.TabCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabCloseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabCloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabCloseButton.Image = CType(resources.GetObject("TabCloseButton.Image"), System.Drawing.Image)
        Me.TabCloseButton.Location = New System.Drawing.Point(360, 0)
        Me.TabCloseButton.Name = "TabCloseButton"
        Me.TabCloseButton.Size = New System.Drawing.Size(30, 23)
        Me.TabCloseButton.TabIndex = 9
        Me.BrowserFromToolTip.SetToolTip(Me.TabCloseButton, "指定タブを閉じる")
        Me.TabCloseButton.UseVisualStyleBackColor = False
        '
        'WebTabControl
        '
        Me.WebTabControl.Controls.Add(Me.TabPage1)
        Me.WebTabControl.Location = New System.Drawing.Point(0, 23)
        Me.WebTabControl.Name = "WebTabControl"
        Me.WebTabControl.SelectedIndex = 0
        Me.WebTabControl.ShowToolTips = True
        Me.WebTabControl.Size = New System.Drawing.Size(592, 22)
        Me.WebTabControl.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(584, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'WebBrowser
        '
        Me.WebBrowser.Location = New System.Drawing.Point(0, 45)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(588, 323)
        Me.WebBrowser.TabIndex = 14
        '
        'BrowserForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
        Me.ClientSize = New System.Drawing.Size(592, 373)
        Me.Controls.Add(Me.WebBrowser)
        Me.Controls.Add(Me.TabCloseButton)
        Me.Controls.Add(Me.NewTabMoveCheck)
        Me.Controls.Add(Me.WebTabControl)
        Me.Controls.Add(Me.ViewPercentButton)
        Me.Controls.Add(Me.UrlButton)
        Me.Controls.Add(Me.NewWindowButton)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.WebHomeButton)
        Me.Controls.Add(Me.ChangeButton)
        Me.Controls.Add(Me.StrSizeButton)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.GoButton)
        Me.Controls.Add(Me.BackButton)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BrowserForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "めもめも４ブラウザ"
        Me.WebTabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

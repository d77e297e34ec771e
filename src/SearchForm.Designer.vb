Partial Class SearchForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchForm))
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.HeadRadio = New System.Windows.Forms.RadioButton()
        Me.NextRadio = New System.Windows.Forms.RadioButton()
        Me.BackRadio = New System.Windows.Forms.RadioButton()
        Me.EndRadio = New System.Windows.Forms.RadioButton()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.DirectGroup = New System.Windows.Forms.GroupBox()
        Me.SearchCombo = New System.Windows.Forms.ComboBox()
        Me.SizeCheck = New System.Windows.Forms.CheckBox()
        Me.ReplaceLabel = New System.Windows.Forms.Label()
        Me.ReplaceBox = New System.Windows.Forms.TextBox()
        Me.ReplaceButton = New System.Windows.Forms.Button()
        Me.RepFullButton = New System.Windows.Forms.Button()
        Me.ModeButton = New System.Windows.Forms.Button()
        Me.ReturnSetButton = New System.Windows.Forms.Button()
        Me.TabSetButton = New System.Windows.Forms.Button()
        Me.JumpButton = New System.Windows.Forms.Button()
        Me.SearchFormToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.InputHistoryButton = New System.Windows.Forms.Button()
        Me.SearchHoldButton = New System.Windows.Forms.Button()
        Me.SearchNoHoldButton = New System.Windows.Forms.Button()
        Me.NextWndwCheck = New System.Windows.Forms.CheckBox()
        Me.DoubleSizeCheck = New System.Windows.Forms.CheckBox()
        Me.DirectGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'SearchLabel
        '
        Me.SearchLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SearchLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SearchLabel.Location = New System.Drawing.Point(8, 8)
        Me.SearchLabel.Name = "SearchLabel"
        Me.SearchLabel.Size = New System.Drawing.Size(50, 20)
        Me.SearchLabel.TabIndex = 0
        Me.SearchLabel.Text = "検索 ："
        Me.SearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(8, 104)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchButton.TabIndex = 10
        Me.SearchButton.Text = "検索"
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(410, 104)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 16
        Me.CloseButton.Text = "閉じる"
        '
        'HeadRadio
        '
        Me.HeadRadio.Location = New System.Drawing.Point(24, 16)
        Me.HeadRadio.Name = "HeadRadio"
        Me.HeadRadio.Size = New System.Drawing.Size(65, 20)
        Me.HeadRadio.TabIndex = 3
        Me.HeadRadio.Text = "先頭～"
        '
        'NextRadio
        '
        Me.NextRadio.Checked = True
        Me.NextRadio.Location = New System.Drawing.Point(128, 16)
        Me.NextRadio.Name = "NextRadio"
        Me.NextRadio.Size = New System.Drawing.Size(65, 20)
        Me.NextRadio.TabIndex = 4
        Me.NextRadio.TabStop = True
        Me.NextRadio.Text = "次へ"
        '
        'BackRadio
        '
        Me.BackRadio.Location = New System.Drawing.Point(232, 16)
        Me.BackRadio.Name = "BackRadio"
        Me.BackRadio.Size = New System.Drawing.Size(65, 20)
        Me.BackRadio.TabIndex = 5
        Me.BackRadio.Text = "前へ"
        '
        'EndRadio
        '
        Me.EndRadio.Location = New System.Drawing.Point(336, 16)
        Me.EndRadio.Name = "EndRadio"
        Me.EndRadio.Size = New System.Drawing.Size(65, 20)
        Me.EndRadio.TabIndex = 6
        Me.EndRadio.Text = "末尾～"
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.White
        Me.ClearButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ClearButton.ForeColor = System.Drawing.Color.Red
        Me.ClearButton.Location = New System.Drawing.Point(123, 104)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(40, 23)
        Me.ClearButton.TabIndex = 12
        Me.ClearButton.Text = "Ｃ"
        Me.SearchFormToolTip.SetToolTip(Me.ClearButton, "入力内容のクリア")
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'DirectGroup
        '
        Me.DirectGroup.BackColor = System.Drawing.SystemColors.Control
        Me.DirectGroup.Controls.Add(Me.HeadRadio)
        Me.DirectGroup.Controls.Add(Me.NextRadio)
        Me.DirectGroup.Controls.Add(Me.BackRadio)
        Me.DirectGroup.Controls.Add(Me.EndRadio)
        Me.DirectGroup.ForeColor = System.Drawing.Color.Blue
        Me.DirectGroup.Location = New System.Drawing.Point(65, 32)
        Me.DirectGroup.Name = "DirectGroup"
        Me.DirectGroup.Size = New System.Drawing.Size(420, 42)
        Me.DirectGroup.TabIndex = 2
        Me.DirectGroup.TabStop = False
        Me.DirectGroup.Text = "方向"
        '
        'SearchCombo
        '
        Me.SearchCombo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SearchCombo.Location = New System.Drawing.Point(65, 8)
        Me.SearchCombo.MaxDropDownItems = 10
        Me.SearchCombo.Name = "SearchCombo"
        Me.SearchCombo.Size = New System.Drawing.Size(420, 20)
        Me.SearchCombo.TabIndex = 1
        '
        'SizeCheck
        '
        Me.SizeCheck.Location = New System.Drawing.Point(16, 80)
        Me.SizeCheck.Name = "SizeCheck"
        Me.SizeCheck.Size = New System.Drawing.Size(152, 20)
        Me.SizeCheck.TabIndex = 7
        Me.SizeCheck.Text = "大文字と小文字を区別"
        '
        'ReplaceLabel
        '
        Me.ReplaceLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ReplaceLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ReplaceLabel.Location = New System.Drawing.Point(8, 145)
        Me.ReplaceLabel.Name = "ReplaceLabel"
        Me.ReplaceLabel.Size = New System.Drawing.Size(50, 20)
        Me.ReplaceLabel.TabIndex = 17
        Me.ReplaceLabel.Text = "置換 ："
        Me.ReplaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ReplaceLabel.Visible = False
        '
        'ReplaceBox
        '
        Me.ReplaceBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ReplaceBox.Location = New System.Drawing.Point(65, 145)
        Me.ReplaceBox.MaxLength = 0
        Me.ReplaceBox.Name = "ReplaceBox"
        Me.ReplaceBox.Size = New System.Drawing.Size(420, 19)
        Me.ReplaceBox.TabIndex = 18
        Me.ReplaceBox.Visible = False
        '
        'ReplaceButton
        '
        Me.ReplaceButton.Location = New System.Drawing.Point(8, 175)
        Me.ReplaceButton.Name = "ReplaceButton"
        Me.ReplaceButton.Size = New System.Drawing.Size(75, 23)
        Me.ReplaceButton.TabIndex = 19
        Me.ReplaceButton.Text = "単置換"
        Me.ReplaceButton.Visible = False
        '
        'RepFullButton
        '
        Me.RepFullButton.Location = New System.Drawing.Point(83, 175)
        Me.RepFullButton.Name = "RepFullButton"
        Me.RepFullButton.Size = New System.Drawing.Size(75, 23)
        Me.RepFullButton.TabIndex = 20
        Me.RepFullButton.Text = "一括置換"
        Me.RepFullButton.Visible = False
        '
        'ModeButton
        '
        Me.ModeButton.AccessibleDescription = ""
        Me.ModeButton.BackColor = System.Drawing.SystemColors.Control
        Me.ModeButton.ForeColor = System.Drawing.Color.Green
        Me.ModeButton.Location = New System.Drawing.Point(200, 104)
        Me.ModeButton.Name = "ModeButton"
        Me.ModeButton.Size = New System.Drawing.Size(40, 23)
        Me.ModeButton.TabIndex = 13
        Me.ModeButton.Text = "▲"
        Me.SearchFormToolTip.SetToolTip(Me.ModeButton, "置換画面表示ON／OFF")
        Me.ModeButton.UseVisualStyleBackColor = False
        '
        'ReturnSetButton
        '
        Me.ReturnSetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReturnSetButton.Image = CType(resources.GetObject("ReturnSetButton.Image"), System.Drawing.Image)
        Me.ReturnSetButton.Location = New System.Drawing.Point(385, 175)
        Me.ReturnSetButton.Name = "ReturnSetButton"
        Me.ReturnSetButton.Size = New System.Drawing.Size(50, 23)
        Me.ReturnSetButton.TabIndex = 22
        Me.SearchFormToolTip.SetToolTip(Me.ReturnSetButton, "改行の追加（最後尾）")
        Me.ReturnSetButton.UseVisualStyleBackColor = False
        Me.ReturnSetButton.Visible = False
        '
        'TabSetButton
        '
        Me.TabSetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabSetButton.Image = CType(resources.GetObject("TabSetButton.Image"), System.Drawing.Image)
        Me.TabSetButton.Location = New System.Drawing.Point(435, 175)
        Me.TabSetButton.Name = "TabSetButton"
        Me.TabSetButton.Size = New System.Drawing.Size(50, 23)
        Me.TabSetButton.TabIndex = 23
        Me.SearchFormToolTip.SetToolTip(Me.TabSetButton, "タブの追加（最後尾）")
        Me.TabSetButton.UseVisualStyleBackColor = False
        Me.TabSetButton.Visible = False
        '
        'JumpButton
        '
        Me.JumpButton.AccessibleDescription = ""
        Me.JumpButton.BackColor = System.Drawing.SystemColors.Control
        Me.JumpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JumpButton.Image = CType(resources.GetObject("JumpButton.Image"), System.Drawing.Image)
        Me.JumpButton.Location = New System.Drawing.Point(83, 104)
        Me.JumpButton.Name = "JumpButton"
        Me.JumpButton.Size = New System.Drawing.Size(40, 23)
        Me.JumpButton.TabIndex = 11
        Me.JumpButton.UseVisualStyleBackColor = False
        '
        'InputHistoryButton
        '
        Me.InputHistoryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InputHistoryButton.Image = CType(resources.GetObject("InputHistoryButton.Image"), System.Drawing.Image)
        Me.InputHistoryButton.Location = New System.Drawing.Point(335, 175)
        Me.InputHistoryButton.Name = "InputHistoryButton"
        Me.InputHistoryButton.Size = New System.Drawing.Size(50, 23)
        Me.InputHistoryButton.TabIndex = 21
        Me.SearchFormToolTip.SetToolTip(Me.InputHistoryButton, "履歴の追加（最後尾）")
        Me.InputHistoryButton.UseVisualStyleBackColor = False
        Me.InputHistoryButton.Visible = False
        '
        'SearchHoldButton
        '
        Me.SearchHoldButton.AccessibleDescription = ""
        Me.SearchHoldButton.BackColor = System.Drawing.Color.Black
        Me.SearchHoldButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchHoldButton.ForeColor = System.Drawing.Color.White
        Me.SearchHoldButton.Location = New System.Drawing.Point(290, 104)
        Me.SearchHoldButton.Name = "SearchHoldButton"
        Me.SearchHoldButton.Size = New System.Drawing.Size(40, 23)
        Me.SearchHoldButton.TabIndex = 14
        Me.SearchHoldButton.Text = "●"
        Me.SearchFormToolTip.SetToolTip(Me.SearchHoldButton, "抽出（含む）")
        Me.SearchHoldButton.UseVisualStyleBackColor = False
        '
        'SearchNoHoldButton
        '
        Me.SearchNoHoldButton.AccessibleDescription = ""
        Me.SearchNoHoldButton.BackColor = System.Drawing.Color.White
        Me.SearchNoHoldButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchNoHoldButton.ForeColor = System.Drawing.Color.Black
        Me.SearchNoHoldButton.Location = New System.Drawing.Point(330, 104)
        Me.SearchNoHoldButton.Name = "SearchNoHoldButton"
        Me.SearchNoHoldButton.Size = New System.Drawing.Size(40, 23)
        Me.SearchNoHoldButton.TabIndex = 15
        Me.SearchNoHoldButton.Text = "●"
        Me.SearchFormToolTip.SetToolTip(Me.SearchNoHoldButton, "抽出（含まない）")
        Me.SearchNoHoldButton.UseVisualStyleBackColor = False
        '
        'NextWndwCheck
        '
        Me.NextWndwCheck.Location = New System.Drawing.Point(184, 80)
        Me.NextWndwCheck.Name = "NextWndwCheck"
        Me.NextWndwCheck.Size = New System.Drawing.Size(148, 20)
        Me.NextWndwCheck.TabIndex = 8
        Me.NextWndwCheck.Text = "検索終了で次面へ遷移"
        '
        'DoubleSizeCheck
        '
        Me.DoubleSizeCheck.Checked = True
        Me.DoubleSizeCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoubleSizeCheck.Location = New System.Drawing.Point(352, 80)
        Me.DoubleSizeCheck.Name = "DoubleSizeCheck"
        Me.DoubleSizeCheck.Size = New System.Drawing.Size(128, 20)
        Me.DoubleSizeCheck.TabIndex = 9
        Me.DoubleSizeCheck.Text = "全角と半角を区別"
        '
        'SearchForm
        '
        Me.AcceptButton = Me.SearchButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
        Me.CancelButton = Me.CloseButton
        Me.Text = "検索"
        Me.ClientSize = New System.Drawing.Size(491, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.SearchNoHoldButton)
        Me.Controls.Add(Me.SearchHoldButton)
        Me.Controls.Add(Me.DoubleSizeCheck)
        Me.Controls.Add(Me.InputHistoryButton)
        Me.Controls.Add(Me.NextWndwCheck)
        Me.Controls.Add(Me.JumpButton)
        Me.Controls.Add(Me.TabSetButton)
        Me.Controls.Add(Me.ReturnSetButton)
        Me.Controls.Add(Me.ModeButton)
        Me.Controls.Add(Me.RepFullButton)
        Me.Controls.Add(Me.ReplaceButton)
        Me.Controls.Add(Me.ReplaceBox)
        Me.Controls.Add(Me.ReplaceLabel)
        Me.Controls.Add(Me.SizeCheck)
        Me.Controls.Add(Me.SearchCombo)
        Me.Controls.Add(Me.DirectGroup)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchLabel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SearchForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.DirectGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents HeadRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NextRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BackRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EndRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents DirectGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SearchCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SizeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ReplaceLabel As System.Windows.Forms.Label
    Friend WithEvents ReplaceBox As System.Windows.Forms.TextBox
    Friend WithEvents ReplaceButton As System.Windows.Forms.Button
    Friend WithEvents RepFullButton As System.Windows.Forms.Button
    Friend WithEvents ModeButton As System.Windows.Forms.Button
    Friend WithEvents ReturnSetButton As System.Windows.Forms.Button
    Friend WithEvents TabSetButton As System.Windows.Forms.Button
    Friend WithEvents JumpButton As System.Windows.Forms.Button
    Friend WithEvents SearchFormToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents NextWndwCheck As System.Windows.Forms.CheckBox
    Friend WithEvents InputHistoryButton As System.Windows.Forms.Button
    Friend WithEvents SearchHoldButton As System.Windows.Forms.Button
    Friend WithEvents SearchNoHoldButton As System.Windows.Forms.Button
    Friend WithEvents DoubleSizeCheck As System.Windows.Forms.CheckBox

#End Region

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents InputBox As System.Windows.Forms.TextBox
    Friend WithEvents InputLabel As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CanButton As System.Windows.Forms.Button
    Friend WithEvents NarrowButton As System.Windows.Forms.Button
    Friend WithEvents WideButton As System.Windows.Forms.Button
    Friend WithEvents HistoryButton As System.Windows.Forms.Button
    Friend WithEvents FolderButton As System.Windows.Forms.Button
    Friend WithEvents ReturnSetButton As System.Windows.Forms.Button
    Friend WithEvents TabSetButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents OrBox As System.Windows.Forms.TextBox
    Friend WithEvents AndBox As System.Windows.Forms.TextBox
    Friend WithEvents OrLabel As System.Windows.Forms.Label
    Friend WithEvents AndLabel As System.Windows.Forms.Label
    Friend WithEvents InputFormToolTip As System.Windows.Forms.ToolTip

    Friend WithEvents WideUseCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BigSmallSizeCheck As System.Windows.Forms.CheckBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputForm))
        Me.InputBox = New System.Windows.Forms.TextBox
        Me.InputLabel = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.CanButton = New System.Windows.Forms.Button
        Me.NarrowButton = New System.Windows.Forms.Button
        Me.WideButton = New System.Windows.Forms.Button
        Me.HistoryButton = New System.Windows.Forms.Button
        Me.FolderButton = New System.Windows.Forms.Button
        Me.ReturnSetButton = New System.Windows.Forms.Button
        Me.TabSetButton = New System.Windows.Forms.Button
        Me.ClearButton = New System.Windows.Forms.Button
        Me.OrBox = New System.Windows.Forms.TextBox
        Me.AndBox = New System.Windows.Forms.TextBox
        Me.OrLabel = New System.Windows.Forms.Label
        Me.AndLabel = New System.Windows.Forms.Label
        Me.BigSmallSizeCheck = New System.Windows.Forms.CheckBox
        Me.InputFormToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.WideUseCheck = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'InputBox
        '
        Me.InputBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InputBox.Location = New System.Drawing.Point(8, 152)
        Me.InputBox.MaxLength = 0
        Me.InputBox.Name = "InputBox"
        Me.InputBox.Size = New System.Drawing.Size(578, 19)
        Me.InputBox.TabIndex = 1
        '
        'InputLabel
        '
        Me.InputLabel.BackColor = System.Drawing.Color.Black
        Me.InputLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InputLabel.ForeColor = System.Drawing.Color.Lime
        Me.InputLabel.Location = New System.Drawing.Point(8, 8)
        Me.InputLabel.Name = "InputLabel"
        Me.InputLabel.Size = New System.Drawing.Size(578, 138)
        Me.InputLabel.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.Color.Gray
        Me.OKButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OKButton.ForeColor = System.Drawing.Color.White
        Me.OKButton.Location = New System.Drawing.Point(8, 201)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 15
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'CanButton
        '
        Me.CanButton.BackColor = System.Drawing.Color.Gray
        Me.CanButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CanButton.ForeColor = System.Drawing.Color.White
        Me.CanButton.Location = New System.Drawing.Point(83, 201)
        Me.CanButton.Name = "CanButton"
        Me.CanButton.Size = New System.Drawing.Size(75, 23)
        Me.CanButton.TabIndex = 16
        Me.CanButton.Text = "Cancel"
        Me.CanButton.UseVisualStyleBackColor = False
        '
        'NarrowButton
        '
        Me.NarrowButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.NarrowButton.Location = New System.Drawing.Point(541, 178)
        Me.NarrowButton.Name = "NarrowButton"
        Me.NarrowButton.Size = New System.Drawing.Size(45, 23)
        Me.NarrowButton.TabIndex = 13
        Me.NarrowButton.Text = "半角"
        Me.InputFormToolTip.SetToolTip(Me.NarrowButton, "選択されたテキストを半角変換")
        Me.NarrowButton.UseVisualStyleBackColor = False
        '
        'WideButton
        '
        Me.WideButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.WideButton.Location = New System.Drawing.Point(541, 201)
        Me.WideButton.Name = "WideButton"
        Me.WideButton.Size = New System.Drawing.Size(45, 23)
        Me.WideButton.TabIndex = 14
        Me.WideButton.Text = "全角"
        Me.InputFormToolTip.SetToolTip(Me.WideButton, "選択されたテキストを全角変換")
        Me.WideButton.UseVisualStyleBackColor = False
        '
        'HistoryButton
        '
        Me.HistoryButton.BackColor = System.Drawing.Color.Black
        Me.HistoryButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HistoryButton.Location = New System.Drawing.Point(455, 201)
        Me.HistoryButton.Name = "HistoryButton"
        Me.HistoryButton.Size = New System.Drawing.Size(75, 23)
        Me.HistoryButton.TabIndex = 12
        Me.HistoryButton.Text = "↑履歴↓"
        Me.InputFormToolTip.SetToolTip(Me.HistoryButton, "入力履歴から選択")
        Me.HistoryButton.UseVisualStyleBackColor = False
        '
        'FolderButton
        '
        Me.FolderButton.BackColor = System.Drawing.SystemColors.Control
        Me.FolderButton.Image = CType(resources.GetObject("FolderButton.Image"), System.Drawing.Image)
        Me.FolderButton.Location = New System.Drawing.Point(8, 172)
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(75, 23)
        Me.FolderButton.TabIndex = 2
        Me.InputFormToolTip.SetToolTip(Me.FolderButton, "フォルダ選択")
        Me.FolderButton.UseVisualStyleBackColor = False
        Me.FolderButton.Visible = False
        '
        'ReturnSetButton
        '
        Me.ReturnSetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReturnSetButton.Image = CType(resources.GetObject("ReturnSetButton.Image"), System.Drawing.Image)
        Me.ReturnSetButton.Location = New System.Drawing.Point(430, 172)
        Me.ReturnSetButton.Name = "ReturnSetButton"
        Me.ReturnSetButton.Size = New System.Drawing.Size(50, 23)
        Me.ReturnSetButton.TabIndex = 10
        Me.InputFormToolTip.SetToolTip(Me.ReturnSetButton, "改行の追加（最後尾）")
        Me.ReturnSetButton.UseVisualStyleBackColor = False
        '
        'TabSetButton
        '
        Me.TabSetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabSetButton.Image = CType(resources.GetObject("TabSetButton.Image"), System.Drawing.Image)
        Me.TabSetButton.Location = New System.Drawing.Point(480, 172)
        Me.TabSetButton.Name = "TabSetButton"
        Me.TabSetButton.Size = New System.Drawing.Size(50, 23)
        Me.TabSetButton.TabIndex = 11
        Me.InputFormToolTip.SetToolTip(Me.TabSetButton, "タブの追加（最後尾）")
        Me.TabSetButton.UseVisualStyleBackColor = False
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.White
        Me.ClearButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ClearButton.ForeColor = System.Drawing.Color.Red
        Me.ClearButton.Location = New System.Drawing.Point(400, 172)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(30, 23)
        Me.ClearButton.TabIndex = 9
        Me.ClearButton.Text = "Ｃ"
        Me.InputFormToolTip.SetToolTip(Me.ClearButton, "入力内容のクリア")
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'OrBox
        '
        Me.OrBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OrBox.Location = New System.Drawing.Point(135, 172)
        Me.OrBox.MaxLength = 1
        Me.OrBox.Name = "OrBox"
        Me.OrBox.Size = New System.Drawing.Size(30, 19)
        Me.OrBox.TabIndex = 4
        Me.OrBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputFormToolTip.SetToolTip(Me.OrBox, "OR条件記号の指定")
        '
        'AndBox
        '
        Me.AndBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AndBox.Location = New System.Drawing.Point(200, 172)
        Me.AndBox.MaxLength = 1
        Me.AndBox.Name = "AndBox"
        Me.AndBox.Size = New System.Drawing.Size(30, 19)
        Me.AndBox.TabIndex = 6
        Me.AndBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputFormToolTip.SetToolTip(Me.AndBox, "AND条件記号の指定")
        '
        'OrLabel
        '
        Me.OrLabel.BackColor = System.Drawing.Color.Black
        Me.OrLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OrLabel.ForeColor = System.Drawing.Color.Yellow
        Me.OrLabel.Location = New System.Drawing.Point(100, 172)
        Me.OrLabel.Name = "OrLabel"
        Me.OrLabel.Size = New System.Drawing.Size(35, 19)
        Me.OrLabel.TabIndex = 3
        Me.OrLabel.Text = "OR"
        Me.OrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AndLabel
        '
        Me.AndLabel.BackColor = System.Drawing.Color.Black
        Me.AndLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AndLabel.ForeColor = System.Drawing.Color.Aqua
        Me.AndLabel.Location = New System.Drawing.Point(165, 172)
        Me.AndLabel.Name = "AndLabel"
        Me.AndLabel.Size = New System.Drawing.Size(35, 19)
        Me.AndLabel.TabIndex = 5
        Me.AndLabel.Text = "AND"
        Me.AndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BigSmallSizeCheck
        '
        Me.BigSmallSizeCheck.ForeColor = System.Drawing.Color.Blue
        Me.BigSmallSizeCheck.Location = New System.Drawing.Point(240, 172)
        Me.BigSmallSizeCheck.Name = "BigSmallSizeCheck"
        Me.BigSmallSizeCheck.Size = New System.Drawing.Size(152, 20)
        Me.BigSmallSizeCheck.TabIndex = 7
        Me.BigSmallSizeCheck.Text = "大文字と小文字を区別"
        '
        'WideUseCheck
        '
        Me.WideUseCheck.ForeColor = System.Drawing.Color.Blue
        Me.WideUseCheck.Location = New System.Drawing.Point(167, 203)
        Me.WideUseCheck.Name = "WideUseCheck"
        Me.WideUseCheck.Size = New System.Drawing.Size(282, 20)
        Me.WideUseCheck.TabIndex = 8
        Me.WideUseCheck.Text = "（汎用チェックボックス）"
        '
        'InputForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
        Me.CancelButton = Me.CanButton
        Me.Text = "Input Box"
        Me.ClientSize = New System.Drawing.Size(594, 233)
        Me.ControlBox = False
        Me.Controls.Add(Me.WideUseCheck)
        Me.Controls.Add(Me.BigSmallSizeCheck)
        Me.Controls.Add(Me.AndLabel)
        Me.Controls.Add(Me.OrLabel)
        Me.Controls.Add(Me.AndBox)
        Me.Controls.Add(Me.OrBox)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.TabSetButton)
        Me.Controls.Add(Me.ReturnSetButton)
        Me.Controls.Add(Me.FolderButton)
        Me.Controls.Add(Me.HistoryButton)
        Me.Controls.Add(Me.WideButton)
        Me.Controls.Add(Me.NarrowButton)
        Me.Controls.Add(Me.CanButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.InputLabel)
        Me.Controls.Add(Me.InputBox)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InputForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

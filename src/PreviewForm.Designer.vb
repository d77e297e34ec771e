<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewForm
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

    Friend WithEvents PrintPreviewControl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PlusButton As System.Windows.Forms.Button
    Friend WithEvents MinusButton As System.Windows.Forms.Button
    Friend WithEvents PerLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents EqualButton As System.Windows.Forms.Button
    Friend WithEvents PreviewFormToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents PageSetupButton As System.Windows.Forms.Button
    Friend WithEvents AllPagesLabel As System.Windows.Forms.Label
    Friend WithEvents PageNUpDown As System.Windows.Forms.NumericUpDown
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PreviewForm))
        Me.PrintPreviewControl = New System.Windows.Forms.PrintPreviewControl
        Me.CloseButton = New System.Windows.Forms.Button
        Me.PlusButton = New System.Windows.Forms.Button
        Me.MinusButton = New System.Windows.Forms.Button
        Me.PerLabel = New System.Windows.Forms.Label
        Me.EqualButton = New System.Windows.Forms.Button
        Me.PageNUpDown = New System.Windows.Forms.NumericUpDown
        Me.PreviewFormToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintButton = New System.Windows.Forms.Button
        Me.PageSetupButton = New System.Windows.Forms.Button
        Me.AllPagesLabel = New System.Windows.Forms.Label
        CType(Me.PageNUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintPreviewControl
        '
        Me.PrintPreviewControl.AutoZoom = False
        Me.PrintPreviewControl.Location = New System.Drawing.Point(0, 23)
        Me.PrintPreviewControl.Name = "PrintPreviewControl"
        Me.PrintPreviewControl.Size = New System.Drawing.Size(542, 250)
        Me.PrintPreviewControl.TabIndex = 9
        Me.PrintPreviewControl.Zoom = 0.5
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Gray
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseButton.ForeColor = System.Drawing.Color.White
        Me.CloseButton.Location = New System.Drawing.Point(0, 0)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'PlusButton
        '
        Me.PlusButton.BackColor = System.Drawing.Color.Gray
        Me.PlusButton.ForeColor = System.Drawing.Color.Yellow
        Me.PlusButton.Location = New System.Drawing.Point(170, 0)
        Me.PlusButton.Name = "PlusButton"
        Me.PlusButton.Size = New System.Drawing.Size(30, 23)
        Me.PlusButton.TabIndex = 3
        Me.PlusButton.Text = "＋"
        Me.PreviewFormToolTip.SetToolTip(Me.PlusButton, "表示倍率アップ(＋10％)")
        Me.PlusButton.UseVisualStyleBackColor = False
        '
        'MinusButton
        '
        Me.MinusButton.BackColor = System.Drawing.Color.Gray
        Me.MinusButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MinusButton.ForeColor = System.Drawing.Color.Yellow
        Me.MinusButton.Location = New System.Drawing.Point(140, 0)
        Me.MinusButton.Name = "MinusButton"
        Me.MinusButton.Size = New System.Drawing.Size(30, 23)
        Me.MinusButton.TabIndex = 2
        Me.MinusButton.Text = "－"
        Me.PreviewFormToolTip.SetToolTip(Me.MinusButton, "表示倍率ダウン(－10％)")
        Me.MinusButton.UseVisualStyleBackColor = False
        '
        'PerLabel
        '
        Me.PerLabel.BackColor = System.Drawing.Color.Black
        Me.PerLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PerLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PerLabel.ForeColor = System.Drawing.Color.Lime
        Me.PerLabel.Location = New System.Drawing.Point(90, 0)
        Me.PerLabel.Name = "PerLabel"
        Me.PerLabel.Size = New System.Drawing.Size(50, 23)
        Me.PerLabel.TabIndex = 1
        Me.PerLabel.Text = "50%"
        Me.PerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EqualButton
        '
        Me.EqualButton.BackColor = System.Drawing.Color.Gray
        Me.EqualButton.ForeColor = System.Drawing.Color.Aqua
        Me.EqualButton.Location = New System.Drawing.Point(200, 0)
        Me.EqualButton.Name = "EqualButton"
        Me.EqualButton.Size = New System.Drawing.Size(50, 23)
        Me.EqualButton.TabIndex = 4
        Me.EqualButton.Text = "等倍"
        Me.PreviewFormToolTip.SetToolTip(Me.EqualButton, "表示倍率を等倍に変更(100％)")
        Me.EqualButton.UseVisualStyleBackColor = False
        '
        'PageNUpDown
        '
        Me.PageNUpDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PageNUpDown.Location = New System.Drawing.Point(462, 0)
        Me.PageNUpDown.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.PageNUpDown.Name = "PageNUpDown"
        Me.PageNUpDown.Size = New System.Drawing.Size(80, 22)
        Me.PageNUpDown.TabIndex = 8
        Me.PageNUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PreviewFormToolTip.SetToolTip(Me.PageNUpDown, "表示ページ数")
        Me.PageNUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.White
        Me.PrintButton.ForeColor = System.Drawing.Color.Red
        Me.PrintButton.Location = New System.Drawing.Point(310, 0)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(50, 23)
        Me.PrintButton.TabIndex = 6
        Me.PrintButton.Text = "印刷"
        Me.PreviewFormToolTip.SetToolTip(Me.PrintButton, "表示テキストを印刷")
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'PageSetupButton
        '
        Me.PageSetupButton.BackColor = System.Drawing.Color.White
        Me.PageSetupButton.ForeColor = System.Drawing.Color.Blue
        Me.PageSetupButton.Location = New System.Drawing.Point(260, 0)
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.Size = New System.Drawing.Size(50, 23)
        Me.PageSetupButton.TabIndex = 5
        Me.PageSetupButton.Text = "設定"
        Me.PreviewFormToolTip.SetToolTip(Me.PageSetupButton, "ページ設定メニューへ")
        Me.PageSetupButton.UseVisualStyleBackColor = False
        '
        'AllPagesLabel
        '
        Me.AllPagesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.AllPagesLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AllPagesLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AllPagesLabel.Location = New System.Drawing.Point(365, 0)
        Me.AllPagesLabel.Name = "AllPagesLabel"
        Me.AllPagesLabel.Size = New System.Drawing.Size(90, 23)
        Me.AllPagesLabel.TabIndex = 7
        Me.AllPagesLabel.Text = "[全] 9999 p"
        Me.AllPagesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PreviewFormToolTip.SetToolTip(Me.AllPagesLabel, "全ページ数")
        Me.AllPagesLabel.Visible = False
        '
        'PreviewForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(542, 273)
        Me.Controls.Add(Me.AllPagesLabel)
        Me.Controls.Add(Me.PageSetupButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.PageNUpDown)
        Me.Controls.Add(Me.EqualButton)
        Me.Controls.Add(Me.PerLabel)
        Me.Controls.Add(Me.MinusButton)
        Me.Controls.Add(Me.PlusButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.PrintPreviewControl)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PreviewForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷プレビュー"
        CType(Me.PageNUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

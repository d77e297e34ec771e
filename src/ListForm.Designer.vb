<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListForm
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListForm))
        Me.TextList = New System.Windows.Forms.ListBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.CanButton = New System.Windows.Forms.Button
        Me.FontBox = New System.Windows.Forms.TextBox
        Me.ListCheckPanel = New System.Windows.Forms.Panel
        Me.ClearButton = New System.Windows.Forms.Button
        Me.AllButton = New System.Windows.Forms.Button
        Me.No10Check = New System.Windows.Forms.CheckBox
        Me.No9Check = New System.Windows.Forms.CheckBox
        Me.No8Check = New System.Windows.Forms.CheckBox
        Me.No7Check = New System.Windows.Forms.CheckBox
        Me.No6Check = New System.Windows.Forms.CheckBox
        Me.No5Check = New System.Windows.Forms.CheckBox
        Me.No4Check = New System.Windows.Forms.CheckBox
        Me.No3Check = New System.Windows.Forms.CheckBox
        Me.No2Check = New System.Windows.Forms.CheckBox
        Me.No1Check = New System.Windows.Forms.CheckBox
        Me.SearchButton = New System.Windows.Forms.Button
        Me.ListFormToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HistoryAddCheck = New System.Windows.Forms.CheckBox
        Me.TextDispButton = New System.Windows.Forms.Button
        Me.ListBoxImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TextWrapButton = New System.Windows.Forms.Button
        Me.TextDispBox = New System.Windows.Forms.TextBox
        Me.ListCheckPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextList
        '
        Me.TextList.ItemHeight = 12
        Me.TextList.Location = New System.Drawing.Point(8, 8)
        Me.TextList.Name = "TextList"
        Me.TextList.Size = New System.Drawing.Size(578, 124)
        Me.TextList.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.Color.Gray
        Me.OKButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OKButton.ForeColor = System.Drawing.Color.White
        Me.OKButton.Location = New System.Drawing.Point(8, 176)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 17
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'CanButton
        '
        Me.CanButton.BackColor = System.Drawing.Color.Gray
        Me.CanButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CanButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CanButton.ForeColor = System.Drawing.Color.White
        Me.CanButton.Location = New System.Drawing.Point(83, 176)
        Me.CanButton.Name = "CanButton"
        Me.CanButton.Size = New System.Drawing.Size(75, 23)
        Me.CanButton.TabIndex = 18
        Me.CanButton.Text = "Cancel"
        Me.CanButton.UseVisualStyleBackColor = False
        '
        'FontBox
        '
        Me.FontBox.BackColor = System.Drawing.Color.White
        Me.FontBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FontBox.Location = New System.Drawing.Point(58, 136)
        Me.FontBox.MaxLength = 0
        Me.FontBox.Multiline = True
        Me.FontBox.Name = "FontBox"
        Me.FontBox.Size = New System.Drawing.Size(184, 35)
        Me.FontBox.TabIndex = 2
        '
        'ListCheckPanel
        '
        Me.ListCheckPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ListCheckPanel.Controls.Add(Me.ClearButton)
        Me.ListCheckPanel.Controls.Add(Me.AllButton)
        Me.ListCheckPanel.Controls.Add(Me.No10Check)
        Me.ListCheckPanel.Controls.Add(Me.No9Check)
        Me.ListCheckPanel.Controls.Add(Me.No8Check)
        Me.ListCheckPanel.Controls.Add(Me.No7Check)
        Me.ListCheckPanel.Controls.Add(Me.No6Check)
        Me.ListCheckPanel.Controls.Add(Me.No5Check)
        Me.ListCheckPanel.Controls.Add(Me.No4Check)
        Me.ListCheckPanel.Controls.Add(Me.No3Check)
        Me.ListCheckPanel.Controls.Add(Me.No2Check)
        Me.ListCheckPanel.Controls.Add(Me.No1Check)
        Me.ListCheckPanel.Location = New System.Drawing.Point(298, 136)
        Me.ListCheckPanel.Name = "ListCheckPanel"
        Me.ListCheckPanel.Size = New System.Drawing.Size(288, 63)
        Me.ListCheckPanel.TabIndex = 4
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.White
        Me.ClearButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ClearButton.ForeColor = System.Drawing.Color.Red
        Me.ClearButton.Location = New System.Drawing.Point(210, 26)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(70, 30)
        Me.ClearButton.TabIndex = 16
        Me.ClearButton.Text = "Clear"
        Me.ListFormToolTip.SetToolTip(Me.ClearButton, "クリア")
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'AllButton
        '
        Me.AllButton.BackColor = System.Drawing.Color.Gray
        Me.AllButton.ForeColor = System.Drawing.Color.White
        Me.AllButton.Location = New System.Drawing.Point(210, 3)
        Me.AllButton.Name = "AllButton"
        Me.AllButton.Size = New System.Drawing.Size(40, 23)
        Me.AllButton.TabIndex = 15
        Me.AllButton.Text = "All"
        Me.ListFormToolTip.SetToolTip(Me.AllButton, "全面を選択／解除")
        Me.AllButton.UseVisualStyleBackColor = False
        '
        'No10Check
        '
        Me.No10Check.Location = New System.Drawing.Point(168, 30)
        Me.No10Check.Name = "No10Check"
        Me.No10Check.Size = New System.Drawing.Size(40, 20)
        Me.No10Check.TabIndex = 14
        Me.No10Check.Text = "10"
        Me.ListFormToolTip.SetToolTip(Me.No10Check, "第10面を選択")
        '
        'No9Check
        '
        Me.No9Check.Location = New System.Drawing.Point(128, 30)
        Me.No9Check.Name = "No9Check"
        Me.No9Check.Size = New System.Drawing.Size(40, 20)
        Me.No9Check.TabIndex = 13
        Me.No9Check.Text = "09"
        Me.ListFormToolTip.SetToolTip(Me.No9Check, "第９面を選択")
        '
        'No8Check
        '
        Me.No8Check.Location = New System.Drawing.Point(88, 30)
        Me.No8Check.Name = "No8Check"
        Me.No8Check.Size = New System.Drawing.Size(40, 20)
        Me.No8Check.TabIndex = 12
        Me.No8Check.Text = "08"
        Me.ListFormToolTip.SetToolTip(Me.No8Check, "第８面を選択")
        '
        'No7Check
        '
        Me.No7Check.Location = New System.Drawing.Point(48, 30)
        Me.No7Check.Name = "No7Check"
        Me.No7Check.Size = New System.Drawing.Size(40, 20)
        Me.No7Check.TabIndex = 11
        Me.No7Check.Text = "07"
        Me.ListFormToolTip.SetToolTip(Me.No7Check, "第７面を選択")
        '
        'No6Check
        '
        Me.No6Check.Location = New System.Drawing.Point(8, 30)
        Me.No6Check.Name = "No6Check"
        Me.No6Check.Size = New System.Drawing.Size(40, 20)
        Me.No6Check.TabIndex = 10
        Me.No6Check.Text = "06"
        Me.ListFormToolTip.SetToolTip(Me.No6Check, "第６面を選択")
        '
        'No5Check
        '
        Me.No5Check.Location = New System.Drawing.Point(168, 5)
        Me.No5Check.Name = "No5Check"
        Me.No5Check.Size = New System.Drawing.Size(40, 20)
        Me.No5Check.TabIndex = 9
        Me.No5Check.Text = "05"
        Me.ListFormToolTip.SetToolTip(Me.No5Check, "第５面を選択")
        '
        'No4Check
        '
        Me.No4Check.Location = New System.Drawing.Point(128, 5)
        Me.No4Check.Name = "No4Check"
        Me.No4Check.Size = New System.Drawing.Size(40, 20)
        Me.No4Check.TabIndex = 8
        Me.No4Check.Text = "04"
        Me.ListFormToolTip.SetToolTip(Me.No4Check, "第４面を選択")
        '
        'No3Check
        '
        Me.No3Check.Location = New System.Drawing.Point(88, 5)
        Me.No3Check.Name = "No3Check"
        Me.No3Check.Size = New System.Drawing.Size(40, 20)
        Me.No3Check.TabIndex = 7
        Me.No3Check.Text = "03"
        Me.ListFormToolTip.SetToolTip(Me.No3Check, "第３面を選択")
        '
        'No2Check
        '
        Me.No2Check.Location = New System.Drawing.Point(48, 5)
        Me.No2Check.Name = "No2Check"
        Me.No2Check.Size = New System.Drawing.Size(40, 20)
        Me.No2Check.TabIndex = 6
        Me.No2Check.Text = "02"
        Me.ListFormToolTip.SetToolTip(Me.No2Check, "第２面を選択")
        '
        'No1Check
        '
        Me.No1Check.Location = New System.Drawing.Point(8, 5)
        Me.No1Check.Name = "No1Check"
        Me.No1Check.Size = New System.Drawing.Size(40, 20)
        Me.No1Check.TabIndex = 5
        Me.No1Check.Text = "01"
        Me.ListFormToolTip.SetToolTip(Me.No1Check, "第１面を選択")
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.Black
        Me.SearchButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SearchButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SearchButton.ForeColor = System.Drawing.Color.Lime
        Me.SearchButton.Location = New System.Drawing.Point(8, 136)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(45, 35)
        Me.SearchButton.TabIndex = 1
        Me.SearchButton.Text = "検索"
        Me.ListFormToolTip.SetToolTip(Me.SearchButton, "ｼｮｰﾄｶｯﾄ：Ctrl+F")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'HistoryAddCheck
        '
        Me.HistoryAddCheck.Location = New System.Drawing.Point(176, 176)
        Me.HistoryAddCheck.Name = "HistoryAddCheck"
        Me.HistoryAddCheck.Size = New System.Drawing.Size(55, 20)
        Me.HistoryAddCheck.TabIndex = 3
        Me.HistoryAddCheck.Text = "追加"
        Me.ListFormToolTip.SetToolTip(Me.HistoryAddCheck, "最後尾へ追加")
        '
        'TextDispButton
        '
        Me.TextDispButton.BackColor = System.Drawing.Color.Gray
        Me.TextDispButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextDispButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextDispButton.ForeColor = System.Drawing.Color.White
        Me.TextDispButton.ImageIndex = 0
        Me.TextDispButton.ImageList = Me.ListBoxImageList
        Me.TextDispButton.Location = New System.Drawing.Point(562, 204)
        Me.TextDispButton.Name = "TextDispButton"
        Me.TextDispButton.Size = New System.Drawing.Size(24, 55)
        Me.TextDispButton.TabIndex = 20
        Me.TextDispButton.UseVisualStyleBackColor = False
        '
        'ListBoxImageList
        '
        Me.ListBoxImageList.ImageStream = CType(resources.GetObject("ListBoxImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListBoxImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ListBoxImageList.Images.SetKeyName(0, "中止.ico")
        Me.ListBoxImageList.Images.SetKeyName(1, "印刷プレビュー.ico")
        Me.ListBoxImageList.Images.SetKeyName(2, "条件改行.ico")
        Me.ListBoxImageList.Images.SetKeyName(3, "強制改行.ico")
        '
        'TextWrapButton
        '
        Me.TextWrapButton.BackColor = System.Drawing.Color.Gray
        Me.TextWrapButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextWrapButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextWrapButton.ForeColor = System.Drawing.Color.White
        Me.TextWrapButton.ImageIndex = 3
        Me.TextWrapButton.ImageList = Me.ListBoxImageList
        Me.TextWrapButton.Location = New System.Drawing.Point(562, 259)
        Me.TextWrapButton.Name = "TextWrapButton"
        Me.TextWrapButton.Size = New System.Drawing.Size(24, 55)
        Me.TextWrapButton.TabIndex = 21
        Me.TextWrapButton.UseVisualStyleBackColor = False
        '
        'TextDispBox
        '
        Me.TextDispBox.BackColor = System.Drawing.SystemColors.Control
        Me.TextDispBox.Location = New System.Drawing.Point(8, 204)
        Me.TextDispBox.MaxLength = 0
        Me.TextDispBox.Multiline = True
        Me.TextDispBox.Name = "TextDispBox"
        Me.TextDispBox.ReadOnly = True
        Me.TextDispBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextDispBox.Size = New System.Drawing.Size(550, 155)
        Me.TextDispBox.TabIndex = 19
        Me.TextDispBox.WordWrap = False
        '
        'ListForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
        Me.CancelButton = Me.CanButton
        Me.Text = "List Box"
        Me.ClientSize = New System.Drawing.Size(594, 368)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextWrapButton)
        Me.Controls.Add(Me.TextDispButton)
        Me.Controls.Add(Me.TextDispBox)
        Me.Controls.Add(Me.HistoryAddCheck)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ListCheckPanel)
        Me.Controls.Add(Me.FontBox)
        Me.Controls.Add(Me.CanButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.TextList)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ListForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ListCheckPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextList As System.Windows.Forms.ListBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CanButton As System.Windows.Forms.Button
    Friend WithEvents FontBox As System.Windows.Forms.TextBox
    Friend WithEvents ListCheckPanel As System.Windows.Forms.Panel
    Friend WithEvents No10Check As System.Windows.Forms.CheckBox
    Friend WithEvents No9Check As System.Windows.Forms.CheckBox
    Friend WithEvents No8Check As System.Windows.Forms.CheckBox
    Friend WithEvents No7Check As System.Windows.Forms.CheckBox
    Friend WithEvents No6Check As System.Windows.Forms.CheckBox
    Friend WithEvents No5Check As System.Windows.Forms.CheckBox
    Friend WithEvents No4Check As System.Windows.Forms.CheckBox
    Friend WithEvents No3Check As System.Windows.Forms.CheckBox
    Friend WithEvents No2Check As System.Windows.Forms.CheckBox
    Friend WithEvents No1Check As System.Windows.Forms.CheckBox
    Friend WithEvents AllButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ListFormToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents HistoryAddCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TextDispBox As System.Windows.Forms.TextBox
    Friend WithEvents TextDispButton As System.Windows.Forms.Button
    Friend WithEvents ListBoxImageList As System.Windows.Forms.ImageList
    Friend WithEvents TextWrapButton As System.Windows.Forms.Button
End Class

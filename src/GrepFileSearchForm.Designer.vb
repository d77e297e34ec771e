<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrepFileSearchForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GrepFileSearchForm))
        Me.SearchFolderBox = New System.Windows.Forms.TextBox()
        Me.SearchOptionGroup1 = New System.Windows.Forms.GroupBox()
        Me.ResultCopyFolderSelectButton = New System.Windows.Forms.Button()
        Me.FilePropertyCheck = New System.Windows.Forms.CheckBox()
        Me.ResultCopyFolderButton = New System.Windows.Forms.Button()
        Me.ResultCopyFolderBox = New System.Windows.Forms.TextBox()
        Me.ResultCopyCheck = New System.Windows.Forms.CheckBox()
        Me.ErrorOutCheck = New System.Windows.Forms.CheckBox()
        Me.SubFolderCheck = New System.Windows.Forms.CheckBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.FileTypeBox = New System.Windows.Forms.TextBox()
        Me.SearchWordsBox = New System.Windows.Forms.TextBox()
        Me.FileTypeOrLabel = New System.Windows.Forms.Label()
        Me.FileTypeOrBox = New System.Windows.Forms.TextBox()
        Me.SearchWordOrBox = New System.Windows.Forms.TextBox()
        Me.SearchWordOrLabel = New System.Windows.Forms.Label()
        Me.SearchWordAndBox = New System.Windows.Forms.TextBox()
        Me.SearchWordAndLabel = New System.Windows.Forms.Label()
        Me.SearchOptionGroup2 = New System.Windows.Forms.GroupBox()
        Me.FirstHitOnlyCheck = New System.Windows.Forms.CheckBox()
        Me.StartPositionButton = New System.Windows.Forms.Button()
        Me.SearchPositionFixCheck = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.StartPositionBox = New System.Windows.Forms.TextBox()
        Me.GrepFileSearchFormToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ExceptFileCheck = New System.Windows.Forms.CheckBox()
        Me.SearchFolderSelectButton = New System.Windows.Forms.Button()
        Me.FolderDelimiterButton = New System.Windows.Forms.Button()
        Me.SearchFolderButton = New System.Windows.Forms.Button()
        Me.FileTypeBoxButton = New System.Windows.Forms.Button()
        Me.SearchWordsButton = New System.Windows.Forms.Button()
        Me.SearchOptionGroup1.SuspendLayout()
        Me.SearchOptionGroup2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SearchFolderBox
        '
        Me.SearchFolderBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.SearchFolderBox.Location = New System.Drawing.Point(130, 17)
        Me.SearchFolderBox.MaxLength = 0
        Me.SearchFolderBox.Name = "SearchFolderBox"
        Me.SearchFolderBox.Size = New System.Drawing.Size(300, 19)
        Me.SearchFolderBox.TabIndex = 2
        '
        'SearchOptionGroup1
        '
        Me.SearchOptionGroup1.Controls.Add(Me.ResultCopyFolderSelectButton)
        Me.SearchOptionGroup1.Controls.Add(Me.FilePropertyCheck)
        Me.SearchOptionGroup1.Controls.Add(Me.ResultCopyFolderButton)
        Me.SearchOptionGroup1.Controls.Add(Me.ResultCopyFolderBox)
        Me.SearchOptionGroup1.Controls.Add(Me.ResultCopyCheck)
        Me.SearchOptionGroup1.Controls.Add(Me.ErrorOutCheck)
        Me.SearchOptionGroup1.Controls.Add(Me.SubFolderCheck)
        Me.SearchOptionGroup1.ForeColor = System.Drawing.Color.Blue
        Me.SearchOptionGroup1.Location = New System.Drawing.Point(14, 44)
        Me.SearchOptionGroup1.Name = "SearchOptionGroup1"
        Me.SearchOptionGroup1.Size = New System.Drawing.Size(466, 106)
        Me.SearchOptionGroup1.TabIndex = 4
        Me.SearchOptionGroup1.TabStop = False
        Me.SearchOptionGroup1.Text = "検索オプション①"
        '
        'ResultCopyFolderSelectButton
        '
        Me.ResultCopyFolderSelectButton.Image = CType(resources.GetObject("ResultCopyFolderSelectButton.Image"), System.Drawing.Image)
        Me.ResultCopyFolderSelectButton.Location = New System.Drawing.Point(410, 70)
        Me.ResultCopyFolderSelectButton.Name = "ResultCopyFolderSelectButton"
        Me.ResultCopyFolderSelectButton.Size = New System.Drawing.Size(50, 23)
        Me.ResultCopyFolderSelectButton.TabIndex = 6
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.ResultCopyFolderSelectButton, "検索結果コピー先フォルダ選択")
        Me.ResultCopyFolderSelectButton.UseVisualStyleBackColor = True
        '
        'FilePropertyCheck
        '
        Me.FilePropertyCheck.AutoSize = True
        Me.FilePropertyCheck.Location = New System.Drawing.Point(326, 18)
        Me.FilePropertyCheck.Name = "FilePropertyCheck"
        Me.FilePropertyCheck.Size = New System.Drawing.Size(120, 16)
        Me.FilePropertyCheck.TabIndex = 2
        Me.FilePropertyCheck.Text = "ファイル属性出力"
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.FilePropertyCheck, "ファイルサイズ・タイムスタンプを出力")
        Me.FilePropertyCheck.UseVisualStyleBackColor = True
        '
        'ResultCopyFolderButton
        '
        Me.ResultCopyFolderButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ResultCopyFolderButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ResultCopyFolderButton.Location = New System.Drawing.Point(14, 70)
        Me.ResultCopyFolderButton.Name = "ResultCopyFolderButton"
        Me.ResultCopyFolderButton.Size = New System.Drawing.Size(115, 23)
        Me.ResultCopyFolderButton.TabIndex = 4
        Me.ResultCopyFolderButton.Text = "検索結果コピー先"
        Me.ResultCopyFolderButton.UseVisualStyleBackColor = False
        '
        'ResultCopyFolderBox
        '
        Me.ResultCopyFolderBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ResultCopyFolderBox.Location = New System.Drawing.Point(130, 72)
        Me.ResultCopyFolderBox.MaxLength = 0
        Me.ResultCopyFolderBox.Name = "ResultCopyFolderBox"
        Me.ResultCopyFolderBox.Size = New System.Drawing.Size(280, 19)
        Me.ResultCopyFolderBox.TabIndex = 5
        '
        'ResultCopyCheck
        '
        Me.ResultCopyCheck.AutoSize = True
        Me.ResultCopyCheck.Location = New System.Drawing.Point(15, 50)
        Me.ResultCopyCheck.Name = "ResultCopyCheck"
        Me.ResultCopyCheck.Size = New System.Drawing.Size(132, 16)
        Me.ResultCopyCheck.TabIndex = 3
        Me.ResultCopyCheck.Text = "検索結果コピーあり"
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.ResultCopyCheck, "検索で抽出されたファイルを指定フォルダへコピー")
        Me.ResultCopyCheck.UseVisualStyleBackColor = True
        '
        'ErrorOutCheck
        '
        Me.ErrorOutCheck.AutoSize = True
        Me.ErrorOutCheck.Location = New System.Drawing.Point(178, 18)
        Me.ErrorOutCheck.Name = "ErrorOutCheck"
        Me.ErrorOutCheck.Size = New System.Drawing.Size(108, 16)
        Me.ErrorOutCheck.TabIndex = 1
        Me.ErrorOutCheck.Text = "エラー出力あり"
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.ErrorOutCheck, "検索時にエラーとなった際、エラーＭＳＧをポップアップ出力")
        Me.ErrorOutCheck.UseVisualStyleBackColor = True
        '
        'SubFolderCheck
        '
        Me.SubFolderCheck.AutoSize = True
        Me.SubFolderCheck.Location = New System.Drawing.Point(15, 18)
        Me.SubFolderCheck.Name = "SubFolderCheck"
        Me.SubFolderCheck.Size = New System.Drawing.Size(132, 16)
        Me.SubFolderCheck.TabIndex = 0
        Me.SubFolderCheck.Text = "サブフォルダも対象"
        Me.SubFolderCheck.UseVisualStyleBackColor = True
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(14, 309)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchButton.TabIndex = 17
        Me.SearchButton.Text = "検索"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(405, 309)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 19
        Me.CloseButton.Text = "Cancel"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'FileTypeBox
        '
        Me.FileTypeBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.FileTypeBox.Location = New System.Drawing.Point(121, 169)
        Me.FileTypeBox.MaxLength = 0
        Me.FileTypeBox.Name = "FileTypeBox"
        Me.FileTypeBox.Size = New System.Drawing.Size(214, 19)
        Me.FileTypeBox.TabIndex = 6
        '
        'SearchWordsBox
        '
        Me.SearchWordsBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.SearchWordsBox.Location = New System.Drawing.Point(95, 215)
        Me.SearchWordsBox.MaxLength = 0
        Me.SearchWordsBox.Name = "SearchWordsBox"
        Me.SearchWordsBox.Size = New System.Drawing.Size(256, 19)
        Me.SearchWordsBox.TabIndex = 11
        '
        'FileTypeOrLabel
        '
        Me.FileTypeOrLabel.BackColor = System.Drawing.Color.Black
        Me.FileTypeOrLabel.ForeColor = System.Drawing.Color.Lime
        Me.FileTypeOrLabel.Location = New System.Drawing.Point(420, 169)
        Me.FileTypeOrLabel.Name = "FileTypeOrLabel"
        Me.FileTypeOrLabel.Size = New System.Drawing.Size(27, 19)
        Me.FileTypeOrLabel.TabIndex = 8
        Me.FileTypeOrLabel.Text = "OR"
        Me.FileTypeOrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FileTypeOrBox
        '
        Me.FileTypeOrBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.FileTypeOrBox.Location = New System.Drawing.Point(447, 169)
        Me.FileTypeOrBox.MaxLength = 1
        Me.FileTypeOrBox.Name = "FileTypeOrBox"
        Me.FileTypeOrBox.Size = New System.Drawing.Size(27, 19)
        Me.FileTypeOrBox.TabIndex = 9
        Me.FileTypeOrBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.FileTypeOrBox, "OR条件記号の指定")
        '
        'SearchWordOrBox
        '
        Me.SearchWordOrBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.SearchWordOrBox.Location = New System.Drawing.Point(393, 215)
        Me.SearchWordOrBox.MaxLength = 1
        Me.SearchWordOrBox.Name = "SearchWordOrBox"
        Me.SearchWordOrBox.Size = New System.Drawing.Size(27, 19)
        Me.SearchWordOrBox.TabIndex = 13
        Me.SearchWordOrBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.SearchWordOrBox, "OR条件記号の指定")
        '
        'SearchWordOrLabel
        '
        Me.SearchWordOrLabel.BackColor = System.Drawing.Color.Black
        Me.SearchWordOrLabel.ForeColor = System.Drawing.Color.Yellow
        Me.SearchWordOrLabel.Location = New System.Drawing.Point(366, 215)
        Me.SearchWordOrLabel.Name = "SearchWordOrLabel"
        Me.SearchWordOrLabel.Size = New System.Drawing.Size(27, 19)
        Me.SearchWordOrLabel.TabIndex = 12
        Me.SearchWordOrLabel.Text = "OR"
        Me.SearchWordOrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchWordAndBox
        '
        Me.SearchWordAndBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.SearchWordAndBox.Location = New System.Drawing.Point(447, 215)
        Me.SearchWordAndBox.MaxLength = 1
        Me.SearchWordAndBox.Name = "SearchWordAndBox"
        Me.SearchWordAndBox.Size = New System.Drawing.Size(27, 19)
        Me.SearchWordAndBox.TabIndex = 15
        Me.SearchWordAndBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.SearchWordAndBox, "AND条件記号の指定")
        '
        'SearchWordAndLabel
        '
        Me.SearchWordAndLabel.BackColor = System.Drawing.Color.Black
        Me.SearchWordAndLabel.ForeColor = System.Drawing.Color.Cyan
        Me.SearchWordAndLabel.Location = New System.Drawing.Point(420, 215)
        Me.SearchWordAndLabel.Name = "SearchWordAndLabel"
        Me.SearchWordAndLabel.Size = New System.Drawing.Size(27, 19)
        Me.SearchWordAndLabel.TabIndex = 14
        Me.SearchWordAndLabel.Text = "AND"
        Me.SearchWordAndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchOptionGroup2
        '
        Me.SearchOptionGroup2.Controls.Add(Me.FirstHitOnlyCheck)
        Me.SearchOptionGroup2.Controls.Add(Me.StartPositionButton)
        Me.SearchOptionGroup2.Controls.Add(Me.SearchPositionFixCheck)
        Me.SearchOptionGroup2.Controls.Add(Me.Label9)
        Me.SearchOptionGroup2.Controls.Add(Me.StartPositionBox)
        Me.SearchOptionGroup2.ForeColor = System.Drawing.Color.Blue
        Me.SearchOptionGroup2.Location = New System.Drawing.Point(14, 245)
        Me.SearchOptionGroup2.Name = "SearchOptionGroup2"
        Me.SearchOptionGroup2.Size = New System.Drawing.Size(466, 57)
        Me.SearchOptionGroup2.TabIndex = 16
        Me.SearchOptionGroup2.TabStop = False
        Me.SearchOptionGroup2.Text = "検索オプション②"
        '
        'FirstHitOnlyCheck
        '
        Me.FirstHitOnlyCheck.AutoSize = True
        Me.FirstHitOnlyCheck.Location = New System.Drawing.Point(375, 25)
        Me.FirstHitOnlyCheck.Name = "FirstHitOnlyCheck"
        Me.FirstHitOnlyCheck.Size = New System.Drawing.Size(78, 16)
        Me.FirstHitOnlyCheck.TabIndex = 4
        Me.FirstHitOnlyCheck.Text = "初Hitのみ"
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.FirstHitOnlyCheck, "初Ｈｉｔのみを検索対象")
        Me.FirstHitOnlyCheck.UseVisualStyleBackColor = True
        '
        'StartPositionButton
        '
        Me.StartPositionButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StartPositionButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StartPositionButton.Location = New System.Drawing.Point(14, 21)
        Me.StartPositionButton.Name = "StartPositionButton"
        Me.StartPositionButton.Size = New System.Drawing.Size(70, 23)
        Me.StartPositionButton.TabIndex = 0
        Me.StartPositionButton.Text = "開始桁数"
        Me.StartPositionButton.UseVisualStyleBackColor = False
        '
        'SearchPositionFixCheck
        '
        Me.SearchPositionFixCheck.AutoSize = True
        Me.SearchPositionFixCheck.Location = New System.Drawing.Point(240, 25)
        Me.SearchPositionFixCheck.Name = "SearchPositionFixCheck"
        Me.SearchPositionFixCheck.Size = New System.Drawing.Size(120, 16)
        Me.SearchPositionFixCheck.TabIndex = 3
        Me.SearchPositionFixCheck.Text = "検索開始位置固定"
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.SearchPositionFixCheck, "検索開始位置を固定")
        Me.SearchPositionFixCheck.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(188, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "桁目～"
        '
        'StartPositionBox
        '
        Me.StartPositionBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.StartPositionBox.Location = New System.Drawing.Point(85, 23)
        Me.StartPositionBox.MaxLength = 0
        Me.StartPositionBox.Name = "StartPositionBox"
        Me.StartPositionBox.Size = New System.Drawing.Size(100, 19)
        Me.StartPositionBox.TabIndex = 1
        Me.StartPositionBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.StartPositionBox, "検索を開始する桁数を指定")
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.White
        Me.ClearButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ClearButton.ForeColor = System.Drawing.Color.Red
        Me.ClearButton.Location = New System.Drawing.Point(369, 309)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(30, 23)
        Me.ClearButton.TabIndex = 18
        Me.ClearButton.Text = "Ｃ"
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.ClearButton, "入力内容のクリア")
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'ExceptFileCheck
        '
        Me.ExceptFileCheck.AutoSize = True
        Me.ExceptFileCheck.ForeColor = System.Drawing.Color.Blue
        Me.ExceptFileCheck.Location = New System.Drawing.Point(341, 171)
        Me.ExceptFileCheck.Name = "ExceptFileCheck"
        Me.ExceptFileCheck.Size = New System.Drawing.Size(72, 16)
        Me.ExceptFileCheck.TabIndex = 7
        Me.ExceptFileCheck.Text = "含まない"
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.ExceptFileCheck, "指定されたファイルタイプを除外")
        Me.ExceptFileCheck.UseVisualStyleBackColor = True
        '
        'SearchFolderSelectButton
        '
        Me.SearchFolderSelectButton.Image = CType(resources.GetObject("SearchFolderSelectButton.Image"), System.Drawing.Image)
        Me.SearchFolderSelectButton.Location = New System.Drawing.Point(430, 15)
        Me.SearchFolderSelectButton.Name = "SearchFolderSelectButton"
        Me.SearchFolderSelectButton.Size = New System.Drawing.Size(50, 23)
        Me.SearchFolderSelectButton.TabIndex = 3
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.SearchFolderSelectButton, "検索フォルダ選択")
        Me.SearchFolderSelectButton.UseVisualStyleBackColor = True
        '
        'FolderDelimiterButton
        '
        Me.FolderDelimiterButton.BackColor = System.Drawing.Color.Black
        Me.FolderDelimiterButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FolderDelimiterButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FolderDelimiterButton.Location = New System.Drawing.Point(105, 15)
        Me.FolderDelimiterButton.Name = "FolderDelimiterButton"
        Me.FolderDelimiterButton.Size = New System.Drawing.Size(24, 23)
        Me.FolderDelimiterButton.TabIndex = 1
        Me.GrepFileSearchFormToolTip.SetToolTip(Me.FolderDelimiterButton, "複数フォルダ指定時の区切り文字指定")
        Me.FolderDelimiterButton.UseVisualStyleBackColor = False
        '
        'SearchFolderButton
        '
        Me.SearchFolderButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SearchFolderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchFolderButton.Location = New System.Drawing.Point(15, 15)
        Me.SearchFolderButton.Name = "SearchFolderButton"
        Me.SearchFolderButton.Size = New System.Drawing.Size(90, 23)
        Me.SearchFolderButton.TabIndex = 0
        Me.SearchFolderButton.Text = "検索フォルダ"
        Me.SearchFolderButton.UseVisualStyleBackColor = False
        '
        'FileTypeBoxButton
        '
        Me.FileTypeBoxButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FileTypeBoxButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileTypeBoxButton.Location = New System.Drawing.Point(15, 167)
        Me.FileTypeBoxButton.Name = "FileTypeBoxButton"
        Me.FileTypeBoxButton.Size = New System.Drawing.Size(105, 23)
        Me.FileTypeBoxButton.TabIndex = 5
        Me.FileTypeBoxButton.Text = "ファイルタイプ"
        Me.FileTypeBoxButton.UseVisualStyleBackColor = False
        '
        'SearchWordsButton
        '
        Me.SearchWordsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SearchWordsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchWordsButton.Location = New System.Drawing.Point(14, 213)
        Me.SearchWordsButton.Name = "SearchWordsButton"
        Me.SearchWordsButton.Size = New System.Drawing.Size(80, 23)
        Me.SearchWordsButton.TabIndex = 10
        Me.SearchWordsButton.Text = "検索文字列"
        Me.SearchWordsButton.UseVisualStyleBackColor = False
        '
        'GrepFileSearchForm
        '
        Me.AcceptButton = Me.SearchButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.Text = "検索条件入力"
        Me.ClientSize = New System.Drawing.Size(490, 344)
        Me.ControlBox = False
        Me.Controls.Add(Me.FolderDelimiterButton)
        Me.Controls.Add(Me.SearchFolderSelectButton)
        Me.Controls.Add(Me.ExceptFileCheck)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.SearchWordsButton)
        Me.Controls.Add(Me.FileTypeBoxButton)
        Me.Controls.Add(Me.SearchFolderButton)
        Me.Controls.Add(Me.SearchOptionGroup2)
        Me.Controls.Add(Me.SearchWordAndBox)
        Me.Controls.Add(Me.SearchWordAndLabel)
        Me.Controls.Add(Me.SearchWordOrBox)
        Me.Controls.Add(Me.SearchWordOrLabel)
        Me.Controls.Add(Me.SearchWordsBox)
        Me.Controls.Add(Me.FileTypeOrBox)
        Me.Controls.Add(Me.FileTypeOrLabel)
        Me.Controls.Add(Me.FileTypeBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchOptionGroup1)
        Me.Controls.Add(Me.SearchFolderBox)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrepFileSearchForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.SearchOptionGroup1.ResumeLayout(False)
        Me.SearchOptionGroup1.PerformLayout()
        Me.SearchOptionGroup2.ResumeLayout(False)
        Me.SearchOptionGroup2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SearchFolderBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchOptionGroup1 As System.Windows.Forms.GroupBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents ResultCopyCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorOutCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SubFolderCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ResultCopyFolderBox As System.Windows.Forms.TextBox
    Friend WithEvents FileTypeBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchWordsBox As System.Windows.Forms.TextBox
    Friend WithEvents FileTypeOrLabel As System.Windows.Forms.Label
    Friend WithEvents FileTypeOrBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchWordOrBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchWordOrLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWordAndBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchWordAndLabel As System.Windows.Forms.Label
    Friend WithEvents SearchOptionGroup2 As System.Windows.Forms.GroupBox
    Friend WithEvents StartPositionBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SearchPositionFixCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GrepFileSearchFormToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SearchFolderButton As System.Windows.Forms.Button
    Friend WithEvents ResultCopyFolderButton As System.Windows.Forms.Button
    Friend WithEvents FileTypeBoxButton As System.Windows.Forms.Button
    Friend WithEvents SearchWordsButton As System.Windows.Forms.Button
    Friend WithEvents StartPositionButton As System.Windows.Forms.Button
    Friend WithEvents FilePropertyCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents ExceptFileCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ResultCopyFolderSelectButton As System.Windows.Forms.Button
    Friend WithEvents SearchFolderSelectButton As System.Windows.Forms.Button
    Friend WithEvents FirstHitOnlyCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FolderDelimiterButton As System.Windows.Forms.Button
End Class

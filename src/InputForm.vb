' A modal text-input dialog that takes its prompt, title, starting text and which options to show
' from global variables on load, and writes its results back to globals when it closes. It can
' only close through OK or Cancel, which set f_CloseFLG before calling Close. OK leaves the text
' in g_InputStr along with the settings of the visible options, and the dialog result tells the
' two buttons apart. The history button fills g_ListText from g_InputHistory, opens ListForm, and
' takes the chosen string back from g_ListStr. The input box's IME mode is kept in g_InputBoxIME
' and copied to the Or and And boxes.
Imports System.ComponentModel

Public Class InputForm
    ''' <summary>
    ''' The Closing handler cancels every close until OK or Cancel sets this to True.
    ''' </summary>
    Private f_CloseFLG As Boolean = False           '終了FLG（メニューから戻る時用）
    ''' <summary>
    ''' Remembers the ListForm append checkbox between history openings; it starts False each time a
    ''' new InputForm is created.
    ''' </summary>
    Private f_ListFormAddCheck As Boolean = False   '一覧了FORMの追加チェックボックス

    '初期化処理
    Private Sub InputForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '半透明処理
        Me.Opacity = MainForm1.Opacity

        '履歴ボタンの表示・非表示
        If g_ReadOnlyFLG = True Or g_HistorySearchFLG = True Then
            HistoryButton.Visible = False
        Else
            HistoryButton.Visible = True
        End If

        '終了FLG
        f_CloseFLG = False

        'ラベル
        Me.InputLabel.Text = g_InputMsg
        'タイトル
        Me.Text = g_InputTitle
        '入力文字列
        Me.InputBox.Text = g_InputStr
        '文字入力ＯＫ
        Me.InputBox.ReadOnly = g_ReadOnlyFLG
        'クリアボタン
        Me.ClearButton.Visible = Not g_ReadOnlyFLG

        'Or・And条件
        Me.OrLabel.Visible = g_OrBoxVisible
        Me.OrBox.Visible = g_OrBoxVisible
        Me.OrBox.Text = g_OrChar                    '条件初期表示記号
        Me.AndLabel.Visible = g_AndBoxVisible
        Me.AndBox.Visible = g_AndBoxVisible
        Me.AndBox.Text = g_AndChar                  '条件初期表示記号

        '大文字小文字の区別
        Me.BigSmallSizeCheck.Visible = g_BigSmallVisible
        Me.BigSmallSizeCheck.Checked = g_BigSmallCheck

        '汎用チェックボックス（Default非表示）
        Me.WideUseCheck.Visible = g_WideUseVisible
        ' Copies the checkbox state into the global at load time, so g_WideUseCheck reflects this
        ' form's own state before any button is pressed.
        g_WideUseCheck = Me.WideUseCheck.Checked

        '入力ボックスのＩＭＥモード初期化
        If g_InputBoxIME = ImeMode.Disable Then
            ' When the stored mode is Disable it is changed to On but not applied to InputBox;
            ' only the Or and And boxes below receive the On value.
            g_InputBoxIME = ImeMode.On
        Else
            'アクティブになった時今の状態に切り替え
            Me.InputBox.ImeMode = g_InputBoxIME
        End If
        'INPUT-BOXに合わせる
        Me.OrBox.ImeMode = g_InputBoxIME
        'INPUT-BOXに合わせる
        Me.AndBox.ImeMode = g_InputBoxIME


        'フォーカス設定
        Me.ActiveControl = Me.InputBox

    End Sub

    '終了処理
    Private Sub InputForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        ' Without the flag, closing from the title bar or the system menu is refused, so the
        ' globals are only changed by the OK and Cancel paths.
        If f_CloseFLG = False Then

          e.Cancel = True
          Exit Sub

        End If

    End Sub


    '方向キー
    Private Sub InputBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InputBox.KeyDown
        'InputForm用変数
        Select Case e.KeyCode
            ' Up and Down open the history list only when the history button is shown, which means
            ' not read-only and not in history-search mode.
            Case Keys.Up, Keys.Down
                If HistoryButton.Visible = True Then
                    Call HistoryButton_Click(sender, e)
                End If
        End Select

    End Sub

    '全選択
    Private Sub InputBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        InputBox.Enter, InputBox.DoubleClick

        'InputForm用
        InputBox.SelectAll()

    End Sub

    'INPUT-BOXのＩＭＥモード用
    Private Sub InputBox_ImeModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputBox.ImeModeChanged
        'InputForm用
        'ステータスがDisableのとき維持
        If InputBox.ImeMode <> ImeMode.Disable Then
            ' Disable is ignored so that the remembered mode is never overwritten with Disable.
            g_InputBoxIME = InputBox.ImeMode

            'INPUT-BOXに合わせる
            Me.OrBox.ImeMode = g_InputBoxIME

            'INPUT-BOXに合わせる
            Me.AndBox.ImeMode = g_InputBoxIME
        End If

    End Sub


    'フォルダボタンイベント
    Private Sub FolderButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderButton.Click
        'InputForm用

        Dim f_FldDlg As New FolderBrowserDialog
        With f_FldDlg
            .Description = "対象フォルダを指定して下さい"
            ' The browser starts at the Desktop and cannot create folders; only an OK result
            ' copies the chosen path into InputBox.
            .RootFolder = Environment.SpecialFolder.Desktop
            .ShowNewFolderButton = False
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                InputBox.Text = .SelectedPath
                InputBox.Focus()
            End If
        End With

    End Sub

    'OR・AND条件入力エリア同時入力不可
    Private Sub OrAndBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    OrBox.TextChanged, AndBox.TextChanged

        'InputForm用

        If OrBox.Text = "" Then

            ' The Or and And boxes exclude each other: typing "|" into OrBox disables AndBox, and
            ' emptying OrBox enables it again.
            AndBox.Enabled = True
        Else
            AndBox.Enabled = False
        End If

        If AndBox.Text = "" Then
            OrBox.Enabled = True
        Else
            OrBox.Enabled = False
        End If

    End Sub

    'クリア処理
    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        'InputForm用

        InputBox.Text = ""
        ' Emptying these fires their TextChanged handler, which enables both boxes again.
        OrBox.Text = ""
        AndBox.Text = ""
        InputBox.Focus()

    End Sub

    '入力内容に改行を追加する処理
    Private Sub ReturnSetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReturnSetButton.Click

        'InputForm用

        Dim f_Common As New CommonClass         'クラス

        '入力テキストに改行を付け加える
        InputBox.Text = InputBox.Text & vbCrLf
        '▲メッセージ表示
        f_Common.InfoMsgOut("入力ボックスに改行を追加しました" & vbCrLf & vbCrLf & "※表示はされません", "めもめも４")

        'フォーカス設定など
        InputBox.Focus()

    End Sub

    '入力内容に空白を追加する処理
    Private Sub TabSetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabSetButton.Click

        'InputForm用

        Dim f_Common As New CommonClass         'クラス

        '入力テキストにタブを付け加える
        InputBox.Text = InputBox.Text & vbTab
        '▲メッセージ表示
        f_Common.InfoMsgOut("入力ボックスにタブを追加しました", "めもめも４")

        'フォーカス設定など
        InputBox.Focus()

    End Sub

    'OK処理
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        'InputForm用
        If InputBox.Text <> "" Then

            '検索文字パターン
            If OrBox.Visible = True Then
                ' Only visible options are written back; hidden ones keep their earlier global
                ' values.
                g_OrChar = OrBox.Text
            End If
            '検索文字パターン
            If AndBox.Visible = True Then
                g_AndChar = AndBox.Text
            End If

            '文字大小パターン
            If Me.BigSmallSizeCheck.Visible = True Then
                g_BigSmallCheck = Me.BigSmallSizeCheck.Checked
            End If

            '汎用チェックボックス
            If Me.WideUseCheck.Visible = True Then
                g_WideUseCheck = Me.WideUseCheck.Checked
            End If

            ' Reached only when the text is not empty, so pressing OK on an empty box does nothing
            ' and the form stays open.
            g_InputStr = InputBox.Text          ''入力文字列

            '終了
            f_CloseFLG = True
            'ダイアログ結果
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' f_CloseFLG must be True before this call, or the Closing handler cancels the close.
            Me.Close()
        End If

    End Sub

    'キャンセル処理
    Private Sub CanButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CanButton.Click

        'InputForm用

        '文字大小パターン
        If Me.BigSmallSizeCheck.Visible = True Then
            ' The case-sensitivity choice is saved even on Cancel.
            g_BigSmallCheck = Me.BigSmallSizeCheck.Checked
        End If

        '汎用チェックボックス
        g_WideUseVisible = False
        ' Cancel hides the general-purpose checkbox for later openings until g_WideUseVisible is
        ' set to True again.
        g_WideUseCheck = False

        ' An empty g_InputStr means the next load starts with an empty box unless the global is
        ' set again first.
        g_InputStr = ""                     '入力文字列

        '終了
        f_CloseFLG = True
        'ダイアログ結果
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    '入力履歴イベント
    Private Sub HistoryButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HistoryButton.Click

        'InputForm用

        Dim i As Integer = 0
        Dim f_ListForm As New ListForm

        ' A read-only box never opens the history; this also guards the call made from the arrow
        ' keys.
        If InputBox.ReadOnly <> False Then

            Exit Sub

        End If

        'ソースFormの指定
        g_SourceForm = "InputForm"
        'タイトル
        g_ListTitle = "入力・検索・クリップボード・アドレス　【履歴】"

        'クリア
        Erase g_ListText

        '▲一覧データセット
        For i = 1 To UBound(g_InputHistory)
            ' Copying stops at the first empty entry after index 1. For example, history "a", "b",
            ' "" gives g_ListText entries 1 and 2, with index 0 left at its default. Entry 1 is
            ' copied even when it is empty.
            If i > 1 And g_InputHistory(i) = "" Then
                '※５重配列では、２番目以降が空の場合以降の値は全てに"EMPTY"が代入されてしまう
                Exit For
            Else
                'データ数に合わせて配列を再生成
                ReDim Preserve g_ListText(i)
                g_ListText(i) = g_InputHistory(i)
            End If
        Next
        ' The list starts with item 0 selected.
        g_ListIndex = 0

        '一覧履歴追加チェックボックス表示							
        g_ListHistAddFLG = True

        'チェック設定
        f_ListForm.HistoryAddCheck.Checked = f_ListFormAddCheck

        '一覧FORMを開く
        Dim f_DlgRslt As DialogResult = f_ListForm.ShowDialog(Me)
        ' Only the dialog result is kept from the form; the chosen text and the flag are read from
        ' the globals afterwards.
        f_ListForm.Dispose()

        'チェック設定を記憶
        f_ListFormAddCheck = g_ListHistAddFLG

        ' Whatever g_ListHistAddFLG holds after the dialog is remembered above, and the flag is
        ' then cleared so the checkbox is not shown when ListForm is opened from elsewhere.
        g_ListHistAddFLG = False

        'フォーカス設定など
        InputBox.Focus()

        '選択終了でＯＫ
        If f_DlgRslt = DialogResult.OK Then
            '追加
            If f_ListFormAddCheck = True Then
                ' This is append mode. With "abc" in the box and "def" chosen, the box becomes
                ' "abcdef"; otherwise it is replaced with "def".
                InputBox.Text = InputBox.Text & g_ListStr
            Else
                InputBox.Text = g_ListStr
            End If
        End If

    End Sub

    '半角変換処理
    Private Sub NarrowButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NarrowButton.Click

        'InputForm用

        '選択されているテキストのみ半角へ変換
        InputBox.SelectedText = StrConv(InputBox.SelectedText, VbStrConv.Narrow)

        ' Only the selection is converted, for example "ＡＢＣ" becomes "ABC"; with nothing selected
        ' the text does not change.
        InputBox.Focus()

    End Sub

    '全角変換処理
    Private Sub WideButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WideButton.Click

        'InputForm用

        '選択されているテキストのみ全角へ変換
        InputBox.SelectedText = StrConv(InputBox.SelectedText, VbStrConv.Wide)

        InputBox.Focus()

    End Sub


End Class

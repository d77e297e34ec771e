' Implements the main memo form's line numbering, password lock, undo/redo, opening a file into a
' tab, and the open and save dialogs. The routines share form-wide state: g_FName, g_TxtChg and
' g_Index describe the tabs, g_UndoPage and g_UndoIndex hold the edit history, g_LockPassWord
' holds one password for both lock modes, and g_TextLine holds the current lines. Each routine
' creates its own CommonClass for messages, cursor moves and box updates. SecurityLock uses
' KeyOnOff to switch the interface off while locked. The dialog functions store the chosen path in
' g_FName at the current tab index.
Imports System                                          'System名前空間の使用
Imports System.Text                                     'System.Textの使用
Imports System.Windows.Forms                            'System.Windows.Formの使用
Imports System.Drawing                                  'System.Drawingの使用
Imports System.Security.Cryptography                    '暗号化サービスを使用するため
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    '作成時

#End Region

    '----------------------------------------------------------------------------------------------------
    '   行番号制御
    '----------------------------------------------------------------------------------------------------
    Private Sub LineNumberControl(ByVal p_SwitchFLG As Integer)
        ' p_SwitchFLG 0 rebuilds the text with a "[nn]" prefix on every line. Any other value
        ' rebuilds it with the prefixes stripped.
        Dim l_Common As New CommonClass
        Dim l_i As Integer = 0              'ループカウンタ
        Dim l_Length As Integer = 0         '行数の桁数
        Dim l_File_Length As Integer = 0    '行数　０～
        Dim l_CurColumn As Integer
        Dim l_CurLine As Integer
        Dim l_Content As New System.Text.StringBuilder

        '行の追加・削除をする際は行番号の解除をしてもらう
        If p_SwitchFLG = 0 Then
            l_Common.ErrorMsgOut("行の追加・削除をする際は行番号の解除をして下さい", "注意事項")
        End If

        ' l_CurLine and l_File_Length are read after this call as outputs. l_File_Length is the
        ' zero-based index of the last line, so it is one less than the line count.
        l_Common.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, l_CurColumn, l_CurLine, l_File_Length)

        l_Length = CStr(l_File_Length + 1).Length                        ' 行数の桁数を取得

        ' The loop reads g_TextLine indexes 0 through l_File_Length, so g_TextLine must already
        ' hold the lines of the current text at those indexes.
        For l_i = 0 To l_File_Length
            '  行頭に既に行番号があった場合はいったんカット
            If g_TextLine(l_i).IndexOf("[", 0) = 0 And g_TextLine(l_i).IndexOf("]", 0) = (l_Length + 1) Then
                ' The removed length is l_Length plus the two brackets. For 12 lines that is 4
                ' characters, which strips "[03]".
                g_TextLine(l_i) = g_TextLine(l_i).Remove(0, l_Length + "[]".Length)
            End If

            '  行番号を付加
            If p_SwitchFLG = 0 Then
                ' Existing prefixes were stripped just above, so applying numbering twice does not
                ' stack prefixes. The padded number is also forced to half-width.
                l_Content.Append("[" & StrConv(CStr(l_i + 1).PadLeft(l_Length, "0"c), VbStrConv.Narrow) & "]")
            End If

            l_Content.Append(g_TextLine(l_i))
            '行が最大行でない場合は改行コードの追加
            If l_i < l_File_Length Then
                l_Content.Append(vbCrLf)
            End If
        Next
        ' The text is rebuilt in full and written back in one update. Lines are joined with CRLF
        ' and no break follows the last line.
        l_Common.MemoBoxUpdate(l_Content.ToString, 0)

        ' 行番号の更新が行われるとテキストボックスが再描写され、カーソル位置が変わるので戻す
        l_Common.CursorMove(l_Common.CursorStartPos(MemoBox.Text, l_CurLine, 0), 0, False)

    End Sub

    '----------------------------------------------------------------------------------------------------
    '   セキュリティーロック機能
    '   p_SwitchFLG :　　（IN） 0:ロック機能 1:削除禁止機能
    '----------------------------------------------------------------------------------------------------
    Private Sub SecurityLock(ByVal p_SwitchFLG As Integer)
        ' p_SwitchFLG indexes the two message arrays, so only 0 (lock) and 1 (no-close) are valid.
        ' Both modes share g_LockPassWord, so a non-empty password sends every call into the
        ' release branch, whichever mode set it.
        Dim l_Common As New CommonClass
        Dim l_TitleInf() As String                      'タイトル情報
        Dim l_MsgInf() As String                        'メッセージ情報
        Dim l_PWD As String = ""                        'メッセージ
        Dim l_PWD_Chk As String = ""                    'メッセージ(確認用)

        l_MsgInf = {"　【鍵】", "　【終了不可】"}
        l_TitleInf = {"鍵", "終了不可"}

        If g_LockPassWord = "" Then
            If l_Common.StrInputBox(l_TitleInf(p_SwitchFLG) & "パスワードを入力して下さい", _
                                    "パスワード設定" & l_MsgInf(p_SwitchFLG), _
                                    l_PWD, Nothing, False, False, False, "*", Nothing, 0, False, "", False, "", False, False, "", False) = True Then
                ' The first entry is kept in l_PWD_Chk because the confirmation prompt writes into
                ' the same l_PWD variable.
                l_PWD_Chk = l_PWD
                If l_Common.StrInputBox("再度、" & l_TitleInf(p_SwitchFLG) & "パスワードを入力して下さい", _
                                        "パスワード設定（確認用）" & l_MsgInf(p_SwitchFLG), _
                                        l_PWD, Nothing, False, False, False, "*", Nothing, 1, False, "", False, "", False, False, "", False) = True Then
                    ' If the two entries differ, or either prompt is cancelled, nothing is stored
                    ' and the lock state stays unchanged.
                    If l_PWD = l_PWD_Chk Then   'パスワードの整合性チェック
                        g_LockPassWord = l_PWD  'インターフェースの値を一時保管しその値を基にセキュリティー判定
                        'パスワードが同じならば鍵を掛ける（InputBoxに入力されたパスワードはnullかnull以外でも必ず文字があるので-1での判定はしない）
                        If p_SwitchFLG = 0 Then
                            LockMenu.Checked = True
                            KeyOnOff(False)
                        Else
                            NoCloseMenu.Checked = True
                            ' The no-close mode disables only Main15ToolBarButton. KeyOnOff never
                            ' touches that button, so locking or unlocking the keys does not
                            ' re-enable it.
                            Main15ToolBarButton.Enabled = False
                        End If
                        l_Common.InfoMsgOut("パスワードを設定しました", "めもめも４")
                    Else
                        l_Common.ErrorMsgOut("パスワードが違います", "めもめも４")
                    End If
                End If
            End If
        Else
            If l_Common.StrInputBox(l_TitleInf(p_SwitchFLG) & "パスワードを入力して下さい", _
                                    "パスワード解除" & l_MsgInf(p_SwitchFLG), _
                                    l_PWD, Nothing, False, False, False, "*", Nothing, 0, False, "", False, "", False, False, "", False) = True Then
                ' Releasing clears the password and reverses the same controls that this
                ' p_SwitchFLG value would have changed when setting it.
                If l_PWD = g_LockPassWord Then  'パスワードのチェック
                    l_Common.InfoMsgOut("パスワードを解除しました", "めもめも４")
                    g_LockPassWord = ""
                    If p_SwitchFLG = 0 Then
                        LockMenu.Checked = False
                        KeyOnOff(True)
                    Else
                        NoCloseMenu.Checked = False
                        Main15ToolBarButton.Enabled = True
                    End If
                Else
                    l_Common.ErrorMsgOut("パスワードが違います", "めもめも４")
                End If
            End If
        End If
    End Sub


    '------------------------------------------------------------------------------------------------
    '   キー無効化
    '       p_KeyFLG :      （IN） メニュー・ツールバーの使用可能、不可能スイッチ
    '                                   True:使用可 False:使用不可
    '   備考：ここに追加したメニュー、ボタンはKeyOnOff()から目的に沿って追加してください。
    '         処理がマルバツに影響なし　v0.5.9.4102*
    '------------------------------------------------------------------------------------------------
    Private Sub KeyOnOff(ByVal p_KeyFLG As Boolean)
        'メニューのON/OFF
        FileMenu.Enabled = p_KeyFLG
        ' Every menu, toolbar button and context item listed here takes the same p_KeyFLG value. A
        ' new control that must be blocked while locked has to be added here.
        EditMenu.Enabled = p_KeyFLG
        SearchMenu.Enabled = p_KeyFLG
        ViewMenu.Enabled = p_KeyFLG
        WindowMenu.Enabled = p_KeyFLG
        FuncMenu.Enabled = p_KeyFLG
        HelpMenu.Enabled = p_KeyFLG
        OptionMenu.Enabled = p_KeyFLG
        WindowAutoAdjustMenu.Enabled = p_KeyFLG
        NoSaveMenu.Enabled = p_KeyFLG
        NoEditHistoryMenu.Enabled = p_KeyFLG
        EditHistoryClearMenu.Enabled = p_KeyFLG

        'テキストボックスのON/OFF
        MemoTabControl.Enabled = p_KeyFLG
        ' The memo box is both disabled and hidden, so its text cannot be seen while locked.
        MemoBox.Enabled = p_KeyFLG
        MemoBox.Visible = p_KeyFLG

        'ツールバーのON/OFF
        'メニュー１
        Main1ToolBarButton.Enabled = p_KeyFLG
        Main2ToolBarButton.Enabled = p_KeyFLG
        Main3ToolBarButton.Enabled = p_KeyFLG
        Main4ToolBarButton.Enabled = p_KeyFLG
        Main5ToolBarButton.Enabled = p_KeyFLG
        Main6ToolBarButton.Enabled = p_KeyFLG
        Main7ToolBarButton.Enabled = p_KeyFLG
        Main8ToolBarButton.Enabled = p_KeyFLG
        Main9ToolBarButton.Enabled = p_KeyFLG
        Main10ToolBarButton.Enabled = p_KeyFLG
        Main11ToolBarButton.Enabled = p_KeyFLG
        Main12ToolBarButton.Enabled = p_KeyFLG
        Main13ToolBarButton.Enabled = p_KeyFLG
        Main14ToolBarButton.Enabled = p_KeyFLG
        Main16ToolBarButton.Enabled = p_KeyFLG
        Main18ToolBarButton.Enabled = p_KeyFLG
        Main19ToolBarButton.Enabled = p_KeyFLG
        Main1AToolBarButton.Enabled = p_KeyFLG
        Main1BToolBarButton.Enabled = p_KeyFLG

        'メニュー２
        Sub11ToolBarButton.Enabled = p_KeyFLG
        Sub12ToolBarButton.Enabled = p_KeyFLG
        Sub13ToolBarButton.Enabled = p_KeyFLG
        Sub14ToolBarButton.Enabled = p_KeyFLG
        Sub15ToolBarButton.Enabled = p_KeyFLG
        Sub16ToolBarButton.Enabled = p_KeyFLG
        Sub17ToolBarButton.Enabled = p_KeyFLG
        Sub18ToolBarButton.Enabled = p_KeyFLG
        Sub19ToolBarButton.Enabled = p_KeyFLG
        Sub1AToolBarButton.Enabled = p_KeyFLG
        Sub1BToolBarButton.Enabled = p_KeyFLG
        Sub1CToolBarButton.Enabled = p_KeyFLG
        Sub1DToolBarButton.Enabled = p_KeyFLG
        Sub1EToolBarButton.Enabled = p_KeyFLG
        Sub1FToolBarButton.Enabled = p_KeyFLG
        Sub1GToolBarButton.Enabled = p_KeyFLG
        Sub1HToolBarButton.Enabled = p_KeyFLG
        Sub1IToolBarButton.Enabled = p_KeyFLG
        Sub1JToolBarButton.Enabled = p_KeyFLG
        Sub1KToolBarButton.Enabled = p_KeyFLG
        Sub1LToolBarButton.Enabled = p_KeyFLG
        Sub1MToolBarButton.Enabled = p_KeyFLG

        'システム情報
        If g_SrchFLG = True Then SearchForm1.Visible = False

        ''コンテキストメニュー
        CMWebHomeNewMenu.Enabled = p_KeyFLG
        CMMemo2NewMenu.Enabled = p_KeyFLG
    End Sub


    '----------------------------------------------------------------------------------------------------
    '   取り消し、やり直し実行
    '       p_SwitchFLG :   （IN） 0:取り消し 1:やり直し
    '----------------------------------------------------------------------------------------------------
    Private Sub UndoRedo(ByVal p_SwitchFLG As Integer)
        ' g_UndoPage holds history entries from index 1, each stored as text, a comma, then the
        ' cursor position. Undo raises g_UndoIndex and redo lowers it. Index 0 means no history
        ' entry is loaded.
        Dim l_Common As New CommonClass         '共通
        Dim l_EndSlot As Integer                '履歴の終端（最初の空きスロット）
        Dim l_found As Integer = 0              '取得した","のindex
        Dim l_CursorPos As Integer = 0          'カーソル位置

        ' インデックスの移動当たっての事前チェック
        For l_EndSlot = 1 To UBound(g_UndoPage)
            If g_UndoPage(l_EndSlot) = "" Then
                Exit For
            End If
        Next

        ' インデックスの移動
        If p_SwitchFLG = FLG_OFF Then               '取り消し
            ' 最後の履歴データの次の次（1つ前から最初に戻る）に戻る場合
            If g_UndoIndex = 0 And MemoBox.Text <> "" Then
                g_UndoIndex = g_UndoIndex + 2
            Else
                g_UndoIndex = g_UndoIndex + 1
            End If
            ' With l_EndSlot 4, the index may reach 4, an empty slot that loads nothing. The next
            ' step, to 5, is clamped back to 4 and returns. With every slot filled, l_EndSlot is one
            ' past the last slot, and the index stops at the last slot.
            If g_UndoIndex > l_EndSlot Or g_UndoIndex > UBound(g_UndoPage) Then
                g_UndoIndex = Math.Min(l_EndSlot, UBound(g_UndoPage))
                Exit Sub
            End If
        Else                                        'やり直し
            ' 最初の履歴データに戻る場合
            If g_UndoIndex = l_EndSlot And MemoBox.Text <> "" Then
                g_UndoIndex = g_UndoIndex - 2
            Else
                g_UndoIndex = g_UndoIndex - 1
            End If
            ' Index 1 becomes 0 on redo, which loads nothing and leaves the text as it is.
            If g_UndoIndex < 1 Then
                g_UndoIndex = 0
                Exit Sub
            End If
        End If

        'カーソル位置を取得
        If g_UndoPage(g_UndoIndex) <> "" Then
            ' g_UndoCtrl is 1 only while MemoBox.Text is assigned, so this assignment is marked as
            ' a history load. It is reset before the cursor moves.
            g_UndoCtrl = 1              '取り消し操作であることを確認
            ' The split uses the last comma, so the stored text may itself contain commas. For
            ' "ab,c,5", l_found is 4, the cursor is 5 and the text is "ab,c".
            l_found = g_UndoPage(g_UndoIndex).LastIndexOf(",")
            l_CursorPos = CType(g_UndoPage(g_UndoIndex).Substring(l_found + 1), Integer)
            MemoBox.Text = g_UndoPage(g_UndoIndex).Substring(0, l_found)
            g_UndoCtrl = 0
            l_Common.CursorMove(l_CursorPos, 0, False)
            l_Common.EffectDecide()
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    '   選択時のフォルダのファイルを開く（指定ウィンドウは空白ウィンドウしか無い場合、全てが未使用の場合）
    '----------------------------------------------------------------------------------------------------
    Private Sub NextWndwTextOpen(ByVal p_FileInfo() As String)
        ' p_FileInfo(0) is the path to open. The optional p_FileInfo(1) is a 1-based line number
        ' for the cursor.
        Dim l_Common As New CommonClass         '共通
        Dim l_idx As Integer                    'カウンタ
        Dim l_FNameSub As Integer = 0           'ウィンドウが全てファイル名を持つ場合、切り捨てるタブNo
        Dim l_CursorPos As Integer = 0          'カーソル位置

        '-------------------------------------------------
        'タブ変更
        '-------------------------------------------------
        '　ファイラで選択時 切り捨てタブNoの決定
        If g_Index >= c_MaxWndws Then
            l_FNameSub = 1                      'カレントが10番目なら1番目のタブは上書き切り捨て
        Else
            l_FNameSub = g_Index + 1            'カレントの次のタブを上書き切り捨て
        End If
        ' A tab counts as unused when it has no file name and no unsaved change. If the preferred
        ' tab is in use, the first unused tab from 1 to c_MaxWndws is taken instead. If none is
        ' unused, the preferred tab is overwritten.
        If g_FName(l_FNameSub) = "" And g_TxtChg(l_FNameSub) = FLG_OFF Then
            '上書き切り捨てタブが未使用なら　何もしない
        Else
            For l_idx = 1 To c_MaxWndws
                If g_FName(l_idx) = "" And g_TxtChg(l_idx) = FLG_OFF Then
                    '全てファイル名を持つなら　未使用のタブに切り替え
                    l_FNameSub = l_idx
                    Exit For
                End If
            Next
        End If
        l_Common.WndwChange(l_FNameSub)

        ' From here g_Index is the tab being loaded. Its change flag is cleared before the name is
        ' set, so the file is read without a save prompt.
        g_TxtChg(g_Index) = FLG_OFF           '保存確認しない（ウィンドウ切替時に保存の確認はしない）
        g_FName(g_Index) = p_FileInfo(0)
        TextFileOpen("Shift-JIS")

        ' The cursor is moved only when a second element exists and is above 0. For example, "5"
        ' sends the cursor to the line at zero-based index 4.
        If UBound(p_FileInfo) > 0 Then
            l_CursorPos = CInt(p_FileInfo(1))
            If l_CursorPos > 0 Then
                l_Common.CursorMove(l_Common.CursorStartPos(MemoBox.Text, l_CursorPos - 1, l_CursorPos), l_CursorPos, True)
            End If
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    '   ファイルダイアログ
    '       ファイラ画面からファイルをオープンする為のダイアログ表示
    '       p_Title：              (In) 表示するタイトル
    '       p_FilterNum：          (In) 表示するフィルター
    '       見つかったファイルのフルパスとファイル名を返す
    '       g_FileName:             (Out) 取得したフルパス名
    '       戻り値：               (Out) ボタンが押されたかを返す
    '   p_FilterNum: 0：テキストファイル 1:全てのファイル
    '----------------------------------------------------------------------------------------------------
    Private Function OpenFileDialogShow(ByVal p_Title As String, ByVal p_FilterNum As Integer) As Boolean
        ' p_FilterNum selects a filter from l_FilterList: 0 is g_FileExtension and 1 is all files.
        ' Any other value throws inside the Try, is reported, and the function returns False.
        Dim l_Common As New CommonClass
        Dim l_bResult As Boolean = False        'ボタンが押されたかを返す
        Dim l_FilterList() As String            'フィルター(検索ファイルの種類)用
        Dim l_Filter1 As String                 'ファイル選択時1行目に表示する
        Dim l_Filter2 As String                 'ファイル選択時2行目に表示する

        l_Filter1 = g_FileExtension
        l_Filter2 = "すべてのファイル(*.*)|*.*"
        l_FilterList = New String() {l_Filter1, l_Filter2}

        Try
            With OpenFileDialog
                .Title = p_Title                        'タイトルを設定する
                ' The file name is reset before the dialog opens, so an empty name afterwards
                ' means nothing was chosen. The result is judged by the name, not by the dialog
                ' result.
                .FileName = ""                          'デフォルトのファイル名
                .Filter = l_FilterList(p_FilterNum)     'フィルタを設定
                .FilterIndex = 1                        '「テキストファイル」が選択されている状態にする
                .ShowDialog(Me)
            End With

            If OpenFileDialog.FileName = "" Then
                l_bResult = False
            Else
                l_bResult = True

                ' The previous name of this tab is kept in g_FNameBK with a trailing null
                ' character before the new path replaces it.
                g_FNameBK = g_FName(g_Index) & vbNullChar
                g_FName(g_Index) = OpenFileDialog.FileName
            End If
        Catch ex As Exception
            ' Exceptions are reported in a message and not rethrown. The function then returns the
            ' l_bResult value set so far.
            l_Common.CriticalMsgOut("【例外】オープンファイルダイアログ選択" & vbNewLine & vbNewLine & "<例外ＭＳＧ>" & ex.Message, "例外処理")
        End Try

        Return l_bResult
    End Function

    '----------------------------------------------------------------------------------------------------
    '   セーブファイルダイアログ
    '       p_Title：                  (In) 表示するタイトル
    '       p_FilterNum：              (In) 表示するフィルター
    '       戻り値：              (Out) ボタンが押されたかを返す
    '   p_FilterNum: 0：テキストファイル 1:全てのファイル
    '----------------------------------------------------------------------------------------------------
    Private Function SaveFileDialogShow(ByVal p_Title As String, ByVal p_FilterNum As Integer) As Boolean
        ' Uses the same filter selection as OpenFileDialogShow. An out-of-range p_FilterNum is
        ' likewise caught and reported, and the function returns False.
        Dim l_Common As New CommonClass
        Dim l_bResult As Boolean = False         'ボタンが押されたかを返す
        Dim l_FilterList() As String             'フィルター(検索ファイルの種類)用
        Dim l_Filter1 As String                  'ファイル選択時1行目に表示する
        Dim l_Filter2 As String                  'ファイル選択時2行目に表示する

        l_Filter1 = g_FileExtension
        l_Filter2 = "すべてのファイル(*.*)|*.*"
        l_FilterList = New String() {l_Filter1, l_Filter2}

        Try
            With SaveFileDialog
                .Title = p_Title                        'タイトルを設定する
                ' The dialog opens on the tab's current file name when it has one, so a plain
                ' save-as offers the existing path.
                If g_FName(g_Index) <> "" Then  'ファイル名を設定する
                    .FileName = g_FName(g_Index)
                Else
                    .FileName = ""
                End If
                .Filter = l_FilterList(p_FilterNum)     'フィルタを設定
                .FilterIndex = 1                        '「テキストファイル」が選択されている状態にする
                .OverwritePrompt = True

            End With

            ' Any dialog result other than Cancel counts as accepted. Only then is the chosen path
            ' written to g_FName for the current tab, with no backup of the old name.
            If SaveFileDialog.ShowDialog(Me) = DialogResult.Cancel Then
                l_bResult = False
            Else
                l_bResult = True
                g_FName(g_Index) = SaveFileDialog.FileName
            End If
        Catch ex As Exception
            l_Common.CriticalMsgOut("【例外】セーブファイルダイアログ選択" & vbNewLine & vbNewLine & "<例外ＭＳＧ>" & ex.Message, "例外処理")
        End Try

        Return l_bResult
    End Function

End Class

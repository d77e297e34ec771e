''' <summary>
''' A modal picker lists the 1-based global array g_ListText in a list box, shaping the rows and the
''' visible controls by the caller string in g_SourceForm, and hands the choice back through
''' g_ListStr and DialogResult. Load sizes the form from MainForm1, builds one row per entry and
''' selects g_ListIndex, which in turn fills the preview box or the font sample. The Closing handler
''' refuses every close until OK, Cancel or Clear sets f_CloseFLG, so those buttons are the only
''' ways out. For the window list, checkboxes in ListCheckPanel pick windows to clear, and Load
''' reads g_ListText, g_ListTitle, g_ListIndex and g_SourceForm, so they must be set before the form
''' loads.
''' </summary>
Public Class ListForm

    ''' <summary>
    ''' Gate for ListForm_Closing: while False every close request is cancelled; only the OK, Cancel
    ''' and Clear paths set it True just before calling Close.
    ''' </summary>
    Dim f_CloseFLG As Boolean = False   'フォームＣＬＯＳＥＦＬＧ
    ''' <summary>
    ''' Upper bound of g_ListText; entries 1..f_ListMax become rows 0..f_ListMax-1, so every handler
    ''' maps a row index to an entry with +1 and entry 0 is never shown.
    ''' </summary>
    Dim f_ListMax As Integer = 0 'リスト内容の項目数
    ''' <summary>
    ''' Last word typed into the search prompt, offered again as its default on the next search;
    ''' Load empties it for each showing.
    ''' </summary>
    Dim f_ListSearchWord As String = ""  '検索文字列

    ''' <summary>
    ''' Separator placed between the zero-padded entry number and the entry text in each row.
    ''' </summary>
    Const fc_Delimiter As String = "┃"   '区切マーク
    ''' <summary>
    ''' Field separator inside entries: for EXUndo rows the text after the last comma is cut from
    ''' the display, and layout-history entries are split on it into font name, size, style and two
    ''' colors.
    ''' </summary>
    Const fc_EXUndoDelimiter As String = ","  '区切マーク２EXUndo
    ''' <summary>
    ''' Design-time width; Load widens the list and shifts the right-side controls by how far
    ''' MainForm1 is wider than this.
    ''' </summary>
    Const fc_ListFormWidth As Integer = 600    'ListForm幅の初期値
    ''' <summary>
    ''' Design-time height; the preview box grows by how far MainForm1 is taller than this.
    ''' </summary>
    Const fc_ListFormHeight As Integer = 400    'ListForm高さの初期値

    '****************************************************************************************
    '　機能：フォームロードイベント
    '****************************************************************************************
    Private Sub ListForm_Load(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles Me.Load

        Dim wkComClass As New CommonClass   '共通処理クラス
        Dim wkAddMojiNo As Integer '文字列増加分

        ' Stays 0 unless MainForm1 is wider than 608; otherwise it becomes the extra width divided
        ' by 6, e.g. a 900-wide main form gives Int(300/6)=50 more bytes per row.
        wkAddMojiNo = 0   '文字列増加分を初期化

        '※透明度をメイン画面に合わせる
        Me.Opacity = MainForm1.Opacity

        'メインフォームの幅が、ListForm初期幅を超過の場合＝列幅を広げる場合
        If MainForm1.Size.Width > fc_ListFormWidth + 8 Then
            'サイズをメインフォームに合わせる
            Me.DesktopBounds = New Rectangle(MainForm1.Location.X, MainForm1.Location.Y, MainForm1.Size.Width, Me.Height)
            'リスト幅をリサイズ
            TextList.Width = TextList.Width + (MainForm1.Size.Width - fc_ListFormWidth)
            'チェックパネルのロケーションをリサイズ
            ListCheckPanel.Location = New Point(ListCheckPanel.Location.X + MainForm1.Size.Width - fc_ListFormWidth, ListCheckPanel.Location.Y)
            'テキストの表示と改行ボタンの位置をリサイズ
            TextDispButton.Location = New Point(TextDispButton.Location.X + MainForm1.Size.Width - fc_ListFormWidth, TextDispButton.Location.Y)
            ' Every right-side control moves by the same width difference so each keeps its offset
            ' from the widened right edge; the height check sits inside the width branch, so a
            ' main form that is taller but not wider leaves the height as designed.
            TextWrapButton.Location = New Point(TextWrapButton.Location.X + MainForm1.Size.Width - fc_ListFormWidth, TextWrapButton.Location.Y)
            'テキスト表示の列幅をリサイズ
            TextDispBox.Width = TextDispBox.Width + (MainForm1.Size.Width - fc_ListFormWidth)

            'メインフォームの高さが、ListForm初期高さを超過の場合＝列高を広げる場合
            If MainForm1.Size.Height > fc_ListFormHeight + 54 Then
                'サイズをメインフォームに合わせる
                Me.DesktopBounds = New Rectangle(MainForm1.Location.X, MainForm1.Location.Y, MainForm1.Size.Width, MainForm1.Size.Height)
                'テキストの表示長をリサイズ
                TextDispBox.Height = TextDispBox.Height + (MainForm1.Size.Height - fc_ListFormHeight)
            End If

            '文字列増加分を求める
            wkAddMojiNo = Int((MainForm1.Size.Width - fc_ListFormWidth) / 6D)

        End If

        ' The caller string decides which controls show; an unknown caller only gets an error
        ' message and loading then continues with the designer's settings.
        Select Case g_SourceForm
            ' Window list: checkboxes and the All button are shown and searching is off.
            Case "MainForm.AllWindowMenu"   '全面リスト
                FontBox.Visible = False
                Call CheckBoxDispOnOff(True)
                AllButton.Visible = True
                ListCheckPanel.BorderStyle = BorderStyle.Fixed3D
                SearchButton.Visible = False
                TextDispBox.Visible = g_TextDispVisible
                TextDispButton.Visible = True
                TextWrapButton.Visible = True

            ' Input/output and open history lists: plain list with search and the text preview.
            Case "InputForm", "MainForm.EXUndoMenu", _
                 "MainForm.InputInsertMenu", "MainForm.ClipInsertMenu", _
                 "SearchForm.InputInsertMenu", "GrepFileSearchFrom", _
                 "MainForm.HistoryOpenMenu"    '入力／出力履歴リスト、開く履歴
                FontBox.Visible = False
                Call CheckBoxDispOnOff(False)
                AllButton.Visible = False
                ListCheckPanel.BorderStyle = BorderStyle.None
                SearchButton.Visible = True
                TextDispBox.Visible = g_TextDispVisible
                TextDispButton.Visible = True
                TextWrapButton.Visible = True
            ' Layout history: a font sample replaces the text preview and its buttons.
            Case "MainForm.FormatHistoryMenu"   'レイアウト履歴
                FontBox.Visible = True
                Call CheckBoxDispOnOff(False)
                AllButton.Visible = False
                ListCheckPanel.BorderStyle = BorderStyle.None
                SearchButton.Visible = True
                TextDispBox.Visible = False
                TextDispButton.Visible = False
                TextWrapButton.Visible = False
                ' This fixed height overrides any height taken from MainForm1 above.
                Me.Height = 240
            Case Else
                wkComClass.CriticalMsgOut("【例外】依頼元が不正＜システムエラー＞", "めもめも４")
        End Select

        ClearButton.Visible = True
        ' The checkbox shows only when the flag is already on; OKButton_Click writes its state
        ' back.
        HistoryAddCheck.Visible = g_ListHistAddFLG
        TextDispBox.WordWrap = g_TextWrapFLG

        ' Runs after the Select so its decision on TextWrapButton (hidden while the preview is off
        ' or for layout history) wins over the True set above.
        Call ButtonIconChgDispControl()

        ' Reset on every showing so a reused form cannot close without a button.
        f_CloseFLG = False
        '初期化
        g_ListStr = ""
        Dim wkStrClass As New StringClass   'バイト数取得等用
        Dim wkNo As Integer = 0   'カウンタ
        Dim wkPageNo As String = ""     'ページ文字列
        Dim wkStr As String = ""    'リスト用文字列
        Dim wkStr2 As String = ""   'リスト用文字列（前半）
        Dim wkColMaxNo As Integer       '幅の限界値
        Dim wkColMaxNoHalf As Integer        '幅の半分

        ' Row width limit in Shift-JIS bytes, e.g. 86 with no widening and 136 with 50 extra; the
        ' half is Int(limit/2)-2, giving 41 and 66.
        wkColMaxNo = 86 + wkAddMojiNo
        wkColMaxNoHalf = Int(wkColMaxNo / 2) - 2

        '最大ページを求める
        f_ListMax = UBound(g_ListText)

        '検索文字列
        f_ListSearchWord = ""

        'タイトルの設定
        Me.Text = g_ListTitle

        '過去ログデータを前から読み込む
        TextList.Items.Clear()    'リストボックスの中身を削除する

        ' Starts at 1 because entry 0 is not listed, which keeps row index + 1 equal to the entry
        ' index.
        For wkNo = 1 To f_ListMax
            'ページ数の生成
            If g_SourceForm = "MainForm.AllWindowMenu" Then    '全面指定リストの場合
                If g_TxtChg(wkNo) = FLG_ON Then  'テキストの内容が変更されているか
                    ' The number is padded to the digit count of f_ListMax, e.g. entry 3 of 10
                    ' becomes "* 03┃" when its text changed and "  03┃" when not, so both kinds
                    ' line up.
                    wkPageNo = "* " & wkNo.ToString.PadLeft(f_ListMax.ToString.Length, "0") & fc_Delimiter  '最大桁数に合わせて0を先頭につける
                Else
                    wkPageNo = "  " & wkNo.ToString.PadLeft(f_ListMax.ToString.Length, "0") & fc_Delimiter   '最大桁数に合わせて0を先頭につける
                End If
            Else
                ' Empty entries get no number, so they appear as blank rows that OK ignores.
                If g_ListText(wkNo) = "" Then    '空データの場合
                    wkPageNo = ""
                Else
                    wkPageNo = wkNo.ToString.PadLeft(f_ListMax.ToString.Length, "0") & fc_Delimiter   '最大桁数に合わせて0を先頭につける
                End If
            End If


            ' EXUndo entries carry trailing data after their last comma that is not shown in the
            ' row.
            If g_SourceForm = "MainForm.EXUndoMenu" Then '過去ログデータを前から読み込む
                If g_ListText(wkNo) = "" Then    'テキストが空データの場合
                    TextList.Items.Add(wkPageNo & g_ListText(wkNo))

                Else
                    ' Keeps everything before the last comma, e.g. "abc,def,5" is shown as
                    ' "abc,def".
                    wkStr = g_ListText(wkNo).Substring(0, g_ListText(wkNo).LastIndexOf(fc_EXUndoDelimiter))  '後ろからＵＮＤＯ文字列を削った、前の文字列を取得

                    ' Length is measured in Shift-JIS bytes, so a full-width character counts 2; a
                    ' long row shows a head of the text, " … ", and a tail taken by reversing the
                    ' text, cutting its head and reversing back, with CR and LF turned into spaces
                    ' first.
                    If wkStrClass.ByteNumber(wkStr, "Shift-JIS") > wkColMaxNo Then       '幅の限界値を超える場合
                        'wkColMaxNoHalfバイト未満の文字列
                        wkStr2 = wkStrClass.ByteSubString(wkStr.Replace(vbCr, Space(1)).Replace(vbLf, Space(1)), wkColMaxNoHalf, 0)
                        '前Half＋...+後ろHalf
                        TextList.Items.Add(wkPageNo & wkStr2 & " … " & _
                                           wkStrClass.TextReverse(wkStrClass.ByteSubString(wkStrClass.TextReverse(wkStr.Replace(vbCr, Space(1)).Replace(vbLf, Space(1))), wkColMaxNoHalf, 0)))
                    Else
                        ' Short rows are added unchanged, so their line breaks are not replaced
                        ' with spaces.
                        TextList.Items.Add(wkPageNo & wkStr)
                    End If
                End If
            Else
                '全角Ｎ文字なら
                If wkStrClass.ByteNumber(g_ListText(wkNo), "Shift-JIS") > wkColMaxNo Then       '幅の限界値を超える場合
                    'wkColMaxNoHalfバイト未満の文字列
                    wkStr2 = wkStrClass.ByteSubString(g_ListText(wkNo).Replace(vbCr, Space(1)).Replace(vbLf, Space(1)), wkColMaxNoHalf, 0)
                    '前Half＋...+後ろHalf
                    TextList.Items.Add(wkPageNo & wkStr2 & " … " & _
                                       wkStrClass.TextReverse(wkStrClass.ByteSubString(wkStrClass.TextReverse(g_ListText(wkNo).Replace(vbCr, Space(1)).Replace(vbLf, Space(1))), wkColMaxNoHalf, 0)))
                Else
                    ' Same as the EXUndo branch, but the whole entry is shown with no trailing
                    ' field removed.
                    TextList.Items.Add(wkPageNo & g_ListText(wkNo))
                End If
            End If

        Next wkNo


        'ＬｉｓｔＢｏｘ最終行を位置づける
        TextList.SelectedIndex = g_ListIndex

        ' Selecting g_ListIndex just above raises SelectedIndexChanged, which fills the preview
        ' before the list takes focus.
        Me.ActiveControl = TextList  'カーソル位置をTextListに移動

    End Sub


    ''' <summary>
    ''' Blocks the title-bar close and any other close until a button has set f_CloseFLG.
    ''' </summary>
    Private Sub ListForm_Closing(ByVal sender As Object, _
                                 ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If f_CloseFLG = False Then
            e.Cancel = True   'Closeを中止する
        End If

    End Sub

    '****************************************************************************************
    '　機能：フォームキープレスイベント
    '****************************************************************************************
    Private Sub ListForm_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            'Ctrl + F：検索ボタンクリックイベントへ
            Case System.Windows.Forms.Keys.F
                ' Ctrl+F searches only when the search button is visible, so the window list
                ' ignores it.
                If e.Control = True And SearchButton.Visible = True Then
                    Call SearchButton_Click(sender, e)   '検索ボタンクリックイベント
                End If
        End Select
    End Sub

    '****************************************************************************************
    '　機能：リストボックス選択変更イベント
    '****************************************************************************************
    Private Sub TextList_SelectedIndexChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles TextList.SelectedIndexChanged

        ' Stays empty for a blank EXUndo entry, so the preview is cleared rather than left stale.
        Dim wkStr As String = ""    'リスト用文字列

        ' Layout history shows a font sample instead of text.
        If g_SourceForm = "MainForm.FormatHistoryMenu" Then  'レイアウト履歴
            Call ListFontSet()
        Else
            'テキスト表示エリアがオンの時
            If TextDispBox.Visible = True Then
                If g_SourceForm = "MainForm.EXUndoMenu" Then    'EXUndo
                    ' Same trailing-field removal as in Load, applied to the selected entry.
                    If g_ListText(TextList.SelectedIndex + 1) <> "" Then    '空データではない場合
                        wkStr = g_ListText(TextList.SelectedIndex + 1).Substring(0, g_ListText(TextList.SelectedIndex + 1).LastIndexOf(fc_EXUndoDelimiter))
                    End If
                Else
                    wkStr = g_ListText(TextList.SelectedIndex + 1)
                End If
                TextDispBox.Text = wkStr
            End If
        End If

        '当該タイトルをツールチップに設定
        If g_SourceForm = "MainForm.AllWindowMenu" Then    'タイトル
            ' A title size of 0 shows the full path; otherwise only the last g_ScrnTitleSize
            ' characters after an arrow, e.g. 10 gives "⇒" plus the path's final 10 characters.
            If g_ScrnTitleSize = 0 Then 'タイトル表示文字数0なら、ファイルパス表示
                ListFormToolTip.SetToolTip(TextList, g_FName(TextList.SelectedIndex + 1))  'ツールチップ
            Else
                ListFormToolTip.SetToolTip(TextList, "⇒" & Microsoft.VisualBasic.Right(g_FName(TextList.SelectedIndex + 1), g_ScrnTitleSize))  'ツールチップ
            End If
        End If

    End Sub

    '****************************************************************************************
    '　機能：リストボックスダブルクリックイベント
    '****************************************************************************************
    Private Sub TextList_DoubleClick(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles TextList.DoubleClick

        ' Same as OK, including doing nothing on a blank row.
        Call OKButton_Click(sender, e)

    End Sub

    '****************************************************************************************
    '　機能：検索ボタン押下イベント
    '****************************************************************************************
    Private Sub SearchButton_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles SearchButton.Click

        Dim wkComClass As New CommonClass  '共通クラス
        Dim wkIndex As Integer
        Dim wkFlg As Boolean = False
        Dim wkBigSmallCheck As Boolean = False
        Dim wkBuff As String

        ' Search begins at the selected entry itself, so repeating a search without moving the
        ' selection finds the same row again.
        wkIndex = TextList.SelectedIndex + 1
        '文字列が見つかったか
        wkFlg = False

        '履歴がある時＝１行目が空欄でない時
        If g_ListText(1) <> "" Then
            ' Raised only while the prompt and search run and lowered at the end, whether or not a
            ' word was entered.
            g_HistorySearchFLG = True

            '検索文字列が入力された場合
            If wkComClass.StrInputBox("履歴リストの検索文字列は？", "履歴リスト検索", f_ListSearchWord, f_ListSearchWord, _
                                      False, False, False, "", Me, 0, False, "", False, "", True, False, "", False) Then

                '大文字と小文字を区別するかをグローバル変数から取得
                wkBigSmallCheck = g_BigSmallCheck

                'リストボックスのインデックス＆リスト内容の最大数よりも小さい時くり返し
                Do While wkIndex <= f_ListMax

                    '検索文字列が含まれる場合
                    If wkBigSmallCheck = True Then     '大・小文字区別するの時
                        ' g_BigSmallCheck chooses an exact-case match here or the upper-cased
                        ' comparison below.
                        If g_ListText(wkIndex).IndexOf(f_ListSearchWord, 0) >= 0 Then
                            wkFlg = True
                            Exit Do
                        End If
                    Else                               '大・小文字区別しないの時

                        ' Case is ignored by upper-casing both the entry and the search word.
                        wkBuff = g_ListText(wkIndex).ToUpper
                        If wkBuff.IndexOf(f_ListSearchWord.ToUpper, 0) >= 0 Then
                            wkFlg = True
                            Exit Do
                        End If
                    End If

                    'リストボックスのインデックスを移動
                    wkIndex += 1
                Loop

                '文字列が見つかったかの判定
                If wkFlg Then
                    ' Turns the entry index back into a row index; the selection change then
                    ' refreshes the preview.
                    TextList.SelectedIndex = wkIndex - 1
                Else
                    ' There is no wrap-around: reaching f_ListMax without a match ends the search.
                    wkComClass.InfoMsgOut("検索文字列はありません", "めもめも４")
                End If

                TextList.Focus() 'List内にFocusを移動
            End If

            g_HistorySearchFLG = False

        End If

    End Sub

    '****************************************************************************************
    '　機能：ＯＫボタン押下イベント
    '****************************************************************************************
    Private Sub OKButton_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles OKButton.Click

        ' The add-to-history choice is kept only when its checkbox was shown; otherwise it is
        ' forced off.
        If HistoryAddCheck.Visible = True Then
            g_ListHistAddFLG = HistoryAddCheck.Checked
        Else
            g_ListHistAddFLG = False
        End If

        '全面指定リストの時
        If g_SourceForm = "MainForm.AllWindowMenu" Then
            '画面番号をグローバル変数に設定
            g_ListStr = TextList.SelectedIndex + 1

            ' g_ListStr receives the window number as text, e.g. the third row returns "3"; the
            ' flag lets the Closing handler accept the Close below.
            f_CloseFLG = True

            '全画面のメモをアクティブにする
            MainForm1.ActiveControl = MainForm1.MemoBox

            ' DialogResult is set before Close so the caller sees OK once the form closes.
            Me.DialogResult = Windows.Forms.DialogResult.OK     'OKで終了する
            Me.Close()

        Else    '全面指定リスト以外の時

            '選択中の行が空データでない場合
            If g_ListText(TextList.SelectedIndex + 1) <> "" Then

                '文字列をグローバル変数に設定
                g_ListStr = g_ListText(TextList.SelectedIndex + 1)

                '入力／出力履歴リストを文字列の位置に変更
                OKHistoryChange(g_ListStr)

                ' Reached only for a non-empty entry; choosing a blank row leaves the form open.
                f_CloseFLG = True

                Me.DialogResult = Windows.Forms.DialogResult.OK     'OKで終了する
                Me.Close()
            End If
        End If

    End Sub

    '****************************************************************************************
    '　機能：キャンセルボタン押下イベント
    '****************************************************************************************
    Private Sub CanButton_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles CanButton.Click

        '文字列をグローバル変数に設定
        g_ListHistAddFLG = False
        ' Cancel returns an empty string so the caller finds nothing chosen.
        g_ListStr = ""
        f_CloseFLG = True

        Me.DialogResult = Windows.Forms.DialogResult.Cancel     'Cancelで終了する
        Me.Close()

    End Sub

    '****************************************************************************************
    '　機能：Allボタン押下イベント
    '****************************************************************************************
    Private Sub AllButton_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles AllButton.Click

        ' Toggle: when fewer than c_MaxWndws boxes are checked all get checked, otherwise all get
        ' unchecked, e.g. 7 checked → all on, all checked → all off.
        If CountCheckBoxOnOff(True) < c_MaxWndws Then
            Call CheckBoxSetOnOff(True)
        Else
            Call CheckBoxSetOnOff(False)
        End If

    End Sub

    '****************************************************************************************
    '　機能：Clearボタン押下イベント
    '****************************************************************************************
    Private Sub ClearButton_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles ClearButton.Click

        Dim wkComClass As New CommonClass
        Dim wkSelectNumbers() As Integer = Nothing
        Dim wkNo As Integer

        wkNo = 0

        '全面指定リストの時
        If g_SourceForm = "MainForm.AllWindowMenu" Then
            '選択された数を算出
            If CountCheckBoxOnOff(True, wkSelectNumbers) > 0 Then       '0以上ならば
                ' wkSelectNumbers has been filled by CountCheckBoxOnOff with 1 for each checked
                ' window number.
                If wkComClass.TwoSelectBox("選択した面をクリアしますか？", "めもめも４") Then
                    '10面から１面
                    For wkNo = c_MaxWndws To 1 Step -1
                        'チェックされていれば
                        If wkSelectNumbers(wkNo) = 1 Then
                            ' Each checked window is switched to, its globals reset and a new file
                            ' started, with g_MsgOutFLG raised around the work; the loop runs from
                            ' c_MaxWndws down, so the last switch is to the lowest checked number.
                            g_MsgOutFLG = True

                            wkComClass.WndwChange(wkNo)
                            wkComClass.GlobalInit()
                            MainForm1.TextFileNew()

                            g_MsgOutFLG = False
                        End If
                    Next wkNo
                    ' Leaves through the Cancel path, so the caller gets an empty g_ListStr and a
                    ' Cancel result.
                    Call CanButton_Click(sender, e)
                End If
            End If
        Else

            '１行目が空欄でない時
            If g_ListText(1) <> "" Then
                '履歴をクリア
                If wkComClass.TwoSelectBox("履歴をクリアしますか？", "めもめも４") Then

                    ' The history that gets cleared depends on the caller.
                    Select Case g_SourceForm
                        Case "InputForm", "MainForm.InputInsertMenu", _
                             "MainForm.ClipInsertMenu", "SearchForm.InputInsertMenu", _
                             "GrepFileSearchFrom", "MainForm.HistoryOpenMenu"
                            wkComClass.InputHistoryClear(0)
                        Case "MainForm.EXUndoMenu" '履歴クリア,EXUndo用
                            wkComClass.UndoHistoryClear(0)
                        Case "MainForm.FormatHistoryMenu" '履歴クリア
                            wkComClass.FormatHistoryClear()
                    End Select


                    '１行目に挿入する
                    g_ListText(1) = ""
                    ' The list becomes a single blank row matching the blank first entry, so OK on
                    ' it does nothing and later Clear or Search presses are skipped by their
                    ' first-entry checks.
                    TextList.Items.Clear()
                    TextList.Items.Add("")
                    TextList.SelectedIndex = 0

                    CanButton.Focus()   'Cancelボタンにフォーカスを移動

                End If
            End If
        End If

    End Sub

    '****************************************************************************************
    '　機能：テキスト表示ボタン押下イベント
    '****************************************************************************************
    Private Sub TextDispButton_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles TextDispButton.Click

        'テキスト表示エリアのＯＮとＯＦＦを反転
        g_TextDispVisible = Not g_TextDispVisible

        ' The global keeps the choice for the next showing, since Load reads g_TextDispVisible.
        TextDispBox.Visible = g_TextDispVisible

        ' Also re-decides whether the wrap button is visible.
        Call ButtonIconChgDispControl()     'ボタンのアイコンチェンジや表示のコントロール

        '再描画
        Call TextList_SelectedIndexChanged(sender, e)

        ' The preview is filled only while it is visible, so the handler above must run after it
        ' is shown.
        TextList.Focus()  'List内にFocusを移動

    End Sub

    '****************************************************************************************
    '　機能：折り返しボタン押下イベント
    '****************************************************************************************
    Private Sub TextWrapButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextWrapButton.Click

        'テキスト折り返しＯＮＯＦＦを反転
        g_TextWrapFLG = Not g_TextWrapFLG

        ' The global keeps the setting for the next showing, since Load applies g_TextWrapFLG.
        TextDispBox.WordWrap = g_TextWrapFLG

        Call ButtonIconChgDispControl()     'ボタンのアイコンチェンジや表示のコントロール

    End Sub

#Region "各処理に飛ぶ"
    '****************************************************************************************
    '　機能：OK時の履歴内容へ飛ぶ
    '****************************************************************************************
    Private Sub OKHistoryChange(ByVal p_Str As String)

        '入力／出力履歴リストの時
        Dim wkStrClass As New StringClass   'バイト数取得等用

        ' Passes the chosen entry to TextHistoryControl with the history that matches the caller.
        Select Case g_SourceForm
            Case "InputForm", "MainForm.InputInsertMenu", _
                "MainForm.ClipInsertMenu", _
                "SearchForm.InputInsertMenu", _
                "GrepFileSearchFrom", _
                "MainForm.HistoryOpenMenu"  '入力／出力履歴リスト、開く履歴

                '入力／出力履歴リストを文字列の位置に変更
                wkStrClass.TextHistoryControl(p_Str, g_InputHistory)
            ' For EXUndo the full entry, trailing field included, goes to both undo arrays.
            Case "MainForm.EXUndoMenu"  '操作取消
                wkStrClass.TextHistoryControl(p_Str, g_UndoText)
                wkStrClass.TextHistoryControl(p_Str, g_UndoPage)
            Case "MainForm.FormatHistoryMenu"   'レイアウト履歴
                wkStrClass.TextHistoryControl(p_Str, g_FormatHistory)
        End Select


    End Sub

#End Region


#Region "レイアウト履歴"
    '****************************************************************************************
    '　機能：レイアウト履歴のListにフォントを設定する
    '****************************************************************************************
    Private Sub ListFontSet()

        ' Layout entries split on commas into font name, size, numeric FontStyle and two hex Win32
        ' colors.
        Dim wkFontStyle As FontStyle
        Dim wkArray() As String

        If g_SourceForm = "MainForm.FormatHistoryMenu" Then  'レイアウト履歴
            If g_ListText(TextList.SelectedIndex + 1) = "" Then    '空データの場合
                FontBox.Text = ""
            Else
                wkArray = Split(g_ListText(TextList.SelectedIndex + 1), fc_EXUndoDelimiter)
                ' The style field is a FontStyle number, e.g. "1" gives Bold and "3" Bold plus
                ' Italic.
                wkFontStyle = CType(wkArray(2), FontStyle)

                FontBox.Font = New Font(wkArray(0), CSng(wkArray(1)), wkFontStyle)

                'テキストをフォント反映
                FontBox.ForeColor = ColorTranslator.FromWin32(CInt("&H" & wkArray(3)))   '文字色
                ' Hex text becomes an integer read as a Win32 BGR color, e.g. "FF" is 255, pure
                ' red.
                FontBox.BackColor = ColorTranslator.FromWin32(CInt("&H" & wkArray(4)))   '背景色

                ' A fixed sample of full-width and half-width letters, hiragana and katakana shows
                ' how the font looks.
                FontBox.Text = "Ａａあぁアァ"
            End If
        End If

    End Sub
#End Region

#Region "ＣｈｅｃｋＢＯＸの設定"
    '****************************************************************************************
    '　機能：ＣｈｅｃｋＢＯＸ表示可否グループの表示可否を設定する
    '****************************************************************************************
    Private Sub CheckBoxDispOnOff(ByVal p_OnOff As Boolean)

        Dim wkControl As Control

        ' Only checkboxes in ListCheckPanel are touched; other controls in the panel keep their
        ' visibility.
        For Each wkControl In ListCheckPanel.Controls
            If TypeOf wkControl Is CheckBox Then
                CType(wkControl, CheckBox).Visible = p_OnOff
            End If
        Next

    End Sub

    '****************************************************************************************
    '　機能：ＣｈｅｃｋＢＯＸ押下状態に押下状態を設定する
    '****************************************************************************************
    Private Sub CheckBoxSetOnOff(ByVal p_OnOff As Boolean)

        Dim wkControl As Control

        ' Only checkboxes in ListCheckPanel are set; other controls in the panel are untouched.
        For Each wkControl In ListCheckPanel.Controls
            If TypeOf wkControl Is CheckBox Then
                CType(wkControl, CheckBox).Checked = p_OnOff
            End If
        Next

    End Sub

    '****************************************************************************************
    '　機能：ＣｈｅｃｋデータのON個数を求める＆個数内のオン値を返す
    '　引数：None
    '　戻値：ON及びOFFの個数
    '****************************************************************************************
    Private Function CountCheckBoxOnOff(ByVal p_OnOff As Boolean, _
                                Optional ByRef p_HitNo() As Integer = Nothing) As Integer

        ' Counts the checkboxes whose Checked equals p_OnOff and marks each in p_HitNo by the
        ' number in its name.
        Dim wkControl As Control
        Dim wkCount As Integer = 0  'Check件数
        Dim wkNo As Integer = 0     'Check番号

        ' The array is rebuilt on every call, so marks from an earlier count never carry over.
        p_HitNo = Nothing              'ゼロに初期化
        '１０面にしたので配列が０−９では短い
        ReDim p_HitNo(c_MaxWndws)

        For Each wkControl In ListCheckPanel.Controls
            If TypeOf wkControl Is CheckBox Then
                ' The number comes from the checkbox name, e.g. "No3Check" becomes 3, so names
                ' must reduce to an integer from 0 to c_MaxWndws.
                wkNo = CType(wkControl, CheckBox).Name.Replace("No", "").Replace("Check", "")
                If CType(wkControl, CheckBox).Checked = p_OnOff Then
                    ' Every counted box gets 1, every other box 0.
                    wkCount += 1    '件数＋１

                    p_HitNo(wkNo) = 1
                Else
                    p_HitNo(wkNo) = 0
                End If
            End If
        Next
        ' Returns the count; the marks come back through p_HitNo.
        CountCheckBoxOnOff = wkCount

    End Function

#End Region

#Region "ボタンのアイコンチェンジや表示のコントロール"
    '****************************************************************************************
    '　機能：ボタンのアイコンチェンジやツールチップのチェンジ、表示のコントロール
    '****************************************************************************************
    Private Sub ButtonIconChgDispControl()

        'テキスト表示エリアのＯＮとＯＦＦ
        If g_TextDispVisible = True Then    'オンの時
            'テキスト表示のアイコンチェンジとツールチップ
            TextDispButton.ImageIndex = 0
            '折り返しボタンＯＮ
            TextWrapButton.Visible = g_SourceForm <> "MainForm.FormatHistoryMenu"
            ' Image 0 means the preview is on; the tooltip names what the next press will do.
            ListFormToolTip.SetToolTip(TextDispButton, "リスト内容の非表示")
        Else
            'テキスト表示のアイコンチェンジとツールチップ
            TextDispButton.ImageIndex = 1
            '折り返しボタンＯＦＦ
            TextWrapButton.Visible = False
            ' Image 1 means the preview is off, and the wrap button stays hidden while it is off.
            ListFormToolTip.SetToolTip(TextDispButton, "リスト内容の表示")
        End If

        'テキスト折り返しＯＮＯＦＦ
        If g_TextWrapFLG = True Then    'オンの時
            '折り返しのアイコンチェンジとツールチップ
            TextWrapButton.ImageIndex = 2
            ' Image 2 means wrapping is on; the tooltip offers turning it off.
            ListFormToolTip.SetToolTip(TextWrapButton, "右端で折り返しＯＦＦ")
        Else
            '折り返しのアイコンチェンジとツールチップ
            TextWrapButton.ImageIndex = 3
            ' Image 3 means wrapping is off; the tooltip offers turning it on.
            ListFormToolTip.SetToolTip(TextWrapButton, "右端で折り返しＯＮ")
        End If


    End Sub

#End Region

End Class

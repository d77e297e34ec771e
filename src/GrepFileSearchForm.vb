' Collects the conditions for either a GREP text search or a plain file search in one modal
' dialog, and chooses which controls to show by comparing g_GrepFileSearchFormInfo(0) with
' g_SearchTypeName(0). At load, defaults come from global flags. Each history button, and Up or
' Down in its box, opens ListForm through InputHistoryGet, which exchanges data with ListForm only
' through globals such as g_ListText, g_ListStr and g_ListHistAddFLG. On Execute,
' AllObjectInputInfoSet first copies every control into slots 1 to 14 of g_GrepFileSearchFormInfo,
' and only then does InputInfoCheck validate those slots, so the order of the two calls matters.
' The caller reads DialogResult and slot 1 ("Yes" or "Cancel") to decide whether to run the
' search.
Imports System.Windows.Forms


Public Class GrepFileSearchForm

#Region " 定数エリア "

    ''' <summary>
    ''' Default file type pattern restored by AllObjectInitSetting; it matches every file name.
    ''' </summary>
    Private Const fc_InitFileType As String = "*.*"
    ''' <summary>
    ''' Default text for FileTypeOrBox; the Char converts implicitly to a one-character string when
    ''' it is assigned to Text.
    ''' </summary>
    Private Const fc_InitOrChar As Char = ";"c
    ''' <summary>
    ''' Default start column; InputInfoCheck accepts only values of 1 or more, so this default is
    ''' the smallest valid value.
    ''' </summary>
    Private Const fc_InitStartPos As String = "1"
    ''' <summary>
    ''' Full list of the four selectable file attribute names, separated by semicolons.
    ''' FilePropertyCheck_CheckStateChanged splits it to filter user input and falls back to it when
    ''' nothing matches.
    ''' </summary>
    Private Const fc_FileProperty As String = "作成;更新;操作;容量"

#End Region

#Region " メンバー変数エリア "

    ''' <summary>
    ''' Remembers the ListForm HistoryAddCheck state between history picks: True makes a pick append
    ''' to the box text, False makes it replace the text. InputHistoryGet writes it back after each
    ''' ListForm closes.
    ''' </summary>
    Private f_ListFormAddCheck As Boolean = False
    ''' <summary>
    ''' Semicolon-separated attributes to output, stored into slot 13. It is Public, so a caller can
    ''' preset it before showing the form; an empty value is replaced by fc_FileProperty at load.
    ''' </summary>
    Public f_FileProperty As String = ""

#End Region

#Region " GrepFileSearchFormロード補助処理 "

    '処理概要：GrepFileSearchFormのLoadイベント処理
    '入力　　：sender　⇒　イベント発生オブジェクト
    '　　　　：e　⇒　イベントオブジェクト
    '出力　　：なし
    '備考　　：なし
    Private Sub GrepFileSearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles MyBase.Load

        ' Slot 0 holds the search type name and must already exist before Load runs, because both
        ' this title and the mode check below read it.
        Me.Text = g_GrepFileSearchFormInfo(0) & "条件入力"

        'GREPの設定
        If g_GrepFileSearchFormInfo(0) = g_SearchTypeName(0) Then
            ' GREP mode shows the word boxes and the second option group and hides the file
            ' attribute option. The Else branch is the exact mirror, so any new mode-specific
            ' control needs a line in both branches.
            FilePropertyCheck.Visible = False
            SearchWordsButton.Visible = True
            SearchWordsBox.Visible = True
            SearchWordOrLabel.Visible = True
            SearchWordOrBox.Visible = True
            SearchWordAndLabel.Visible = True
            SearchWordAndBox.Visible = True
            SearchOptionGroup2.Visible = True

        '検索の設定
        Else
            FilePropertyCheck.Visible = True
            SearchWordsButton.Visible = False
            SearchWordsBox.Visible = False
            SearchWordOrLabel.Visible = False
            SearchWordOrBox.Visible = False
            SearchWordAndLabel.Visible = False
            SearchWordAndBox.Visible = False
            SearchOptionGroup2.Visible = False
        End If

        'IME-OFF設定
        If SearchFolderBox.ImeMode = ImeMode.Disable Then _
        SearchFolderBox.ImeMode = ImeMode.Off

        ' Only a box whose IME is Disable is switched; a box already set to another mode in the
        ' designer keeps that mode. Path and pattern boxes get Off, and the word boxes below get
        ' On for Japanese entry.
        If ResultCopyFolderBox.ImeMode = ImeMode.Disable Then _
        ResultCopyFolderBox.ImeMode = ImeMode.Off

        If FileTypeBox.ImeMode = ImeMode.Disable Then _
        FileTypeBox.ImeMode = ImeMode.Off

        If FileTypeOrBox.ImeMode = ImeMode.Disable Then _
        FileTypeOrBox.ImeMode = ImeMode.Off

        'IME-ON設定
        If SearchWordsBox.ImeMode = ImeMode.Disable Then _
        SearchWordsBox.ImeMode = ImeMode.On

        ' Setting SearchWordsBox.ImeMode above raises SearchWordsBox_ImeModeChanged, which copies
        ' the new mode here, so these checks act only when the words box was not switched.
        If SearchWordOrBox.ImeMode = ImeMode.Disable Then _
        SearchWordOrBox.ImeMode = ImeMode.On

        If SearchWordAndBox.ImeMode = ImeMode.Disable Then _
        SearchWordAndBox.ImeMode = ImeMode.On

        '開始桁数枠IME
        If StartPositionBox.ImeMode = ImeMode.Disable Then _
        StartPositionBox.ImeMode = ImeMode.Off

        'サブフォルダのデフォルト選択を設定
        If g_SubFolderFLG = 1 Then
            ' A g_SubFolderFLG value of 1 means include subfolders, and any other value unchecks
            ' the box. AllObjectInputInfoSet writes the flag back, so the choice carries over to
            ' the next opening.
            SubFolderCheck.Checked = True
        Else
            SubFolderCheck.Checked = False
        End If

        'エラー出力あり
        If g_GrepFileSearchFLG = 0 Then
            ' A g_GrepFileSearchFLG value of 0 means no error output; any non-zero value checks
            ' the box.
            ErrorOutCheck.Checked = False
        Else
            ErrorOutCheck.Checked = True
        End If

        'コピー有りの際のフォーム状態
        If g_SearchResultCopyFLG = 0 Then
            ' The copy-destination controls are shown only with the copy option on. InputInfoCheck
            ' uses this visibility to decide whether to validate the destination.
            ResultCopyCheck.Checked = False
            ResultCopyFolderButton.Visible = False
            ResultCopyFolderBox.Visible = False
            ResultCopyFolderSelectButton.Visible = False
        Else
            ResultCopyCheck.Checked = True
            ResultCopyFolderButton.Visible = True
            ResultCopyFolderBox.Visible = True
            ResultCopyFolderSelectButton.Visible = True
        End If

        'ファイル属性のデフォルト値設定
        If f_FileProperty = "" Then
            ' Keeps a preset or previously chosen attribute list; only an empty list gets the full
            ' default.
            f_FileProperty = fc_FileProperty
        End If

        ' The tooltip shows the attributes that will be output, and
        ' FilePropertyCheck_CheckStateChanged refreshes it after each change.
        GrepFileSearchFormToolTip.SetToolTip(FilePropertyCheck, _
                                             "ファイル属性（" & _
                                             f_FileProperty & _
                                             "）を出力")

        ' The button caption shows the current delimiter used to split multiple search folders.
        FolderDelimiterButton.Text = g_FolderDelimiter

        '入力フォーカス
        Me.ActiveControl = SearchFolderBox

    End Sub

#End Region

#Region " GREPの検索結果コピー選択制御 "

    ''' <summary>
    ''' Keeps the visibility of the copy-destination controls in step with the checkbox and moves
    ''' focus to the destination box when the option is turned on. The visibility set here is what
    ''' InputInfoCheck tests.
    ''' </summary>
    Private Sub ResultCopyCheck_CheckedChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles ResultCopyCheck.CheckedChanged

        '未チェック
        If Not ResultCopyCheck.Checked Then
            ResultCopyFolderButton.Visible = False
            ResultCopyFolderBox.Visible = False
            ResultCopyFolderSelectButton.Visible = False
            Exit Sub
        End If

        'チェックあり
        ResultCopyFolderButton.Visible = True
        ResultCopyFolderBox.Visible = True
        ResultCopyFolderSelectButton.Visible = True
        ResultCopyFolderBox.Focus()

    End Sub

#End Region

#Region " OR文字とAND文字の入力制御 "

    ''' <summary>
    ''' Makes the OR words and the AND words mutually exclusive: while one box has text, the other
    ''' is disabled. For example, typing into SearchWordOrBox disables SearchWordAndBox until the OR
    ''' box is emptied again. Both boxes share this handler, so every change re-evaluates both.
    ''' </summary>
    Private Sub SearchWordOrAndBox_TextChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles SearchWordOrBox.TextChanged, _
                                                         SearchWordAndBox.TextChanged
        If SearchWordOrBox.Text = "" Then
            SearchWordAndBox.Enabled = True
        Else
            SearchWordAndBox.Enabled = False
        End If

        If SearchWordAndBox.Text = "" Then
            SearchWordOrBox.Enabled = True
        Else
            SearchWordOrBox.Enabled = False
        End If

    End Sub

#End Region

#Region " 検索フォルダ入力ボックスフォーカス制御 "

    ''' <summary>
    ''' Selects the whole text on entry or double-click so that typing replaces the path.
    ''' </summary>
    Private Sub SearchFolderBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles SearchFolderBox.Enter, SearchFolderBox.DoubleClick

        SearchFolderBox.SelectAll()

    End Sub

#End Region

#Region " 検索フォルダ入力ボックスKeyDown制御 "

    ''' <summary>
    ''' Up or Down opens the history list in the same way as the history button; the KeyEventArgs is
    ''' passed through as the button's EventArgs.
    ''' </summary>
    Private Sub SearchFolderBox_KeyDown(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                                        Handles SearchFolderBox.KeyDown

        Select Case e.KeyCode
            Case Keys.Up, Keys.Down
                Call SearchFolderButton_Click(sender, e)

        End Select

    End Sub

#End Region

#Region " 検索結果コピー先フォルダ入力ボックスフォーカス制御 "

    ''' <summary>
    ''' Selects the whole copy-destination text on entry or double-click.
    ''' </summary>
    Private Sub ResultCopyFolderBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles ResultCopyFolderBox.Enter, ResultCopyFolderBox.DoubleClick

        ResultCopyFolderBox.SelectAll()

    End Sub

#End Region

#Region " 検索結果コピー先フォルダ入力ボックスKeyDown制御 "

    ''' <summary>
    ''' Up or Down opens the copy-destination history list.
    ''' </summary>
    Private Sub ResultCopyFolderBox_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                            Handles ResultCopyFolderBox.KeyDown

        Select Case e.KeyCode
            Case Keys.Up, Keys.Down
                Call ResultCopyFolderButton_Click(sender, e)

        End Select

    End Sub

#End Region

#Region " ファイルタイプ入力ボックスフォーカス制御 "

    ''' <summary>
    ''' Selects the whole file type pattern on entry or double-click.
    ''' </summary>
    Private Sub FileTypeBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles FileTypeBox.Enter, FileTypeBox.DoubleClick

        FileTypeBox.SelectAll()

    End Sub

#End Region

#Region " ファイルタイプ入力ボックスKeyDown制御 "

    ''' <summary>
    ''' Up or Down opens the file type history list.
    ''' </summary>
    Private Sub FileTypeBox_KeyDown(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyEventArgs) _
                                    Handles FileTypeBox.KeyDown

        Select Case e.KeyCode
            Case Keys.Up, Keys.Down
                Call FileTypeBoxButton_Click(sender, e)

        End Select

    End Sub

#End Region

#Region " 検索文字列入力ボックスフォーカス制御 "

    ''' <summary>
    ''' Selects the whole search text on entry or double-click.
    ''' </summary>
    Private Sub SearchWordsBox_Enter(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles SearchWordsBox.Enter, SearchWordsBox.DoubleClick

        SearchWordsBox.SelectAll()

    End Sub

#End Region

#Region " 検索文字列入力ボックスKeyDown制御 "

    ''' <summary>
    ''' Up or Down opens the search word history list.
    ''' </summary>
    Private Sub SearchWordsBox_KeyDown(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.KeyEventArgs) _
                                       Handles SearchWordsBox.KeyDown

        Select Case e.KeyCode
            Case Keys.Up, Keys.Down
                Call SearchWordsButton_Click(sender, e)

        End Select

    End Sub

#End Region

#Region " IME連動制御 "

    ''' <summary>
    ''' Keeps the OR and AND boxes on the same IME mode as the main words box whenever that mode
    ''' changes. A change to Disable is not passed on.
    ''' </summary>
    Private Sub SearchWordsBox_ImeModeChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles SearchWordsBox.ImeModeChanged

        If SearchWordsBox.ImeMode = ImeMode.Disable Then Exit Sub

        SearchWordOrBox.ImeMode = SearchWordsBox.ImeMode
        SearchWordAndBox.ImeMode = SearchWordsBox.ImeMode

    End Sub

#End Region

#Region " 開始桁数入力ボックスフォーカス制御 "

    ''' <summary>
    ''' Selects the whole start column text on entry or double-click.
    ''' </summary>
    Private Sub StartPositionBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles StartPositionBox.Enter, StartPositionBox.DoubleClick

        StartPositionBox.SelectAll()

    End Sub

#End Region

#Region " 開始桁数入力ボックスKeyDown制御 "

    ''' <summary>
    ''' Up or Down opens the start column history list.
    ''' </summary>
    Private Sub StartPositionBox_KeyDown(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.KeyEventArgs) _
                                         Handles StartPositionBox.KeyDown

        Select Case e.KeyCode
            Case Keys.Up, Keys.Down
                Call StartPositionButton_Click(sender, e)

        End Select

    End Sub

#End Region

#Region " 検索フォルダボタン選択制御 "

    ''' <summary>
    ''' The button caption becomes the list title. Switch 1 makes InputHistoryGet show an entry as a
    ''' dash unless all of its folders exist.
    ''' </summary>
    Private Sub SearchFolderButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                         Handles SearchFolderButton.Click

        Dim p_ListStr As String = Me.SearchFolderButton.Text

        If InputHistoryGet(p_ListStr, 1) = False Then Exit Sub

        If f_ListFormAddCheck = True Then
            ' Append mode concatenates without inserting g_FolderDelimiter, so the user must type
            ' the delimiter to combine folders.
            Me.SearchFolderBox.Text &= p_ListStr
        Else
            Me.SearchFolderBox.Text = p_ListStr
        End If

        Me.SearchFolderBox.Focus()

    End Sub

#End Region

#Region " フォルダ区切り文字ボタン選択制御 "

    ''' <summary>
    ''' Asks for a new folder delimiter, with the current one prefilled. Only an answer of exactly
    ''' one character is stored: for example "," is accepted, while an empty answer or ";;" shows an
    ''' error and leaves g_FolderDelimiter unchanged. The global is shared with InputInfoCheck and
    ''' InputHistoryGet, which split folder lists on it.
    ''' </summary>
    Private Sub FolderDelimiterButton_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles FolderDelimiterButton.Click

        Dim o_Common As New CommonClass
        Dim p_Result As String = ""

        '区切り文字の指定
        If o_Common.StrInputBox("検索フォルダ複数指定時の区切り文字を" & _
                                "入力して下さい", _
                                "検索フォルダ区切り文字指定", _
                                p_Result, _
                                g_FolderDelimiter, _
                                False, True, False, "", Me, 0, False, "", _
                                False, "", False, False, "", False) = False Then Exit Sub

        '１文字なら設定
        If p_Result.Length = 1 Then
            g_FolderDelimiter = p_Result
            FolderDelimiterButton.Text = p_Result
        Else
            o_Common.ErrorMsgOut("区切り文字は１文字のみ指定可能です", _
                                 "めもめも４")
        End If

    End Sub

#End Region

#Region " 検索フォルダ選択制御 "

    ''' <summary>
    ''' Replaces the search folder text, without appending, with the folder picked in
    ''' TargetFolderSelect; nothing changes if the dialog is cancelled.
    ''' </summary>
    Private Sub SearchFolderSelectButton_Click(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles SearchFolderSelectButton.Click

        Dim p_Folder As String = ""

        If TargetFolderSelect(p_Folder) = False Then Exit Sub

        SearchFolderBox.Text = p_Folder
        SearchFolderBox.Focus()

    End Sub

#End Region

#Region " ファイル属性出力制御 "

    ''' <summary>
    ''' Fires on every check state change but prompts only when the box is visible (file search
    ''' mode) and has just been checked. Unchecking keeps the last chosen list.
    ''' </summary>
    Private Sub FilePropertyCheck_CheckStateChanged(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs) _
                                                    Handles FilePropertyCheck.CheckStateChanged

        Dim o_Common As New CommonClass
        ' Reference list of the valid attribute names, in a fixed order.
        Dim p_CheckProperty() As String = Split(fc_FileProperty, ";")
        Dim p_Index As Integer = 0
        Dim p_Result As String = ""

        With FilePropertyCheck
            If .Visible And .Checked Then

                '出力するファイル属性を入力
                If o_Common.StrInputBox("出力したいファイル属性は？" & vbCrLf & _
                                        vbCrLf & _
                                        "＜補足説明＞" & vbCrLf & _
                                        "・全て属性を出力する場合は「全属性」と入力して下さい", _
                                        "ファイル属性指定", _
                                        f_FileProperty, _
                                        f_FileProperty, _
                                        False, True, False, "", Me, 0, False, "", _
                                        False, "", False, False, "", False _
                                        ) Then

                    '設定された文字が正しいかをチェック
                    For p_Index = 0 To UBound(p_CheckProperty)

                        ' Keeps each known attribute that appears anywhere in the entered text, in
                        ' the order of fc_FileProperty rather than the user's order. For example,
                        ' an entry of 容量;作成;xyz gives 作成;容量, and the unknown xyz is dropped.
                        If f_FileProperty.IndexOf(p_CheckProperty(p_Index)) >= 0 Then
                            p_Result &= p_CheckProperty(p_Index) & ";"
                        End If

                    Next p_Index

                    '結果判定
                    p_Result = p_Result.Trim(";"c)

                    '１つもない場合はデフォルト
                    If p_Result = "" Then p_Result = fc_FileProperty
                    ' The Trim above removed the trailing semicolon left by the loop. Text that
                    ' matches none of the four names resets to the full default list rather than
                    ' to an empty one.
                    f_FileProperty = p_Result
                    GrepFileSearchFormToolTip.SetToolTip(FilePropertyCheck, _
                                                         "ファイル属性（" & _
                                                         f_FileProperty & _
                                                         "）を出力")
                End If
            End If
        End With

    End Sub

#End Region

#Region " 検索結果フォルダボタン選択制御 "

    ''' <summary>
    ''' Works like SearchFolderButton_Click but for the copy destination. Both share
    ''' f_ListFormAddCheck, so the add mode chosen in one list carries over to the others.
    ''' </summary>
    Private Sub ResultCopyFolderButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                             Handles ResultCopyFolderButton.Click

        Dim p_ListStr As String = Me.ResultCopyFolderButton.Text

        If InputHistoryGet(p_ListStr, 1) = False Then Exit Sub

        If f_ListFormAddCheck = True Then
            Me.ResultCopyFolderBox.Text &= p_ListStr
        Else
            Me.ResultCopyFolderBox.Text = p_ListStr
        End If

        Me.ResultCopyFolderBox.Focus()

    End Sub

#End Region

#Region " 検索結果コピー先フォルダ選択制御 "

    ''' <summary>
    ''' Fills the copy-destination box from the folder dialog; cancelling leaves it unchanged.
    ''' </summary>
    Private Sub ResultCopyFolderSelectButton_Click(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles ResultCopyFolderSelectButton.Click

        Dim p_Folder As String = ""

        If TargetFolderSelect(p_Folder) = False Then Exit Sub

        ResultCopyFolderBox.Text = p_Folder
        ResultCopyFolderBox.Focus()

    End Sub

#End Region

#Region " ファイルタイプボタン選択制御 "

    ''' <summary>
    ''' History pick for file types; with no switch, all history entries are listed unfiltered.
    ''' </summary>
    Private Sub FileTypeBoxButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles FileTypeBoxButton.Click

        Dim p_ListStr As String = Me.FileTypeBoxButton.Text

        If InputHistoryGet(p_ListStr) = False Then Exit Sub

        If f_ListFormAddCheck = True Then
            Me.FileTypeBox.Text &= p_ListStr
        Else
            Me.FileTypeBox.Text = p_ListStr
        End If

        Me.FileTypeBox.Focus()

    End Sub

#End Region

#Region " 検索文字列ボタン選択制御 "

    ''' <summary>
    ''' History pick for search words, shown unfiltered.
    ''' </summary>
    Private Sub SearchWordsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles SearchWordsButton.Click

        Dim p_ListStr As String = Me.SearchWordsButton.Text

        If InputHistoryGet(p_ListStr) = False Then Exit Sub

        If f_ListFormAddCheck = True Then
            Me.SearchWordsBox.Text &= p_ListStr
        Else
            Me.SearchWordsBox.Text = p_ListStr
        End If

        Me.SearchWordsBox.Focus()

    End Sub

#End Region

#Region " 開始桁数ボタン選択制御 "

    ''' <summary>
    ''' History pick for the start column, shown unfiltered.
    ''' </summary>
    Private Sub StartPositionButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                          Handles StartPositionButton.Click

        Dim p_ListStr As String = Me.StartPositionButton.Text

        If InputHistoryGet(p_ListStr) = False Then Exit Sub

        If f_ListFormAddCheck = True Then
            Me.StartPositionBox.Text &= p_ListStr
        Else
            Me.StartPositionBox.Text = p_ListStr
        End If

        Me.StartPositionBox.Focus()

    End Sub

#End Region

#Region " 実行ボタン押下制御 "

    ''' <summary>
    ''' Builds a summary of the options for the confirmation prompt, stores all input into the
    ''' globals and validates it. Only after the user confirms does it record the entered values in
    ''' the input history and close with OK.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles SearchButton.Click

        Dim o_Common As New CommonClass
        Dim o_String As New StringClass
        Dim p_Sentence As String
        Dim p_ErrMsg As String = ""

        p_Sentence = ""

        '検索オプションの選択状況をメッセージ出力
        If SubFolderCheck.Checked = True Then
            p_Sentence &= vbCrLf & "・サブフォルダ【対象にする】"
        Else
            p_Sentence &= vbCrLf & "・サブフォルダ【対象にしない】"
        End If

        If ExceptFileCheck.Checked = True Then
            p_Sentence &= vbCrLf & "・ファイルタイプ【含まない】"
        Else
            p_Sentence &= vbCrLf & "・ファイルタイプ【含む】"
        End If

        ' The start column, fix and first-hit lines are added only in GREP mode.
        If g_GrepFileSearchFormInfo(0) = g_SearchTypeName(0) Then

            p_Sentence &= vbCrLf & "・検索開始位置【" & _
                          StartPositionBox.Text & _
                          " 桁目～／"
            If SearchPositionFixCheck.Checked = True Then
                p_Sentence &= "固定する】"
            Else
                p_Sentence &= "固定しない】"
            End If

            If FirstHitOnlyCheck.Checked Then
                p_Sentence &= vbCrLf & "・初Ｈｉｔのみ対象"
            Else
                p_Sentence &= vbCrLf & "・全Ｈｉｔを対象"
            End If

            p_Sentence &= vbCrLf & "・大文字と小文字は区別されません"

        End If

        ' Must run before InputInfoCheck, which validates the g_GrepFileSearchFormInfo slots
        ' rather than the controls; it also sets slot 1 to Yes. The globals stay updated even when
        ' validation fails or the user declines.
        Call AllObjectInputInfoSet("Yes")

        If InputInfoCheck(p_ErrMsg) Then
            If o_Common.TwoSelectBox(g_GrepFileSearchFormInfo(0) & _
                                     "を開始しますか？" & vbCrLf & _
                                     vbCrLf & _
                                     "＜補足説明＞" & _
                                     p_Sentence, _
                                     "めもめも４") = False Then Exit Sub

            ' Adds the search folders, copy folder and file type to g_InputHistory. Slot 9, used
            ' below, has already been normalised by InputInfoCheck.
            Call o_String.TextHistoryControl(g_GrepFileSearchFormInfo(2), g_InputHistory)
            Call o_String.TextHistoryControl(g_GrepFileSearchFormInfo(3), g_InputHistory)
            Call o_String.TextHistoryControl(g_GrepFileSearchFormInfo(4), g_InputHistory)

            ' Search words and the start column enter the history only in GREP mode.
            If g_GrepFileSearchFormInfo(0) = g_SearchTypeName(0) Then
                Call o_String.TextHistoryControl(g_GrepFileSearchFormInfo(6), g_InputHistory)
                Call o_String.TextHistoryControl(g_GrepFileSearchFormInfo(9), g_InputHistory)
            End If

            ' Setting DialogResult before Close lets the caller of ShowDialog see OK.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            ' On failure, the first error found is shown and the form stays open for correction.
            o_Common.ErrorMsgOut(p_ErrMsg, _
                                 "めもめも４")
        End If

    End Sub

#End Region

#Region " クリアボタン押下制御 "

    ''' <summary>
    ''' After confirmation, resets only the text boxes through AllObjectInitSetting; checkboxes and
    ''' globals keep their state.
    ''' </summary>
    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles ClearButton.Click

        Dim o_Common As New CommonClass

        If o_Common.TwoSelectBox("入力内容をクリアしますか？", _
                                "めもめも４") Then

            Call AllObjectInitSetting()
        End If

    End Sub

#End Region

#Region " キャンセルボタン押下制御 "

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                  Handles CloseButton.Click
        ' Still saves the checkbox flags and field text to the globals, with slot 1 set to Cancel
        ' so the caller can tell the dialog was dismissed.
        Call AllObjectInputInfoSet("Cancel")
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

#End Region

#Region " 入力情報チェック(検索の実行中)処理 "

    '処理概要：入力情報のチェックを行う
    '入力　　：なし
    '出力　　：True　⇒　チェックOK
    '　　　　：False ⇒　チェックNG
    '　　　　：p_ErrMSG　⇒　エラーMSG
    '備考　　：なし
    Private Function InputInfoCheck(ByRef p_ErrMSG As String) As Boolean

        ' The checks run in a fixed order and stop at the first failure, whose message goes out
        ' through p_ErrMSG. As a side effect, slot 9 is rewritten in place.
        Dim o_String As New StringClass
        Dim p_MultiFolder() As String = Nothing
        Dim p_Pos As Integer = 0

        '基本情報の入力チェック
        'フォルダ
        If g_GrepFileSearchFormInfo(2) = "" Then
            p_ErrMSG = "検索フォルダが設定されていません"
            Return False
        End If

        ' Several search folders can be given, separated by g_FolderDelimiter, and each one must
        ' exist. With ";" as the delimiter, C:\a;C:\b checks both folders, while a trailing
        ' delimiter leaves an empty last part that fails the existence test.
        p_MultiFolder = Split(g_GrepFileSearchFormInfo(2), g_FolderDelimiter)

        For p_Pos = 0 To UBound(p_MultiFolder)
            If Not System.IO.Directory.Exists(p_MultiFolder(p_Pos)) Then
                p_ErrMSG = "検索フォルダが存在しません"
                Return False
            End If
        Next p_Pos

        'コピー先設定あり
        If ResultCopyFolderBox.Visible Then
            ' The destination is validated only when the copy option is on, which is when this box
            ' is visible.
            If g_GrepFileSearchFormInfo(3) = "" Then
                p_ErrMSG = "検索結果コピー先フォルダが設定されていません"
                Return False
            End If

            ' The same-folder check below compares strings exactly, so C:\a and C:\a\ count as
            ' different folders.
            If System.IO.Directory.Exists(g_GrepFileSearchFormInfo(3)) Then
                ' The copy folder text may not equal any of the search folders.
                If Array.IndexOf(p_MultiFolder, g_GrepFileSearchFormInfo(3)) >= 0 Then
                    p_ErrMSG = "検索フォルダと検索結果コピー先が同一です"
                    Return False
                End If
            Else
                p_ErrMSG = "検索結果コピー先フォルダが存在しません"
                Return False
            End If
        End If

        'ファイルタイプ
        If g_GrepFileSearchFormInfo(4) = "" Then
            p_ErrMSG = "ファイルタイプが設定されていません"
            Return False
        End If

        'GREPの場合 検索文字列
        If SearchWordsBox.Visible Then
            ' SearchWordsBox is visible only in GREP mode, so file search skips this check.
            If g_GrepFileSearchFormInfo(6) = "" Then
                p_ErrMSG = "検索文字列が設定されていません"
                Return False
            End If
        End If

        'GREPの場合 開始桁数
        If StartPositionBox.Visible Then
            ' Normalises slot 9 in place. NotNumberExcept is applied, a value flagged by
            ' MaxIntegerCheck is replaced by c_MaxIntVal, and NotNumberExcept runs again on that
            ' result. The numeric and positive checks, and CInt, then work on the cleaned text.
            If g_GrepFileSearchFormInfo(9) = "" Then
                p_ErrMSG = "開始桁数が設定されていません"
                Return False
            Else
                g_GrepFileSearchFormInfo(9) = _
                            o_String.NotNumberExcept(g_GrepFileSearchFormInfo(9))

                If o_String.MaxIntegerCheck(g_GrepFileSearchFormInfo(9)) = True Then
                    g_GrepFileSearchFormInfo(9) = c_MaxIntVal
                End If

                g_GrepFileSearchFormInfo(9) = _
                            o_String.NotNumberExcept(g_GrepFileSearchFormInfo(9))

                If Not IsNumeric(g_GrepFileSearchFormInfo(9)) Then
                    p_ErrMSG = "開始桁数には数値を入力して下さい"
                    Return False
                End If

                ' Zero or negative start columns are refused, because the first column is 1.
                If CInt(g_GrepFileSearchFormInfo(9)) <= 0 Then
                    p_ErrMSG = "開始桁数には１以上を入力して下さい"
                    Return False
                End If
            End If
        End If

        Return True

    End Function

#End Region

#Region " 入力履歴の取得処理 "

    '処理概要：入力履歴の取得を行う
    '入力　　：p_ListStr　⇒　リストタイトル／解釈文字列
    '　　　　：p_SwitchFLG　⇒　1の場合は存在するフォルダのみ表示
    '出力　　：True　⇒　選択あり
    '　　　　：False　⇒　選択なし
    '　　　　：p_ListStr　⇒　選択内容
    '備考　　：なし
    Private Function InputHistoryGet(ByRef p_ListStr As String, _
                                     Optional ByVal p_SwitchFLG As Integer = 0) As Boolean

        ' Fills g_ListText from g_InputHistory for ListForm, shows ListForm modally and returns
        ' the picked text through p_ListStr from g_ListStr. All data exchange with ListForm goes
        ' through globals, so the globals set here must be in place before ShowDialog.
        Dim p_Index As Integer = 0
        Dim p_ListForm As ListForm
        Dim p_DialogResult As DialogResult
        Dim p_MultiFolder() As String = Nothing
        Dim p_Pos As Integer = 0
        Dim p_FolderOK As Boolean = False

        p_ListForm = New ListForm
        ' Identifies this form to ListForm as the caller; the string is used as it stands.
        g_SourceForm = "GrepFileSearchFrom"
        g_ListTitle = p_ListStr & "　【履歴選択】"
        ' Reset so the list is rebuilt from scratch. The ReDim Preserve below creates the array on
        ' first use and leaves index 0 unused, matching g_InputHistory, which is read from index
        ' 1.
        g_ListText = Nothing

        '履歴データ取得処理
        For p_Index = 1 To UBound(g_InputHistory)

            ' Index 1 is always copied, even if empty; from index 2 on, the first empty entry ends
            ' the list. For example, history entries a, b, empty, c give list entries 1 and 2
            ' only.
            If p_Index > 1 And g_InputHistory(p_Index) = "" Then Exit For

            ReDim Preserve g_ListText(p_Index)

            Select Case p_SwitchFLG
                Case 1
                    ' An entry counts as valid only if every delimiter-separated folder in it
                    ' exists. Otherwise it is shown as "-", so positions in the list still match
                    ' g_InputHistory.
                    p_MultiFolder = Split(g_InputHistory(p_Index), g_FolderDelimiter)

                    For p_Pos = 0 To UBound(p_MultiFolder)
                        If System.IO.Directory.Exists(p_MultiFolder(p_Pos)) Then
                            p_FolderOK = True
                        Else
                            p_FolderOK = False
                            Exit For
                        End If
                    Next p_Pos

                    If p_FolderOK Then
                        g_ListText(p_Index) = g_InputHistory(p_Index)
                    Else
                        g_ListText(p_Index) = "-"
                    End If
                Case Else
                    g_ListText(p_Index) = g_InputHistory(p_Index)
            End Select
        Next p_Index

        ' Starts with the first row selected and asks ListForm to report the add mode through
        ' g_ListHistAddFLG.
        g_ListIndex = 0
        g_ListHistAddFLG = True

        p_ListForm.HistoryAddCheck.Checked = f_ListFormAddCheck

        ' ShowDialog does not dispose the form on close, so it is disposed explicitly once the
        ' result is read.
        p_DialogResult = p_ListForm.ShowDialog(Me)
        p_ListForm.Dispose()

        ' Reads back the add mode the user left in ListForm, then clears the global so another
        ' caller does not inherit it.
        f_ListFormAddCheck = g_ListHistAddFLG
        g_ListHistAddFLG = False

        '選択結果判定
        If p_DialogResult = DialogResult.OK Then
            ' g_ListStr carries the chosen text; on cancel, p_ListStr keeps the caller's button
            ' caption.
            p_ListStr = g_ListStr
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#Region " 全てのオブジェクトの初期化処理 "

    '処理概要：全てのオブジェクトの値を定数・つまり初期値にする
    '入力　　：なし
    '出力　　：なし
    '備考　　：なし
    Public Sub AllObjectInitSetting()

        ' Clearing SearchWordOrBox and SearchWordAndBox raises their TextChanged handler, which
        ' re-enables both boxes.
        SearchFolderBox.Text = ""
        ResultCopyFolderBox.Text = ""
        FileTypeBox.Text = fc_InitFileType
        FileTypeOrBox.Text = fc_InitOrChar
        SearchWordsBox.Text = ""
        SearchWordOrBox.Text = ""
        SearchWordAndBox.Text = ""
        StartPositionBox.Text = fc_InitStartPos

    End Sub

#End Region

#Region " フォルダの選択処理 "

    '処理概要：フォルダの選択処理
    '入力　　：なし
    '出力　　：True　⇒　選択された
    '　　　　：False　⇒　選択されていない
    '　　　　：p_Folder　⇒　選択されたフォルダ
    '備考　　：なし
    Private Function TargetFolderSelect(ByRef p_Folder As String) As Boolean

        ' Browses from the desktop without a new-folder button, so only existing folders can be
        ' chosen; p_Folder is written only on OK.
        Dim o_Folder As New FolderBrowserDialog       '★フォルダブラウザー群

        '初期設定
        With o_Folder
            .Description = "対象フォルダを指定して下さい"
            .RootFolder = Environment.SpecialFolder.Desktop
            .ShowNewFolderButton = False
        End With

        If o_Folder.ShowDialog(Me) = DialogResult.OK Then
            p_Folder = o_Folder.SelectedPath
            Return True
        End If

        Return False

    End Function

#End Region

#Region " 全てのオブジェクトの入力情報設定 "

    '処理概要：全てのオブジェクトの入力情報を設定する
    '入力　　：p_Result　⇒　結果の状態
    '出力　　：なし
    '備考　　：なし
    Public Sub AllObjectInputInfoSet(ByVal p_Result As String)

        'サブフォルダ指定がある場合のみ
        If SubFolderCheck.Checked = True Then
            ' Writes the checkbox states back to the global flags read at load, so the next
            ' opening starts with the same choices.
            g_SubFolderFLG = 1
        Else
            g_SubFolderFLG = 0
        End If

        'エラー出力あり
        If ErrorOutCheck.Checked = False Then
            g_GrepFileSearchFLG = 0
        Else
            g_GrepFileSearchFLG = 1
        End If

        '検索結果コピー処理をする場合の処理
        If ResultCopyCheck.Checked = False Then
            g_SearchResultCopyFLG = 0
            ' With copying off, the destination text is cleared, so slot 3 below is empty.
            ResultCopyFolderBox.Text = ""
        Else
            g_SearchResultCopyFLG = 1
        End If

        'メンバー変数に入力情報設定
        ReDim Preserve g_GrepFileSearchFormInfo(1)
        ' The stepwise ReDim Preserve first cuts the array to slots 0 and 1, keeping slot 0 set by
        ' the caller, then regrows it one slot at a time, so afterwards it holds exactly slots 0
        ' to 14. Slot layout: 1 result, 2 folders, 3 copy folder, 4 file type, 5 OR character, 6
        ' words, 7 OR words, 8 AND words, 9 start column, 10 to 12 and 14 Yes/No options, 13
        ' attribute list.
        g_GrepFileSearchFormInfo(1) = p_Result

        ReDim Preserve g_GrepFileSearchFormInfo(2)
        g_GrepFileSearchFormInfo(2) = SearchFolderBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(3)
        g_GrepFileSearchFormInfo(3) = ResultCopyFolderBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(4)
        g_GrepFileSearchFormInfo(4) = FileTypeBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(5)
        g_GrepFileSearchFormInfo(5) = FileTypeOrBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(6)
        g_GrepFileSearchFormInfo(6) = SearchWordsBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(7)
        g_GrepFileSearchFormInfo(7) = SearchWordOrBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(8)
        g_GrepFileSearchFormInfo(8) = SearchWordAndBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(9)
        g_GrepFileSearchFormInfo(9) = StartPositionBox.Text

        ReDim Preserve g_GrepFileSearchFormInfo(10)
        ' Checkbox options are stored as the strings Yes and No.
        If SearchPositionFixCheck.Checked = True Then
            g_GrepFileSearchFormInfo(10) = "Yes"
        Else
            g_GrepFileSearchFormInfo(10) = "No"
        End If

        ReDim Preserve g_GrepFileSearchFormInfo(11)
        If FilePropertyCheck.Checked = True Then
            g_GrepFileSearchFormInfo(11) = "Yes"
        Else
            g_GrepFileSearchFormInfo(11) = "No"
        End If

        ReDim Preserve g_GrepFileSearchFormInfo(12)
        If ExceptFileCheck.Checked = True Then
            g_GrepFileSearchFormInfo(12) = "Yes"
        Else
            g_GrepFileSearchFormInfo(12) = "No"
        End If

        ReDim Preserve g_GrepFileSearchFormInfo(13)
        ' Stored even when the attribute option is off or hidden.
        g_GrepFileSearchFormInfo(13) = f_FileProperty

        ReDim Preserve g_GrepFileSearchFormInfo(14)
        If FirstHitOnlyCheck.Checked = True Then
            g_GrepFileSearchFormInfo(14) = "Yes"
        Else
            g_GrepFileSearchFormInfo(14) = "No"
        End If

    End Sub

#End Region


End Class

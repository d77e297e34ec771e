' Shared helper routines for a multi-page text editor: they move text between the main form's
' single memo box and the per-page global arrays (g_Text, g_Cursor, g_FName, g_TxtChg), which are
' indexed by g_Index. They also drive the search form, enable menus according to the selection,
' and show the message and input dialogs. Switching pages runs TextIn on the page being left,
' changes g_Index, then runs TextOut on the new page, which reloads the box and redraws the title
' and tabs through MainFormTitle. Searches read SearchForm1's controls and select hits through
' CursorMove, moving on to a neighbouring page when asked. While MainFormLockOnOff has the form
' locked, InterruptProc shows elapsed time from a start tick carried inside g_MainStatusBarMSG(0),
' and the history arrays are trimmed on request or automatically by byte size.
Imports System.Threading
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Printing


Public Class CommonClass
    ''' <summary>
    ''' Tick count in milliseconds from Environment.TickCount, taken when the last timing started;
    ''' PastTimeGet sets and reads it through cp_StartTime.
    ''' </summary>
    Private pp_StartTime As Integer = 0

    ''' <summary>
    ''' Wraps pp_StartTime; InterruptProc writes the decoded start tick back here before asking
    ''' PastTimeGet for the elapsed time.
    ''' </summary>
    Public Property cp_StartTime() As Integer
        Get
            Return pp_StartTime
        End Get
        Set(ByVal Value As Integer)
            pp_StartTime = value
        End Set
    End Property

    ''' <summary>
    ''' Resets only the page selected by g_Index: its file name, text and stored caret position;
    ''' other pages keep their state.
    ''' </summary>
    Sub GlobalInit()
        'めもめもグローバル変数初期化
        g_FName(g_Index) = "" : g_Text(g_Index) = "" : g_Cursor(g_Index) = 0
    End Sub

    ''' <summary>
    ''' Blanks entries from p_Index to the last element; the default 0 empties the whole input
    ''' history, while AutoMemoryFree passes a later index to keep the earlier entries.
    ''' </summary>
    Sub InputHistoryClear(Optional ByVal p_Index As Integer = 0)
        Dim i As Integer = 0
        For i = p_Index To UBound(g_InputHistory)
            g_InputHistory(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Same range rule as InputHistoryClear for g_UndoText, but the per-page undo buffer g_UndoPage
    ''' is always emptied completely, whatever p_Index is.
    ''' </summary>
    Sub UndoHistoryClear(Optional ByVal p_Index As Integer = 0)
        Dim i As Integer = 0
        For i = p_Index To UBound(g_UndoText)
            g_UndoText(i) = ""
        Next
        UndoPageClear()
    End Sub

    ''' <summary>
    ''' Also run by TextIn on every page switch, so g_UndoPage is empty whenever another page is
    ''' loaded.
    ''' </summary>
    Sub UndoPageClear()
        Dim i As Integer = 0
        For i = 0 To UBound(g_UndoPage)
            g_UndoPage(i) = ""
        Next
    End Sub

    Sub FormatHistoryClear()
        Dim i As Integer = 0
        For i = 0 To UBound(g_FormatHistory)
            g_FormatHistory(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Same range rule as the other clear routines, applied to the search history g_ShText.
    ''' </summary>
    Sub SearchHistoryClear(Optional ByVal p_Index As Integer = 0)
        Dim i As Integer = 0
        For i = p_Index To UBound(g_ShText)
            g_ShText(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Writes the default option values; the flags are 0/1 integers or FLG_ON, and the loop zeroes
    ''' every stored target line number.
    ''' </summary>
    Sub OptionSetup()
        'めもめもオプション初期設定
        g_HeaderFLG = 1 'テキストヘッダ挿入(True/False)
        g_CodePassFLG = 1 'テキスト文字コード保持(True/False)
        g_JumpFLG = 0 'メモボックスアンドゥ開始ジャンプ(True/False)
        g_WebHomeAddress = "http://www.google.co.jp/"
        g_SubToolBarFLG = FLG_ON '汎用スタンドツールバー表示(True/False)
        g_GrepFileSearchFLG = 0 '一括検索ファイル特定(True/False)
        g_DirectFixFLG = 0 '検索方向確定方法(True/False)
        g_Memo2DoOpenFLG = 0 '「メモ２」閉じる時常に保存
        g_RCDCrlfFLG = 0 '矩形コピー時改行コード(True/False)
        g_MaxTextSize = 10000000 'テキスト読込最大バイト数(int)
        g_SubFolderFLG = 1 '一括検索サブフォルダ検索(Boolen)
        g_ScrnTitleSize = 0 'タイトルファイル部文字数(int)
        ' Filter text in file dialog format, alternating description and pattern separated by "|":
        ' four pairs, with several patterns inside one pair joined by ";".
        g_FileExtension = "テキストファイル(*.txt)|*.txt|キー送信ファイル(*.mkey)|*.mkey|その他のファイル(*.log; *.ini; *.dat)|*.log;*.ini;*.dat|すべてのファイル(*.*)|*.*"
        g_SearchResultCopyFLG = 0 '一括検索結果コピー状態
        Dim i As Integer = 0
        For i = 0 To UBound(g_TargetLineNo)
            g_TargetLineNo(i) = 0
        Next
        g_TextPartReadFLG = 1 'テキスト一部読込状態
        g_OtherProcessOpenFLG = 1
        g_KeySendPreCheckFLG = 1 'キー送信事前確認
    End Sub

    ''' <summary>
    ''' With True it stores the current tick and returns that tick as text, so the caller can embed
    ''' it in a string; with False it returns the labelled time since the stored tick.
    ''' </summary>
    Function PastTimeGet(ByVal p_StartTimeFLG As Boolean) As String
        Dim SpanWork As TimeSpan = Nothing

        If p_StartTimeFLG = True Then
            cp_StartTime = Environment.TickCount
            Return cp_StartTime
        End If

        ' Milliseconds are divided by 1000 and truncated, so partial seconds are dropped: a
        ' difference of 125400 ms becomes Int(125.4) = 125 seconds, shown as 00:02:05.
        SpanWork = New TimeSpan(0, 0, Int((Environment.TickCount - cp_StartTime) / 1000))
        Return "｛処理時間｝" & SpanWork.ToString()
    End Function

    ''' <summary>
    ''' Does its work only while MainFormLockOnOff has disabled the main form and p_mSecond is
    ''' positive.
    ''' </summary>
    Sub InterruptProc(ByVal p_mSecond As Integer)
        '中断処理呼出
        If MainForm1.Enabled = False And p_mSecond > 0 Then
            ' The tick is rounded down to a multiple of 100 ms, and the body runs only when that
            ' value divides evenly by p_mSecond: with p_mSecond 500, tick 123456 rounds to 123400,
            ' leaves remainder 400 and is skipped.
            Dim Millisecond As Integer = Math.Floor(Environment.TickCount / 100) * 100
            If Millisecond Mod p_mSecond = 0 Then
                'ステータス経過時間表示
                If g_MainStatusBarMSG(0) = "" Then
                    ' On the first pass after locking, the message is built as tag, start tick and
                    ' the rest, separated by Chr(0). The start time thus travels inside the status
                    ' text, so any CommonClass instance can restore it into its own field.
                    ' PastTimeGet(True) both starts the clock and supplies the tick, and the text
                    ' in slot 1 follows the elapsed-time label.
                    g_MainStatusBarMSG(0) = "PastTimer" & Chr(0) & PastTimeGet(True) & Chr(0) & " 経過...　" & g_MainStatusBarMSG(1)
                End If

                ' The tagged layout splits into at least three parts (tag, tick, remaining text),
                ' and the cancel check below runs only for such a message.
                Dim MsgSplit() As String = Split(g_MainStatusBarMSG(0), Chr(0))
                If UBound(MsgSplit) >= 2 Then
                    '処理中断選択
                    If g_TranCancelFLG = True Then
                        ' Yes ends the whole process at once with End; No clears the cancel
                        ' request, so the question is not asked again until the flag is set anew.
                        If TwoSelectBox("現在の処理を中断し、めもめも４を終了しますか？") = True Then
                            End
                        Else
                            g_TranCancelFLG = False
                        End If
                    End If

                    ' Only the split copy is rebuilt as elapsed time plus tail text;
                    ' g_MainStatusBarMSG(0) itself stays as it is, so each later call decodes the
                    ' same start tick again.
                    If MsgSplit(0) = "PastTimer" Then
                        '設定時間復号
                        cp_StartTime = CInt(MsgSplit(1))
                        '経過時間表示
                        MsgSplit(0) = PastTimeGet(False) & MsgSplit(2)
                    End If
                End If

                'ステータスバー変更時表示
                If MainForm1.MainStatusBar.Text <> Microsoft.VisualBasic.Right(MsgSplit(0), c_StatusBarLength) Then
                    ' Only the last c_StatusBarLength characters are shown, and the bar is written
                    ' only when that text differs from what it already shows.
                    MainForm1.MainStatusBar.Text = Microsoft.VisualBasic.Right(MsgSplit(0), c_StatusBarLength)
                End If

                'DoEvents(画面描写とメッセージキュー処理を実行)
                If g_DoEventsFLG Then
                    ' Lets the disabled form repaint and process queued messages; skipped when
                    ' g_DoEventsFLG is off.
                    Application.DoEvents()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string for a zero or negative denominator or a numerator above it;
    ''' otherwise the percentage is truncated to a whole number, so 3 of 8 gives Int(37.5) = 37 and
    ''' " （37％ 済）".
    ''' </summary>
    Function ProgressStateDisp(ByVal p_Molecule As Decimal, ByVal p_Denominator As Decimal) As String
        '処理進捗状況表示
        If p_Denominator <= 0 Or p_Molecule > p_Denominator Then
            Return ""
        End If

        Dim Percent As Integer = Int(p_Molecule / p_Denominator * 100)

        Return " （" & Percent.ToString & "％ 済）"
    End Function

    ''' <summary>
    ''' Resets the memo box to a 9-point regular font, black text and white background; the colour
    ''' strings are converted to integers before FromWin32.
    ''' </summary>
    Sub FormatInit()

        With MainForm1.MemoBox
            '黒文字/白地色に初期化
            .Font = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
            .ForeColor = ColorTranslator.FromWin32("&H000000")
            .BackColor = ColorTranslator.FromWin32("&HFFFFFF")
        End With
    End Sub

    ''' <summary>
    ''' Converts a character offset into zero-based line p_Y and column p_X. p_Line receives the
    ''' value of TextLineSeparate, which the loop uses as the index of the last entry in g_TextLine.
    ''' p_Y is ByRef and counting starts from its incoming value, so callers must pass it as 0.
    ''' </summary>
    Sub CursorPositionGet(ByVal p_Str As String, ByVal p_CursorPos As Integer, _
                           Optional ByRef p_X As Integer = Nothing, _
                           Optional ByRef p_Y As Integer = Nothing, _
                           Optional ByRef p_Line As Integer = Nothing)
        'p_Strから改行コードを基準に行番号、列番号を求めます
        Dim NGStrLen As Integer = 0 '行終端を除いた文字数
        Dim NGStrLenBk As Integer = 0
        Dim BK_StringClass As New StringClass

        NGStrLen = 0 : NGStrLenBk = 0
        p_Line = BK_StringClass.TextLineSeparate(p_Str)

        ' Walks the lines while the running length has not passed the cursor. Each non-last line
        ' counts its text plus CR, and the LF is added only when the cursor lies beyond the CR;
        ' the last line has no terminator.
        While NGStrLen <= p_CursorPos And p_Y <= p_Line
            If p_Y < p_Line Then
                NGStrLenBk = (g_TextLine(p_Y).Length + vbCr.Length)
                NGStrLen = NGStrLen + NGStrLenBk
                If NGStrLen <= p_CursorPos Then
                    NGStrLen = NGStrLen + vbLf.Length
                End If
            Else
                '最終行の場合
                NGStrLenBk = (g_TextLine(p_Y).Length)
                NGStrLen = NGStrLen + NGStrLenBk
            End If
            p_Y += 1
        End While

        p_Y -= 1
        NGStrLen = NGStrLen - NGStrLenBk
        p_X = p_CursorPos - NGStrLen
    End Sub

    Function CursorStartPos(ByVal p_Str As String, ByVal p_Line As Integer, _
                            Optional ByRef p_LineNumber As Integer = Nothing) As Integer
        'p_Strからp_Line行目の開始位置を求めます
        Dim NGStrLen As Integer = 0 '行終端を除いた文字数
        Dim StrLen As Integer = 0
        Dim TextLineNo As Integer
        Dim BK_StringClass As New StringClass

        TextLineNo = BK_StringClass.TextLineSeparate(p_Str)

        StrLen = 0 : NGStrLen = 0

        If p_Line > 0 Then
            'テキスト最終行＜指定行の場合
            If p_Line > TextLineNo Then
                ' p_Line is ByVal, so clamping it to the last line index affects only this call.
                p_Line = TextLineNo
            End If

            'テキスト先頭から指定行数の文字数計算
            For i As Integer = 0 To p_Line - 1
                NGStrLen = NGStrLen + (g_TextLine(i).Length + vbCrLf.Length)
            Next
            'p_LineNumberに行の長さを設定
            p_LineNumber = g_TextLine(p_Line).Length

            Return NGStrLen
        Else
            'p_LineNumberに行の長さを設定
            p_LineNumber = g_TextLine(0).Length

            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pages run from 1 to c_MaxWndws, and a page counts as free when it has no file name and its
    ''' changed flag is off. The first free page ends the search, and the warning appears only when
    ''' none is free and p_MsgOut is True.
    ''' </summary>
    Function FreeWndwJudge(ByVal p_MsgOut As Boolean) As Boolean
        '空き面の有無
        Dim i As Integer
        Dim JudgeFLG As Boolean = False

        For i = 1 To c_MaxWndws
            If g_FName(i) = "" And g_TxtChg(i) = FLG_OFF Then
                JudgeFLG = True
                Exit For
            End If
        Next

        If JudgeFLG = False And p_MsgOut = True Then
            ErrorMsgOut("空き面が無いので、新たに『めもめも起動』して開きます")
        End If
        Return JudgeFLG
    End Function

    ''' <summary>
    ''' Builds or reads a partial-read descriptor of the form path Chr(0) from Chr(0) to, with
    ''' 1-based positions checked against FileLen. Switch 0 creates it, 1 splits an existing
    ''' descriptor into the ByRef positions and returns the path, 2 moves the window back and 3
    ''' moves it forward, keeping its size. Any other switch returns "".
    ''' </summary>
    Function TextPartReadInfoSet(ByVal p_FuncSwitch As Integer, ByVal p_FileInfo As String, _
            ByRef p_FromPos As Integer, ByRef p_ToPos As Integer) As String
        'テキスト一部読込(表示)情報を計算して返す
        Dim StrDivided() As String
        Dim DivNum As Integer
        Dim SelectedInfo As String = ""

        DivNum = 0

        If p_FileInfo = "" Then Return ""

        ' For the switches that take a path, the file must exist and be non-empty and from must
        ' not exceed to; otherwise "" comes back and the positions are left untouched.
        Select Case p_FuncSwitch
            Case 0, 2, 3
                If IO.File.Exists(p_FileInfo) Then
                    If FileLen(p_FileInfo) = 0 Or p_FromPos > p_ToPos Then
                        Return ""
                    End If
                Else
                    Return ""
                End If
        End Select

        Select Case p_FuncSwitch
            Case 0, 2, 3
                ' Clamps both positions into 1 to file length; for example, from 0 and to 9999 on
                ' a 250-byte file become 1 and 250.
                If p_FromPos > FileLen(p_FileInfo) Then p_FromPos = FileLen(p_FileInfo)
                If p_ToPos > FileLen(p_FileInfo) Then p_ToPos = FileLen(p_FileInfo)
                If p_FromPos < 1 Then p_FromPos = 1
                If p_ToPos < 1 Then p_ToPos = 1
        End Select

        Select Case p_FuncSwitch
            Case 0
                '初期情報設定
                SelectedInfo = p_FileInfo & Chr(0) & CStr(p_FromPos) & Chr(0) & CStr(p_ToPos)
            Case 1
                ' Switch 1 treats p_FileInfo as a descriptor rather than a path, so the checks
                ' above are skipped; fewer than three parts returns "" and leaves the positions as
                ' they were.
                StrDivided = Split(p_FileInfo, Chr(0))
                If UBound(StrDivided) >= 2 Then
                    p_FromPos = CInt(StrDivided(1))
                    p_ToPos = CInt(StrDivided(2))
                    SelectedInfo = StrDivided(0)
                Else
                    SelectedInfo = ""
                End If
            Case 2
                '前へ
                DivNum = p_ToPos - p_FromPos + 1
                p_FromPos = p_FromPos - DivNum
                If p_FromPos < 1 Then
                    p_FromPos = 1
                    p_ToPos = DivNum
                Else
                    p_ToPos = p_ToPos - DivNum
                End If
                SelectedInfo = p_FileInfo & Chr(0) & CStr(p_FromPos) & Chr(0) & CStr(p_ToPos)
            Case 3
                '次へ
                DivNum = p_ToPos - p_FromPos + 1
                p_ToPos = p_ToPos + DivNum
                If p_ToPos > FileLen(p_FileInfo) Then
                    p_ToPos = FileLen(p_FileInfo)
                    p_FromPos = p_ToPos - DivNum + 1
                Else
                    p_FromPos = p_FromPos + DivNum
                End If
                SelectedInfo = p_FileInfo & Chr(0) & CStr(p_FromPos) & Chr(0) & CStr(p_ToPos)
        End Select

        Return SelectedInfo
    End Function

    Sub SwapInteger(ByRef p_XInteger As Integer, ByRef p_YInteger As Integer)
        Dim SwapWork As Integer = 0

        SwapWork = p_XInteger
        p_XInteger = p_YInteger
        p_YInteger = SwapWork
    End Sub

    ''' <summary>
    ''' Selects p_CurLength characters from p_CurPosition (a length of 0 just places the caret) and
    ''' scrolls to it; focus is taken first only when p_CurFocus is True.
    ''' </summary>
    Sub CursorMove(ByVal p_CurPosition As Integer, ByVal p_CurLength As Integer, _
            Optional ByVal p_CurFocus As Boolean = False)
        With MainForm1
            If p_CurFocus = True Then .MemoBox.Focus()
            .MemoBox.SelectionStart = p_CurPosition
            .MemoBox.SelectionLength = p_CurLength
            'カーソル位置までスクロール
            .MemoBox.ScrollToCaret()
        End With
    End Sub

    ''' <summary>
    ''' Enables or disables every selection-dependent item in the menu bar and the CM-prefixed items
    ''' together, judged only by whether the memo box has a selection; a new item must be added to
    ''' both branches. The rectangle item's caption follows g_RectangleFLG independently.
    ''' </summary>
    Sub EffectDecide()
        'カット・コピー項目(S)========================================================================
        Dim RectangleVal() As String = {"矩形編集開始(&S)", "矩形編集終了(&S)"}
        With MainForm1
            If .MemoBox.SelectionLength > 0 Then
                .CutMenu.Enabled = True : .CopyMenu.Enabled = True : .SizeMenu.Enabled = True : .WdNumMenu.Enabled = True
                .LowerMenu.Enabled = True : .UpperMenu.Enabled = True : .SnglMenu.Enabled = True : .DblMenu.Enabled = True
                .AddressMenu.Enabled = True : .EncodeMenu.Enabled = True : .DecodeMenu.Enabled = True : .CompRetMenu.Enabled = True
                .RetRemoveMenu.Enabled = True : .SpcRemoveMenu.Enabled = True : .TxtRvsMenu.Enabled = True : .TermsRetMenu.Enabled = True
                .LeftCutMenu.Enabled = True : .RightCutMenu.Enabled = True : .MiddleCutMenu.Enabled = True
                .LeftCopyMenu.Enabled = True : .RightCopyMenu.Enabled = True : .MiddleCopyMenu.Enabled = True
                .CalculateMenu.Enabled = True : .TabSpaceMenu.Enabled = True : .IntervalMenu.Enabled = True
                .LeftInsertMenu.Enabled = True : .RightInsertMenu.Enabled = True
                .LSpcRemoveMenu.Enabled = True : .RSpcRemoveMenu.Enabled = True : .WebMenu.Enabled = True : .Memo2Menu.Enabled = True
                .NullLineMenu.Enabled = True : .SameLineMenu.Enabled = True : .AscSortMenu.Enabled = True : .DescSortMenu.Enabled = True
                .ReturnSameMenu.Enabled = True : .NumberChgMenu.Enabled = True : .FileCopyMenu.Enabled = True : .FileDeleteMenu.Enabled = True
                .CMCutMenu.Enabled = True : .CMCopyMenu.Enabled = True : .CMIntervalMenu.Enabled = True : .CMLeftCutMenu.Enabled = True
                .CMRightCutMenu.Enabled = True : .CMMiddleCutMenu.Enabled = True : .CMLeftCopyMenu.Enabled = True
                .CMRightCopyMenu.Enabled = True : .CMMiddleCopyMenu.Enabled = True : .CMLowerMenu.Enabled = True
                .CMUpperMenu.Enabled = True : .CMSnglMenu.Enabled = True : .CMDblMenu.Enabled = True : .CMTabSpaceMenu.Enabled = True
                .CMCompRetMenu.Enabled = True : .CMTermsRetMenu.Enabled = True : .CMTxtRvsMenu.Enabled = True
                .CMLeftInsertMenu.Enabled = True : .CMRightInsertMenu.Enabled = True
                .CMRetRemoveMenu.Enabled = True : .CMNullLineMenu.Enabled = True : .CMSameLineMenu.Enabled = True
                .CMSpcRemoveMenu.Enabled = True : .CMLSpcRemoveMenu.Enabled = True : .CMRSpcRemoveMenu.Enabled = True
                .CMAddressMenu.Enabled = True : .CMWebMenu.Enabled = True : .CMMemo2Menu.Enabled = True
                .CMCalculateMenu.Enabled = True : .CMAscSortMenu.Enabled = True : .CMDescSortMenu.Enabled = True
                .CMReturnSameMenu.Enabled = True : .CMNumberChgMenu.Enabled = True
            Else
                .CutMenu.Enabled = False : .CopyMenu.Enabled = False : .SizeMenu.Enabled = False : .WdNumMenu.Enabled = False
                .LowerMenu.Enabled = False : .UpperMenu.Enabled = False : .SnglMenu.Enabled = False : .DblMenu.Enabled = False
                .AddressMenu.Enabled = False : .EncodeMenu.Enabled = False : .DecodeMenu.Enabled = False : .CompRetMenu.Enabled = False
                .RetRemoveMenu.Enabled = False : .SpcRemoveMenu.Enabled = False : .TxtRvsMenu.Enabled = False : .TermsRetMenu.Enabled = False
                .LeftCutMenu.Enabled = False : .RightCutMenu.Enabled = False : .MiddleCutMenu.Enabled = False
                .LeftCopyMenu.Enabled = False : .RightCopyMenu.Enabled = False : .MiddleCopyMenu.Enabled = False
                .CalculateMenu.Enabled = False : .TabSpaceMenu.Enabled = False : .IntervalMenu.Enabled = False
                .LeftInsertMenu.Enabled = False : .RightInsertMenu.Enabled = False
                .LSpcRemoveMenu.Enabled = False : .RSpcRemoveMenu.Enabled = False : .WebMenu.Enabled = False : .Memo2Menu.Enabled = False
                .NullLineMenu.Enabled = False : .SameLineMenu.Enabled = False : .AscSortMenu.Enabled = False : .DescSortMenu.Enabled = False
                .ReturnSameMenu.Enabled = False : .NumberChgMenu.Enabled = False : .FileCopyMenu.Enabled = False : .FileDeleteMenu.Enabled = False
                .CMCutMenu.Enabled = False : .CMCopyMenu.Enabled = False : .CMIntervalMenu.Enabled = False : .CMLeftCutMenu.Enabled = False
                .CMRightCutMenu.Enabled = False : .CMMiddleCutMenu.Enabled = False : .CMLeftCopyMenu.Enabled = False
                .CMRightCopyMenu.Enabled = False : .CMMiddleCopyMenu.Enabled = False : .CMLowerMenu.Enabled = False
                .CMUpperMenu.Enabled = False : .CMSnglMenu.Enabled = False : .CMDblMenu.Enabled = False : .CMTabSpaceMenu.Enabled = False
                .CMCompRetMenu.Enabled = False : .CMTermsRetMenu.Enabled = False : .CMTxtRvsMenu.Enabled = False
                .CMLeftInsertMenu.Enabled = False : .CMRightInsertMenu.Enabled = False
                .CMRetRemoveMenu.Enabled = False : .CMNullLineMenu.Enabled = False : .CMSameLineMenu.Enabled = False
                .CMSpcRemoveMenu.Enabled = False : .CMLSpcRemoveMenu.Enabled = False : .CMRSpcRemoveMenu.Enabled = False
                .CMAddressMenu.Enabled = False : .CMWebMenu.Enabled = False : .CMMemo2Menu.Enabled = False
                .CMCalculateMenu.Enabled = False : .CMAscSortMenu.Enabled = False : .CMDescSortMenu.Enabled = False
                .CMReturnSameMenu.Enabled = False : .CMNumberChgMenu.Enabled = False
            End If
            If g_RectangleFLG = False Then
                .RectangleMenu.Text = RectangleVal(0)
            Else
                .RectangleMenu.Text = RectangleVal(1)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves the memo box text into the current page first. On the first call the search form
    ''' becomes owned by the main form and is shown; later calls only make it visible again. It is
    ''' then set to the search-only layout and its history list is rebuilt.
    ''' </summary>
    Sub LookForFormShow()
        '検索フォーム表示
        Dim SearchLoop As Integer = 0
        Dim TopFLG As Boolean = MainForm1.TopMost

        g_Text(g_Index) = MainForm1.MemoBox.Text
        If g_SrchFLG = False Then
            MainForm1.AddOwnedForm(SearchForm1)
            g_SrchFLG = True
            '最前面状態、一時的に解除
            MainForm1.TopMost = False
            SearchForm1.Show()
            MainForm1.TopMost = TopFLG
        Else
            SearchForm1.Visible = True
        End If

        SearchForm1.Text = "検索"
        ' g_DirectFixFLG presets the direction: 1 start, 2 next, 3 back, 4 end; 0 or any other
        ' value leaves the radio buttons as they are.
        Select Case g_DirectFixFLG
            Case 1
                SearchForm1.HeadRadio.Checked = True
            Case 2
                SearchForm1.NextRadio.Checked = True
            Case 3
                SearchForm1.BackRadio.Checked = True
            Case 4
                SearchForm1.EndRadio.Checked = True
        End Select

        ' Height is 127 plus the system minimum window height and fixed border height plus 7;
        ' ReplaceFormShow uses 198 in the same formula for the taller replace layout.
        SearchForm1.Height = 127 + SystemInformation.MinimumWindowSize.Height + SystemInformation.FixedFrameBorderSize.Height + 7
        SearchForm1.ModeButton.Text = "▼"
        SearchForm1.ReplaceLabel.Visible = False : SearchForm1.ReplaceBox.Visible = False
        SearchForm1.ReplaceButton.Visible = False : SearchForm1.RepFullButton.Visible = False
        SearchForm1.InputHistoryButton.Visible = False : SearchForm1.ReturnSetButton.Visible = False
        SearchForm1.TabSetButton.Visible = False

        SearchForm1.SearchCombo.Items.Clear()
        ' Index 0 of g_ShText is never listed. Index 1 is always added, even when empty, and later
        ' empty entries are skipped.
        For SearchLoop = 1 To UBound(g_ShText)
            If SearchLoop = 1 Or g_ShText(SearchLoop) <> "" Then
                SearchForm1.SearchCombo.Items.Add(g_ShText(SearchLoop))
            End If
        Next
        '現在選択中の文字列を表示
        With MainForm1.MemoBox
            If .SelectionLength > 0 Then
                ' Only the part of the selection before the first CRLF becomes the search text, so
                ' a selection "abc" CRLF "def" searches for "abc".
                SearchLoop = .SelectedText.IndexOf(Chr(13) & Chr(10))
                If SearchLoop >= 0 Then
                    SearchTextSave(.SelectedText.Substring(0, SearchLoop))
                    SearchForm1.SearchCombo.Text = .SelectedText.Substring(0, SearchLoop)
                Else
                    SearchTextSave(.SelectedText)
                    SearchForm1.SearchCombo.Text = .SelectedText
                End If
            End If
        End With
        SearchForm1.SearchCombo.Focus()
    End Sub

    ''' <summary>
    ''' Runs the whole search setup first, then changes only the title, height, toggle glyph and the
    ''' replace controls.
    ''' </summary>
    Sub ReplaceFormShow()
        '置換フォーム表示
        LookForFormShow()
        SearchForm1.Text = "検索　／　置換"

        SearchForm1.Height = 198 + SystemInformation.MinimumWindowSize.Height + SystemInformation.FixedFrameBorderSize.Height + 7
        SearchForm1.ModeButton.Text = "▲"
        SearchForm1.ReplaceLabel.Visible = True : SearchForm1.ReplaceBox.Visible = True
        SearchForm1.ReplaceButton.Visible = True : SearchForm1.RepFullButton.Visible = True
        SearchForm1.InputHistoryButton.Visible = True : SearchForm1.ReturnSetButton.Visible = True
        SearchForm1.TabSetButton.Visible = True
    End Sub

    ''' <summary>
    ''' Two comparison forms are prepared. Index 0 is only upper-cased when case is ignored, and
    ''' index 1 is also widened when width is ignored; the selection counts as the current hit if
    ''' either form matches.
    ''' </summary>
    Sub SearchDecide()
        '検索実行

        Dim IndexNoBK As Integer = 0
        Dim FindText() As String = {SearchForm1.SearchCombo.Text, SearchForm1.SearchCombo.Text}
        Dim SelectText() As String = {MainForm1.MemoBox.SelectedText, MainForm1.MemoBox.SelectedText}

        '大文字・小文字の区別、半角・全角の区別チェック状態確認
        If SearchForm1.SizeCheck.Checked = False Then
            FindText(0) = FindText(0).ToUpper() : FindText(1) = FindText(1).ToUpper()
            SelectText(0) = SelectText(0).ToUpper() : SelectText(1) = SelectText(1).ToUpper()
        End If
        If SearchForm1.DoubleSizeCheck.Checked = False Then
            FindText(1) = StrConv(FindText(1), VbStrConv.Wide)
            SelectText(1) = StrConv(SelectText(1), VbStrConv.Wide)
        End If

        '検索文字列入力チェック
        If g_SrchFLG = True And SearchForm1.SearchCombo.Text <> "" Then
            '検索文字列保存
            SearchTextSave(SearchForm1.SearchCombo.Text)
            If SearchForm1.HeadRadio.Checked = True Then
                '先頭から検索
                NextSearch(0)
                'ラジオボタン「次検索」に変更
                SearchForm1.NextRadio.Checked = True
            ElseIf SearchForm1.NextRadio.Checked = True Then
                '次検索
                With MainForm1.MemoBox
                    ' When the selection already is the search text, the next search starts after
                    ' it so the same hit is not found again; otherwise it starts at the selection
                    ' start and can return the selection itself.
                    If .SelectionLength > 0 And (SelectText(0) = FindText(0) Or SelectText(1) = FindText(1)) Then
                        ' SelectedText.Length, as Mono's SelectionLength adds two for each line break in the selection.
                        IndexNoBK = .SelectionStart + .SelectedText.Length
                    Else
                        IndexNoBK = .SelectionStart
                    End If
                    NextSearch(IndexNoBK)
                End With
            ElseIf SearchForm1.BackRadio.Checked = True Then
                '前検索
                IndexNoBK = MainForm1.MemoBox.SelectionStart - 1
                ' LastIndexOf accepts only matches that end at or before this index, so a hit
                ' starting at the current selection is not found again.
                BackSearch(IndexNoBK)
            ElseIf SearchForm1.EndRadio.Checked = True Then
                '終端から検索
                IndexNoBK = MainForm1.MemoBox.TextLength - 1
                ' Starting at the last character lets the backward search cover the whole text.
                BackSearch(IndexNoBK)
                SearchForm1.BackRadio.Checked = True
            End If
            'MemoBoxカット・コピー項目(S)制御処理
            EffectDecide()
        End If
    End Sub

    ''' <summary>
    ''' Adds the text to both the search history and the general input history through
    ''' TextHistoryControl, then rebuilds the combo list by the same rule as LookForFormShow.
    ''' </summary>
    Sub SearchTextSave(ByVal p_SearchText As String)
        '検索文字保存
        Dim SearchLoop As Integer = 0
        Dim StrBK As New StringClass

        StrBK.TextHistoryControl(p_SearchText, g_ShText)
        StrBK.TextHistoryControl(p_SearchText, g_InputHistory)

        SearchForm1.SearchCombo.Items.Clear()
        For SearchLoop = 1 To UBound(g_ShText)
            If SearchLoop = 1 Or g_ShText(SearchLoop) <> "" Then
                SearchForm1.SearchCombo.Items.Add(g_ShText(SearchLoop))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the first match at or after p_ValStart and selects it; with no match it either moves
    ''' on to another page or reports that nothing was found.
    ''' </summary>
    Sub NextSearch(ByVal p_ValStart As Integer)
        '次検索
        Dim SearchLoop As Integer = 0
        Dim FindIndex() As Integer = {-1, -1, -1}
        Dim JudgeText As String
        Dim findText As String
        Dim StrLen As Integer
        Dim StrBK As New StringClass

        JudgeText = MainForm1.MemoBox.Text
        findText = SearchForm1.SearchCombo.Text
        SearchLoop = 0 : StrLen = 0

        '大文字・小文字の区別、半角・全角の区別チェック状態確認
        If SearchForm1.SizeCheck.Checked = False Then
            JudgeText = JudgeText.ToUpper() : findText = findText.ToUpper()
        End If
        If SearchForm1.DoubleSizeCheck.Checked = False Then
            ' Only the search text is narrowed with StrConv; both texts then get a Chr(0) after
            ' each half-width voiced or semi-voiced mark before WideKeepPosition.
            findText = StrConv(findText, VbStrConv.Narrow)
            JudgeText = JudgeText.Replace("ﾟ", "ﾟ" & Chr(0)) : JudgeText = JudgeText.Replace("ﾞ", "ﾞ" & Chr(0))
            findText = findText.Replace("ﾟ", "ﾟ" & Chr(0)) : findText = findText.Replace("ﾞ", "ﾞ" & Chr(0))
            ' A mark joined to its kana keeps its null, a mark left on its own drops it, so
            ' positions still match the memo text.
            JudgeText = StrBK.WideKeepPosition(JudgeText)
            findText = StrBK.WideKeepPosition(findText)
        End If

        ' Searches twice: once with the placeholders kept in the search text, and once with them
        ' removed.
        FindIndex(0) = JudgeText.IndexOf(findText, p_ValStart)
        FindIndex(1) = JudgeText.IndexOf(findText.Replace(Chr(0), ""), p_ValStart)

        '検索結果有効判定
        If FindIndex(0) >= 0 And FindIndex(1) >= 0 Then
            ' The earlier hit wins and is selected with the length of the form that found it; on a
            ' tie the placeholder form and its longer length are used.
            If FindIndex(0) <= FindIndex(1) Then
                FindIndex(2) = FindIndex(0)
                StrLen = findText.Length
            Else
                FindIndex(2) = FindIndex(1)
                StrLen = findText.Replace(Chr(0), "").Length
            End If
        ElseIf FindIndex(0) >= 0 And FindIndex(1) < 0 Then
            FindIndex(2) = FindIndex(0)
            StrLen = findText.Length
        ElseIf FindIndex(0) < 0 And FindIndex(1) >= 0 Then
            FindIndex(2) = FindIndex(1)
            StrLen = findText.Replace(Chr(0), "").Length
        Else
            FindIndex(2) = -1 : StrLen = 0
        End If

        If FindIndex(2) >= 0 Then
            CursorMove(FindIndex(2), StrLen)
        ElseIf SearchForm1.NextWndwCheck.Checked = True Then
            ' With no hit and the next-page option checked, moves to the following page, wrapping
            ' from c_MaxWndws to 1, and runs the main form's FirstMenu_Click handler there; no
            ' message is shown in that case.
            SearchLoop = g_Index + 1
            If SearchLoop > c_MaxWndws Then SearchLoop = 1
            WndwChange(SearchLoop)
            MainForm1.FirstMenu_Click(Nothing, Nothing)
        Else
            InfoMsgOut("検索文字はありません")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors NextSearch backwards: hits must end at or before p_ValStart, the later of the two
    ''' hits wins (the placeholder form on a tie), and a negative start finds nothing.
    ''' </summary>
    Sub BackSearch(ByVal p_ValStart As Integer)
        '前検索
        Dim SearchLoop As Integer = 0
        Dim FindIndex() As Integer = {-1, -1, -1}
        Dim JudgeText As String
        Dim findText As String
        Dim StrLen As Integer
        Dim StrBK As New StringClass

        JudgeText = MainForm1.MemoBox.Text
        findText = SearchForm1.SearchCombo.Text
        SearchLoop = 0 : StrLen = 0

        '大文字・小文字の区別、半角・全角の区別チェック状態確認
        If SearchForm1.SizeCheck.Checked = False Then
            JudgeText = JudgeText.ToUpper() : findText = findText.ToUpper()
        End If
        If SearchForm1.DoubleSizeCheck.Checked = False Then
            findText = StrConv(findText, VbStrConv.Narrow)
            JudgeText = JudgeText.Replace("ﾟ", "ﾟ" & Chr(0)) : JudgeText = JudgeText.Replace("ﾞ", "ﾞ" & Chr(0))
            findText = findText.Replace("ﾟ", "ﾟ" & Chr(0)) : findText = findText.Replace("ﾞ", "ﾞ" & Chr(0))
            ' A mark joined to its kana keeps its null, a mark left on its own drops it, so
            ' positions still match the memo text.
            JudgeText = StrBK.WideKeepPosition(JudgeText)
            findText = StrBK.WideKeepPosition(findText)
        End If

        ' A caret at position 0 arrives here as −1, so the search is skipped and the result counts
        ' as not found.
        If p_ValStart < 0 Then
            FindIndex(2) = -1
        Else
            FindIndex(0) = JudgeText.LastIndexOf(findText, p_ValStart)
            FindIndex(1) = JudgeText.LastIndexOf(findText.Replace(Chr(0), ""), p_ValStart)
            '検索結果有効判定
            If FindIndex(0) >= 0 And FindIndex(1) >= 0 Then
                If FindIndex(0) >= FindIndex(1) Then
                    FindIndex(2) = FindIndex(0)
                    StrLen = findText.Length
                Else
                    FindIndex(2) = FindIndex(1)
                    StrLen = findText.Replace(Chr(0), "").Length
                End If
            ElseIf FindIndex(0) >= 0 And FindIndex(1) < 0 Then
                FindIndex(2) = FindIndex(0)
                StrLen = findText.Length
            ElseIf FindIndex(0) < 0 And FindIndex(1) >= 0 Then
                FindIndex(2) = FindIndex(1)
                StrLen = findText.Replace(Chr(0), "").Length
            Else
                FindIndex(2) = -1 : StrLen = 0
            End If
        End If

        If FindIndex(2) >= 0 Then
            CursorMove(FindIndex(2), StrLen)
        ElseIf SearchForm1.NextWndwCheck.Checked = True Then
            ' Wraps from page 1 to c_MaxWndws and runs LastMenu_Click on the page reached.
            SearchLoop = g_Index - 1
            If SearchLoop < 1 Then SearchLoop = c_MaxWndws
            WndwChange(SearchLoop)
            MainForm1.LastMenu_Click(Nothing, Nothing)
        Else
            InfoMsgOut("検索文字はありません")
        End If
    End Sub

    ''' <summary>
    ''' Writes text into the memo box through the clipboard and Paste. With p_SwitchFLG 0 the whole
    ''' text is selected and replaced; with any other value p_Str goes in at the current selection
    ''' or caret. The clipboard still holds p_Str afterwards.
    ''' </summary>
    Sub MemoBoxUpdate(ByVal p_Str As String, Optional ByVal p_SwitchFLG As Integer = 0)

        MainForm1.Activate()
        MainForm1.MemoBox.Focus()

        If p_SwitchFLG = 0 Then MainForm1.MemoBox.SelectAll()

        'クリップボードを使って上書き
        Clipboard.SetDataObject(p_Str)
        Try
            ' Reads the clipboard back and waits 100 ms; if that read throws, the routine waits 5
            ' seconds instead and still goes on to the paste.
            Clipboard.GetDataObject()
            '非同期(スレッドロック)の可能性があるので待機する
            Thread.Sleep(100)
        Catch ex As Exception
            Thread.Sleep(5000)
            'メッセージ出力は行わない
        End Try

        'MemoBox_TextChangedイベントにそなえてUndo対象の処理のみ抑止
        g_UndoCtrl = 1
        ' g_UndoCtrl is 1 only around this deletion; the paste below runs with it back at 0.
        MainForm1.MemoBox.SelectedText = ""
        g_UndoCtrl = 0

        MainForm1.MemoBox.Paste()

        'MemoBoxカット・コピー項目(S)制御処理
        EffectDecide()
    End Sub

    Sub WebNewWindowOpen(ByVal p_URLStr As String)
        'WEBブラウザを起動
        '起動時にWEBサイトのアドレスを引き渡す
        Dim BrowserForm1 As New BrowserForm
        ' Each call creates a new browser form. The address is handed over only through
        ' g_WebAddress.
        g_WebAddress = p_URLStr
        ' g_WebAddress is assigned before Show is called.
        BrowserForm1.Show()
    End Sub

    Sub MainFormLockOnOff(ByVal p_OnOffFLG As Boolean)
        'メイン画面のロックON/OFF制御を行う
        'p_OnOffFLG = True  ・・・操作をロックする
        '           = False ・・・操作のロックを解除する
        Dim PGMVAL() As String = {"", ""}

        ' InterruptProc works only while Enabled is False, so locking here is what starts its
        ' elapsed-time display and cancel prompt. Both directions hide a shown search form, clear
        ' the cancel flags and activate the main form.
        MainForm1.Enabled = Not p_OnOffFLG
        With MainForm1
            .FileMenu.Enabled = Not p_OnOffFLG : .EditMenu.Enabled = Not p_OnOffFLG
            .SearchMenu.Enabled = Not p_OnOffFLG : .ViewMenu.Enabled = Not p_OnOffFLG
            .WindowMenu.Enabled = Not p_OnOffFLG : .FuncMenu.Enabled = Not p_OnOffFLG
            .OtherMenu.Enabled = Not p_OnOffFLG
        End With

        '検索フォーム無効化
        If g_SrchFLG = True Then SearchForm1.Visible = False

        'ステータスバー表示初期化
        g_MainStatusBarMSG = PGMVAL
        ' A fresh two-element array of empty strings replaces the status slots, so InterruptProc's
        ' next call starts a new timing.
        MainForm1.MainStatusBar.Text = ""
        'フォーム関係状態変数初期化
        g_TranCancelFLGBK = False : g_TranCancelFLG = False
        'メイン画面をアクティブ化
        MainForm1.Activate()
    End Sub

    ''' <summary>
    ''' DefaultButton2 preselects No, so pressing Enter answers No; only Yes returns True.
    ''' </summary>
    Function TwoSelectBox(ByVal p_Str As String, _
            Optional ByVal p_MsgTitle As String = "めもめも４") As Boolean
        'Yes/Noメッセージボックス作成

        If MsgBox(p_Str, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, p_MsgTitle) = MsgBoxResult.Yes Then
            '選択結果「はい」
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' OkCancel (1) plus AbortRetryIgnore (2) adds up to the Yes/No/Cancel style value 3, so the
    ''' box shows those three buttons with the third as the default. Any result other than Yes or No
    ''' becomes "Cancel".
    ''' </summary>
    Function ThreeSelectBox(ByVal p_Str As String, _
            Optional ByVal p_MsgTitle As String = "めもめも４") As String
        'Yes/No/Cancelメッセージボックス作成

        Select Case MsgBox(p_Str, MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, p_MsgTitle)
            Case MsgBoxResult.Yes
                Return "Yes"
            Case MsgBoxResult.No
                Return "No"
            Case Else
                Return "Cancel"
        End Select
    End Function

    ''' <summary>
    ''' Values reach InputForm only through the g_Input globals and g_Or/g_And fields. The owner is
    ''' p_FormObj, or MainForm1 when it is Nothing. On success p_InputInt, p_OrChar and p_AndChar
    ''' are written back, and the raw entered text goes to the history. On cancel or non-numeric
    ''' input they keep their old values and the function returns False.
    ''' </summary>
    Function IntInputBox(ByVal p_InputMsg As String, ByVal p_InputTitle As String, _
            Optional ByRef p_InputInt As Integer = Nothing, Optional ByVal p_InitStr As String = "", _
            Optional ByVal p_ReadonlyFLG As Boolean = False, Optional ByVal p_HistoryFLG As Boolean = True, _
            Optional ByVal p_FormObj As Object = Nothing, Optional ByVal p_ColorIdx As Integer = 0, _
            Optional ByVal p_OrBoxVisible As Boolean = False, Optional ByRef p_OrChar As String = "", _
            Optional ByVal p_AndBoxVisible As Boolean = False, Optional ByRef p_AndChar As String = "", _
            Optional ByVal p_BigSmallVisible As Boolean = False, Optional ByVal p_WideUseVisible As Boolean = False, _
            Optional ByVal p_WideUseCheckTitle As String = "", Optional ByVal p_WideUseChecked As Boolean = False) As Boolean
        Dim InputStrBK As String = ""
        Dim BKString As New StringClass
        Using f_InputForm As New InputForm

            With f_InputForm
                .WideUseCheck.Text = p_WideUseCheckTitle : .WideUseCheck.Checked = p_WideUseChecked
            End With

            Select Case p_ColorIdx
                Case 0
                    f_InputForm.InputLabel.ForeColor = Color.Lime
                Case 1
                    f_InputForm.InputLabel.ForeColor = Color.Aqua
                Case Else
                    f_InputForm.InputLabel.ForeColor = Color.White
            End Select

            g_InputMsg = p_InputMsg : g_InputTitle = p_InputTitle : g_InputStr = p_InitStr
            g_ReadOnlyFLG = p_ReadonlyFLG : g_OrBoxVisible = p_OrBoxVisible : g_OrChar = p_OrChar
            g_AndBoxVisible = p_AndBoxVisible : g_AndChar = p_AndChar
            g_BigSmallVisible = p_BigSmallVisible : g_WideUseVisible = p_WideUseVisible
            If p_FormObj Is Nothing Then
                Select Case f_InputForm.ShowDialog(MainForm1)
                    Case DialogResult.OK
                        InputStrBK = g_InputStr
                        ' The entry passes through NotNumberExcept; a value that MaxIntegerCheck
                        ' flags is replaced by c_MaxIntVal and passed through NotNumberExcept
                        ' again before IsNumeric. InputStrBK keeps the raw entry for the history.
                        g_InputStr = BKString.NotNumberExcept(g_InputStr)
                        If BKString.MaxIntegerCheck(g_InputStr) = True Then
                            g_InputStr = c_MaxIntVal
                        End If
                        g_InputStr = BKString.NotNumberExcept(g_InputStr)
                        If IsNumeric(g_InputStr) Then
                            p_OrChar = g_OrChar : p_AndChar = g_AndChar
                            p_InputInt = Int(g_InputStr)
                            If p_HistoryFLG = True Then BKString.TextHistoryControl(InputStrBK, g_InputHistory)
                            Return True
                        Else
                            ' After this message the Select ends and execution falls through to
                            ' End Function, so False comes back.
                            ErrorMsgOut("数値を入力して下さい")
                        End If
                    Case Else
                        Return False
                End Select
            Else
                ' Same handling as the branch above; only the owner passed to ShowDialog differs.
                Select Case f_InputForm.ShowDialog(p_FormObj)
                    Case DialogResult.OK
                        InputStrBK = g_InputStr
                        g_InputStr = BKString.NotNumberExcept(g_InputStr)
                        If BKString.MaxIntegerCheck(g_InputStr) = True Then
                            g_InputStr = c_MaxIntVal
                        End If
                        g_InputStr = BKString.NotNumberExcept(g_InputStr)
                        If IsNumeric(g_InputStr) Then
                            p_OrChar = g_OrChar : p_AndChar = g_AndChar
                            p_InputInt = Int(g_InputStr)
                            If p_HistoryFLG = True Then BKString.TextHistoryControl(InputStrBK, g_InputHistory)
                            Return True
                        Else
                            ErrorMsgOut("数値を入力して下さい")
                        End If
                    Case Else
                        Return False
                End Select
            End If
        End Using

    End Function

    ''' <summary>
    ''' Same dialog as IntInputBox, but with no numeric checking. On OK the entered text, p_OrChar
    ''' and p_AndChar are written back, and the text joins g_InputHistory when p_HistoryFLG is True;
    ''' any other result returns False and leaves them. It can also show the folder button and a
    ''' password character.
    ''' </summary>
    Function StrInputBox(ByVal p_InputMsg As String, ByVal p_InputTitle As String, _
            Optional ByRef p_InputStr As String = "", Optional ByVal p_InitStr As String = "", _
            Optional ByVal p_ReadonlyFLG As Boolean = False, Optional ByVal p_HistoryFLG As Boolean = True, _
            Optional ByVal p_FolderVisible As Boolean = False, Optional ByVal p_PWChar As String = "", _
            Optional ByVal p_FormObj As Object = Nothing, Optional ByVal p_ColorIdx As Integer = 0, _
            Optional ByVal p_OrBoxVisible As Boolean = False, Optional ByRef p_OrChar As String = "", _
            Optional ByVal p_AndBoxVisible As Boolean = False, Optional ByRef p_AndChar As String = "", _
            Optional ByVal p_BigSmallVisible As Boolean = False, Optional ByVal p_WideUseVisible As Boolean = False, _
            Optional ByVal p_WideUseCheckTitle As String = "", Optional ByVal p_WideUseChecked As Boolean = False) As Boolean
        Dim BKString As New StringClass
        Using f_InputForm As New InputForm

            With f_InputForm
                .FolderButton.Visible = p_FolderVisible : .InputBox.PasswordChar = p_PWChar
                .WideUseCheck.Text = p_WideUseCheckTitle : .WideUseCheck.Checked = p_WideUseChecked
            End With
            Select Case p_ColorIdx
                Case 0
                    f_InputForm.InputLabel.ForeColor = Color.Lime
                Case 1
                    f_InputForm.InputLabel.ForeColor = Color.Aqua
                Case Else
                    f_InputForm.InputLabel.ForeColor = Color.White
            End Select
            g_InputMsg = p_InputMsg : g_InputTitle = p_InputTitle : g_InputStr = p_InitStr
            g_ReadOnlyFLG = p_ReadonlyFLG : g_OrBoxVisible = p_OrBoxVisible : g_OrChar = p_OrChar
            g_AndBoxVisible = p_AndBoxVisible : g_AndChar = p_AndChar
            g_BigSmallVisible = p_BigSmallVisible : g_WideUseVisible = p_WideUseVisible
            If p_FormObj Is Nothing Then
                Select Case f_InputForm.ShowDialog(MainForm1)
                    Case DialogResult.OK
                        p_OrChar = g_OrChar : p_AndChar = g_AndChar : p_InputStr = g_InputStr
                        If p_HistoryFLG = True Then BKString.TextHistoryControl(g_InputStr, g_InputHistory)
                        Return True
                    Case Else
                        Return False
                End Select
            Else
                Select Case f_InputForm.ShowDialog(p_FormObj)
                    Case DialogResult.OK
                        p_OrChar = g_OrChar : p_AndChar = g_AndChar : p_InputStr = g_InputStr
                        If p_HistoryFLG = True Then BKString.TextHistoryControl(g_InputStr, g_InputHistory)
                        Return True
                    Case Else
                        Return False
                End Select
            End If
        End Using

    End Function

    Sub ErrorMsgOut(ByVal p_MsgStr As String, _
            Optional ByVal p_MsgTitle As String = "めもめも４")
        'Errorメッセージボックス作成

        MsgBox(p_MsgStr, MsgBoxStyle.Exclamation, p_MsgTitle)
    End Sub

    Sub InfoMsgOut(ByVal p_MsgStr As String, _
            Optional ByVal p_MsgTitle As String = "めもめも４")
        'Informationメッセージボックス作成

        MsgBox(p_MsgStr, MsgBoxStyle.Information, p_MsgTitle)
    End Sub

    ''' <summary>
    ''' Opens a file, folder or address with its associated program. On Linux Mono's Process.Start
    ''' does not hand these to the desktop, so xdg-open, the stand-in for the Windows shell, is started.
    ''' </summary>
    Sub ShellStart(ByVal p_Target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Quotes around the target keep a path containing spaces as one argument.
            Diagnostics.Process.Start("xdg-open", Chr(34) & p_Target & Chr(34))
        Else
            Diagnostics.Process.Start(p_Target)
        End If
    End Sub

    ''' <summary>
    ''' After the message, offers the history-clearing prompts and then unlocks the main form, so a
    ''' fault during a locked operation still leaves the form usable.
    ''' </summary>
    Sub CriticalMsgOut(ByVal p_MsgStr As String, _
            Optional ByVal p_MsgTitle As String = "めもめも４")
        'Fatalな異常メッセージ表示用メッセージボックス作成

        MsgBox(p_MsgStr, MsgBoxStyle.Critical, p_MsgTitle)
        HistoryClearGetFreeMemory()
        MainFormLockOnOff(False)
    End Sub

    Sub WindowAutoAdjust(ByVal p_SwitchFLG As Integer, Optional ByVal p_FormSize() As Integer = Nothing)
        '画面サイズと位置を自動設定
        'p_SwitchFLG = 1	上側へ移動
        'p_SwitchFLG = 2	下側へ移動
        'p_SwitchFLG = 3	左側へ移動
        'p_SwitchFLG = 4	右側へ移動
        'p_SwitchFLG = 5	標準サイズに戻す
        'p_SwitchFLG = 6	指定位置・サイズに設定
        Dim NewTop As Integer, NewLeft As Integer, NewHeight As Integer, NewWidth As Integer

        With MainForm1
            Select Case p_SwitchFLG
                Case 1
                    ' Cases 1 to 4 maximize first only to read the usable screen size from Size.
                    ' The form is then restored and given half of it. For example, a maximized
                    ' height of 1040 gives top 520 and height 520 for case 2. Mono on X11 reads no
                    ' maximized state back, so it could not restore the window: it takes the
                    ' working area instead.
                    If Environment.OSVersion.Platform = PlatformID.Unix Then .Bounds = Screen.GetWorkingArea(MainForm1) Else .WindowState = FormWindowState.Maximized
                    NewLeft = 0 : NewTop = 0
                    NewWidth = .Size.Width : NewHeight = Int(.Size.Height / 2)
                Case 2
                    If Environment.OSVersion.Platform = PlatformID.Unix Then .Bounds = Screen.GetWorkingArea(MainForm1) Else .WindowState = FormWindowState.Maximized
                    NewLeft = 0 : NewTop = Int(.Size.Height / 2)
                    NewWidth = .Size.Width : NewHeight = Int(.Size.Height / 2)
                Case 3
                    If Environment.OSVersion.Platform = PlatformID.Unix Then .Bounds = Screen.GetWorkingArea(MainForm1) Else .WindowState = FormWindowState.Maximized
                    NewLeft = 0 : NewTop = 0
                    NewWidth = Int(.Size.Width / 2) : NewHeight = .Size.Height
                Case 4
                    If Environment.OSVersion.Platform = PlatformID.Unix Then .Bounds = Screen.GetWorkingArea(MainForm1) Else .WindowState = FormWindowState.Maximized
                    ' Example: a maximized width of 1920 gives left 960 and width 960; case 3
                    ' gives left 0 and width 960.
                    NewLeft = Int(.Size.Width / 2) : NewTop = 0
                    NewWidth = Int(.Size.Width / 2) : NewHeight = .Size.Height
                Case 5
                    ' Keeps the current location and applies the standard size c_MainFormWidth by
                    ' c_MainFormHeight.
                    NewLeft = .Location.X : NewTop = .Location.Y
                    NewWidth = c_MainFormWidth : NewHeight = c_MainFormHeight
                Case 6
                    ' p_FormSize must hold left, top, width and height in elements 0 to 3.
                    NewLeft = p_FormSize(0) : NewTop = p_FormSize(1)
                    NewWidth = p_FormSize(2) : NewHeight = p_FormSize(3)
            End Select

            .WindowState = FormWindowState.Normal

            .DesktopBounds = New Rectangle(NewLeft, NewTop, NewWidth, NewHeight)
        End With
    End Sub

    ''' <summary>
    ''' Order matters: TextIn saves the box into the old g_Index, only then does the index change
    ''' and TextOut load the new page. The tab index is one less because pages are numbered from 1.
    ''' </summary>
    Sub WndwChange(ByVal p_WndwNo As Integer)
        'ウィンドウ移動
        TextIn()
        g_Index = p_WndwNo
        TextOut()
        MainForm1.MemoTabControl.SelectedIndex = p_WndwNo - 1
    End Sub

    ''' <summary>
    ''' Stores the box text and caret into page g_Index and re-enables that page's numbered menu
    ''' item, which TextOut disabled when the page was entered. g_StsCtrl stays FLG_ON until TextOut
    ''' turns it off, and g_UndoPage is emptied.
    ''' </summary>
    Sub TextIn()
        'TextBoxの内容をg_Index面に反映
        g_StsCtrl = FLG_ON

        With MainForm1
            g_Text(g_Index) = .MemoBox.Text
            g_Cursor(g_Index) = .MemoBox.SelectionStart
            Select Case g_Index
                Case 1
                    .No1Menu.Enabled = True
                Case 2
                    .No2Menu.Enabled = True
                Case 3
                    .No3Menu.Enabled = True
                Case 4
                    .No4Menu.Enabled = True
                Case 5
                    .No5Menu.Enabled = True
                Case 6
                    .No6Menu.Enabled = True
                Case 7
                    .No7Menu.Enabled = True
                Case 8
                    .No8Menu.Enabled = True
                Case 9
                    .No9Menu.Enabled = True
                Case 10
                    .No10Menu.Enabled = True
            End Select
        End With

        UndoPageClear()
    End Sub

    ''' <summary>
    ''' Loads page g_Index into the box, disables the page's own numbered menu item, and redraws the
    ''' title and tabs before g_StsCtrl goes back off.
    ''' </summary>
    Sub TextOut()
        'g_Index面の内容をTextBoxに上書き
        Dim TxtChgBK As Integer

        ' The page's changed flag is read before the Text assignment and caret move, then put back
        ' afterwards. Whatever the change events do, loading a page leaves the flag as it was.
        TxtChgBK = g_TxtChg(g_Index)
        With MainForm1
            '各ウィンドウの状態を表示
            .MemoBox.Text = g_Text(g_Index)
            ' The caret returns to the page's stored position with focus and without a selection.
            CursorMove(g_Cursor(g_Index), 0, True)
            g_TxtChg(g_Index) = TxtChgBK
            Select Case g_Index
                Case 1
                    .No1Menu.Enabled = False
                Case 2
                    .No2Menu.Enabled = False
                Case 3
                    .No3Menu.Enabled = False
                Case 4
                    .No4Menu.Enabled = False
                Case 5
                    .No5Menu.Enabled = False
                Case 6
                    .No6Menu.Enabled = False
                Case 7
                    .No7Menu.Enabled = False
                Case 8
                    .No8Menu.Enabled = False
                Case 9
                    .No9Menu.Enabled = False
                Case 10
                    .No10Menu.Enabled = False
            End Select
        End With

        MainFormTitle()
        g_StsCtrl = FLG_OFF
    End Sub

    ''' <summary>
    ''' The title shows the page number, then the file name in brackets (whole, or its last
    ''' g_ScrnTitleSize characters after an arrow), then " *" when the page is changed. Example:
    ''' size 8 and a file ending "memo.txt" on page 3 give "[ 3 ] (⇒memo.txt)".
    ''' </summary>
    Sub MainFormTitle()
        'タイトルバー表示切り替え
        Dim BookMark As String = ""
        Dim ChangeMark As String = ""
        Dim i As Integer = 0

        If g_FName(g_Index) <> "" Then
            BookMark = "+"
        End If

        '未保存状態印
        If g_TxtChg(g_Index) = FLG_ON Then
            ChangeMark = " *"
        End If

        With MainForm1
            If g_FName(g_Index) = "" Then
                .Text = "めもめも４ [ " & g_Index & " ]" & ChangeMark
            Else
                'ファイル名全体を表示
                If g_ScrnTitleSize = 0 Then
                    .Text = "めもめも４ [ " & g_Index & " ] (" & g_FName(g_Index) & ")" & ChangeMark
                Else
                    .Text = "めもめも４ [ " & g_Index & " ] (⇒" & _
                            Microsoft.VisualBasic.Right(g_FName(g_Index), g_ScrnTitleSize) & ")" & ChangeMark
                End If
            End If

            '表示文字機能変換
            For i = 0 To c_MaxWndws - 1
                ' Every tab caption is narrowed first, undoing the widening of the previously
                ' selected tab, so only the selected tab shows full-width text.
                .MemoTabControl.TabPages(i).Text = StrConv(.MemoTabControl.TabPages(i).Text, VbStrConv.Narrow)
            Next

            ' A page with no file and no changes shows just its base title with no tooltip;
            ' otherwise the tab gets "+" for a named page, " *" for unsaved changes, and the
            ' window title as its tooltip.
            If g_FName(g_Index) = "" And ChangeMark = "" Then
                .MemoTabControl.SelectedIndex = g_Index - 1
                .MemoTabControl.SelectedTab.ToolTipText = ""
                .MemoTabControl.SelectedTab.Text = StrConv(g_MemoTabTitle(g_Index - 1), VbStrConv.Wide)
            Else
                .MemoTabControl.SelectedIndex = g_Index - 1
                .MemoTabControl.SelectedTab.ToolTipText = .Text
                .MemoTabControl.SelectedTab.Text = StrConv(BookMark & g_MemoTabTitle(g_Index - 1), VbStrConv.Wide) & ChangeMark
            End If
            .MemoBox.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Clears all ten page check marks, then checks each page with a file name or unsaved changes,
    ''' which is the opposite of the free-page test in FreeWndwJudge.
    ''' </summary>
    Sub StatusDecide()
        'ステータス状態による各種表示反映
        Dim WndwLoop As Integer = 0

        With MainForm1
            .No1Menu.Checked = False : .No2Menu.Checked = False : .No3Menu.Checked = False : .No4Menu.Checked = False : .No5Menu.Checked = False
            .No6Menu.Checked = False : .No7Menu.Checked = False : .No8Menu.Checked = False : .No9Menu.Checked = False : .No10Menu.Checked = False

            For WndwLoop = 1 To c_MaxWndws
                If g_FName(WndwLoop) <> "" Or g_TxtChg(WndwLoop) = FLG_ON Then
                    Select Case WndwLoop
                        Case 1
                            .No1Menu.Checked = True
                        Case 2
                            .No2Menu.Checked = True
                        Case 3
                            .No3Menu.Checked = True
                        Case 4
                            .No4Menu.Checked = True
                        Case 5
                            .No5Menu.Checked = True
                        Case 6
                            .No6Menu.Checked = True
                        Case 7
                            .No7Menu.Checked = True
                        Case 8
                            .No8Menu.Checked = True
                        Case 9
                            .No9Menu.Checked = True
                        Case 10
                            .No10Menu.Checked = True
                    End Select
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Asks for a target page until the user picks a usable one or cancels. A free page that is not
    ''' the current one (unless p_SameFLG allows it) gets its whole text replaced by a header and
    ''' p_OutStr; otherwise the user may append at that page's end. A number out of range, or
    ''' declining to append, asks again.
    ''' </summary>
    Sub OtherWindowOut(ByVal p_OutStr As String, ByVal p_SameFLG As Boolean, ByVal p_InputMSG As String)
        '他面出力実行
        Dim NextFLG As Integer = 0
        Dim OutIndex As Integer = 0
        Dim FreeStr As New StringClass
        Dim HeadString() As String = {"■", "#", "＿"}

        NextFLG = 0 : OutIndex = 0
        While NextFLG = 0
            ' The sixth argument False keeps the typed page numbers out of the input history; the
            ' FreeWindowGet text is shown under the question.
            If IntInputBox(p_InputMSG & "を何面に出力しますか？" & vbCrLf & vbCrLf & FreeStr.FreeWindowGet(g_Index), "出力確認", OutIndex, Nothing, False, False) = True Then
                If OutIndex >= 1 And OutIndex <= c_MaxWndws Then
                    If (p_SameFLG = True Or OutIndex <> g_Index) And g_FName(OutIndex) = "" And g_TxtChg(OutIndex) = FLG_OFF Then
                        NextFLG = 1

                        WndwChange(OutIndex)
                        ' The header is "■", the label, "＿", the current date and time, "■", then
                        ' 100 "#" characters and CRLF before the text; New String takes the first
                        ' character of "#".
                        MemoBoxUpdate(HeadString(0) & p_InputMSG & HeadString(2) & Microsoft.VisualBasic.DateAndTime.Now.ToString() & _
                                HeadString(0) & New String(HeadString(1), 100) & vbCrLf & p_OutStr, 0)

                    ElseIf TwoSelectBox("その面は空いていませんが、末尾に追加出力しますか？") = True Then
                        NextFLG = 1

                        WndwChange(OutIndex)
                        ' The caret goes to the end first, and mode 1 pastes at the caret, so the
                        ' output lands after a leading CRLF instead of replacing the page.
                        CursorMove(MainForm1.MemoBox.Text.Length, 0, True)
                        MemoBoxUpdate(vbCrLf & HeadString(0) & p_InputMSG & HeadString(2) & Microsoft.VisualBasic.DateAndTime.Now.ToString() & _
                                HeadString(0) & New String(HeadString(1), 100) & vbCrLf & p_OutStr, 1)

                    End If
                End If
            Else
                NextFLG = 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' Asks once whether to clear, then, for input, undo and search history in turn, shows the size
    ''' that ByteNumber counts in Shift-JIS and clears the whole group on Yes. The undo size adds
    ''' g_UndoText and g_UndoPage, both of which UndoHistoryClear empties.
    ''' </summary>
    Sub HistoryClearGetFreeMemory()
        'システムメモリおよびスクリーンが不足するため、履歴をクリアして空きメモリを増やします
        Dim LoopNo As Integer
        Dim StrByte As Long = 0
        Dim StrBK As New StringClass

        StrByte = 0

        If TwoSelectBox("各種履歴をクリアして、空きメモリを増やしますか？") = True Then

            StrByte = 0
            For LoopNo = 0 To UBound(g_InputHistory)
                ' Format "#,0" adds group separators, so 12345 is shown as 12,345.
                StrByte += StrBK.ByteNumber(g_InputHistory(LoopNo), "Shift-JIS")
            Next
            If TwoSelectBox("入力テキスト履歴をクリアしますか？" & vbCrLf & vbCrLf & _
                    "＜" & Format(StrByte, "#,0") & " バイト使用＞") = True Then
                InputHistoryClear()
            End If

            StrByte = 0
            For LoopNo = 0 To UBound(g_UndoText)
                StrByte += StrBK.ByteNumber(g_UndoText(LoopNo), "Shift-JIS")
            Next
            For LoopNo = 0 To UBound(g_UndoPage)
                StrByte += StrBK.ByteNumber(g_UndoPage(LoopNo), "Shift-JIS")
            Next
            If TwoSelectBox("編集テキスト履歴をクリアしますか？" & vbCrLf & vbCrLf & _
                "＜" & Format(StrByte, "#,0") & " バイト使用＞") = True Then
                UndoHistoryClear()
            End If

            StrByte = 0
            For LoopNo = 0 To UBound(g_ShText)
                StrByte += StrBK.ByteNumber(g_ShText(LoopNo), "Shift-JIS")
            Next
            If TwoSelectBox("検索テキスト履歴をクリアしますか？" & vbCrLf & vbCrLf & _
                "＜" & Format(StrByte, "#,0") & " バイト使用＞") = True Then
                SearchHistoryClear()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works without prompts. In each history the byte sizes are added from index 0 upward, and at
    ''' the first entry where the total reaches p_MaxBytes, that entry and all later ones are
    ''' cleared. Example: sizes 400, 500 and 300 with a limit of 800 reach 900 at index 1, so only
    ''' index 0 survives.
    ''' </summary>
    Sub AutoMemoryFree(ByVal p_MaxBytes As Integer)
        'システムメモリおよびスクリーンが不足するため、履歴をクリアして空きメモリを増やします
        Dim LoopNo As Integer
        Dim StrByte As Long = 0
        Dim StrBK As New StringClass

        StrByte = 0
        For LoopNo = 0 To UBound(g_InputHistory)
            StrByte += StrBK.ByteNumber(g_InputHistory(LoopNo), "Shift-JIS")
            If StrByte >= p_MaxBytes Then
                InputHistoryClear(LoopNo)
                Exit For
            End If
        Next

        StrByte = 0
        For LoopNo = 0 To UBound(g_UndoText)
            StrByte += StrBK.ByteNumber(g_UndoText(LoopNo), "Shift-JIS")
            If StrByte >= p_MaxBytes Then
                ' Besides trimming g_UndoText from this index, UndoHistoryClear also empties
                ' g_UndoPage completely.
                UndoHistoryClear(LoopNo)
                Exit For
            End If
        Next

        StrByte = 0
        For LoopNo = 0 To UBound(g_ShText)
            StrByte += StrBK.ByteNumber(g_ShText(LoopNo), "Shift-JIS")
            If StrByte >= p_MaxBytes Then
                SearchHistoryClear(LoopNo)
                Exit For
            End If
        Next

    End Sub
    ' ------------------------------------------ めもめも関数定義終了 ------------------------------------------
End Class

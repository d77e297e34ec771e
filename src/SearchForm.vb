''' <summary>
''' Runs the find, replace and jump tool window for the main form's memo text box. It reaches that
''' box and the shared settings through Start (Start.MainForm1, the IME modes, the jump flag, the
''' history lists). CommonClass does most of the work: searching, writing the memo, message boxes.
''' StringClass supplies width conversion and byte counting, while bulk replace and cursor jumps
''' work out their positions here. The window is hidden rather than closed, because Closing is
''' cancelled while f_CloseFLG is False. Each time it becomes visible, the load routine resets its
''' opacity, IME modes and focus, and IME changes in either box are written back to Start so they
''' last to the next showing.
''' </summary>
Public Class SearchForm

    ''' <summary>
    ''' Read by the Closing handler and set back to False each time the form is shown, so a close
    ''' request is cancelled unless something sets it to True first.
    ''' </summary>
    Private f_CloseFLG As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs on Load and on every VisibleChanged, and the separate VisibleChanged handler calls it
    ''' again. Each step only assigns values, so the repeat gives the same result.
    ''' </summary>
    Private Sub SearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged, MyBase.Load
        If Me.Visible Then
            Me.Opacity = Start.MainForm1.Opacity

            f_CloseFLG = False

            ' When the stored mode is Disable, Start gets On instead but the combo keeps its
            ' current mode this time. Any other stored mode is applied to the combo, and the
            ' replace box below follows the same rule.
            If Start.g_SearchComboIME = ImeMode.Disable Then
                Start.g_SearchComboIME = ImeMode.On

            Else
                SearchCombo.ImeMode = Start.g_SearchComboIME
            End If

            If Start.g_ReplaceBoxIME = ImeMode.Disable Then
                Start.g_ReplaceBoxIME = ImeMode.On

            Else
                ReplaceBox.ImeMode = Start.g_ReplaceBoxIME
            End If

            Me.ActiveControl = SearchCombo
        End If
    End Sub

    Private Sub SearchForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Follows the same Start.g_JumpFLG that CursorJump reads: 0 counts the jump in bytes, any
        ' other value counts it in characters.
        If Start.g_JumpFLG = 0 Then
            SearchFormToolTip.SetToolTip(JumpButton, "指定バイト数先へジャンプ")

        Else
            SearchFormToolTip.SetToolTip(JumpButton, "指定文字数先へジャンプ")
        End If
    End Sub

    Private Sub SearchForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            SearchForm_Load(sender, e)
        End If
    End Sub

    Private Sub SearchForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling turns a title-bar close into nothing, and CloseButton hides the form instead,
        ' so the boxes keep their text for the next showing.
        If f_CloseFLG = False Then
            e.Cancel = True
        End If
    End Sub


    Private Sub SearchCombo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchCombo.Enter
        ' Selecting all on entry lets the next keystrokes overwrite the previous term.
        SearchCombo.SelectAll()

    End Sub

    Private Sub SearchCombo_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchCombo.ImeModeChanged
        Start.g_SearchComboIME = SearchCombo.ImeMode

    End Sub

    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim p_CommonClass As New CommonClass()

        p_CommonClass.SearchDecide()

        ' Focus goes back to the button so the keyboard can press it again for the next match.
        SearchButton.Focus()
    End Sub

    Private Sub JumpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles JumpButton.Click
        Dim p_CommonClass As New CommonClass()
        Dim p_POS As Integer = 0

        ' Empty or non-numeric text shows an error instead of moving the cursor.
        If SearchCombo.Text <> "" And IsNumeric(SearchCombo.Text) Then

            ' The jump count is stored in the search history like a search term.
            p_CommonClass.SearchTextSave(SearchCombo.Text)

            ' CInt rounds a fraction, so "2.5" becomes 2. A value beyond the Integer range is taken
            ' as the nearest Integer, so a huge count jumps as far as the text goes.
            p_POS = CInt(Math.Max(Math.Min(CDbl(SearchCombo.Text), Integer.MaxValue), Integer.MinValue))

            ' After a jump from the head the choice switches to Next, and after a jump from the
            ' end it switches to Back, so pressing again keeps moving from the new position.
            If HeadRadio.Checked Then
                CursorJump(0, p_POS)
                NextRadio.Checked = True

            Else
                If NextRadio.Checked Then
                    CursorJump(1, p_POS)

                Else
                    If BackRadio.Checked Then
                        CursorJump(2, p_POS)

                    Else
                        If EndRadio.Checked Then
                            CursorJump(3, p_POS)
                            BackRadio.Checked = True

                        End If

                    End If

                End If

            End If


        Else
            p_CommonClass.ErrorMsgOut("検索ボックスに数値を入力して下さい", "めもめも４")

        End If

    End Sub

    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        SearchCombo.Text = ""
        ReplaceBox.Text = ""
        SearchCombo.Focus()

    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Visible = False
        Start.MainForm1.Activate()
    End Sub

    Private Sub ModeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModeButton.Click
        Dim p_CommonClass As New CommonClass()

        ' The button's text decides which layout CommonClass shows, and focus goes to the box that
        ' layout uses first.
        If ModeButton.Text = "▼" Then
            p_CommonClass.ReplaceFormShow()
            ReplaceBox.Focus()

        Else
            p_CommonClass.LookForFormShow()
            SearchCombo.Focus()
        End If

    End Sub

    Private Sub SearchHoldButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchHoldButton.Click
        ' The main form is activated before its menu handler runs. This form is then activated
        ' again and the search box focused, so the tool window is back in front afterwards.
        Start.MainForm1.Activate()
        Start.MainForm1.HoldMenu_Click(sender, e)
        Me.Activate()
        SearchCombo.Focus()
    End Sub

    Private Sub SearchNoHoldButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchNoHoldButton.Click
        Start.MainForm1.Activate()
        Start.MainForm1.NoHoldMenu_Click(sender, e)
        Me.Activate()
        SearchCombo.Focus()
    End Sub

    Private Sub ReplaceBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplaceBox.DoubleClick, ReplaceBox.Enter
        ReplaceBox.SelectAll()

    End Sub

    Private Sub ReplaceBox_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplaceBox.ImeModeChanged
        Start.g_ReplaceBoxIME = ReplaceBox.ImeMode

    End Sub

    Private Sub ReplaceButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplaceButton.Click
        Dim p_CommonClass As New CommonClass()

        ' Two normalized copies are compared: index 0 gets only case folding and index 1 also gets
        ' widening. Example, with both checks off: search "abc" and selection "ＡＢＣ" give "ABC"
        ' against "ＡＢＣ" at index 0, which differ, but "ＡＢＣ" against "ＡＢＣ" at index 1, which match,
        ' so the replace goes ahead.
        Dim p_SearchText() As String = {SearchCombo.Text, SearchCombo.Text}
        Dim p_SelectText() As String = {Start.MainForm1.MemoBox.SelectedText, Start.MainForm1.MemoBox.SelectedText}

        If SizeCheck.Checked = False Then
            p_SearchText(0) = p_SearchText(0).ToUpper
            p_SearchText(1) = p_SearchText(1).ToUpper

            p_SelectText(0) = p_SelectText(0).ToUpper
            p_SelectText(1) = p_SelectText(1).ToUpper
        End If

        If DoubleSizeCheck.Checked = False Then
            p_SearchText(1) = StrConv(p_SearchText(1), VbStrConv.Wide)
            p_SelectText(1) = StrConv(p_SelectText(1), VbStrConv.Wide)

        End If

        ' A non-empty selection that matches means a search has just found this text. After the
        ' replacement, SearchDecide moves on to the next match, so repeated presses step through
        ' the text.
        If (Start.MainForm1.MemoBox.SelectionLength > 0 And (p_SelectText(0) = p_SearchText(0) Or (p_SelectText(1) = p_SearchText(1)))) Then
            ' Given only the replacement and mode 1, unlike the bulk paths, which pass the whole
            ' rebuilt text with mode 0.
            p_CommonClass.MemoBoxUpdate(ReplaceBox.Text, 1)

            p_CommonClass.SearchDecide()

            ReplaceButton.Focus()

        Else
            p_CommonClass.ErrorMsgOut("対象文字列を検索して下さい", "めもめも４")
        End If

    End Sub

    Private Sub RepFullButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepFullButton.Click
        Dim p_CommonClass As New CommonClass()
        Dim p_StringClass As New StringClass()

        Dim p_POS() As Integer = {0, 0, 0}, p_Count As Integer = 0
        Dim p_IrekaeText As String, p_Sb As System.Text.StringBuilder
        Dim p_SearchText As String = Start.SearchForm1.SearchCombo.Text

        Dim p_SeekPos As Integer = 0, p_InterruptFLG As Boolean = False

        p_IrekaeText = Start.MainForm1.MemoBox.Text
        p_Sb = New System.Text.StringBuilder

        ' An empty search term returns silently, with no prompt.
        If SearchCombo.Text = "" Then
            Exit Sub
        End If

        ' The fast path is used only when both case and width matter, since String.Replace then
        ' matches exactly what IndexOf finds.
        If SizeCheck.Checked = True And DoubleSizeCheck.Checked = True Then

            If p_CommonClass.TwoSelectBox("一括置換しますか？　【高速モード】　", "めもめも４") = True Then

                ' Counts non-overlapping matches, as Replace makes them. Example: "aaaa" with "aa"
                ' is found at 0 and 2, so the count is 2.
                p_POS(0) = p_IrekaeText.IndexOf(SearchCombo.Text, 0)

                If p_POS(0) >= 0 Then

                    While p_POS(0) >= 0
                        p_Count += 1
                        p_POS(0) += SearchCombo.Text.Length
                        p_POS(0) = p_IrekaeText.IndexOf(SearchCombo.Text, p_POS(0))

                    End While

                    p_CommonClass.SearchTextSave(SearchCombo.Text)
                    p_CommonClass.MemoBoxUpdate(p_IrekaeText.Replace(SearchCombo.Text, ReplaceBox.Text), 0)
                    p_CommonClass.InfoMsgOut(Format(p_Count, "#,0") & " 個　置換しました", "めもめも４")

                    Me.Activate()

                Else
                    p_CommonClass.ErrorMsgOut("置換対象文字列はありません", "めもめも４")
                End If

            End If


        Else

            If p_CommonClass.TwoSelectBox("一括置換しますか？　【低速モード】　" & vbCrLf & vbCrLf & _
                "※高速モードは、大文字と小文字の区別／全角と半角の区別をチェックして下さい　" & _
                vbCrLf, "めもめも４") = True Then

                ' The slow path normalizes copies only, while the output is cut from the unchanged
                ' memo text. This relies on ToUpper and the widening keeping every position
                ' aligned with the original.
                If SizeCheck.Checked = False Then
                    p_IrekaeText = p_IrekaeText.ToUpper
                    p_SearchText = p_SearchText.ToUpper

                End If

                If DoubleSizeCheck.Checked = False Then
                    ' The pattern is narrowed first, so half- and full-width forms of it widen the
                    ' same way the text does.
                    p_SearchText = StrConv(p_SearchText, VbStrConv.Narrow)

                    ' Each half-width voiced or semi-voiced mark gets a null after it in both the
                    ' text and the pattern before widening. Widening joins a mark to the kana
                    ' before it, and the null keeps the length; a mark that stays a mark drops its
                    ' null again, so positions still match the memo text.
                    p_IrekaeText = p_IrekaeText.Replace("ﾟ", "ﾟ" & vbNullChar)
                    p_IrekaeText = p_IrekaeText.Replace("ﾞ", "ﾞ" & vbNullChar)

                    p_SearchText = p_SearchText.Replace("ﾟ", "ﾟ" & vbNullChar)
                    p_SearchText = p_SearchText.Replace("ﾞ", "ﾞ" & vbNullChar)

                    p_IrekaeText = p_StringClass.WideKeepPosition(p_IrekaeText)
                    p_SearchText = p_StringClass.WideKeepPosition(p_SearchText)
                End If

                p_CommonClass.MainFormLockOnOff(True)
                Try

                    ' p_POS(2) is the copy cursor in the original text. p_POS(0) is the match of
                    ' the pattern with nulls and p_POS(1) the match without them. The pass in
                    ' which neither is found appends the tail, and then the loop ends.
                    While p_POS(0) >= 0 Or p_POS(1) >= 0

                        p_POS(0) = p_IrekaeText.IndexOf(p_SearchText, p_POS(2))
                        p_POS(1) = p_IrekaeText.IndexOf(p_SearchText.Replace(vbNullChar, ""), p_POS(2))

                        If p_POS(0) >= 0 And p_POS(1) >= 0 Then
                            p_Count += 1

                            ' The earlier match wins, and a tie takes the null form with its
                            ' longer length. Example: with p_POS(2)=2, p_POS(0)=7, p_POS(1)=4 and
                            ' a 3-character pattern without nulls, characters 2 and 3 are copied,
                            ' the replacement is added and p_POS(2) becomes 7.
                            If p_POS(0) <= p_POS(1) Then
                                ' Unmatched stretches come from MemoBox.Text, so they keep their
                                ' original case and width.
                                p_Sb.Append(Start.MainForm1.MemoBox.Text.Substring(p_POS(2), p_POS(0) - p_POS(2)))
                                p_Sb.Append(ReplaceBox.Text)
                                p_POS(2) = p_POS(0) + p_SearchText.Length

                                p_SeekPos = p_POS(0)

                            Else
                                p_Sb.Append(Start.MainForm1.MemoBox.Text.Substring(p_POS(2), p_POS(1) - p_POS(2)))
                                p_Sb.Append(ReplaceBox.Text)
                                p_POS(2) = p_POS(1) + p_SearchText.Replace(vbNullChar, "").Length

                                p_SeekPos = p_POS(1)

                            End If

                        Else

                            If p_POS(0) >= 0 And p_POS(1) < 0 Then
                                p_Count += 1
                                p_Sb.Append(Start.MainForm1.MemoBox.Text.Substring(p_POS(2), p_POS(0) - p_POS(2)))
                                p_Sb.Append(ReplaceBox.Text)
                                p_POS(2) = p_POS(0) + p_SearchText.Length

                                p_SeekPos = p_POS(0)

                            Else
                                If p_POS(0) < 0 And p_POS(1) >= 0 Then
                                    p_Count += 1
                                    p_Sb.Append(Start.MainForm1.MemoBox.Text.Substring(p_POS(2), p_POS(1) - p_POS(2)))
                                    p_Sb.Append(ReplaceBox.Text)
                                    p_POS(2) = p_POS(1) + p_SearchText.Replace(vbNullChar, "").Length

                                    p_SeekPos = p_POS(1)

                                Else

                                    If p_POS(0) < 0 And p_POS(1) < 0 Then
                                        ' No further match, so the rest of the text is added and
                                        ' progress is shown as complete.
                                        p_Sb.Append(Start.MainForm1.MemoBox.Text.Substring(p_POS(2)))

                                        p_SeekPos = Start.MainForm1.MemoBox.Text.Length
                                    End If

                                End If

                            End If
                        End If

                        ' Progress goes into status bar slot 0. InterruptProc then pauses for
                        ' c_StandardWaitTime, which is when the cancel flag can be set.
                        Start.g_MainStatusBarMSG(0) = "｛文字列一括置換中｝" & p_CommonClass.ProgressStateDisp(p_SeekPos, Start.MainForm1.MemoBox.Text.Length)
                        p_CommonClass.InterruptProc(c_StandardWaitTime)

                        ' On a cancel request the user is asked. Yes stops the loop; No clears the
                        ' flag and the loop continues.
                        If Start.g_TranCancelFLG = True Then

                            If p_CommonClass.TwoSelectBox("文字列一括置換を中断しますか？", "めもめも４") = True Then
                                p_InterruptFLG = True
                                Exit While
                            End If

                            Start.g_TranCancelFLG = False
                        End If

                    End While
                Finally
                    ' The main form is unlocked on every way out of the loop, an error or an
                    ' interrupt too, so it is never left locked. On interrupt the memo text is not
                    ' changed.
                    p_CommonClass.MainFormLockOnOff(False)
                End Try

                ' An interrupted run returns before the history or the memo is touched.
                If p_InterruptFLG = True Then
                    Exit Sub
                End If

                ' With at least one replacement, the term is saved to history and the rebuilt text
                ' replaces the memo content.
                If p_Count > 0 Then
                    p_CommonClass.SearchTextSave(SearchCombo.Text)
                    p_CommonClass.MemoBoxUpdate(p_Sb.ToString, 0)
                    p_CommonClass.InfoMsgOut(Format(p_Count, "#,0") & " 個　置換しました", "めもめも４")

                Else
                    p_CommonClass.ErrorMsgOut("置換対象文字列はありません", "めもめも４")
                End If

            End If

        End If

    End Sub

    Private Sub InputHistoryButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputHistoryButton.Click
        Dim p_CommonClass As New CommonClass()

        Dim p_HistoryIndex As Integer = 0, p_ListForm As ListForm, p_DialogResult As DialogResult
        Dim p_SelectTag As String = ""

        p_ListForm = New ListForm()

        ' "Yes" targets the search box and "No" the replace box. Any other answer only puts focus
        ' back in the search box.
        p_SelectTag = p_CommonClass.ThreeSelectBox("検索ボックスに履歴を追加しますか？" & vbCrLf & vbCrLf & _
            "　【は　い】検索ボックスに追加" & vbCrLf & _
            "　【いいえ】置換ボックスに追加" & vbCrLf, "めもめも４")

        Select Case p_SelectTag

            Case "Yes", "No"

                ' ListForm is set up through Start globals (source, title, items, start index),
                ' and the chosen string comes back in Start.g_ListStr.
                Start.g_SourceForm = "SearchForm.InputInsertMenu"
                Start.g_ListTitle = "テキスト挿入　【履歴】"

                Start.g_ListText = Nothing

                ' Copying starts at index 1. Entry 1 is copied even when empty, but later entries
                ' stop at the first empty one. Example: history "a", "b", "", "c" from index 1
                ' gives a list of "a" and "b".
                For p_HistoryIndex = 1 To UBound(Start.g_InputHistory)

                    If p_HistoryIndex > 1 And Start.g_InputHistory(p_HistoryIndex) = "" Then
                        Exit For

                    Else
                        ReDim Preserve Start.g_ListText(p_HistoryIndex)
                        Start.g_ListText(p_HistoryIndex) = Start.g_InputHistory(p_HistoryIndex)
                    End If
                Next

                Start.g_ListIndex = 0


                ' The result is kept before Dispose, and only OK changes a box.
                p_DialogResult = p_ListForm.ShowDialog(Me)
                p_ListForm.Dispose()
                If p_DialogResult = Windows.Forms.DialogResult.OK Then

                    If p_SelectTag = "Yes" Then
                        ' The chosen text is appended to what the box already holds.
                        SearchCombo.Text &= Start.g_ListStr
                        SearchCombo.Focus()

                    Else
                        ReplaceBox.Text &= Start.g_ListStr
                        ReplaceBox.Focus()

                    End If
                End If


            Case Else
                SearchCombo.Focus()

        End Select

    End Sub

    Private Sub ReturnSetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReturnSetButton.Click
        Dim p_CommonClass As New CommonClass()
        Dim p_SelectTag As String = ""

        ' Each line break is appended to the chosen box, and a message confirms it, since it is
        ' added without being shown.
        p_SelectTag = p_CommonClass.ThreeSelectBox("検索ボックスに改行を追加しますか？" & vbCrLf & vbCrLf & _
            "　【は　い】検索ボックスに追加" & vbCrLf & _
            "　【いいえ】置換ボックスに追加" & vbCrLf, "めもめも４")

        If p_SelectTag = "Yes" Then
            SearchCombo.Text &= vbCrLf
            p_CommonClass.InfoMsgOut("検索ボックスに改行を追加しました" & vbCrLf & vbCrLf & "※表示はされません", "めもめも４")
            SearchCombo.Focus()

        Else
            If p_SelectTag = "No" Then
                ReplaceBox.Text &= vbCrLf
                p_CommonClass.InfoMsgOut("置換ボックスに改行を追加しました" & vbCrLf & vbCrLf & "※表示はされません", "めもめも４")
                ReplaceBox.Focus()

            Else
                SearchCombo.Focus()
            End If

        End If
    End Sub

    Private Sub TabSetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabSetButton.Click
        Dim p_CommonClass As New CommonClass()
        Dim p_SelectTag As String = ""

        ' Same choice as for line breaks, appending a tab with no confirmation.
        p_SelectTag = p_CommonClass.ThreeSelectBox("検索ボックスにタブを追加しますか？" & vbCrLf & vbCrLf & _
            "　【は　い】検索ボックスに追加" & vbCrLf & _
            "　【いいえ】置換ボックスに追加" & vbCrLf, "めもめも４")

        If p_SelectTag = "Yes" Then
            SearchCombo.Text &= vbTab
            SearchCombo.Focus()

        Else
            If p_SelectTag = "No" Then
                ReplaceBox.Text &= vbTab
                ReplaceBox.Focus()

            Else
                SearchCombo.Focus()
            End If

        End If
    End Sub


    ''' <summary>
    ''' p_Direct 0 counts from the head, 1 forward from the selection start, 2 backward from it, and
    ''' 3 backward from the end. p_MovePos is the count to move.
    ''' </summary>
    Private Sub CursorJump(ByVal p_Direct As Integer, ByVal p_MovePos As Integer)
        ' A count of zero or less, or an empty memo, leaves the cursor where it is.
        If p_MovePos <= 0 Or Start.MainForm1.MemoBox.Text.Length = 0 Then
            Exit Sub
        End If

        Dim p_CommonClass As New CommonClass()
        Dim p_StringClass As New StringClass()

        Dim p_CursorPos As Integer = 0
        Dim p_JumpText As String = ""

        If Start.g_JumpFLG = 0 Then

            Select Case p_Direct
                Case 0
                    ' In byte mode, ByteSubString takes up to p_MovePos bytes of the given text,
                    ' and p_CursorPos is read back afterwards as the number of characters those
                    ' bytes covered.
                    p_JumpText = p_StringClass.ByteSubString(Start.MainForm1.MemoBox.Text, p_MovePos, p_CursorPos)

                Case 1
                    p_JumpText = Start.MainForm1.MemoBox.Text.Substring(Start.MainForm1.MemoBox.SelectionStart, Start.MainForm1.MemoBox.Text.Length - Start.MainForm1.MemoBox.SelectionStart)
                    p_JumpText = p_StringClass.ByteSubString(p_JumpText, p_MovePos, p_CursorPos)
                    p_CursorPos += Start.MainForm1.MemoBox.SelectionStart

                Case 2
                    p_JumpText = Start.MainForm1.MemoBox.Text.Substring(0, Start.MainForm1.MemoBox.SelectionStart)
                    ' Reversing the text before the cursor makes a count from its start measure
                    ' backward from the cursor, and the characters covered are then subtracted.
                    p_JumpText = p_StringClass.ByteSubString(p_StringClass.TextReverse(p_JumpText), p_MovePos, p_CursorPos)

                    p_CursorPos = Start.MainForm1.MemoBox.SelectionStart - p_CursorPos

                Case 3
                    p_JumpText = p_StringClass.ByteSubString(p_StringClass.TextReverse(Start.MainForm1.MemoBox.Text), p_MovePos, p_CursorPos)

                    p_CursorPos = Start.MainForm1.MemoBox.Text.Length - p_CursorPos

            End Select

        Else

            Select Case p_Direct
                Case 0
                    ' Character mode is plain arithmetic. Example: with a length of 10, the
                    ' selection at 3 and Back with 5, the result is -2, which is clamped to 0
                    ' below.
                    p_CursorPos = p_MovePos

                Case 1
                    p_CursorPos = Start.MainForm1.MemoBox.SelectionStart + p_MovePos

                Case 2
                    p_CursorPos = Start.MainForm1.MemoBox.SelectionStart - p_MovePos

                Case 3
                    p_CursorPos = Start.MainForm1.MemoBox.Text.Length - p_MovePos

            End Select

        End If

        ' Keeps the result between 0 and the text length, whatever the count was.
        If p_CursorPos > Start.MainForm1.MemoBox.Text.Length Then
            p_CursorPos = Start.MainForm1.MemoBox.Text.Length

        Else
            If p_CursorPos < 0 Then
                p_CursorPos = 0
            End If

        End If

        p_CommonClass.CursorMove(p_CursorPos, 1, False)

    End Sub

End Class

Imports System.Text

Namespace EditSearch
    ''' <summary>Steps and answers shared by the Edit and Search tests.</summary>
    Public Module EditSearchUi
        Public ReadOnly SJis As Encoding = Encoding.GetEncoding("Shift-JIS")

        ''' <summary>Clears every page and leaves page 1 current and unchanged (runs on the program's thread).</summary>
        Public Sub Clean()
            Dim c As New CommonClass
            g_StsCtrl = 1
            Main.MemoBox.Text = ""
            For i = 1 To 10
                g_Text(i) = "" : g_FName(i) = "" : g_TxtChg(i) = 0 : g_Cursor(i) = 0
            Next
            For p = 10 To 1 Step -1
                c.WndwChange(p)
            Next
            g_RectangleFLG = False
            If g_SrchFLG Then SearchForm1.Visible = False
            SearchForm1.SearchCombo.Text = "" : SearchForm1.ReplaceBox.Text = ""
            SearchForm1.SizeCheck.Checked = False : SearchForm1.DoubleSizeCheck.Checked = True
            SearchForm1.NextRadio.Checked = True
            c.StatusDecide()
            c.EffectDecide()
        End Sub

        ''' <summary>Puts the text on a clean page 1 and selects from start for length.</summary>
        Public Sub Memo(text As String, Optional start As Integer = 0, Optional length As Integer = 0)
            Run(Sub()
                    Clean()
                    Main.MemoBox.Text = text
                    Main.MemoBox.Select(start, length)
                    Call New CommonClass().EffectDecide()
                End Sub)
        End Sub

        Public Function MemoText() As String
            Return Run(Function() Main.MemoBox.Text)
        End Function

        Public Function Selection() As Tuple(Of Integer, Integer)
            Return Run(Function() Tuple.Create(Main.MemoBox.SelectionStart, Main.MemoBox.SelectionLength))
        End Function

        ''' <summary>Opens SearchForm through the menu item and sets the word and the case and width options.</summary>
        Public Sub Search(menu As MenuItem, word As String, matchCase As Boolean, matchWidth As Boolean)
            Run(Sub()
                    menu.PerformClick()
                    SearchForm1.SearchCombo.Text = word
                    SearchForm1.SizeCheck.Checked = matchCase
                    SearchForm1.DoubleSizeCheck.Checked = matchWidth
                    SearchForm1.HeadRadio.Checked = True
                End Sub)
        End Sub

        ''' <summary>The text of a page, current or not.</summary>
        Public Function Page(n As Integer) As String
            Return Run(Function() If(n = g_Index, Main.MemoBox.Text, g_Text(n)))
        End Function

        Public Sub SetClipboard(text As String)
            Run(Sub() Clipboard.SetDataObject(text))
        End Sub

        Public Function ClipboardText() As String
            Return Run(Function() CStr(Clipboard.GetDataObject().GetData(DataFormats.UnicodeText)))
        End Function

        ''' <summary>Answers a ListForm: chooses the row and presses OK.</summary>
        Public Function Pick(row As Integer) As Action(Of Form)
            Return Sub(f)
                       Dim d = DirectCast(f, ListForm)
                       d.TextList.SelectedIndex = row
                       d.OKButton.PerformClick()
                   End Sub
        End Function

        ''' <summary>Answers a message box with OK and keeps its text.</summary>
        Public Function Note(texts As List(Of String), Optional button As String = "OK") As Action(Of Form)
            Return Click(button, Sub(f) texts.Add(Message(f)))
        End Function

        ''' <summary>
        ''' Runs a step on the program's thread (inside an answer), answering in turn each modal dialog
        ''' that opens before the step returns, as a dialog's own buttons open them.
        ''' </summary>
        Public Sub Nested(work As Action, ParamArray answers As Action(Of Form)())
            Dim known = Application.OpenForms.Cast(Of Form)().ToList()
            Dim used = 0, extra = ""
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim d = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso Not known.Contains(x))
                                   If d Is Nothing Then Return
                                   known.Add(d)
                                   If used >= answers.Length Then
                                       extra &= " " & Message(d)
                                       d.Close()
                                       Return
                                   End If
                                   used += 1
                                   answers(used - 1)(d)
                               End Sub
            t.Start()
            Try
                work()
            Finally
                t.Stop()
            End Try
            If used <> answers.Length OrElse extra <> "" Then Throw New Exception("nested answers used: " & used & extra)
        End Sub

        ''' <summary>Clicks a toolbar button, found by its hint, as a mouse click does.</summary>
        Public Sub Press(bar As ToolBar, hint As String)
            Dim b = bar.Buttons.Cast(Of ToolBarButton)().First(Function(x) x.ToolTipText = hint)
            GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(bar, {New ToolBarButtonClickEventArgs(b)})
        End Sub

        Public ReadOnly Folders As New List(Of String)

        ''' <summary>A fresh folder under /tmp for one test, removed when the test ends.</summary>
        Public Function NewFolder(name As String) As String
            Dim d = Path.Combine(Path.GetTempPath(), "memo4-edit-search-" & name)
            If Directory.Exists(d) Then Directory.Delete(d, True)
            Directory.CreateDirectory(d)
            Folders.Add(d)
            Return d
        End Function
    End Module

    ''' <summary>Every test ends by clearing the pages, so the next finds page 1 empty.</summary>
    Public MustInherit Class EditSearchTest
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
            Run(Sub() Clean())
            For Each d In Folders
                Directory.Delete(d, True)
            Next
            Folders.Clear()
        End Sub
    End Class

    Public Class EditMenuTests
        Inherits EditSearchTest

        <Fact>
        Public Sub UndoAndRedoStepThroughTheTypedStates()
            Run(Sub()
                    Call New CommonClass().UndoHistoryClear()
                    For Each s In {"a", "b", "c"}
                        Main.MemoBox.SelectionStart = Main.MemoBox.TextLength
                        Main.MemoBox.SelectedText = s
                    Next
                End Sub)
            RunWith(Sub() Main.UndoMenu.PerformClick())
            Assert.Equal("ab", MemoText())
            RunWith(Sub() Press(Main.MainToolBar, "元に戻す"))
            Assert.Equal("a", MemoText())
            RunWith(Sub() Main.RedoMenu.PerformClick())
            Assert.Equal("ab", MemoText())
            RunWith(Sub() Press(Main.MainToolBar, "やり直し"))
            Assert.Equal("abc", MemoText())
            ' With every history slot filled, undo stops at the oldest state and redo steps back.
            Dim last = Run(Function() UBound(g_UndoPage))
            Run(Sub()
                    For i = 1 To last
                        g_UndoPage(i) = "t" & i & ",0"
                    Next
                    g_UndoIndex = last - 1
                End Sub)
            RunWith(Sub() Main.UndoMenu.PerformClick())
            Assert.Equal("t" & last, MemoText())
            RunWith(Sub() Main.UndoMenu.PerformClick())
            Assert.Equal("t" & last, MemoText())
            RunWith(Sub() Main.RedoMenu.PerformClick())
            Assert.Equal("t" & (last - 1), MemoText())
            Run(Sub() Call New CommonClass().UndoHistoryClear())
        End Sub

        <Fact>
        Public Sub SelectAllSelectsTheTextAndEnablesCutAndCopy()
            Memo("abc" & vbCrLf & "de")
            Assert.False(Run(Function() Main.CutMenu.Enabled))
            RunWith(Sub() Main.SelectMenu.PerformClick())
            Assert.Equal("abc" & vbCrLf & "de", Run(Function() Main.MemoBox.SelectedText))
            Assert.True(Run(Function() Main.CutMenu.Enabled AndAlso Main.CopyMenu.Enabled AndAlso Main.CMCutMenu.Enabled))
        End Sub

        <Fact>
        Public Sub CutCopyAndPasteGoThroughTheClipboardIntoTheInputHistory()
            Memo("日本語abc", 0, 3)
            RunWith(Sub() Main.CopyMenu.PerformClick())
            Assert.Equal("日本語", ClipboardText())
            Assert.Equal("日本語", Run(Function() g_InputHistory(1)))
            Run(Sub() Main.MemoBox.Select(3, 3))
            RunWith(Sub() Press(Main.MainToolBar, "切り取り"))
            Assert.Equal("日本語", MemoText())
            Assert.Equal("abc", Run(Function() g_InputHistory(1)))
            SetClipboard("貼る")
            Run(Sub() GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {EventArgs.Empty}))
            Assert.Equal("貼る", Run(Function() g_InputHistory(1)))
            Run(Sub() Main.MemoBox.Select(0, 0))
            RunWith(Sub() Main.CMPasteMenu.PerformClick())
            Assert.Equal("貼る日本語", MemoText())
            Assert.Equal("貼る", Run(Function() g_InputHistory(1)))
        End Sub

        <Fact>
        Public Sub ExtendedUndoRestoresTheStateChosenFromTheList()
            Run(Sub()
                    Call New CommonClass().UndoHistoryClear()
                    Main.MemoBox.Text = "one"
                    Main.MemoBox.Text = "two"
                    Main.MemoBox.Text = "three"
                End Sub)
            Dim rows As New List(Of String)
            RunWith(Sub() Main.EXUndoMenu.PerformClick(),
                    Sub(f)
                        rows.AddRange(DirectCast(f, ListForm).TextList.Items.Cast(Of Object)().Select(Function(x) CStr(x)))
                        Pick(2)(f)
                    End Sub)
            Assert.Equal({"1┃three", "2┃two", "3┃one"}, rows)
            Assert.Equal("one", MemoText())
        End Sub

        <Fact>
        Public Sub ExtendedSelectReachesTheTopTheEndOrAPosition()
            Memo("あいうえお", 3)
            RunWith(Sub() Main.TopSelectMenu.PerformClick())
            Assert.Equal(Tuple.Create(0, 3), Selection())
            Run(Sub() Main.MemoBox.Select(3, 0))
            RunWith(Sub() Main.CMLastSelectMenu.PerformClick())
            Assert.Equal(Tuple.Create(3, 2), Selection())
            Run(Sub() Main.MemoBox.Select(3, 0))
            RunWith(Sub() Main.CursorSelectMenu.PerformClick(), Enter("3"))
            Assert.Equal(Tuple.Create(1, 2), Selection())
        End Sub

        Private Const Lines As String = "あいう" & vbCrLf & "abcd" & vbCrLf & "xy"

        <Fact>
        Public Sub ExtendedCopyTakesBytesFromEachSelectedLine()
            Memo(Lines, 0, Lines.Length)
            RunWith(Sub() Main.LeftCopyMenu.PerformClick(), Enter("2"))
            Assert.Equal("あ" & vbCrLf & "ab" & vbCrLf & "xy", ClipboardText())
            RunWith(Sub() Main.CMRightCopyMenu.PerformClick(), Enter("2"))
            Assert.Equal("う" & vbCrLf & "cd" & vbCrLf & "xy", ClipboardText())
            Assert.Equal("う" & vbCrLf & "cd" & vbCrLf & "xy", Run(Function() g_InputHistory(1)))
            RunWith(Sub() Main.MiddleCopyMenu.PerformClick(), Enter("3"), Enter("4"))
            Assert.Equal("い" & vbCrLf & "cd" & vbCrLf, ClipboardText())
            Assert.Equal(Lines, MemoText())
        End Sub

        <Fact>
        Public Sub ExtendedCutRemovesTheBytesFromEachSelectedLine()
            Memo(Lines, 0, Lines.Length)
            RunWith(Sub() Main.LeftCutMenu.PerformClick(), Enter("2"))
            Assert.Equal("いう" & vbCrLf & "cd" & vbCrLf, MemoText())
            Assert.Equal("あ" & vbCrLf & "ab" & vbCrLf & "xy", ClipboardText())
            Memo(Lines, 0, Lines.Length)
            RunWith(Sub() Main.CMRightCutMenu.PerformClick(), Enter("2"))
            Assert.Equal("あい" & vbCrLf & "ab" & vbCrLf, MemoText())
            Memo(Lines, 0, Lines.Length)
            RunWith(Sub() Main.MiddleCutMenu.PerformClick(), Enter("3"), Enter("4"))
            Assert.Equal("あう" & vbCrLf & "ab" & vbCrLf & "xy", MemoText())
            Assert.Equal("い" & vbCrLf & "cd" & vbCrLf, ClipboardText())
        End Sub

        <Fact>
        Public Sub ExtendedPastePutsTheClipboardLinesAtTheLeftRightOrCursorColumn()
            Dim text = "aa" & vbCrLf & "bb" & vbCrLf & "cc"
            SetClipboard("1" & vbCrLf & "2")
            Memo(text, 4)
            RunWith(Sub() Main.LeftPasteMenu.PerformClick())
            Assert.Equal("aa" & vbCrLf & "1bb" & vbCrLf & "2cc", MemoText())
            Memo(text, 0)
            RunWith(Sub() Main.CMRightPasteMenu.PerformClick())
            Assert.Equal("aa1" & vbCrLf & "bb2" & vbCrLf & "cc", MemoText())
            Memo(text, 1)
            RunWith(Sub() Main.MiddlePasteMenu.PerformClick())
            Assert.Equal("a1a" & vbCrLf & "b2b" & vbCrLf & "cc", MemoText())
            Assert.Equal("1" & vbCrLf & "2", ClipboardText())
        End Sub

        <Fact>
        Public Sub BoxSelectionCopiesOrCutsTheBoxAndEnds()
            Dim text = "abcd" & vbCrLf & "efgh" & vbCrLf & "ijkl"
            Dim said As New List(Of String)
            Memo(text, 1)
            RunWith(Sub() Main.RectangleMenu.PerformClick(), Note(said))
            Assert.Equal("矩形編集終了(&S)", Run(Function() Main.RectangleMenu.Text))
            Run(Sub() Main.MemoBox.Select(9, 0))
            RunWith(Sub() Main.RectangleMenu.PerformClick(), Enter("1"))
            Assert.Equal("bc" & vbCrLf & "fg", ClipboardText())
            Assert.Equal("矩形編集開始(&S)", Run(Function() Main.RectangleMenu.Text))
            Run(Sub() Main.MemoBox.Select(1, 0))
            RunWith(Sub() Main.RectangleMenu.PerformClick(), Note(said))
            Run(Sub() Main.MemoBox.Select(9, 0))
            RunWith(Sub() Main.RectangleMenu.PerformClick(), Enter("2"))
            Assert.Equal("ad" & vbCrLf & "eh" & vbCrLf & "ijkl", MemoText())
            Assert.Equal("bc" & vbCrLf & "fg", ClipboardText())
            Assert.Equal("矩形編集開始(&S)", Run(Function() Main.RectangleMenu.Text))
            Assert.Equal({"矩形編集開始", "矩形編集開始"}, said)
        End Sub
    End Class

    Public Class ClipboardRuleTests
        Inherits EditSearchTest

        <Fact>
        Public Sub PasteOnAnEmptyClipboardShowsNoError()
            Memo("abc", 3)
            Run(Sub() Clipboard.Clear())
            RunWith(Sub() Main.PasteMenu.PerformClick())
            RunWith(Sub() Main.LeftPasteMenu.PerformClick())
            Assert.Equal("abc", MemoText())
        End Sub
    End Class

    Public Class SearchMenuTests
        Inherits EditSearchTest

        <Fact>
        Public Sub SearchNextAndPreviousFollowTheCaseAndWidthOptions()
            Dim said As New List(Of String)
            Memo("Apple apple ＡＰＰＬＥ")
            Search(Main.LookMenu, "apple", True, True)
            RunWith(Sub() SearchForm1.SearchButton.PerformClick())
            Assert.Equal(Tuple.Create(6, 5), Selection())
            Assert.True(Run(Function() SearchForm1.NextRadio.Checked))
            RunWith(Sub() Main.NextMenu.PerformClick(), Note(said))
            RunWith(Sub()
                    SearchForm1.SizeCheck.Checked = False
                    SearchForm1.HeadRadio.Checked = True
                    SearchForm1.SearchButton.PerformClick()
                End Sub)
            Assert.Equal(Tuple.Create(0, 5), Selection())
            RunWith(Sub() Press(Main.MainToolBar, "次を検索"))
            Assert.Equal(Tuple.Create(6, 5), Selection())
            RunWith(Sub() Main.NextMenu.PerformClick(), Note(said))
            Run(Sub() SearchForm1.DoubleSizeCheck.Checked = False)
            RunWith(Sub() Main.NextMenu.PerformClick())
            Assert.Equal(Tuple.Create(12, 5), Selection())
            RunWith(Sub() Main.BackMenu.PerformClick())
            Assert.Equal(Tuple.Create(6, 5), Selection())
            RunWith(Sub() Press(Main.MainToolBar, "前を検索"))
            Assert.Equal(Tuple.Create(0, 5), Selection())
            RunWith(Sub() Main.BackMenu.PerformClick(), Note(said))
            Assert.Equal({"検索文字はありません", "検索文字はありません", "検索文字はありません"}, said)
            Assert.Equal("apple", Run(Function() g_ShText(1)))
            ' A half-width voiced mark that stays a mark when widened keeps the positions of the memo.
            Memo("ｱﾞq q")
            Search(Main.LookMenu, "q", True, False)
            RunWith(Sub() SearchForm1.SearchButton.PerformClick())
            Assert.Equal(Tuple.Create(2, 1), Selection())
            RunWith(Sub() Main.NextMenu.PerformClick())
            Assert.Equal(Tuple.Create(4, 1), Selection())
            RunWith(Sub() Main.BackMenu.PerformClick())
            Assert.Equal(Tuple.Create(2, 1), Selection())
        End Sub

        <Fact>
        Public Sub SearchNextStepsOverAMatchThatSpansLines()
            Memo("a" & vbCrLf & "b a" & vbCrLf & "b")
            Search(Main.LookMenu, "a" & vbCrLf & "b", True, True)
            RunWith(Sub() SearchForm1.SearchButton.PerformClick())
            Assert.Equal(0, Selection().Item1)
            RunWith(Sub() Main.NextMenu.PerformClick())
            Assert.Equal(5, Selection().Item1)
        End Sub

        <Fact>
        Public Sub ReplaceChangesTheFoundTextAndFindsTheNext()
            Dim said As New List(Of String)
            Memo("cat dog cat")
            Search(Main.ReplaceMenu, "cat", True, True)
            RunWith(Sub()
                    SearchForm1.SearchButton.PerformClick()
                    SearchForm1.ReplaceBox.Text = "pig"
                    SearchForm1.ReplaceButton.PerformClick()
                End Sub)
            Assert.Equal("pig dog cat", MemoText())
            Assert.Equal(Tuple.Create(8, 3), Selection())
            RunWith(Sub() SearchForm1.ReplaceButton.PerformClick(), Note(said))
            Assert.Equal("pig dog pig", MemoText())
            Assert.Equal({"検索文字はありません"}, said)
        End Sub

        <Fact>
        Public Sub ReplaceAllCountsTheReplacementsInBothModes()
            Dim said As New List(Of String)
            Memo("aaaa a")
            Search(Main.ReplaceMenu, "aa", True, True)
            Run(Sub() SearchForm1.ReplaceBox.Text = "b")
            RunWith(Sub() SearchForm1.RepFullButton.PerformClick(), Click("Yes"), Note(said))
            Assert.Equal("bb a", MemoText())
            Memo("Cat cat ｃａｔ")
            Search(Main.ReplaceMenu, "CAT", False, False)
            Run(Sub() SearchForm1.ReplaceBox.Text = "dog")
            RunWith(Sub() SearchForm1.RepFullButton.PerformClick(), Click("Yes"), Note(said))
            Assert.Equal("dog dog dog", MemoText())
            Memo("ｱﾞx ｶﾞx ガx")
            Search(Main.ReplaceMenu, "X", False, False)
            Run(Sub() SearchForm1.ReplaceBox.Text = "y")
            RunWith(Sub() SearchForm1.RepFullButton.PerformClick(), Click("Yes"), Note(said))
            Assert.Equal("ｱﾞy ｶﾞy ガy", MemoText())
            Assert.Equal({"2 個　置換しました", "3 個　置換しました", "3 個　置換しました"}, said)
        End Sub

        Private Const Fruit As String = "apple pie" & vbCrLf & "banana" & vbCrLf & "Apple tart"

        <Fact>
        Public Sub SamplingWritesTheLinesThatContainOrLackTheWordToAFreePage()
            Memo(Fruit)
            RunWith(Sub() Main.HoldMenu.PerformClick(), Enter("apple"), Enter("1"), Enter("2"))
            Assert.Equal(2, Run(Function() g_Index))
            Assert.Contains(vbCrLf & "apple pie" & vbCrLf & "Apple tart" & vbCrLf & vbCrLf & "***** ＜抽出【含む】＞ 検索文字列＝［apple］", Page(2))
            Assert.StartsWith("■抽出結果＿", Page(2))
            Memo(Fruit)
            RunWith(Sub() Press(Main.MainToolBar, "抽出（含まない）"), Enter("apple"), Enter("1"), Enter("2"))
            Assert.Contains(New String("#"c, 100) & vbCrLf & "banana" & vbCrLf & vbCrLf & "***** ＜抽出【含まない】＞", Page(2))
            Assert.Equal(Fruit, Page(1))
        End Sub

        <Fact>
        Public Sub SamplingHonoursAndWordsTheCaseOptionAndAFixedStart()
            Memo(Fruit)
            RunWith(Sub() Main.HoldMenu.PerformClick(), Enter("apple,tart", Sub(d) d.AndBox.Text = ","), Enter("1"), Enter("2"))
            Assert.Contains(New String("#"c, 100) & vbCrLf & "Apple tart" & vbCrLf & vbCrLf, Page(2))
            Memo(Fruit)
            RunWith(Sub() Main.HoldMenu.PerformClick(), Enter("apple", Sub(d) d.BigSmallSizeCheck.Checked = True), Enter("1"), Enter("2"))
            Assert.Contains(New String("#"c, 100) & vbCrLf & "apple pie" & vbCrLf & vbCrLf, Page(2))
            Assert.Contains("／大文字と小文字＝［区別する］", Page(2))
            Memo(Fruit)
            RunWith(Sub() Main.HoldMenu.PerformClick(), Enter("a", Sub(d) d.BigSmallSizeCheck.Checked = False),
                    Enter("2", Sub(d) d.WideUseCheck.Checked = True), Enter("2"))
            Assert.Contains(New String("#"c, 100) & vbCrLf & "banana" & vbCrLf & vbCrLf, Page(2))
            Assert.Contains("／検索開始位置＝［2 桁目］／大文字と小文字＝［区別しない］／検索開始位置＝［固定する］", Page(2))
        End Sub

        <Fact>
        Public Sub CompareWritesTheLineByLineResultToAFreePage()
            Memo("a" & vbCrLf & "x" & vbCrLf & "c")
            Run(Sub() g_Text(2) = "a" & vbCrLf & "b" & vbCrLf & "c")
            RunWith(Sub() Main.CompareMenu.PerformClick(), Enter("2"), Enter("1"), Enter("1", Sub(d) d.WideUseCheck.Checked = False), Enter("3"))
            Assert.Equal(3, Run(Function() g_Index))
            Assert.Contains(vbCrLf & "=== 第 1 面 ===|⇔|=== 第 2 面 ===" & vbCrLf &
                            "【○】a|⇔|【○】a" & vbCrLf & "【×】x|⇔|【　】" & vbCrLf &
                            "【　】|⇔|【×】b" & vbCrLf & "【○】c|⇔|【○】c" & vbCrLf & vbCrLf &
                            "***** 比較条件 ＜比較対象行：1 文字以上＞＜比較開始：1 桁目から＞＜比較結果：整形しない＞ *****", Page(3))
        End Sub

        <Fact>
        Public Sub CompareShapesTheColumnsWhenAsked()
            Memo("a" & vbCrLf & "b")
            Run(Sub() g_Text(2) = "a" & vbCrLf & "c")
            RunWith(Sub() Press(Main.MainToolBar, "比較"), Enter("2"), Enter("1"), Enter("1"), Enter("3"))
            Dim pad = Function(s As String) s & Space(20 - SJis.GetByteCount(s))
            Assert.Contains(vbCrLf & pad("【○】a") & "|⇔|" & pad("【○】a") & vbCrLf & pad("【×】b") & "|⇔|" & pad("【　】") & vbCrLf, Page(3))
            Assert.Contains("＜比較結果：整形する＞", Page(3))
        End Sub

        <Fact>
        Public Sub CursorMovesToTheTopTheEndALineOrAPosition()
            Memo("あい" & vbCrLf & "cd" & vbCrLf & "ef", 4)
            RunWith(Sub() Main.FirstMenu.PerformClick())
            Assert.Equal(Tuple.Create(0, 0), Selection())
            RunWith(Sub() Main.LastMenu.PerformClick())
            Assert.Equal(Tuple.Create(10, 0), Selection())
            RunWith(Sub() Main.ReservedMenu.PerformClick(), Enter("2"))
            Assert.Equal(Tuple.Create(4, 2), Selection())
            RunWith(Sub() Main.CursorJumpMenu.PerformClick(), Enter("3"))
            Assert.Equal(Tuple.Create(1, 0), Selection())
        End Sub
    End Class

    Public Class GrepFileSearchTests
        Inherits EditSearchTest

        ''' <summary>A folder of Shift-JIS files: a.txt, b.txt, c.log and sub/d.txt.</summary>
        Private Shared Function Fruits(name As String) As String
            Dim d = NewFolder(name)
            Directory.CreateDirectory(Path.Combine(d, "sub"))
            File.WriteAllText(Path.Combine(d, "a.txt"), "りんご" & vbCrLf & "みかん" & vbCrLf, SJis)
            File.WriteAllText(Path.Combine(d, "b.txt"), "ばなな" & vbCrLf, SJis)
            File.WriteAllText(Path.Combine(d, "c.log"), "りんご" & vbCrLf, SJis)
            File.WriteAllText(Path.Combine(d, "sub", "d.txt"), "青りんご", SJis)
            Return d
        End Function

        ''' <summary>Answers GrepFileSearchForm: fills it in, presses 検索 and confirms.</summary>
        Private Shared Function Fill(folder As String, types As String, Optional words As String = "",
                                     Optional setup As Action(Of GrepFileSearchForm) = Nothing) As Action(Of Form)
            Return Sub(f)
                       Dim g = DirectCast(f, GrepFileSearchForm)
                       g.SearchFolderBox.Text = folder
                       g.FileTypeBox.Text = types
                       g.SearchWordsBox.Text = words
                       If setup IsNot Nothing Then setup(g)
                       Nested(Sub() g.SearchButton.PerformClick(), Click("Yes"))
                   End Sub
        End Function

        <Fact>
        Public Sub GrepListsTheLinesOfTheTypedFilesThatHoldTheWord()
            Dim d = Fruits("grep")
            RunWith(Sub() Main.GrepSearchMenu.PerformClick(), Fill(d, "*.txt", "りんご"), Enter("1"))
            Dim result = Page(1)
            Assert.Matches("\n\d:-{120}\r\n  \S+a\.txt >> 1 >> りんご\r\n", result)
            Assert.Matches("\n\d:-{120}\r\n  \S+sub/d\.txt >> 1 >> 青りんご\r\n", result)
            Assert.DoesNotContain("c.log", result)
            Assert.Contains("対象ファイル数＝［2 of 3］", result)
        End Sub

        <Fact>
        Public Sub GrepTakesOrAndAndWordsAndCopiesTheHitFiles()
            Dim d = Fruits("grepor")
            Dim copies = NewFolder("grepcopy")
            RunWith(Sub() Main.GrepSearchMenu.PerformClick(), Fill(d, "*.txt", "みかん;ばなな", Sub(g) g.SearchWordOrBox.Text = ";"), Enter("1"))
            Assert.Contains("a.txt >> 2 >> みかん" & vbCrLf, Page(1))
            Assert.Contains("b.txt >> 1 >> ばなな" & vbCrLf, Page(1))
            Run(Sub() Clean())
            Try
                RunWith(Sub() Main.GrepSearchMenu.PerformClick(),
                        Fill(d, "*.txt", "りんご,青", Sub(g)
                                                        g.SearchWordOrBox.Text = ""
                                                        g.SearchWordAndBox.Text = ","
                                                        g.ResultCopyCheck.Checked = True
                                                        g.ResultCopyFolderBox.Text = copies
                                                    End Sub), Enter("1"))
            Finally
                Run(Sub() g_SearchResultCopyFLG = 0)
            End Try
            Assert.Contains("sub/d.txt >> 1 >> 青りんご", Page(1))
            Assert.DoesNotContain("a.txt", Page(1))
            Assert.Equal({Path.Combine(copies, "sub", "d.txt")}, Directory.GetFiles(copies, "*", SearchOption.AllDirectories))
        End Sub

        <Fact>
        Public Sub FileSearchListsTheTypedFilesWithTheirProperties()
            Dim d = Fruits("files")
            RunWith(Sub() Main.FileSearchMenu.PerformClick(),
                    Fill(d, "*.txt", , Sub(g) Nested(Sub() g.FilePropertyCheck.CheckState = CheckState.Checked, Enter("容量"))), Enter("1"))
            Dim result = Page(1)
            Assert.Matches("\n\S+a\.txt\t＜容量 0,000,000,016 バイト＞\r\n", result)
            Assert.Matches("\n\S+b\.txt\t＜容量 0,000,000,008 バイト＞\r\n", result)
            Assert.Matches("\n\S+sub/d\.txt\t＜容量 0,000,000,008 バイト＞\r\n", result)
            Assert.DoesNotContain("c.log", result)
            Assert.Contains("対象ファイル数＝［3］", result)
        End Sub

        <Fact>
        Public Sub AResultOverTheWarningSizeIsSavedInShiftJisToTheFolderGiven()
            Dim d = Fruits("grepsave")
            Dim saved = Path.Combine(Directory.GetCurrentDirectory(), "s")
            Directory.CreateDirectory(saved)
            Dim home = ""
            Dim said As New List(Of String)
            Dim limit = Run(Function() g_MaxTextSize)
            Try
                Run(Sub() g_MaxTextSize = 150)
                RunWith(Sub() Main.GrepSearchMenu.PerformClick(), Fill(d, "*.txt", "りんご"),
                        Sub(f)
                            Dim i = DirectCast(f, InputForm)
                            Nested(Sub() i.FolderButton.PerformClick(),
                                   Sub(b)
                                       Dim tree = AllControls(b).OfType(Of TreeView)().First()
                                       tree.SelectedNode = tree.Nodes(0).Nodes(0)
                                       Click("OK")(b)
                                   End Sub)
                            home = i.InputBox.Text
                            Enter("s")(f)
                        End Sub, Enter("1"), Note(said))
                Dim file = Path.Combine(saved, "Ｇｒｅｐ検索結果_1")
                Assert.Matches("^1:-{120}\r\n  \S+a\.txt >> 1 >> りんご\r\n$", IO.File.ReadAllText(file, SJis))
                Assert.Matches("\n2:-{120}\r\n  \S+sub/d\.txt >> 1 >> 青りんご\r\n", Page(1))
            Finally
                Run(Sub() g_MaxTextSize = limit)
                Directory.Delete(saved, True)
            End Try
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), home)
            Assert.Equal({"警告サイズ（150 バイト）以上です"}, said.Distinct())
        End Sub

        <Fact>
        Public Sub OpeningTheSearchFormsWithAnEmptyClipboardShowsNoError()
            Run(Sub() Clipboard.Clear())
            RunWith(Sub() Main.GrepSearchMenu.PerformClick(), Click("Cancel"))
            RunWith(Sub() Main.FileSearchMenu.PerformClick(), Click("Cancel"))
        End Sub
    End Class

    Public Class InputAndListFormTests
        Inherits EditSearchTest

        ''' <summary>Answers a ListForm by choosing the row that shows the text.</summary>
        Private Shared Function PickText(text As String) As Action(Of Form)
            Return Sub(f)
                       Dim rows = DirectCast(f, ListForm).TextList.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToList()
                       Pick(rows.FindIndex(Function(r) r.EndsWith("┃" & text)))(f)
                   End Sub
        End Function

        <Fact>
        Public Sub InputFormTakesAHistoryEntryALineBreakAndATab()
            Dim said As New List(Of String)
            Dim withBreak = ""
            Memo("x" & vbTab & "y" & vbCrLf & "xy")
            Run(Sub() Call New StringClass().TextHistoryControl("x", g_InputHistory))
            RunWith(Sub() Main.HoldMenu.PerformClick(),
                    Sub(f)
                        Dim d = DirectCast(f, InputForm)
                        Nested(Sub() d.HistoryButton.PerformClick(), PickText("x"))
                        Nested(Sub() d.ReturnSetButton.PerformClick(), Note(said))
                        withBreak = d.InputBox.Text
                        d.InputBox.Text = "x"
                        Nested(Sub() d.TabSetButton.PerformClick(), Note(said))
                        Enter(d.InputBox.Text & "y")(f)
                    End Sub, Enter("1"), Enter("2"))
            Assert.Equal("x" & vbCrLf, withBreak)
            Assert.Equal({"入力ボックスに改行を追加しました" & vbCrLf & vbCrLf & "※表示はされません", "入力ボックスにタブを追加しました"}, said)
            Assert.Contains(New String("#"c, 100) & vbCrLf & "x" & vbTab & "y" & vbCrLf & vbCrLf, Page(2))
        End Sub

        <Fact>
        Public Sub IntInputBoxReadsFullWidthDigitsAndRefusesOtherText()
            Dim said As New List(Of String)
            Memo("abcdef")
            RunWith(Sub() Main.CursorJumpMenu.PerformClick(), Enter("３"))
            Assert.Equal(Tuple.Create(2, 0), Selection())
            RunWith(Sub() Main.CursorJumpMenu.PerformClick(), Enter("x"), Note(said))
            Assert.Equal(Tuple.Create(2, 0), Selection())
            Assert.Equal({"数値を入力して下さい"}, said)
        End Sub

        <Fact>
        Public Sub HistoryListSearchesShowsTextAndClears()
            Dim kept = Run(Function() CType(g_InputHistory.Clone(), String()))
            Dim found = "", shown = "", hidden = True, left = -1
            Try
                Run(Sub()
                        Call New CommonClass().InputHistoryClear()
                        For Each s In {"alpha", "beta", "gamma"}
                            Call New StringClass().TextHistoryControl(s, g_InputHistory)
                        Next
                    End Sub)
                RunWith(Sub() Main.CursorJumpMenu.PerformClick(),
                        Sub(f)
                            Dim d = DirectCast(f, InputForm)
                            Nested(Sub() d.HistoryButton.PerformClick(),
                                   Sub(l)
                                       Dim list = DirectCast(l, ListForm)
                                       Nested(Sub() list.SearchButton.PerformClick(), Enter("ALP", Sub(i) i.BigSmallSizeCheck.Checked = False))
                                       found = CStr(list.TextList.SelectedItem)
                                       shown = list.TextDispBox.Text
                                       list.TextDispButton.PerformClick()
                                       hidden = list.TextDispBox.Visible
                                       list.TextDispButton.PerformClick()
                                       Nested(Sub() list.ClearButton.PerformClick(), Click("Yes"))
                                       left = list.TextList.Items.Count
                                       list.CanButton.PerformClick()
                                   End Sub)
                            d.CanButton.PerformClick()
                        End Sub)
                Assert.Equal("", Run(Function() g_InputHistory(1)))
            Finally
                Run(Sub() kept.CopyTo(g_InputHistory, 0))
            End Try
            Assert.Equal("3┃alpha", found)
            Assert.Equal("alpha", shown)
            Assert.False(hidden)
            Assert.Equal(1, left)
        End Sub

        <Fact>
        Public Sub PageListChoosesAPageAndClearsTheTickedPages()
            Memo("one")
            Run(Sub()
                    g_Text(2) = "two"
                    g_Text(3) = "three" : g_TxtChg(3) = 1
                End Sub)
            RunWith(Sub() Press(Main.MainToolBar, "全面内容一覧表示"), Pick(1))
            Assert.Equal(2, Run(Function() g_Index))
            Assert.Equal("two", MemoText())
            RunWith(Sub() Main.AllWindowMenu.PerformClick(),
                    Sub(f)
                        Dim list = DirectCast(f, ListForm)
                        AllControls(list).OfType(Of CheckBox)().First(Function(c) c.Name = "No3Check").Checked = True
                        Nested(Sub() list.ClearButton.PerformClick(), Click("Yes"))
                    End Sub)
            Assert.Equal({"", "0"}, {Page(3), CStr(Run(Function() g_TxtChg(3)))})
            Assert.Equal("one", Page(1))
        End Sub
    End Class
End Namespace

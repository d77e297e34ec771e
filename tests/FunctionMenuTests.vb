Imports System.Reflection

''' <summary>
''' The Function menu (機能), its context-menu twins and sub toolbar buttons, run in the one running
''' program on typed text, with every dialog answered; then the StringClass rules they rest on.
''' Each test puts back what it touched (pages, histories, settings, browsers, environment).
''' </summary>
Public Class FunctionMenuTests
    Implements IDisposable

    Private ReadOnly m_History As String()
    Private ReadOnly m_Settings As Integer()
    Private ReadOnly m_Env As String() = {Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), Environment.GetEnvironmentVariable("XDG_DATA_HOME")}
    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "memo4-func-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Children As Dictionary(Of Integer, String) = Children()

    Public Sub New()
        ' The program's own thread must touch the Start module first.
        StartProgram()
        m_History = Run(Function() CType(g_InputHistory.Clone(), String()))
        m_Settings = Run(Function() New Integer() {g_JumpFLG, g_CodePassFLG, g_Memo2DoOpenFLG, g_WebStrSize})
        Directory.CreateDirectory(m_Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                For Each b In Application.OpenForms.OfType(Of BrowserForm)().ToList()
                    b.Close()
                Next
                Dim com As New CommonClass
                For p = 10 To 1 Step -1
                    If p = 1 OrElse g_FName(p) <> "" OrElse g_TxtChg(p) <> 0 OrElse g_Text(p) <> "" Then
                        com.WndwChange(p)
                        g_FName(p) = ""
                        Main.TextFileNew()
                    End If
                Next
                Array.Copy(m_History, g_InputHistory, m_History.Length)
                g_JumpFLG = m_Settings(0) : g_CodePassFLG = m_Settings(1) : g_Memo2DoOpenFLG = m_Settings(2) : g_WebStrSize = m_Settings(3)
            End Sub)
        ' A copy a failed step left running is ended by its id.
        For Each c In Children().Where(Function(x) Not m_Children.ContainsKey(x.Key) AndAlso x.Value.Contains("めもめも４.exe"))
            Process.GetProcessById(c.Key).Kill()
        Next
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", m_Env(0))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", m_Env(1))
        Directory.Delete(m_Dir, True)
    End Sub

#Region "steps"
    ''' <summary>Types the text into the memo box and selects from start on (all of it by default);
    ''' the box's KeyUp, as joined, then enables the selection items.</summary>
    Private Shared Sub Type(text As String, Optional start As Integer = 0, Optional length As Integer = -1)
        Run(Sub()
                Main.MemoBox.Text = text
                Main.MemoBox.Select(start, If(length < 0, text.Length - start, length))
                GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).
                    Invoke(Main.MemoBox, {New KeyEventArgs(Keys.ShiftKey)})
            End Sub)
    End Sub

    Private Shared Function Memo() As String
        Return Run(Function() Main.MemoBox.Text)
    End Function

    ''' <summary>Types the text, runs the menu item (it must be enabled) and gives the memo box's text.</summary>
    Private Shared Function Apply(item As MenuItem, text As String, ParamArray answers As Action(Of Form)()) As String
        Type(text)
        Assert.True(Run(Function() item.Enabled), item.Text & " is not enabled")
        RunWith(Sub() item.PerformClick(), answers)
        Return Memo()
    End Function

    ''' <summary>Presses a sub toolbar button as a click on it does.</summary>
    Private Shared Sub Press(button As ToolBarButton, ParamArray answers As Action(Of Form)())
        RunWith(Sub() GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).
                    Invoke(Main.SubToolBar1, {New ToolBarButtonClickEventArgs(button)}), answers)
    End Sub

    ''' <summary>An answer that picks the list entry and presses OK.</summary>
    Private Shared Function Pick(index As Integer) As Action(Of Form)
        Return Sub(f)
                   CType(f, ListForm).TextList.SelectedIndex = index
                   CType(f, ListForm).OKButton.PerformClick()
               End Sub
    End Function

    Private Shared Function Browsers() As List(Of BrowserForm)
        Return Run(Function() Application.OpenForms.OfType(Of BrowserForm)().ToList())
    End Function

    ''' <summary>Waits for the test's associated program (set up by Associate) to be handed a target.</summary>
    Private Function Opened() As String
        Dim marker = Path.Combine(m_Dir, "opened")
        Dim limit = Date.Now.AddSeconds(20)
        Do Until File.Exists(marker) AndAlso New FileInfo(marker).Length > 0
            If Date.Now > limit Then Throw New TimeoutException("xdg-open did not run the associated program")
            Threading.Thread.Sleep(100)
        Loop
        Threading.Thread.Sleep(100)
        Dim target = File.ReadAllText(marker).Trim()
        File.Delete(marker)
        Return target
    End Function

    ''' <summary>Makes a program that writes what it is given into a marker file the associated
    ''' program for text files and web addresses, for xdg-open started from this process.</summary>
    Private Sub Associate()
        Dim handler = Path.Combine(m_Dir, "handler")
        File.WriteAllText(handler, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & Path.Combine(m_Dir, "opened") & "'" & vbLf)
        Process.Start("chmod", "+x '" & handler & "'").WaitForExit()
        Directory.CreateDirectory(Path.Combine(m_Dir, "data", "applications"))
        File.WriteAllText(Path.Combine(m_Dir, "data", "applications", "memo4test.desktop"),
                          "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=memo4test" & vbLf &
                          "MimeType=text/plain;x-scheme-handler/http;" & vbLf & "Exec=" & handler & " %u" & vbLf)
        File.WriteAllText(Path.Combine(m_Dir, "mimeapps.list"),
                          "[Default Applications]" & vbLf & "text/plain=memo4test.desktop" & vbLf & "x-scheme-handler/http=memo4test.desktop" & vbLf)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", m_Dir)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(m_Dir, "data"))
    End Sub

    ''' <summary>The command lines of this process's children by id.</summary>
    Private Shared Function Children() As Dictionary(Of Integer, String)
        Dim own = Process.GetCurrentProcess().Id.ToString()
        Dim found As New Dictionary(Of Integer, String)
        For Each d In Directory.GetDirectories("/proc")
            Dim id As Integer
            If Not Integer.TryParse(Path.GetFileName(d), id) Then Continue For
            Try
                Dim stat = File.ReadAllText(d & "/stat")
                If stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1) = own Then
                    found(id) = File.ReadAllText(d & "/cmdline").Replace(ChrW(0), " ")
                End If
            Catch ex As IOException
            End Try
        Next
        Return found
    End Function

    ''' <summary>Runs the step, waits for the second copy it starts, checks it is still running after
    ''' its start, and gives its command line; the copy is then killed by its id.</summary>
    Private Shared Function SecondCopy(work As Action) As String
        Dim before = Children()
        Run(work)
        Dim limit = Date.Now.AddSeconds(20)
        Dim started As KeyValuePair(Of Integer, String)
        Do
            started = Children().FirstOrDefault(Function(c) Not before.ContainsKey(c.Key) AndAlso c.Value.Contains("めもめも４.exe"))
            If started.Key <> 0 Then Exit Do
            If Date.Now > limit Then Throw New TimeoutException("no second copy started")
            Threading.Thread.Sleep(100)
        Loop
        Using copy = Process.GetProcessById(started.Key)
            Threading.Thread.Sleep(3000)
            Assert.False(copy.HasExited, "the second copy ended at once")
            copy.Kill()
            copy.WaitForExit(10000)
        End Using
        Return started.Value
    End Function
#End Region

#Region "jobs"
    <Fact>
    Public Sub AssociatedStartHandsTheSelectionOrCursorLineToXdgOpen()
        Associate()
        Dim memo = Path.Combine(m_Dir, "メモ.txt")
        File.WriteAllText(memo, "text")
        Type(memo)
        RunWith(Sub() Main.AddressMenu.PerformClick())
        Assert.Equal(memo, Opened())
        ' Over several lines only those naming a file or folder are opened.
        Type(Path.Combine(m_Dir, "none.txt") & vbCrLf & memo & vbCrLf)
        RunWith(Sub() Main.CMAddressMenu.PerformClick())
        Assert.Equal(memo, Opened())
        Type("memo" & vbCrLf & "  http://example.invalid/a  ", 8, 0)
        RunWith(Sub() Main.CurAddressMenu.PerformClick())
        Assert.Equal("http://example.invalid/a", Opened())
        Type("http://example.invalid/b", 0, 0)
        Press(Main.Sub11ToolBarButton)
        Assert.Equal("http://example.invalid/b", Opened())
    End Sub

    <Fact>
    Public Sub WebStartOpensTheBrowserOnTheSelectionTheCursorLineOrHome()
        Type("http://example.invalid/wrap" & vbCrLf & "ped")
        RunWith(Sub() Main.WebMenu.PerformClick())
        Assert.Equal("http://example.invalid/wrapped", Run(Function() g_WebAddress))
        Type("x" & vbCrLf & "  ", 4, 0)
        RunWith(Sub() Main.CMCurWebMenu.PerformClick())
        Assert.Equal(Run(Function() g_WebHomeAddress), Run(Function() g_WebAddress))
        Type("  http://example.invalid/line  ", 0, 0)
        Press(Main.Sub12ToolBarButton)
        Assert.Equal("http://example.invalid/line", Run(Function() g_WebAddress))
        Dim open = Browsers()
        Assert.Equal(3, open.Count)
        Assert.All(open, Sub(b) Assert.Equal("Ｗｅｂ１", Run(Function() b.WebTabControl.SelectedTab.Text)))
    End Sub

    <Fact>
    Public Sub BrowserButtonsAndTabsRunTheirHandlers()
        Dim home = Run(Function() g_WebHomeAddress)
        RunWith(Sub() Main.WebHomeMenu.PerformClick())
        Dim b = Browsers().Single()
        ' Back, forward, stop and home hand over to the page engine, which renders nothing here.
        RunWith(Sub()
                    b.BackButton.PerformClick() : b.GoButton.PerformClick() : b.StopButton.PerformClick() : b.WebHomeButton.PerformClick()
                    b.UpdateButton.PerformClick()
                End Sub)
        Assert.Equal(home, Run(Function() g_InputHistory(1)))
        RunWith(Sub() b.UrlButton.PerformClick(), Enter("http://example.invalid/url", Sub(f) Assert.Equal(home, f.InputBox.Text)))
        RunWith(Sub() b.NewWindowButton.PerformClick(), Enter("http://example.invalid/tab"))
        Dim tabs = Function() Run(Function() String.Join(" ", b.WebTabControl.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text)))
        Assert.Equal("Web1 Ｗｅｂ２", tabs())
        RunWith(Sub() b.WebTabControl.SelectedIndex = 0)
        Assert.Equal("Ｗｅｂ１ Web2", tabs())
        ' The text size goes to the page engine (ActiveXInstance.ExecWB), which Mono does not have.
        Dim size = Run(Function() g_WebStrSize)
        RunWith(Sub() b.StrSizeButton.PerformClick(), Says("文字サイズ変更できません", "OK"), Says("履歴をクリア", "No"))
        Assert.Equal((size + 1) Mod 5, Run(Function() g_WebStrSize))
        Assert.Equal({"最小", "小", "中", "大", "最大"}((size + 1) Mod 5), Run(Function() b.StrSizeButton.Text))
        RunWith(Sub() b.ViewPercentButton.PerformClick(), Enter("80"))
        Assert.Equal(0.8, Run(Function() b.Opacity), 2)
        RunWith(Sub() b.TabCloseButton.PerformClick(), Enter("1"))
        Assert.Equal("Ｗｅｂ１", tabs())
        RunWith(Sub() b.UrlButton.PerformClick(), Click("Cancel", Sub(f) Assert.Equal("http://example.invalid/tab", CType(f, InputForm).InputBox.Text)))
        RunWith(Sub() b.ChangeButton.PerformClick())
        Dim limit = Date.Now.AddSeconds(10)
        Do Until Run(Function() b.WindowState) = FormWindowState.Minimized OrElse Date.Now > limit
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal(FormWindowState.Minimized, Run(Function() b.WindowState))
        ' A page that closes its window hides the browser control, and the form closes with it.
        RunWith(Sub() b.WebBrowser.Visible = False)
        Assert.True(Run(Function() b.IsDisposed))
    End Sub

    <Fact>
    Public Sub Memo2OpensTheFileAtItsLineInTheNextFreePage()
        Dim file = Path.Combine(m_Dir, "memo2.txt")
        IO.File.WriteAllText(file, "one" & vbCrLf & "two" & vbCrLf & "three" & vbCrLf)
        Run(Sub() g_Memo2DoOpenFLG = 0)
        Type(file & " >> 3")
        RunWith(Sub() Main.Memo2Menu.PerformClick())
        Assert.Equal(Tuple.Create(2, file, "one" & vbCrLf & "two" & vbCrLf & "three" & vbCrLf, "three"),
                     Run(Function() Tuple.Create(g_Index, g_FName(2), Main.MemoBox.Text, Main.MemoBox.SelectedText)))
    End Sub

    <Fact>
    Public Sub Memo2StartsASecondCopyAsTheSettingsSayAndNewStartsAnEmptyOne()
        Dim file = Path.Combine(m_Dir, "copy.txt")
        IO.File.WriteAllText(file, "one" & vbCrLf & "two" & vbCrLf)
        Run(Sub() g_Memo2DoOpenFLG = 1)
        Type("  " & file & " >> 2", 0, 0)
        Assert.Contains("めもめも４.exe " & file & " 2 ", SecondCopy(Sub() Main.CMCurMemo2Menu.PerformClick()))
        ' 新規 saves the settings again, with the flag as it was.
        Run(Sub() g_Memo2DoOpenFLG = m_Settings(2))
        Assert.Contains("めもめも４.exe めもめも４.exe 0 ", SecondCopy(Sub() Main.NewMemo2Menu.PerformClick()))
    End Sub

    <Fact>
    Public Sub CalculationShowsTheResultReadOnly()
        Dim result = Function(title As String, value As String) Click("Cancel", Sub(f)
                                                                                     Assert.Equal(title, f.Text)
                                                                                     Assert.Equal(value, CType(f, InputForm).InputBox.Text)
                                                                                     Assert.True(CType(f, InputForm).InputBox.ReadOnly)
                                                                                 End Sub)
        Apply(Main.CalculateMenu, "1,200 + 300", result("計算結果　【選択部分】", "1500"))
        Type("１２＊３" & vbCrLf & "－６" & vbCrLf & "＝" & vbCrLf & "＋１００", 0, 0)
        RunWith(Sub() Main.CMAllCalculateMenu.PerformClick(), result("計算結果　【カーソル以降】", "30"))
        Press(Main.Sub13ToolBarButton, result("計算結果　【カーソル行】", "36"))
        ' OK copies the result to the clipboard.
        RunWith(Sub() Main.CurCalculateMenu.PerformClick(), Click("OK"))
        Assert.Equal("36", Run(Function() Clipboard.GetText()))
    End Sub

    <Fact>
    Public Sub ConvertMenusChangeTheSelection()
        Assert.Equal("abc ｘ", Apply(Main.LowerMenu, "AbC Ｘ"))
        Assert.Equal("ABC Ｘ", Apply(Main.CMUpperMenu, "abC ｘ"))
        Assert.Equal("ABC1 ｶﾞ", Apply(Main.SnglMenu, "ＡＢＣ１　ガ"))
        Assert.Equal("ａｂｃ１　ガ", Apply(Main.CMDblMenu, "abc1 ｶﾞ"))
        Assert.Equal("a   b", Apply(Main.TabSpaceMenu, "a" & vbTab & "b"))
        Assert.Equal("a" & vbCrLf & "b" & vbCrLf & "c", Apply(Main.ReturnSameMenu, "a" & vbLf & "b" & vbCr & "c", Enter("3")))
        Assert.Equal("FF", Apply(Main.NumberChgMenu, "255", Enter("1")))
        Assert.Equal("255", Apply(Main.CMNumberChgMenu, "ｆｆ", Enter("2")))
        Assert.Equal("1000", Apply(Main.NumberChgMenu, "４０９６", Enter("1")))
        Assert.Equal("x", Apply(Main.ReturnSameMenu, "x", Enter("4"), Says("１～３", "OK")))
    End Sub

    <Fact>
    Public Sub AdjustMenusWrapAlignReverseAndSort()
        Run(Sub() g_JumpFLG = 0)
        Assert.Equal("abc" & vbCrLf & "def" & vbCrLf & "g" & vbCrLf, Apply(Main.CompRetMenu, "abcdefg", Enter("3")))
        Assert.Equal("abcd" & vbCrLf & "ef" & vbCrLf & "ab", Apply(Main.CMTermsRetMenu, "abcdef" & vbCrLf & "ab", Enter("4")))
        ' 0 sets the width to the widest field, in bytes.
        Assert.Equal("a  ,bb " & vbCrLf & "ccc,d  ", Apply(Main.IntervalMenu, "a,bb" & vbCrLf & "ccc,d", Enter(","), Enter("0")))
        Assert.Equal("a＿＿|b＿＿", Apply(Main.CMIntervalMenu, "a|b", Enter("|"), Enter("5"), Enter("＿")))
        Assert.Equal("cbaあ", Apply(Main.TxtRvsMenu, "あabc"))
        Assert.Equal("a" & vbCrLf & "b" & vbCrLf & "c", Apply(Main.AscSortMenu, "b" & vbCrLf & "c" & vbCrLf & "a"))
        Type("b" & vbCrLf & "c" & vbCrLf & "a")
        Press(Main.Sub1CToolBarButton)
        Assert.Equal("c" & vbCrLf & "b" & vbCrLf & "a", Memo())
    End Sub

    <Fact>
    Public Sub InsertMenusAddCharactersHistoryClipboardDateAndFileName()
        Run(Sub() g_InputHistory(1) = "履歴の文")
        Type("xy", 1, 0)
        RunWith(Sub() Main.InputInsertMenu.PerformClick(), Pick(0))
        Assert.Equal("x履歴の文y", Memo())
        RunWith(Sub() Main.CMClipInsertMenu.PerformClick(), Pick(0))
        ' The main form, activated again, records the clipboard (Japanese) in the history too.
        Assert.Equal("履歴の文", Run(Function() Clipboard.GetData(DataFormats.UnicodeText)))
        Assert.Equal("> a" & vbCrLf & "> b", Apply(Main.LeftInsertMenu, "a" & vbCrLf & "b", Enter("> ")))
        Assert.Equal("a <" & vbCrLf & "b <", Apply(Main.CMRightInsertMenu, "a" & vbCrLf & "b", Enter(" <")))
        Type("", 0, 0)
        Dim shown = ""
        RunWith(Sub() Main.DateMenu.PerformClick(), Click("OK", Sub(f) shown = CType(f, InputForm).InputBox.Text))
        Assert.Equal(shown, Memo())
        Assert.InRange(Date.Parse(shown), Date.Now.AddMinutes(-1), Date.Now)
        Run(Sub() g_FName(1) = "/tmp/メモ.txt")
        Type("", 0, 0)
        RunWith(Sub() Main.CMFileNameMenu.PerformClick(), Click("OK"))
        Assert.Equal("/tmp/メモ.txt", Memo())
    End Sub

    <Fact>
    Public Sub RemoveMenusDropBreaksEmptyAndRepeatedLinesSpacesAndTheClipboard()
        Assert.Equal("ab", Apply(Main.RetRemoveMenu, "a" & vbCrLf & "b"))
        Assert.Equal("a" & vbCrLf & "b", Apply(Main.NullLineMenu, vbCrLf & "a" & vbCrLf & vbCrLf & "b" & vbCrLf))
        Assert.Equal("a" & vbCrLf & "b" & vbCrLf & "a", Apply(Main.CMSameLineMenu, "a" & vbCrLf & "a" & vbCrLf & "b" & vbCrLf & "a"))
        Dim spaced = " a　" & vbCrLf & "　b "
        Assert.Equal("a" & vbCrLf & "b", Apply(Main.SpcRemoveMenu, spaced))
        Assert.Equal("a　" & vbCrLf & "b ", Apply(Main.CMLSpcRemoveMenu, spaced))
        Type(spaced)
        Press(Main.Sub1IToolBarButton)
        Assert.Equal(" a" & vbCrLf & "　b", Memo())
        Run(Sub() Clipboard.SetText("copied"))
        RunWith(Sub() Main.ClipDeleteMenu.PerformClick())
        Assert.False(Run(Function() Clipboard.ContainsText()))
    End Sub

    <Fact>
    Public Sub EncryptAndDecryptGiveTheTextBackAndRefuseAWrongPassword()
        Dim plain = "秘密のメモ abc" & vbCrLf & "２行目"
        Run(Sub() g_CodePassFLG = 0)
        Dim coded = Apply(Main.EncodeMenu, plain)
        Assert.DoesNotContain("abc", coded)
        Assert.Equal(plain, Apply(Main.DecodeMenu, coded))
        Run(Sub() g_CodePassFLG = 1)
        Type(plain)
        Press(Main.Sub1JToolBarButton, Enter("pass"), Enter("pass"))
        Dim locked = Memo()
        Assert.NotEqual(coded, locked)
        Assert.Equal(locked, Apply(Main.DecodeMenu, locked, Enter("pasS"), Says("パスワードが違います", "OK")))
        Assert.Equal(plain, Apply(Main.DecodeMenu, locked, Enter("pass")))
        Assert.Equal(plain, Apply(Main.EncodeMenu, plain, Enter("pass"), Enter("other"), Says("パスワードが違います", "OK")))
    End Sub
#End Region

#Region "rules"
    Private Shared Function Calculated(text As String, ParamArray answers As Action(Of Form)()) As String
        Dim shown = ""
        If answers.Length = 0 Then answers = {Click("Cancel", Sub(f) shown = CType(f, InputForm).InputBox.Text)}
        RunWith(Sub() Call New StringClass().MultiLineCalc(text, "計算結果"), answers)
        Return shown
    End Function

    <Fact>
    Public Sub CalculationRunsLineByLineAndStopsAtTheFirstEquals()
        ' No precedence: each operator applies to the total so far, brackets are dropped.
        Assert.Equal("9", Calculated("1+2*3"))
        Assert.Equal("9", Calculated("(1+2)×3"))
        Assert.Equal("3.00", Calculated("１．５" & vbCrLf & "÷２＊４"))
        Assert.Equal("1024", Calculated("2^10"))
        Assert.Equal("5", Calculated("２＋３" & vbCrLf & "= 5" & vbCrLf & "＋１０"))
        ' A line that is not a number is skipped; one that cannot be read ends with a message only.
        Assert.Equal("7", Calculated("合計 + 7"))
        Calculated("１／０", Says("計算不可能なテキスト", "OK"), Says("履歴をクリア", "No"))
    End Sub

    <Fact>
    Public Sub ForcedWrapCountsBytesOrCharactersAsSet()
        Dim wrap = Function(jump As Integer, text As String, width As Integer) Run(Function()
                                                                                      g_JumpFLG = jump
                                                                                      Return New StringClass().CarriageReturn(text, width)
                                                                                  End Function)
        Assert.Equal("あい" & vbCrLf & "うab" & vbCrLf, wrap(0, "あいうab", 4))
        Assert.Equal("あ" & vbCrLf & "い" & vbCrLf, wrap(0, "あい", 3))
        ' Nothing fits: the rest stays on one line.
        Assert.Equal("あい" & vbCrLf, wrap(0, "あい", 1))
        Assert.Equal("あいうa" & vbCrLf & "b" & vbCrLf, wrap(1, "あいうab", 4))
        Assert.Equal("", wrap(1, "", 4))
    End Sub

    <Fact>
    Public Sub IntervalAdjustPadsEachFieldToTheWidth()
        Dim pad = Function(jump As Integer, text As String, width As Integer, padding As String) Run(Function()
                                                                                                        g_JumpFLG = jump
                                                                                                        Return New StringClass().DelimiterInterval(text, ",", width, padding)
                                                                                                    End Function)
        Assert.Equal("ab ,c  ", pad(1, "ab,c", 3, " "))
        Assert.Equal("あい,う　", pad(1, "あい,う", 2, "　"))
        ' In bytes a two-byte pad may pass the width; wider fields stay as they are.
        Assert.Equal("abc　,d　　" & vbCrLf & "longer,　　", pad(0, "abc,d" & vbCrLf & "longer,", 4, "　"))
    End Sub

    <Fact>
    Public Sub EncryptionFormatRoundTrips()
        Dim s As New StringClass
        Dim text = "Aあ" & vbCrLf & "z~ 漢字"
        Assert.Equal("1400", Run(Function() s.TextEncode("A")))
        Assert.Equal(text, Run(Function() s.TextDecode(s.TextEncode(text))))
        Assert.Equal("00411400", Run(Function() s.TextEncode("AA", 1, 3)))
        Assert.Equal(text, Run(Function() s.TextDecode(s.TextEncode(text, 1, 3), 1, 3)))
        Dim hex = Run(Function() s.TextEncode(text))
        Assert.Equal(hex, s.PressText(1, s.PressText(0, hex)))
    End Sub
#End Region
End Class

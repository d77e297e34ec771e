Imports System.Reflection
Imports System.Text
Imports System.Threading

''' <summary>The File menu's jobs: new, open, reopen, partial read, history, save, code and
''' binary mode, page setup, preview, print, close, the command line and drag and drop.</summary>
Public Class FileMenuTests
    Private Shared ReadOnly Dir As String = CreateDir()
    Private Shared ReadOnly Sjis As Encoding = Encoding.GetEncoding("Shift-JIS")
    Private Const Memo As String = "日本語のメモ" & vbCrLf & "二行目 abc" & vbCrLf

    Private Shared Function CreateDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "memo4-menu4")
        Directory.CreateDirectory(d)
        Return d
    End Function

    Private Shared Function NewFile(name As String, text As String, Optional enc As Encoding = Nothing) As String
        Dim p = Path.Combine(Dir, name)
        File.WriteAllBytes(p, If(enc, Sjis).GetBytes(text))
        Return p
    End Function

    ''' <summary>Answers Mono's Open/Save file dialog: types the path into its file name box and
    ''' presses its Open/Save button.</summary>
    Private Shared Function FileAnswer(p As String) As Action(Of Form)
        Return Sub(f)
                   Dim box = AllControls(f).OfType(Of ComboBox)().First(
                       Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   box.Text = p
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Answers an InputForm with OK, after typing the value if one is given; the value it
    ''' offered is added to the list.</summary>
    Private Shared Function InputAnswer(offered As List(Of String), Optional value As String = Nothing) As Action(Of Form)
        Return Sub(f)
                   Dim box = CType(f, InputForm)
                   offered.Add(box.InputBox.Text)
                   If value IsNot Nothing Then box.InputBox.Text = value
                   box.OKButton.PerformClick()
               End Sub
    End Function

    ''' <summary>Clicks the main toolbar button that shows the given image, as a mouse click does.</summary>
    Private Shared Sub ToolBarClick(image As Integer)
        Dim b = Main.MainToolBar.Buttons.Cast(Of ToolBarButton)().First(Function(x) x.ImageIndex = image)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(Main.MainToolBar, {New ToolBarButtonClickEventArgs(b)})
    End Sub

    ''' <summary>Leaves every page empty, unchanged and untitled, with page 1 current.</summary>
    Private Shared Sub Clean()
        Run(Sub()
                Dim com As New CommonClass
                For i = 10 To 1 Step -1
                    If g_Index <> i Then com.WndwChange(i)
                    com.GlobalInit()
                    Main.TextFileNew()
                Next
                g_PartReadFileName = ""
                g_FNameBK = ""
            End Sub)
    End Sub

    <Fact>
    Public Sub NewAsksFirstWhenThePageHasChanges()
        Try
            Run(Sub() Main.MemoBox.Text = "消さないで")
            RunWith(Sub() Main.NewMenu.PerformClick(), Click("No"))
            Assert.Equal("消さないで", Run(Function() Main.MemoBox.Text))
            RunWith(Sub() ToolBarClick(0), Click("Yes"))
            Assert.Equal("", Run(Function() Main.MemoBox.Text))
            Assert.Equal(0, g_TxtChg(1))
            Assert.Equal("めもめも４ [ 1 ]", Run(Function() Main.Text))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub OpenReadsShiftJisAndKeepsTheFileInTheHistory()
        Try
            Dim p = NewFile("開く.txt", Memo)
            RunWith(Sub() Main.OpenMenu.PerformClick(), FileAnswer(p))
            Assert.Equal(Memo, Run(Function() Main.MemoBox.Text))
            Assert.Equal(p, g_FName(1))
            Assert.Equal(0, g_TxtChg(1))
            Assert.Equal("めもめも４ [ 1 ] (" & p & ")", Run(Function() Main.Text))
            Assert.Equal(p, g_InputHistory(1))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub ReopenReadsThePageFileInEachCodeAndAsBinary()
        Try
            Dim reopen = New Dictionary(Of String, Func(Of MenuItem)) From {
                {"Shift-JIS", Function() Main.ReDefaultOpenMenu}, {"ISO-2022-JP", Function() Main.ReJISOpenMenu},
                {"UTF-7", Function() Main.ReUTF7OpenMenu}, {"UTF-8", Function() Main.ReUTF8OpenMenu},
                {"EUC-JP", Function() Main.ReEUCOpenMenu}, {"UTF-16", Function() Main.ReUTF16OpenMenu}}
            For Each code In reopen
                Dim p = NewFile("再読込.txt", Memo, Encoding.GetEncoding(code.Key))
                Run(Sub() g_FName(g_Index) = p)
                Run(Sub() code.Value.Invoke().PerformClick())
                Assert.Equal(Memo, Run(Function() Main.MemoBox.Text))
                Assert.Equal(p, g_FName(1))
            Next
            Dim bin = NewFile("再読込.bin", "ABC")
            Run(Sub() g_FName(g_Index) = bin)
            Run(Sub() Main.ReBinOpenMenu.PerformClick())
            Assert.Equal("41 42 43 ", Run(Function() Main.MemoBox.Text))
            Assert.Equal(0, g_TxtChg(1))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub PartReadShowsTheChosenRangeThenThePreviousAndNextParts()
        Dim size = Run(Function() g_MaxTextSize)
        Dim hist = Run(Function() CType(g_InputHistory.Clone(), String()))
        Try
            ' Ten lines of 100 bytes: bytes 101-200 are the B line, 201-300 the C line.
            Dim text = String.Concat(Enumerable.Range(0, 10).Select(Function(i) New String(ChrW(65 + i), 98) & vbCrLf))
            Dim p = NewFile("部分.txt", text)
            Run(Sub() g_MaxTextSize = 300)
            Dim offered As New List(Of String)
            RunWith(Sub() Main.OpenMenu.PerformClick(), FileAnswer(p), Click("Yes"),
                    InputAnswer(offered, "101"), InputAnswer(offered, "200"))
            Assert.Equal(text.Substring(100, 100), Run(Function() Main.MemoBox.Text))
            Assert.Equal(p & vbNullChar & "101" & vbNullChar & "200", g_PartReadFileName)
            Assert.Equal("", g_FName(1))

            RunWith(Sub() Main.RePartReadAfterMenu.PerformClick(), Click("Yes"), InputAnswer(offered), InputAnswer(offered))
            Assert.Equal(text.Substring(200, 100), Run(Function() Main.MemoBox.Text))

            RunWith(Sub() Main.RePartReadBeforeMenu.PerformClick(), Click("Yes"), InputAnswer(offered), InputAnswer(offered))
            Assert.Equal(text.Substring(100, 100), Run(Function() Main.MemoBox.Text))
            Assert.Equal({"1 バイト", "300 バイト", "201 バイト", "300 バイト", "101 バイト", "200 バイト"}, offered)

            RunWith(Sub() Main.RePartReadClearMenu.PerformClick(), Click("Yes"))
            Assert.Equal("", g_PartReadFileName)
        Finally
            g_MaxTextSize = size
            Array.Copy(hist, g_InputHistory, hist.Length)
            Clean()
        End Try
    End Sub

    ''' <summary>A file whose Shift-JIS reading does not give back its size (here UTF-8 with a byte order
    ''' mark) is not taken as text: the user is asked, and No shows it as a hex dump.</summary>
    <Fact>
    Public Sub OpenAsksBeforeTakingAFileThatIsNotShiftJisText()
        Try
            Dim p = Path.Combine(Dir, "UTF-8の.txt")
            File.WriteAllText(p, "あ", New UTF8Encoding(True))
            Run(Sub() g_FName(g_Index) = p)
            Dim asked As String = Nothing
            RunWith(Sub() Main.ReDefaultOpenMenu.PerformClick(), Click("No", Sub(f) asked = Message(f)))
            Assert.StartsWith("テキストファイルではありませんが、開きますか？", asked)
            Assert.Equal("EF BB BF E3 81 82 ", Run(Function() Main.MemoBox.Text))
            Assert.Equal(0, g_TxtChg(1))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub HistoryOpenOpensTheFileChosenInTheList()
        Try
            Dim p = NewFile("履歴.txt", Memo)
            RunWith(Sub() ToolBarClick(1), FileAnswer(p))
            Run(Sub() Main.NewMenu.PerformClick())
            RunWith(Sub() Main.HistoryOpenMenu.PerformClick(),
                    Sub(f)
                        Dim list = CType(f, ListForm)
                        list.TextList.SelectedIndex = Array.IndexOf(g_ListText, p) - 1
                        list.OKButton.PerformClick()
                    End Sub)
            Assert.Equal(Memo, Run(Function() Main.MemoBox.Text))
            Assert.Equal(p, g_FName(1))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub OverwriteAndSaveAsWriteShiftJis()
        Try
            Dim p = NewFile("上書き.txt", Memo)
            Run(Sub() g_FName(g_Index) = p)
            Run(Sub() Main.ReDefaultOpenMenu.PerformClick())
            Run(Sub() Main.MemoBox.Text = "上書きした")
            Run(Sub() Main.OverwriteMenu.PerformClick())
            Assert.Equal(Sjis.GetBytes("上書きした"), File.ReadAllBytes(p))
            Assert.Equal(0, g_TxtChg(1))
            Run(Sub() Main.MemoBox.Text = "ボタンで上書き")
            Run(Sub() ToolBarClick(2))
            Assert.Equal(Sjis.GetBytes("ボタンで上書き"), File.ReadAllBytes(p))

            Dim q = Path.Combine(Dir, "別名.txt")
            File.Delete(q)
            RunWith(Sub() Main.SaveMenu.PerformClick(), FileAnswer(q))
            Assert.Equal(Sjis.GetBytes("ボタンで上書き"), File.ReadAllBytes(q))
            Assert.Equal(q, g_FName(1))
            Assert.Equal("めもめも４ [ 1 ] (" & q & ")", Run(Function() Main.Text))
        Finally
            Clean()
        End Try
    End Sub

    ''' <summary>Code mode opens and saves in each code; the bytes on disk are that code's, with the
    ''' byte order mark .NET's StreamWriter writes for UTF-8 and UTF-16.</summary>
    <Fact>
    Public Sub CodeModeOpensAndSavesEachCode()
        Dim modes = {
            ("ISO-2022-JP", Function() Main.JISOpenMenu, Function() Main.JISSaveMenu, "1B 24 42 24 22 1B 28 42 0D 0A"),
            ("UTF-7", Function() Main.UTF7OpenMenu, Function() Main.UTF7SaveMenu, "2B 4D 45 49 2D 0D 0A"),
            ("UTF-8", Function() Main.UTF8OpenMenu, Function() Main.UTF8SaveMenu, "EF BB BF E3 81 82 0D 0A"),
            ("EUC-JP", Function() Main.EUCOpenMenu, Function() Main.EUCSaveMenu, "A4 A2 0D 0A"),
            ("UTF-16", Function() Main.UTF16OpenMenu, Function() Main.UTF16SaveMenu, "FF FE 42 30 0D 00 0A 00")}
        Try
            For Each m In modes
                Dim p = NewFile("文字コード.txt", Memo, Encoding.GetEncoding(m.Item1))
                RunWith(Sub() m.Item2.Invoke().PerformClick(), FileAnswer(p))
                Assert.Equal(Memo, Run(Function() Main.MemoBox.Text))
                Run(Sub() Main.MemoBox.Text = "あ" & vbCrLf)
                Dim q = Path.Combine(Dir, m.Item1 & ".txt")
                File.Delete(q)
                RunWith(Sub() m.Item3.Invoke().PerformClick(), FileAnswer(q))
                Assert.Equal(m.Item4, BitConverter.ToString(File.ReadAllBytes(q)).Replace("-", " "))
                Assert.Equal(0, g_TxtChg(1))
            Next
        Finally
            Clean()
        End Try
    End Sub

    ''' <summary>Binary mode shows every byte as a hex pair, 16 to a line, and saves the dump back to
    ''' the same bytes.</summary>
    <Fact>
    Public Sub BinaryModeDumpsAFileAndSavesTheDumpBackToTheSameBytes()
        Try
            Dim bytes = Enumerable.Range(0, 261).Select(Function(i) CByte(i Mod 256)).ToArray()
            Dim p = Path.Combine(Dir, "バイナリ.bin")
            File.WriteAllBytes(p, bytes)
            RunWith(Sub() Main.BinOpenMenu.PerformClick(), FileAnswer(p))
            Dim dump = Run(Function() Main.MemoBox.Text)
            Assert.StartsWith("00 01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F " & vbCrLf & "10 11 ", dump)
            Assert.EndsWith("FF " & vbCrLf & "00 01 02 03 04 ", dump)
            Dim q = Path.Combine(Dir, "バイナリ2.bin")
            File.Delete(q)
            RunWith(Sub() Main.BinSaveMenu.PerformClick(), FileAnswer(q))
            Assert.Equal(bytes, File.ReadAllBytes(q))
            Assert.Equal(0, g_TxtChg(1))
        Finally
            Clean()
        End Try
    End Sub

    ''' <summary>The text of the PDF that cups-pdf leaves after the given time holding the given
    ''' line (other runs may print at the same time), or "". The line is kept to digits and
    ''' Japanese: pdftotext gives letter pairs such as "ff" back as one ligature.</summary>
    Private Shared Function PrintedText(after As Date, line As String) As String
        Dim pdfDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim limit = Date.Now.AddSeconds(60)
        Do
            Thread.Sleep(1000)
            For Each pdf In If(Directory.Exists(pdfDir), Directory.GetFiles(pdfDir, "*.pdf"), {})
                If File.GetLastWriteTime(pdf) < after Then Continue For
                Dim txt = Path.Combine(Dir, "printed.txt")
                Process.Start("pdftotext", "-enc UTF-8 """ & pdf & """ """ & txt & """").WaitForExit()
                Dim text = If(File.Exists(txt), File.ReadAllText(txt, Encoding.UTF8), "")
                If text.Contains(line) Then Return text
            Next
        Loop Until Date.Now > limit
        Return ""
    End Function

    <Fact>
    Public Sub PrintLeavesAPdfWithTheHeaderAndTheText()
        Dim header = Run(Function() g_HeaderFLG)
        Try
            Dim line = "印刷するメモ " & Date.Now.Ticks.ToString().Substring(8)
            Dim p = NewFile("印刷.txt", line & vbCrLf & "second line" & vbCrLf & String.Join(vbCrLf, Enumerable.Range(1, 100)))
            Run(Sub() g_FName(g_Index) = p)
            Run(Sub() Main.ReDefaultOpenMenu.PerformClick())
            Run(Sub() g_HeaderFLG = 1)
            Dim before = Date.Now.AddSeconds(-1)
            RunWith(Sub() Main.PrintMenu.PerformClick(), Click("Yes"))
            Dim printed = PrintedText(before, line)
            ' With IPAGothic, pdftotext can't read the half-width glyphs of the first line drawn in a document
            ' (cups-pdf keeps them as a Type 3 font), so the header is read on page 2.
            Assert.StartsWith("━ ", printed)
            Assert.Contains("━ 2 ページ , 印刷.txt ━", printed)
            Assert.Contains(line & vbLf & "second line", printed)
        Finally
            g_HeaderFLG = header
            Clean()
        End Try
    End Sub

    ''' <summary>Answers Mono's page setup dialog: picks the orientation and presses OK.</summary>
    Private Shared Function PageSetupAnswer(landscape As Boolean) As Action(Of Form)
        Return Sub(f)
                   AllControls(f).OfType(Of RadioButton)().First(Function(r) r.Name = If(landscape, "radio_landscape", "radio_portrait")).Checked = True
                   Click("OK")(f)
               End Sub
    End Function

    ''' <summary>Page setup turns the page; the preview shows the pages (a white page on grey) and
    ''' counts them, goes back to page setup on 設定, and prints on 印刷.</summary>
    <Fact>
    Public Sub PageSetupAndPreviewShowThePagesThenPrint()
        Try
            Dim line = "プレビュー " & Date.Now.Ticks.ToString().Substring(8)
            Run(Sub() Main.MemoBox.Text = line & vbCrLf & String.Join(vbCrLf, Enumerable.Range(1, 150).Select(Function(i) "行" & i)))
            RunWith(Sub() Main.PageSetMenu.PerformClick(), PageSetupAnswer(True))
            Assert.True(Run(Function() Main.PrintDocument.DefaultPageSettings.Landscape))

            Dim pages As New List(Of Integer)
            Dim preview = Sub(f As Form)
                              Dim view = CType(f, PreviewForm).PrintPreviewControl
                              Using shot As New System.Drawing.Bitmap(view.Width, view.Height)
                                  view.DrawToBitmap(shot, New System.Drawing.Rectangle(0, 0, view.Width, view.Height))
                                  pages.Add(If(shot.GetPixel(20, 20).ToArgb() = System.Drawing.Color.White.ToArgb(), g_PrintPage, 0))
                              End Using
                          End Sub
            Dim before = Date.Now.AddSeconds(-1)
            RunWith(Sub() ToolBarClick(4),
                    Sub(f)
                        preview(f)
                        CType(f, PreviewForm).PageSetupButton.PerformClick()
                    End Sub,
                    PageSetupAnswer(False),
                    Sub(f)
                        preview(f)
                        CType(f, PreviewForm).PrintButton.PerformClick()
                    End Sub,
                    Click("Yes"))
            Assert.False(Run(Function() Main.PrintDocument.DefaultPageSettings.Landscape))
            Assert.Equal(2, pages.Count)
            Assert.True(pages(0) > pages(1) AndAlso pages(1) > 1, String.Join(" ", pages))
            Assert.Contains(line & vbLf & "行1" & vbLf, PrintedText(before, line))
        Finally
            Run(Sub() Main.PrintDocument.DefaultPageSettings.Landscape = False)
            Clean()
        End Try
    End Sub

    ''' <summary>Starts a second copy of the built program with these arguments, as the program
    ''' starts its own copies, in the given working folder (where it keeps its settings file).</summary>
    Private Shared Function StartCopy(workDir As String, args As String) As Process
        Dim exe = GetType(MainForm).Assembly.Location
        Return Process.Start(New ProcessStartInfo(exe, args) With {.WorkingDirectory = workDir})
    End Function

    ''' <summary>Runs xdotool on this display and returns its output.</summary>
    Private Shared Function XDoTool(args As String) As String
        Dim start As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim x = Process.Start(start)
        Dim out = x.StandardOutput.ReadToEnd()
        x.WaitForExit()
        Return out.Trim()
    End Function

    ''' <summary>The X window whose title matches the pattern (xdotool matches no Japanese here),
    ''' waiting for it to show.</summary>
    Private Shared Function WindowOf(pattern As String) As String
        Dim limit = Date.Now.AddSeconds(60)
        Do
            Dim w = XDoTool("search --name """ & pattern & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).LastOrDefault()
            If w IsNot Nothing Then Return w
            Thread.Sleep(300)
        Loop Until Date.Now > limit
        Throw New TimeoutException("no window " & pattern)
    End Function

    ''' <summary>A window's client rectangle on the screen, as xdotool gives it.</summary>
    Private Shared Function ClientRect(w As String) As System.Drawing.Rectangle
        Dim v = XDoTool("getwindowgeometry --shell " & w).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(l) l.Split("="c)).ToDictionary(Function(l) l(0), Function(l) CInt(l(1)))
        Return New System.Drawing.Rectangle(v("X"), v("Y"), v("WIDTH"), v("HEIGHT"))
    End Function

    <Fact>
    Public Sub CommandLineOpensTheFileSelectsTheLineAndPlacesTheWindow()
        Dim p = NewFile("コマンド行.txt", "一行目" & vbCrLf & "二行目の行" & vbCrLf & "三行目" & vbCrLf)
        ' The frame around a client area is the same for every MainForm: measure it on this one.
        Dim bounds = Run(Function() Main.Bounds)
        Dim mine = ClientRect(WindowOf(" \[ 1 \]$"))
        Dim copy = StartCopy(Dir, """" & p & """ 2 100 120 500 400")
        Try
            Dim w = WindowOf(" \(" & Dir & "/")
            Assert.Equal(New System.Drawing.Rectangle(100 + mine.X - bounds.X, 120 + mine.Y - bounds.Y,
                                                      500 + mine.Width - bounds.Width, 400 + mine.Height - bounds.Height), ClientRect(w))
            ' The copy's selection, copied with its Ctrl+C, is line 2.
            XDoTool("windowactivate --sync " & w & " key ctrl+c")
            Dim limit = Date.Now.AddSeconds(20)
            Do Until Run(Function() Clipboard.GetText()) = "二行目の行" OrElse Date.Now > limit
                Thread.Sleep(300)
            Loop
            Assert.Equal("二行目の行", Run(Function() Clipboard.GetText()))
        Finally
            copy.Kill()
            copy.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub CloseAsksAboutUnsavedPagesAndStaysOnNo()
        Try
            Run(Sub() Main.MemoBox.Text = "未保存")
            Dim asked As New List(Of String)
            Dim no = Click("No", Sub(f) asked.Add(Message(f)))
            RunWith(Sub() Main.CloseMenu.PerformClick(), no)
            RunWith(Sub() Main.Close(), no)  ' as the window's close box does
            Assert.Equal(Enumerable.Repeat("編集中のテキストがありますが、" & vbCrLf & "終了して宜しいですか？", 2), asked)
            Assert.True(Run(Function() Main.Visible))
            Assert.Equal(0, g_StsCtrl)
        Finally
            Clean()
        End Try
    End Sub

    ''' <summary>A second copy closed by 終了 (Alt+F, X), and another with a typed change by its close
    ''' box (Alt+F4, which the window manager turns into a close) after it asks and is answered Yes
    ''' (Shift+Tab, Enter), each write their settings file in their folder, in Shift-JIS, and end.</summary>
    <Fact>
    Public Sub CloseSavesTheSettingsAndEndsTheProgram()
        For Each keys In {"alt+f x", "alt+F4"}
            Dim folder = Path.Combine(Dir, keys.Replace(" ", "").Replace("+", ""))
            Directory.CreateDirectory(folder)
            Dim ini = Path.Combine(folder, "めもめも４.ini")
            File.Delete(ini)
            Dim p = Path.Combine(folder, "設定.txt")
            File.WriteAllBytes(p, Sjis.GetBytes(Memo))
            Dim copy = StartCopy(folder, """" & p & """")
            Try
                XDoTool("windowactivate --sync " & WindowOf(" \(" & folder & "/") & If(keys = "alt+F4", " type abc", ""))
                XDoTool("key --delay 300 " & keys)
                If keys = "alt+F4" Then
                    Assert.False(copy.WaitForExit(3000), "closed without asking")
                    XDoTool("key shift+Tab Return")
                End If
                Assert.True(copy.WaitForExit(30000), keys)
            Finally
                If Not copy.HasExited Then copy.Kill()
            End Try
            Assert.Contains("," & p & ",", Sjis.GetString(File.ReadAllBytes(ini)))
        Next
    End Sub

    ''' <summary>Drops files on the memo box, as a drag from a file manager does.</summary>
    Private Shared Function Drop(ParamArray files() As String) As Action
        Return Sub()
                   Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                   For Each handler In {"OnDragEnter", "OnDragDrop"}
                       GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.MemoBox, {e})
                   Next
                   Assert.Equal(DragDropEffects.Copy, e.Effect)
               End Sub
    End Function

    <Fact>
    Public Sub DropOpensOneFileOrFillsTheFreePages()
        Try
            Dim a = NewFile("ドロップA.txt", "A" & Memo)
            Dim b = NewFile("ドロップB.txt", "B" & Memo)
            Dim c = NewFile("ドロップC.txt", "C" & Memo)
            Run(Drop(a))
            Assert.Equal("A" & Memo, Run(Function() Main.MemoBox.Text))
            Assert.Equal(a, g_FName(1))

            Run(Drop(b, c))
            Assert.Equal({a, b, c}, g_FName.Skip(1).Take(3))
            Assert.Equal(3, g_Index)
            Assert.Equal("C" & Memo, Run(Function() Main.MemoBox.Text))

            ' Pages 4 to 9 in use leave one free page for two files.
            Run(Sub()
                    For i = 4 To 9
                        g_TxtChg(i) = 1
                    Next
                End Sub)
            Dim said As String = Nothing
            RunWith(Drop(a, b), Click("OK", Sub(f) said = Message(f)))
            Assert.Equal("空き面が足りません", said)
            Assert.Equal("", g_FName(10))
        Finally
            Clean()
        End Try
    End Sub

    ''' <summary>The range a part read moves to: 前頁 and 次頁 step by the range's own length and stop
    ''' at the ends of the file.</summary>
    <Fact>
    Public Sub PartReadRangesStepByTheirLengthAndStopAtTheEnds()
        Dim p = NewFile("範囲.txt", New String("x"c, 1000))
        Dim com As New CommonClass
        Dim range = Function(mode As Integer, from As Integer, upTo As Integer)
                        com.TextPartReadInfoSet(mode, p, from, upTo)
                        Return from & "-" & upTo
                    End Function
        Assert.Equal("201-300", range(3, 101, 200))
        Assert.Equal("1-100", range(2, 101, 200))
        Assert.Equal("1-150", range(2, 51, 200))
        Assert.Equal("851-1000", range(3, 801, 950))
        Assert.Equal("1-1000", range(3, 1, 5000))
        Assert.Equal("", com.TextPartReadInfoSet(2, p, 300, 200))
    End Sub

    ''' <summary>The settings file keeps Japanese text (the history, the file filter) through a save
    ''' and a load, as Shift-JIS bytes.</summary>
    <Fact>
    Public Sub SettingsFileKeepsJapaneseTextThroughSaveAndLoad()
        Dim folder = Path.Combine(Dir, "設定") & "/"
        Directory.CreateDirectory(folder)
        Dim entry = "履歴の日本語,カンマ入り"
        Dim saved = Run(Function() Tuple.Create(g_CurrntDir, g_InputHistory(300), g_FileExtension, Main.f_SetupFileTimeStamp))
        Try
            Run(Sub()
                    g_CurrntDir = folder
                    g_InputHistory(300) = entry
                    Call New SetupClass().SetUpSave()
                    g_InputHistory(300) = ""
                    Call New SetupClass().SetUpLoad()
                End Sub)
            Assert.Equal(entry, g_InputHistory(300))
            Assert.Equal(saved.Item3, g_FileExtension)
            Dim bytes = File.ReadAllBytes(folder & "めもめも４.ini")
            Assert.Contains(entry.Replace(",", vbNullChar), Sjis.GetString(bytes))
            Assert.Equal(bytes, Sjis.GetBytes(Sjis.GetString(bytes)))
        Finally
            Run(Sub()
                    g_CurrntDir = saved.Item1
                    g_InputHistory(300) = saved.Item2
                    Main.f_SetupFileTimeStamp = saved.Item4
                End Sub)
        End Try
    End Sub
End Class

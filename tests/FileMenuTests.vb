Imports System.Reflection
Imports System.Text
Imports System.Threading

''' <summary>The File menu's jobs (issue 4): new, open, reopen, partial read, history, save, code and
''' binary mode, page setup, preview, print, close, the command line and drag and drop.</summary>
Public Class FileMenuTests
    Private Shared ReadOnly Dir As String = CreateDir()
    Private Shared ReadOnly Sjis As Encoding = Encoding.GetEncoding("Shift-JIS")
    Private Const Memo As String = "日本語のメモ" & vbCrLf & "二行目 abc" & vbCrLf

    Private Shared Function CreateDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "memo4-filemenu")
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
        Dim hist = CType(g_InputHistory.Clone(), String())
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
End Class

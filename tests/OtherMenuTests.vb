Imports System.Threading
Imports System.Text

''' <summary>MemoBox events, the Other menu, the tray icon, file operations and key sending.</summary>
Public Class OtherMenuTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "memo4-other")

    ''' <summary>Back to a clean page 1 (pages used by result output cleared too).</summary>
    Private Shared Sub Clean()
        Run(Sub()
                For p = 10 To 1 Step -1
                    If g_Index <> p Then Call New CommonClass().WndwChange(p)
                    Main.TextFileNew()
                    g_FName(p) = ""
                Next
                Main.TextFileNew()
            End Sub)
    End Sub

    Private Shared Function NewDir() As String
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Directory.CreateDirectory(Dir)
        Return Dir
    End Function

    ''' <summary>Brings the form to the front and waits until it is the active window.</summary>
    Private Shared Sub Front(f As Form)
        Dim limit = Date.Now.AddSeconds(5)
        Run(Sub() f.Activate())
        Do Until Run(Function() Form.ActiveForm Is f) OrElse Date.Now > limit
            Pump(100)
        Loop
    End Sub

    Private Shared Sub Pump(Optional ms As Integer = 300)
        Thread.Sleep(ms)
        Run(Sub() Application.DoEvents())
    End Sub

    <Fact>
    Public Sub TypingMarksThePageFillsTheUndoHistoryAndEnablesSelectionItems()
        Try
            Front(Main)
            Run(Sub()
                    Main.MemoBox.Focus()
                    Main.MainStatusBar.Text = "hint"
                End Sub)
            Run(Sub() SendKeys.SendWait("ab"))
            Pump()
            Dim s = Run(Function() Tuple.Create(Main.MemoBox.Text, Main.Text, Main.MainStatusBar.Text, Main.No1Menu.Checked, Main.CutMenu.Enabled, Main.MemoTabControl.TabPages(0).Text))
            Assert.Equal("ab", s.Item1)
            Assert.Equal("めもめも４ [ 1 ] *", s.Item2)
            Assert.Equal("", s.Item3)
            Assert.True(s.Item4)
            Assert.False(s.Item5)
            Assert.EndsWith(" *", s.Item6)
            Run(Sub() SendKeys.SendWait("+{LEFT}"))
            Pump()
            Assert.True(Run(Function() Main.CutMenu.Enabled AndAlso Main.CopyMenu.Enabled AndAlso Main.UpperMenu.Enabled AndAlso Main.FileCopyMenu.Enabled))
            Run(Sub() Main.UndoMenu.PerformClick())
            Assert.Equal("a", Run(Function() Main.MemoBox.Text))
            Run(Sub() Main.RedoMenu.PerformClick())
            Assert.Equal("ab", Run(Function() Main.MemoBox.Text))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub HelpStartsASecondCopyOnTheShiftJisHelpFile()
        Assert.Contains("ヘルプ（F1）", Encoding.GetEncoding("Shift-JIS").GetString(File.ReadAllBytes("めもめも４ヘルプ.txt")))
        Dim before = Diagnostics.Process.GetProcesses().Select(Function(p) p.Id).ToList()
        Run(Sub() Main.HelpMenu.PerformClick())
        Dim copy As Diagnostics.Process = Nothing
        Dim limit = Date.Now.AddSeconds(20)
        Do While copy Is Nothing AndAlso Date.Now < limit
            Thread.Sleep(200)
            copy = Diagnostics.Process.GetProcesses().FirstOrDefault(
                Function(p) Not before.Contains(p.Id) AndAlso CommandLine(p).Contains("めもめも４ヘルプ.txt"))
        Loop
        Assert.NotNull(copy)
        Try
            Assert.Contains("めもめも４.exe", CommandLine(copy))
            Thread.Sleep(3000)
            Assert.False(copy.HasExited)
        Finally
            If Not copy.HasExited Then copy.Kill()
        End Try
    End Sub

    Private Shared Function CommandLine(p As Diagnostics.Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline").Replace(ControlChars.NullChar, " ")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub LockHidesTheTextAndOnlyTheSamePasswordUnlocks()
        Try
            Run(Sub() Main.MemoBox.Text = "secret")
            RunWith(Sub() Main.LockMenu.PerformClick(), Enter("pw1"), Enter("pw1"), Says("パスワードを設定しました", "OK"))
            Dim locked = Run(Function() Tuple.Create(Main.LockMenu.Checked, Main.MemoBox.Visible, Main.FileMenu.Enabled, Main.OptionMenu.Enabled, Main.Main1ToolBarButton.Enabled))
            Assert.Equal(Tuple.Create(True, False, False, False, False), locked)
            RunWith(Sub() Main.LockMenu.PerformClick(), Enter("wrong"), Says("パスワードが違います", "OK"))
            Assert.True(Run(Function() Main.LockMenu.Checked AndAlso Not Main.MemoBox.Visible))
            RunWith(Sub() Main.CloseMenu.PerformClick(), Says("セキュリティの解除が必要です", "OK"))
            RunWith(Sub() Main.LockMenu.PerformClick(), Enter("pw1"), Says("パスワードを解除しました", "OK"))
            Dim open = Run(Function() Tuple.Create(Main.LockMenu.Checked, Main.MemoBox.Visible, Main.FileMenu.Enabled, Main.OptionMenu.Enabled, Main.MemoBox.Text))
            Assert.Equal(Tuple.Create(False, True, True, True, "secret"), open)
        Finally
            Run(Sub() g_LockPassWord = "")
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub ASecondPasswordThatDiffersSetsNoLock()
        RunWith(Sub() Main.LockMenu.PerformClick(), Enter("one"), Enter("two"), Says("パスワードが違います", "OK"))
        Assert.False(Run(Function() Main.LockMenu.Checked OrElse g_LockPassWord <> "" OrElse Not Main.MemoBox.Visible))
    End Sub

    <Fact>
    Public Sub NoCloseRefusesToCloseUntilReleased()
        Try
            RunWith(Sub() Main.NoCloseMenu.PerformClick(), Enter("nc"), Enter("nc"), Says("パスワードを設定しました", "OK"))
            Assert.True(Run(Function() Main.NoCloseMenu.Checked AndAlso Not Main.Main15ToolBarButton.Enabled))
            RunWith(Sub() Main.LockMenu.PerformClick(), Says("終了不可の解除を行って下さい", "OK"))
            RunWith(Sub() Main.CMFinMenu.PerformClick(), Says("セキュリティの解除が必要です", "OK"))
            Assert.True(Run(Function() Main.Visible AndAlso Not Main.IsDisposed))
            RunWith(Sub() Main.NoCloseMenu.PerformClick(), Enter("nc"), Says("パスワードを解除しました", "OK"))
            Assert.True(Run(Function() Not Main.NoCloseMenu.Checked AndAlso Main.Main15ToolBarButton.Enabled))
        Finally
            Run(Sub()
                    g_LockPassWord = ""
                    Main.NoCloseMenu.Checked = False
                    Main.Main15ToolBarButton.Enabled = True
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub NoSaveDisablesEverySaveItemAndEnablesThemAgain()
        Dim saves = Function() {Main.OverwriteMenu, Main.SaveMenu, Main.JISSaveMenu, Main.UTF7SaveMenu, Main.UTF8SaveMenu, Main.EUCSaveMenu, Main.UTF16SaveMenu, Main.BinSaveMenu}.Select(Function(m) m.Enabled).ToArray()
        RunWith(Sub() Main.NoSaveMenu.PerformClick(), Says("保存禁止を設定しました", "OK"))
        Assert.All(Run(saves), Sub(x) Assert.False(x))
        Assert.True(Run(Function() Main.NoSaveMenu.Checked))
        RunWith(Sub() Main.NoSaveMenu.PerformClick(), Says("保存禁止を解除しました", "OK"))
        Assert.All(Run(saves), Sub(x) Assert.True(x))
        Assert.False(Run(Function() Main.NoSaveMenu.Checked))
    End Sub

    <Fact>
    Public Sub NoEditHistoryStopsTheHistoryAndHistoryClearEmptiesIt()
        Dim inputs = Run(Function() CType(g_InputHistory.Clone(), String()))
        Dim searches = Run(Function() CType(g_ShText.Clone(), String()))
        Try
            RunWith(Sub() Main.NoEditHistoryMenu.PerformClick(), Says("編集履歴なしを設定しました", "OK"))
            Run(Sub() Main.MemoBox.Text = "not kept")
            Assert.DoesNotContain("not kept,8", Run(Function() g_UndoPage))
            RunWith(Sub() Main.NoEditHistoryMenu.PerformClick(), Says("編集履歴なしを解除しました", "OK"))
            Run(Sub() Main.MemoBox.Text = "kept")
            Assert.Contains("kept,0", Run(Function() g_UndoText))
            Run(Sub() g_InputHistory(1) = "typed")
            RunWith(Sub() Main.EditHistoryClearMenu.PerformClick(), Click("Yes"), Says("入力テキスト履歴", "Yes"), Says("編集テキスト履歴", "Yes"), Says("検索テキスト履歴", "Yes"))
            Assert.All(Run(Function() g_UndoText.Concat(g_UndoPage).Concat(g_InputHistory).Concat(g_ShText).ToArray()), Sub(x) Assert.Equal("", If(x, "")))
        Finally
            Run(Sub()
                    g_NoEditHistoryFLG = False
                    Main.NoEditHistoryMenu.Checked = False
                    g_InputHistory = inputs
                    g_ShText = searches
                End Sub)
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub WindowAutoAdjustGivesScreenHalvesAndTheStandardSize()
        Dim area = Run(Function() Screen.GetWorkingArea(Main))
        Dim w = area.Width, h = area.Height
        Try
            ' A pause between the items, as a user makes, lets the window manager settle.
            Dim bounds = Function(m As MenuItem)
                             Pump(700)
                             Return Run(Function()
                                            m.PerformClick()
                                            Return Main.DesktopBounds
                                        End Function)
                         End Function
            Assert.Equal(New Drawing.Rectangle(0, 0, w, h \ 2), bounds(Main.UpWindowMenu))
            Assert.Equal(New Drawing.Rectangle(0, h \ 2, w, h \ 2), bounds(Main.DownWindowMenu))
            Assert.Equal(New Drawing.Rectangle(0, 0, w \ 2, h), bounds(Main.LeftWindowMenu))
            Assert.Equal(New Drawing.Rectangle(w \ 2, 0, w \ 2, h), bounds(Main.RightWindowMenu))
            Assert.Equal(New Drawing.Rectangle(w \ 2, 0, 608, 454), bounds(Main.AverageWindowMenu))
            Thread.Sleep(1000)
            Assert.Equal(New Drawing.Rectangle(w \ 2, 0, 608, 454), Run(Function() Main.DesktopBounds))
        Finally
            Run(Sub() Main.DesktopBounds = New Drawing.Rectangle(22, 22, 608, 454))
        End Try
    End Sub

    <Fact>
    Public Sub TrayIconHidesTheWindowAndItsMenuShowsItAgain()
        Try
            Run(Sub() Main.IconMenu.PerformClick())
            Assert.Equal(Tuple.Create(False, True, "⇒めもめも４ [ 1 ]"), Run(Function() Tuple.Create(Main.Visible, Main.NotifyIcon.Visible, Main.NotifyIcon.Text)))
            RunWith(Sub() Main.CMVerMenu.PerformClick(), Says("Ver 0.8.0", "OK"))
            Run(Sub() Main.CMDispMenu.PerformClick())
            Assert.Equal(Tuple.Create(True, False), Run(Function() Tuple.Create(Main.Visible, Main.NotifyIcon.Visible)))
        Finally
            Run(Sub()
                    Main.Visible = True
                    Main.NotifyIcon.Visible = False
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub VersionShowsTheVersionMessage()
        RunWith(Sub() Main.VerMenu.PerformClick(), Says("Ver 0.8.0", "OK"))
    End Sub

    <Fact>
    Public Sub DivideThenUniteGivesTheSameBytes()
        Dim d = NewDir()
        Dim src = Path.Combine(d, "data.bin")
        Dim bytes = Enumerable.Range(0, 250).Select(Function(i) CByte((i * 7) Mod 256)).ToArray()
        File.WriteAllBytes(src, bytes)
        ' The program then opens the folder through xdg-open, which finds no folder viewer here and
        ' falls back to a text browser writing into the test log: "true" stands in for the viewer.
        Dim browser = Environment.GetEnvironmentVariable("BROWSER")
        Environment.SetEnvironmentVariable("BROWSER", "true")
        Try
            RunWith(Sub() Main.FileDivideMenu.PerformClick(), Enter(src), Enter("100"), Says("ファイル分割が完了しました", "OK"))
            Assert.Equal(100, File.ReadAllBytes(src & "_MM4_000000").Length)
            Assert.Equal(50, File.ReadAllBytes(src & "_MM4_000002").Length)
            Assert.False(File.Exists(src & "_MM4_000003"))
            RunWith(Sub() Main.FileUniteMenu.PerformClick(), Enter(src & "_MM4_000000"), Says("data.bin_MM4_Unite", "OK"))
            Assert.Equal(bytes, File.ReadAllBytes(src & "_MM4_Unite"))
        Finally
            Environment.SetEnvironmentVariable("BROWSER", browser)
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub UniteRefusesAFileThatIsNotTheFirstPart()
        Dim d = NewDir()
        File.WriteAllText(Path.Combine(d, "x_MM4_000001"), "x")
        RunWith(Sub() Main.FileUniteMenu.PerformClick(), Enter(Path.Combine(d, "x_MM4_000001")), Says("ファイル分割した先頭ファイルではありません", "OK"))
        Assert.False(File.Exists(Path.Combine(d, "x_MM4_Unite")))
    End Sub

    <Fact>
    Public Sub DivideAsksForTheFileEvenWhenTheClipboardIsEmpty()
        Run(Sub() Clipboard.Clear())
        RunWith(Sub() Main.FileDivideMenu.PerformClick(), Click("Cancel"))
    End Sub

    <Fact>
    Public Sub FileCopyAndDeleteWorkOnTheSelectedLines()
        Dim d = NewDir()
        Dim dst = Directory.CreateDirectory(Path.Combine(d, "dst")).FullName
        Dim a = Path.Combine(d, "a.txt"), b = Path.Combine(d, "b.txt")
        File.WriteAllText(a, "A") : File.WriteAllText(b, "B")
        Try
            Run(Sub() Main.MemoBox.Text = a & vbCrLf & b & vbCrLf & Path.Combine(d, "none.txt"))
            Run(Sub() Main.SelectMenu.PerformClick())
            RunWith(Sub() Main.FileCopyMenu.PerformClick(), Enter(dst), Click("Cancel"), Says("［ＯＫ］ 2 ファイル" & vbCrLf & "［ＮＧ］ 1 ファイル", "OK"), Enter("2"))
            Assert.Equal("A", File.ReadAllText(Path.Combine(dst, "a.txt")))
            Assert.Equal("B", File.ReadAllText(Path.Combine(dst, "b.txt")))
            Assert.Equal(2, Run(Function() g_Index))
            Assert.Contains("［ＯＫ］ " & vbTab & a, Run(Function() Main.MemoBox.Text))
            Run(Sub() Main.No1Menu.PerformClick())
            Run(Sub() Main.SelectMenu.PerformClick())
            RunWith(Sub() Main.FileDeleteMenu.PerformClick(), Click("Yes"), Says("［ＯＫ］ 2 ファイル", "OK"), Enter("3"))
            Assert.False(File.Exists(a) OrElse File.Exists(b))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub FileCopyIntoTheFilesOwnFolderIsRefused()
        Dim d = NewDir()
        Dim a = Path.Combine(d, "a.txt")
        File.WriteAllText(a, "A")
        Try
            Run(Sub() Main.MemoBox.Text = a)
            Run(Sub() Main.SelectMenu.PerformClick())
            RunWith(Sub() Main.FileCopyMenu.PerformClick(), Enter(d), Click("Cancel"), Says("［ＮＧ］ 1 ファイル", "OK"), Enter("2"))
            Assert.Equal("A", File.ReadAllText(a))
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub KeySendingRunsTheScriptToTheWindowInFront()
        Dim target As New Form With {.Text = "target"}
        Dim box As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill}
        Try
            Run(Sub()
                    target.Controls.Add(box)
                    target.Show()
                    Main.MemoBox.Text = "/ comment" & vbCrLf & ":300" & vbCrLf & ";" & vbCrLf & "abc" & vbCrLf & "{ENTER}" & vbCrLf & "!x+(y)" & vbCrLf & "/ end"
                End Sub)
            Front(target)
            Run(Sub() box.Focus())
            RunWith(Sub() Main.SendKeyMenu.PerformClick(), Says("キー送信を開始しますか？", "Yes"))
            Pump()
            Assert.Equal("abc" & vbCrLf & "xY", Run(Function() box.Text).Replace(vbLf, vbCrLf).Replace(vbCr & vbCr, vbCr))
        Finally
            Run(Sub() target.Dispose())
            Clean()
        End Try
    End Sub

    ''' <summary>After a question of the key sending, the keys that follow reach the window in front.</summary>
    <Fact>
    Public Sub KeySendingTypesAPlainScriptAfterTheStartQuestion()
        Try
            Dim text = Send("hello" & vbCrLf & "{ENTER}" & vbCrLf & "+(xyz)", Says("キー送信を開始しますか？", "Yes"))
            Assert.Equal("hello" & vbLf & "{ENTER}" & vbLf & "+(xyz)hello" & vbLf & "XYZ", text)
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub KeySendingGoesOnAfterAScriptQuestionAnsweredNoAndSendsNothingWhenNotStarted()
        Try
            Assert.Equal("@確認" & vbLf & "bb", Send("@確認" & vbCrLf & "b", Says("キー送信を開始しますか？", "Yes"), Says("確認", "No")))
            Assert.Equal("c", Send("c", Says("キー送信を開始しますか？", "No")))
        Finally
            Clean()
        End Try
    End Sub

    ''' <summary>Runs the script in the memo by 機能 > キー送信, the cursor at its end; gives back the memo, LF for each line break.</summary>
    Private Shared Function Send(script As String, ParamArray answers As Action(Of Form)()) As String
        Run(Sub() Main.MemoBox.Text = script)
        Front(Main)
        Run(Sub()
                Main.MemoBox.Focus()
                Main.MemoBox.Select(script.Length, 0)
            End Sub)
        RunWith(Sub() Main.SendKeyMenu.PerformClick(), answers)
        Pump()
        Return Run(Function() Main.MemoBox.Text).Replace(vbCr, "")
    End Function

    <Fact>
    Public Sub OpeningAnMkeyFileSendsItsKeys()
        Dim mkey = Path.Combine(NewDir(), "keys.mkey")
        File.WriteAllText(mkey, "/ キー送信" & vbCrLf & "ok{ENTER}" & vbCrLf, Encoding.GetEncoding("Shift-JIS"))
        Try
            Run(Sub() g_FName(g_Index) = mkey)
            ' The memo is the window in front that gets the keys.
            Front(Main)
            RunWith(Sub() Main.ReDefaultOpenMenu.PerformClick(), Says("キー送信を開始しますか？", "Yes"))
            Pump()
            Dim text = Run(Function() Main.MemoBox.Text)
            Assert.StartsWith("ok", text)
            Assert.EndsWith("/ キー送信" & vbCrLf & "ok{ENTER}" & vbCrLf, text)
        Finally
            Clean()
        End Try
    End Sub
End Class

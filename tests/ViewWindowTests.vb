Imports System.Drawing
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The View and Window menus, the page tabs, the main and sub toolbars, the Options dialog and
''' the status-bar hints, driven through the program's own menu items, buttons and dialogs.
''' Each test puts back the pages, format, histories, options and settings file it found.
''' </summary>
Public Class ViewWindowTests
    Implements IDisposable

    Private Const IniFile As String = "めもめも４.ini"
    Private Shared ReadOnly OptionNames As String() = {"g_HeaderFLG", "g_CodePassFLG", "g_JumpFLG", "g_WebHomeAddress",
        "g_SubToolBarFLG", "g_GrepFileSearchFLG", "g_DirectFixFLG", "g_Memo2DoOpenFLG", "g_RCDCrlfFLG", "g_MaxTextSize",
        "g_SubFolderFLG", "g_ScrnTitleSize", "g_FileExtension", "g_SearchResultCopyFLG", "g_TextPartReadFLG",
        "g_OtherProcessOpenFLG", "g_KeySendPreCheckFLG"}
    ''' <summary>OptionSetup's values, and the target lines 0 and 1, in the order of OptionNames.</summary>
    Private Shared ReadOnly Defaults As Object() = {1, 1, 0, "http://www.google.co.jp/", 1, 0, 0, 0, 0, 10000000, 1, 0,
        c_FileExtension, 0, 1, 1, 1, 0, 0}
    Private Shared ReadOnly Changed As Object() = {0, 0, 1, "http://example.invalid/memo", 0, 1, 2, 1, 1, 5000, 0, 12,
        "テキスト(*.txt)|*.txt", 1, 0, 0, 0, 2, 8}

    Private m_Ini As Byte()
    Private m_IniTime As Date
    Private m_Stamp As String
    Private m_Options As Object()
    Private m_Input, m_Format, m_Search, m_Undo, m_UndoPage As String()
    Private m_Font As Font
    Private m_Fore, m_Back As Color
    Private m_SubBar, m_Tabs As Boolean

    Public Sub New()
        m_Ini = If(File.Exists(IniFile), File.ReadAllBytes(IniFile), Nothing)
        m_IniTime = File.GetLastWriteTime(IniFile)
        Run(Sub()
                m_Stamp = Main.f_SetupFileTimeStamp
                m_Options = Options()
                m_Input = CType(g_InputHistory.Clone(), String()) : m_Format = CType(g_FormatHistory.Clone(), String())
                m_Search = CType(g_ShText.Clone(), String())
                m_Undo = CType(g_UndoText.Clone(), String()) : m_UndoPage = CType(g_UndoPage.Clone(), String())
                m_Font = Main.MemoBox.Font : m_Fore = Main.MemoBox.ForeColor : m_Back = Main.MemoBox.BackColor
                m_SubBar = Main.SubToolBar1.Visible : m_Tabs = Main.MemoTabControl.Visible
            End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                Clean()
                If Main.TopMost Then Main.FrontMenu.PerformClick()
                If Main.MemoBox.WordWrap Then Main.RetMenu.PerformClick()
                If Main.SubToolBar1.Visible <> m_SubBar Then Main.SubToolBarDispOnOffMenu.PerformClick()
                If Main.MemoTabControl.Visible <> m_Tabs Then Main.TabDispOnOffMenu.PerformClick()
                Main.Opacity = 1
                Main.MemoBox.Font = m_Font : Main.MemoBox.ForeColor = m_Fore : Main.MemoBox.BackColor = m_Back
                Array.Copy(m_Input, g_InputHistory, m_Input.Length) : Array.Copy(m_Format, g_FormatHistory, m_Format.Length)
                Array.Copy(m_Search, g_ShText, m_Search.Length)
                Array.Copy(m_Undo, g_UndoText, m_Undo.Length) : Array.Copy(m_UndoPage, g_UndoPage, m_UndoPage.Length)
                SetOptions(m_Options)
                g_SetupSaveFLG = True
                Main.f_SetupFileTimeStamp = m_Stamp
                Main.MainStatusBar.Text = ""
            End Sub)
        ' The file goes back with its time, or the next Options asks whether to reread a changed file.
        If m_Ini Is Nothing Then
            File.Delete(IniFile)
        Else
            File.WriteAllBytes(IniFile, m_Ini)
            File.SetLastWriteTime(IniFile, m_IniTime)
        End If
    End Sub

#Region "helpers"
    ''' <summary>Back to page 1 with all ten pages empty, unnamed and unchanged.</summary>
    Private Shared Sub Clean()
        Dim com As New CommonClass
        If g_Index <> 1 Then com.WndwChange(1)
        For i = 1 To 10
            g_Text(i) = "" : g_FName(i) = "" : g_TxtChg(i) = 0 : g_Cursor(i) = 0
            Main.MemoTabControl.TabPages(i - 1).Text = g_MemoTabTitle(i - 1)
        Next
        Main.TextFileNew()
    End Sub

    ''' <summary>Page 1 shows the text (marked changed, as typing does), with the given selection.</summary>
    Private Shared Sub Type(text As String, Optional start As Integer = 0, Optional length As Integer = 0)
        Run(Sub()
                Main.MemoBox.Text = text
                Main.MemoBox.Select(start, length)
            End Sub)
    End Sub

    Private Shared Function Options() As Object()
        Dim values = OptionNames.Select(Function(n) GetType(Start).GetField(n).GetValue(Nothing)).ToList()
        values.AddRange({CObj(g_TargetLineNo(0)), CObj(g_TargetLineNo(1))})
        Return values.ToArray()
    End Function

    Private Shared Sub SetOptions(values As Object())
        For i = 0 To OptionNames.Length - 1
            GetType(Start).GetField(OptionNames(i)).SetValue(Nothing, values(i))
        Next
        g_TargetLineNo = {CInt(values(17)), CInt(values(18))}
    End Sub

    ''' <summary>What the Options dialog shows, in the order of OptionNames.</summary>
    Private Shared Function Shown(o As OptionForm) As Object()
        Dim fix = {o.DirectFixRadio0, o.DirectFixRadio1, o.DirectFixRadio2, o.DirectFixRadio3, o.DirectFixRadio4}
        Return {If(o.YesHeaderRadio.Checked, 1, 0), If(o.YesPassRadio.Checked, 1, 0), If(o.WordJumpRadio.Checked, 1, 0),
            o.WebHomeBox.Text, If(o.YesSubToolRadio.Checked, 1, 0), If(o.YesErrorRadio.Checked, 1, 0),
            Array.FindIndex(fix, Function(r) r.Checked), If(o.NewOpenRadio.Checked, 1, 0), If(o.YesRCDCrlfRadio.Checked, 1, 0),
            CInt(o.MaxSizeBox.Text), If(o.YesSubFolderRadio.Checked, 1, 0), CInt(o.ScrnTitleSizeBox.Text), o.FExtensionBox.Text,
            If(o.YesCopyRadio.Checked, 1, 0), If(o.TextPartReadCheck.Checked, 1, 0), If(o.YesOtherProcessRadio.Checked, 1, 0),
            If(o.YesKeySendRadio.Checked, 1, 0), CInt(o.FromTargetLineBox.Text), CInt(o.ToTargetLineBox.Text)}
    End Function

    ''' <summary>An answer that checks a message box's text and presses the button.</summary>
    Private Shared Function Says(text As String, button As String) As Action(Of Form)
        Return Sub(f)
                   Dim shown = Message(f)
                   Click(button)(f)
                   Assert.Equal(text, shown)
               End Sub
    End Function

    ''' <summary>An answer that chooses the size and style in the font dialog and presses OK.</summary>
    Private Shared Function PickFont(size As String, style As String) As Action(Of Form)
        Return Sub(f)
                   Dim lists = AllControls(f).OfType(Of ListBox)().ToList()
                   lists.First(Function(l) l.Items.Contains(size)).SelectedItem = size
                   lists.First(Function(l) l.Items.Contains(style)).SelectedItem = style
                   Click("OK")(f)
               End Sub
    End Function

    ''' <summary>An answer that clicks the colour dialog's swatch of that colour and presses OK.</summary>
    Private Shared Function PickColor(c As Color) As Action(Of Form)
        Return Sub(f)
                   Dim swatch = AllControls(f).First(Function(x) x.GetType().Name = "SmallColorControl" AndAlso
                       CType(x.GetType().GetField("internalcolor", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(x), Color).ToArgb() = c.ToArgb())
                   Raise(swatch, "OnClick", EventArgs.Empty)
                   Click("OK")(f)
               End Sub
    End Function

    ''' <summary>Raises a control's event as its window would (a click, a double-click, a mouse move).</summary>
    Private Shared Sub Raise(target As Object, method As String, arg As Object)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {arg.GetType()}, Nothing).
            Invoke(target, {arg})
    End Sub

    ''' <summary>A key pressed in the main window, through its menu shortcuts.</summary>
    Private Shared Sub Press(keys As Keys)
        GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {New Message(), keys})
    End Sub

    ''' <summary>
    ''' Like RunWith, but each answer is posted, so an answer may open a further dialog (a question
    ''' asked from inside a dialog), which takes the next answer.
    ''' </summary>
    Private Shared Sub Answer(work As Action, ParamArray answers As Action(Of Form)())
        Dim done As New ManualResetEventSlim(False)
        Dim err As Exception = Nothing
        Dim known = Run(Function() Application.OpenForms.Cast(Of Form)().ToList())
        Main.BeginInvoke(New Action(Sub()
                                        Try
                                            work()
                                        Catch ex As Exception
                                            err = ex
                                        End Try
                                        done.Set()
                                    End Sub))
        Dim used = 0, last As Form = Nothing, seen As Form = Nothing
        Dim limit = Date.Now.AddSeconds(60)
        Do Until done.Wait(100)
            If Date.Now > limit Then Throw New TimeoutException("step did not end")
            Dim top As Form = Run(Function() Application.OpenForms.Cast(Of Form)().
                                  LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not known.Contains(f)))
            ' A dialog is answered once it has stayed on top for two looks and was not just answered.
            If top Is Nothing OrElse top Is last OrElse top IsNot seen Then seen = top : Continue Do
            If used >= answers.Length Then
                Dim text = Run(Function() Message(top))
                Main.BeginInvoke(New Action(Sub() top.Close()))
                Throw New Xunit.Sdk.XunitException("unexpected dialog: " & top.Text & " " & text)
            End If
            Dim a = answers(used)
            used += 1 : last = top : seen = Nothing
            Main.BeginInvoke(New Action(Sub() a(top)))
        Loop
        If err IsNot Nothing Then Throw New Exception("step threw: " & err.Message, err)
        Assert.Equal(answers.Length, used)
    End Sub
#End Region

#Region "View menu"
    <Fact>
    Public Sub AlwaysOnTopSwitchesOnAndOff()
        Run(Sub() Main.FrontMenu.PerformClick())
        Assert.True(Run(Function() Main.TopMost AndAlso Main.FrontMenu.Checked))
        Run(Sub() Main.FrontMenu.PerformClick())
        Assert.False(Run(Function() Main.TopMost OrElse Main.FrontMenu.Checked))
    End Sub

    <Fact>
    Public Sub WordWrapSwitchesOnAndOff()
        Run(Sub() Main.RetMenu.PerformClick())
        Assert.True(Run(Function() Main.MemoBox.WordWrap AndAlso Main.RetMenu.Checked))
        Run(Sub() Main.RetMenu.PerformClick())
        Assert.False(Run(Function() Main.MemoBox.WordWrap OrElse Main.RetMenu.Checked))
    End Sub

    <Fact>
    Public Sub SizeShowsTheShiftJisBytesOfTheSelection()
        Type("xあaz", 1, 2)
        RunWith(Sub() Main.SizeMenu.PerformClick(), Says("3 バイト", "OK"))
        Assert.Equal("3 バイト", g_InputHistory(1))
    End Sub

    <Fact>
    Public Sub CharacterCountCountsASelectedLineBreakAsTwo()
        Type("xあa" & vbCrLf & "z", 1, 4)
        RunWith(Sub() Main.WdNumMenu.PerformClick(), Says("4 文字", "OK"))
    End Sub

    <Fact>
    Public Sub CursorPositionShowsLineColumnAndOffsetInTheUnitChosen()
        Type("あい" & vbCrLf & "ab", 5)
        RunWith(Sub() Main.CursorPosMenu.PerformClick(), Click("Cancel", Sub(f)
                    Dim box = CType(f, InputForm)
                    Assert.Equal("カーソル位置＝" & vbCrLf & vbCrLf & "［Ｘ］2 バイト目" & vbCrLf & "［Ｙ］2 行目", box.InputLabel.Text)
                    Assert.Equal("8 バイト目", box.InputBox.Text)
                End Sub))
        g_JumpFLG = 1
        RunWith(Sub() Main.CursorPosMenu.PerformClick(), Click("Cancel", Sub(f) Assert.Equal("6 文字目", CType(f, InputForm).InputBox.Text)))
    End Sub

    <Fact>
    Public Sub LineNumbersSetThenCancelledGiveBackTheText()
        Dim text = String.Join(vbCrLf, Enumerable.Range(1, 10).Select(Function(i) "行" & i))
        Type(text, 3)
        Dim warn = Says("行の追加・削除をする際は行番号の解除をして下さい", "OK")
        RunWith(Sub() Main.SetLineMenu.PerformClick(), warn)
        Assert.StartsWith("[01]行1" & vbCrLf & "[02]行2" & vbCrLf, Run(Function() Main.MemoBox.Text))
        Assert.EndsWith(vbCrLf & "[10]行10", Run(Function() Main.MemoBox.Text))
        RunWith(Sub() Main.SetLineMenu.PerformClick(), warn)
        Assert.Equal(text.Length + 40, Run(Function() Main.MemoBox.Text.Length))
        Run(Sub() Main.CancelLineMenu.PerformClick())
        Assert.Equal(text, Run(Function() Main.MemoBox.Text))
    End Sub

    <Fact>
    Public Sub FontChosenIsAppliedAndWrittenToTheFormatHistory()
        RunWith(Sub() Main.FontMenu.PerformClick(), PickFont("12", "Bold"))
        Dim font = Run(Function() Main.MemoBox.Font)
        Assert.Equal(12.0F, font.Size)
        Assert.Equal(FontStyle.Bold, font.Style)
        Assert.Equal(font.Name & ",12,1,000000,FFFFFF,", g_FormatHistory(1))
        Dim before = CType(g_FormatHistory.Clone(), String())
        RunWith(Sub() Main.FontMenu.PerformClick(), Click("Cancel"))
        Assert.Equal(font, Run(Function() Main.MemoBox.Font))
        Assert.Equal(before, g_FormatHistory)
    End Sub

    <Fact>
    Public Sub TextAndBackColoursChosenAreAppliedAndWrittenBlueGreenRed()
        RunWith(Sub() Main.WdClrMenu.PerformClick(), PickColor(Color.FromArgb(255, 0, 0)))
        RunWith(Sub() Main.BgClrMenu.PerformClick(), PickColor(Color.FromArgb(255, 255, 128)))
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), Run(Function() Main.MemoBox.ForeColor.ToArgb()))
        Assert.Equal(Color.FromArgb(255, 255, 128).ToArgb(), Run(Function() Main.MemoBox.BackColor.ToArgb()))
        Dim font = Run(Function() Main.MemoBox.Font)
        Assert.Equal(font.Name & "," & font.Size & ",0,0000FF,80FFFF,", g_FormatHistory(1))
        Assert.Equal(font.Name & "," & font.Size & ",0,0000FF,FFFFFF,", g_FormatHistory(2))
    End Sub

    <Fact>
    Public Sub DefaultFormatGivesBackNinePointBlackOnWhite()
        RunWith(Sub() Main.FontMenu.PerformClick(), PickFont("14", "Italic"))
        Run(Sub() Main.DefaultFormatMenu.PerformClick())
        Dim box = Run(Function() Main.MemoBox)
        Assert.Equal(Tuple.Create(9.0F, FontStyle.Regular, Color.Black.ToArgb(), Color.White.ToArgb()),
                     Run(Function() Tuple.Create(box.Font.Size, box.Font.Style, box.ForeColor.ToArgb(), box.BackColor.ToArgb())))
        Assert.EndsWith(",9,0,000000,FFFFFF,", g_FormatHistory(1))
    End Sub

    <Fact>
    Public Sub FormatHistoryEntryChosenAppliesItsFontAndColours()
        Dim name = Run(Function() Main.MemoBox.Font.Name)
        g_FormatHistory(1) = name & ",9,0,000000,FFFFFF,"
        g_FormatHistory(2) = name & ",14,2,00FF00,400000,"
        g_FormatHistory(3) = ""
        RunWith(Sub() Main.FormatHistoryMenu.PerformClick(), Sub(f)
                                                                 Assert.Equal("書式設定　【履歴】", f.Text)
                                                                 CType(f, ListForm).TextList.SelectedIndex = 1
                                                                 Click("OK")(f)
                                                             End Sub)
        Dim box = Run(Function() Main.MemoBox)
        Assert.Equal(Tuple.Create(14.0F, FontStyle.Italic, Color.FromArgb(0, 255, 0).ToArgb(), Color.FromArgb(0, 0, 64).ToArgb()),
                     Run(Function() Tuple.Create(box.Font.Size, box.Font.Style, box.ForeColor.ToArgb(), box.BackColor.ToArgb())))
        Assert.Equal(name & ",14,2,00FF00,400000,", g_FormatHistory(1))
    End Sub

    <Fact>
    Public Sub OpacityIsAskedInPercentAndOutOfRangeIsRefused()
        RunWith(Sub() Main.ViewPercentMenu.PerformClick(), Sub(f)
                                                               Assert.Equal("100 %", CType(f, InputForm).InputBox.Text)
                                                               Enter("80")(f)
                                                           End Sub)
        Assert.Equal(0.8, Run(Function() Main.Opacity), 2)
        RunWith(Sub() Main.ViewPercentMenu.PerformClick(), Enter("101"), Says("０％～１００％の範囲で入力して下さい", "OK"))
        Assert.Equal(0.8, Run(Function() Main.Opacity), 2)
    End Sub

    <Fact>
    Public Sub SubToolbarSwitchesOffAndOnMovingTheTabsAndText()
        Dim bar = Run(Function() Main.MainToolBar.Height)
        Dim tabs = Run(Function() Main.MemoTabControl.Height)
        Run(Sub() Main.SubToolBarDispOnOffMenu.PerformClick())
        Assert.Equal(Tuple.Create(False, bar, bar + tabs), Run(Function() Tuple.Create(Main.SubToolBar1.Visible, Main.MemoTabControl.Top, Main.MemoBox.Top)))
        Run(Sub() Main.SubToolBarDispOnOffMenu.PerformClick())
        Dim sub1 = Run(Function() Main.SubToolBar1.Height)
        Assert.Equal(Tuple.Create(True, bar + sub1, bar + sub1 + tabs), Run(Function() Tuple.Create(Main.SubToolBar1.Visible, Main.MemoTabControl.Top, Main.MemoBox.Top)))
    End Sub

    <Fact>
    Public Sub PageTabsSwitchByMenuAndByDoubleClickOnTheStripOrTheForm()
        Run(Sub() Main.TabDispOnOffMenu.PerformClick())
        Assert.False(Run(Function() Main.MemoTabControl.Visible OrElse Main.TabDispOnOffMenu.Checked))
        Run(Sub() Raise(Main, "OnDoubleClick", EventArgs.Empty))
        Assert.True(Run(Function() Main.MemoTabControl.Visible AndAlso Main.TabDispOnOffMenu.Checked))
        Run(Sub() Raise(Main.MemoTabControl, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 500, 10, 0)))
        Assert.False(Run(Function() Main.MemoTabControl.Visible))
        Run(Sub() Main.TabDispOnOffMenu.PerformClick())
        Assert.True(Run(Function() Main.MemoTabControl.Visible))
    End Sub
#End Region

#Region "Window menu"
    <Fact>
    Public Sub PagesOpenByMenuCtrlDigitAndTabWithTheirTextNameMarkAndCursor()
        g_Text(3) = "three" : g_FName(3) = "/tmp/three.txt" : g_Cursor(3) = 2
        Type("one", 1)
        Run(Sub() Main.No3Menu.PerformClick())
        Assert.Equal(Tuple.Create(3, "three", 2, "めもめも４ [ 3 ] (/tmp/three.txt)", 2),
                     Run(Function() Tuple.Create(g_Index, Main.MemoBox.Text, Main.MemoBox.SelectionStart, Main.Text, Main.MemoTabControl.SelectedIndex)))
        Run(Sub() Press(Keys.Control Or Keys.D1))
        Assert.Equal(Tuple.Create(1, "one", 1, "めもめも４ [ 1 ] *"),
                     Run(Function() Tuple.Create(g_Index, Main.MemoBox.Text, Main.MemoBox.SelectionStart, Main.Text)))
        Assert.False(Run(Function() Main.No1Menu.Enabled))
        Run(Sub() Press(Keys.Control Or Keys.D0))
        Assert.Equal(10, g_Index)
        Run(Sub() Main.MemoTabControl.SelectedIndex = 2)
        Assert.Equal(Tuple.Create(3, "three"), Run(Function() Tuple.Create(g_Index, Main.MemoBox.Text)))
        Assert.True(Run(Function() Main.No1Menu.Enabled AndAlso Main.No1Menu.Checked AndAlso Main.No3Menu.Checked))
    End Sub

    <Fact>
    Public Sub ListOfAllPagesOpensTheChosenPage()
        g_Text(4) = "four"
        Type("one")
        RunWith(Sub() Main.AllWindowMenu.PerformClick(), Sub(f)
                                                             Dim list = CType(f, ListForm).TextList
                                                             Assert.Equal("内容一覧表示　【全面】", f.Text)
                                                             Assert.Equal(Tuple.Create(10, 0, "* 01┃one", "  04┃four"),
                                                                 Tuple.Create(list.Items.Count, list.SelectedIndex, CStr(list.Items(0)), CStr(list.Items(3))))
                                                             list.SelectedIndex = 3
                                                             Click("OK")(f)
                                                         End Sub)
        Assert.Equal(Tuple.Create(4, "four"), Run(Function() Tuple.Create(g_Index, Main.MemoBox.Text)))
    End Sub

    <Fact>
    Public Sub ListOfAllPagesClearsTheTickedPages()
        g_Text(2) = "two" : g_FName(2) = "/tmp/two.txt" : g_TxtChg(2) = 1
        g_Text(5) = "five"
        Type("one")
        Answer(Sub() Main.AllWindowMenu.PerformClick(), Sub(f)
                                                            Dim list = CType(f, ListForm)
                                                            list.No2Check.Checked = True : list.No5Check.Checked = True
                                                            Click("Clear")(f)
                                                        End Sub, Says("選択した面をクリアしますか？", "Yes"))
        Assert.Equal({"one", "", "", ""}, {g_Text(1), g_Text(2), g_FName(2), g_Text(5)})
        Assert.Equal(Tuple.Create(2, "", 0), Run(Function() Tuple.Create(g_Index, Main.MemoBox.Text, g_TxtChg(2))))
    End Sub

    <Fact>
    Public Sub SwapExchangesTheTwoPagesTextsNamesMarksAndCursors()
        g_Text(4) = "four" : g_FName(4) = "/tmp/four.txt" : g_Cursor(4) = 3
        Type("one", 1)
        g_FName(1) = "/tmp/one.txt"
        RunWith(Sub() Main.WindowSwapMenu.PerformClick(), Sub(f)
                                                              Assert.EndsWith("≪+１*≫[ 2 ][ 3 ][+4 ][ 5 ][ 6 ][ 7 ][ 8 ][ 9 ][ 10 ]", CType(f, InputForm).InputLabel.Text)
                                                              Enter("４")(f)
                                                          End Sub)
        Assert.Equal(Tuple.Create(1, "four", 3, "めもめも４ [ 1 ] (/tmp/four.txt)"),
                     Run(Function() Tuple.Create(g_Index, Main.MemoBox.Text, Main.MemoBox.SelectionStart, Main.Text)))
        Assert.Equal(Tuple.Create("one", "/tmp/one.txt", 1, 1), Tuple.Create(g_Text(4), g_FName(4), g_TxtChg(4), g_Cursor(4)))
        RunWith(Sub() Main.WindowSwapMenu.PerformClick(), Enter("1"), Says("現在開いている面は指定できません", "OK"))
        RunWith(Sub() Main.WindowSwapMenu.PerformClick(), Enter("11"), Says("１～１０面の範囲内で指定して下さい", "OK"))
        Assert.Equal(Tuple.Create("four", "one"), Run(Function() Tuple.Create(Main.MemoBox.Text, g_Text(4))))
    End Sub

    <Fact>
    Public Sub PreviousAndNextPageWrapBetweenOneAndTen()
        Run(Sub() Main.BeforeWndwMoveMenu.PerformClick())
        Assert.Equal(10, g_Index)
        Run(Sub() Main.BeforeWndwMoveMenu.PerformClick())
        Assert.Equal(9, g_Index)
        Run(Sub() Main.AfterWndwMoveMenu.PerformClick())
        Run(Sub() Main.AfterWndwMoveMenu.PerformClick())
        Assert.Equal(Tuple.Create(1, 0), Run(Function() Tuple.Create(g_Index, Main.MemoTabControl.SelectedIndex)))
    End Sub
#End Region

#Region "toolbars"
    <Fact>
    Public Sub MainToolbarButtonsRunWhatTheirMenuItemsRun()
        Dim seen As New List(Of String)
        Dim no = Sub(f As Form)
                     seen.Add(Message(f))
                     Click(If(TypeOf f Is ListForm OrElse TypeOf f Is InputForm, "Cancel", "No"))(f)
                 End Sub
        For Each pair In {Tuple.Create(Main.Main4ToolBarButton, Main.PrintMenu), Tuple.Create(Main.Main15ToolBarButton, Main.LockMenu),
                          Tuple.Create(Main.Main16ToolBarButton, Main.NoCloseMenu), Tuple.Create(Main.Main18ToolBarButton, Main.AllWindowMenu),
                          Tuple.Create(Main.Main19ToolBarButton, Main.CompareMenu)}
            RunWith(Sub() Raise(Main.MainToolBar, "OnButtonClick", New ToolBarButtonClickEventArgs(pair.Item1)), no)
            RunWith(Sub() pair.Item2.PerformClick(), no)
            Assert.Equal(seen(seen.Count - 1), seen(seen.Count - 2))
        Next
        Assert.Equal(5, seen.Distinct().Count())
        Run(Sub() Raise(Main.MainToolBar, "OnButtonClick", New ToolBarButtonClickEventArgs(Main.Main14ToolBarButton)))
        Assert.False(Run(Function() Main.SubToolBar1.Visible OrElse Main.SubToolBarDispOnOffMenu.Checked))
    End Sub

    <Fact>
    Public Sub SubToolbarButtonsConvertAsTheirMenuItems()
        Const text = " aBｃ１ア  " & vbCrLf & "  x "
        For Each pair In {Tuple.Create(Main.Sub14ToolBarButton, Main.LowerMenu), Tuple.Create(Main.Sub15ToolBarButton, Main.UpperMenu),
                          Tuple.Create(Main.Sub16ToolBarButton, Main.SnglMenu), Tuple.Create(Main.Sub17ToolBarButton, Main.DblMenu),
                          Tuple.Create(Main.Sub1FToolBarButton, Main.RetRemoveMenu), Tuple.Create(Main.Sub1GToolBarButton, Main.SpcRemoveMenu),
                          Tuple.Create(Main.Sub1HToolBarButton, Main.LSpcRemoveMenu), Tuple.Create(Main.Sub1IToolBarButton, Main.RSpcRemoveMenu)}
            Type(text, 0, text.Length)
            Run(Sub() Raise(Main.SubToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(pair.Item1)))
            Dim byButton = Run(Function() Main.MemoBox.Text)
            Type(text, 0, text.Length)
            Run(Sub() pair.Item2.PerformClick())
            Assert.Equal(Run(Function() Main.MemoBox.Text), byButton)
            Assert.NotEqual(text, byButton)
        Next
    End Sub

    <Fact>
    Public Sub ToolbarHintShowsInTheStatusBar()
        Dim at = Function(b As ToolBarButton) New MouseEventArgs(MouseButtons.None, 0, b.Rectangle.X + 3, b.Rectangle.Y + 3, 0)
        Run(Sub() Raise(Main.MainToolBar, "OnMouseMove", at(Main.Main18ToolBarButton)))
        Assert.Equal("全面内容一覧表示", Run(Function() Main.MainStatusBar.Text))
        Run(Sub() Raise(Main.SubToolBar1, "OnMouseMove", at(Main.Sub14ToolBarButton)))
        Assert.Equal("小文字変換", Run(Function() Main.MainStatusBar.Text))
    End Sub
#End Region

#Region "Options"
    <Fact>
    Public Sub OptionsDialogShowsEachSettingAndCancelKeepsThem()
        Run(Sub() SetOptions(Changed))
        Dim before = If(File.Exists(IniFile), File.ReadAllText(IniFile), Nothing)
        RunWith(Sub() Main.OptionMenu.PerformClick(), Sub(f)
                                                          Dim o = CType(f, OptionForm)
                                                          Assert.Equal(Changed, Shown(o))
                                                          o.YesHeaderRadio.Checked = True : o.WebHomeBox.Text = "x"
                                                          Click("Cancel")(f)
                                                      End Sub)
        Assert.Equal(Changed, Run(Function() Options()))
        Assert.Equal(before, If(File.Exists(IniFile), File.ReadAllText(IniFile), Nothing))
    End Sub

    <Fact>
    Public Sub OptionsOkSavesASettingsFileThatReadsBackTheSame()
        Run(Sub() SetOptions(Defaults))
        RunWith(Sub() Main.OptionMenu.PerformClick(), Sub(f)
                                                          Dim o = CType(f, OptionForm)
                                                          Assert.Equal(Defaults, Shown(o))
                                                          o.NoHeaderRadio.Checked = True : o.NoPassRadio.Checked = True : o.WordJumpRadio.Checked = True
                                                          o.WebHomeBox.Text = "http://example.invalid/memo" : o.NoSubToolRadio.Checked = True
                                                          o.YesErrorRadio.Checked = True : o.DirectFixRadio2.Checked = True : o.NewOpenRadio.Checked = True
                                                          o.YesRCDCrlfRadio.Checked = True : o.MaxSizeBox.Text = "5,000" : o.NoSubFolderRadio.Checked = True
                                                          o.ScrnTitleSizeBox.Text = "12" : o.FExtensionBox.Text = "テキスト(*.txt)|*.txt"
                                                          o.YesCopyRadio.Checked = True : o.TextPartReadCheck.Checked = False
                                                          o.NoOtherProcessRadio.Checked = True : o.NoKeySendRadio.Checked = True
                                                          o.FromTargetLineBox.Text = "2" : o.ToTargetLineBox.Text = "8"
                                                          Click("OK")(f)
                                                      End Sub)
        Assert.Equal(Changed, Run(Function() Options()))
        Assert.True(File.Exists(IniFile))
        ' It takes effect: positions are now counted in characters.
        Type("あい", 2)
        RunWith(Sub() Main.CursorPosMenu.PerformClick(), Click("Cancel", Sub(f) Assert.Equal("3 文字目", CType(f, InputForm).InputBox.Text)))
        ' A restart reads the file back.
        Dim font = Run(Function() Main.MemoBox.Font)
        Run(Sub()
                Dim com As New CommonClass
                com.OptionSetup()
                com.FormatInit()
                Dim setup As New SetupClass
                setup.SetUpLoad()
            End Sub)
        Assert.Equal(Changed, Run(Function() Options()))
        Assert.Equal(font, Run(Function() Main.MemoBox.Font))
    End Sub

    <Fact>
    Public Sub OptionsRefuseALineRangeThatStartsAfterItsEnd()
        Run(Sub() SetOptions(Defaults))
        Answer(Sub() Main.OptionMenu.PerformClick(), Sub(f)
                                                         CType(f, OptionForm).FromTargetLineBox.Text = "5"
                                                         CType(f, OptionForm).ToTargetLineBox.Text = "3"
                                                         Click("OK")(f)
                                                     End Sub, Says("指定行間読込の開始行が終了行を超えています", "OK"), Click("Cancel"))
        Assert.Equal({0, 0}, g_TargetLineNo)
    End Sub

    <Fact>
    Public Sub OptionsDefaultRestoresTheDefaultsAndOffersToDeleteTheFile()
        Run(Sub() SetOptions(Changed))
        Answer(Sub() Main.OptionMenu.PerformClick(), Click("デフォルト"), Says("デフォルトの設定に戻しますか？", "Yes"),
               Says("環境設定ファイルを削除しますか？", "Yes"))
        Assert.Equal(Defaults, Run(Function() Options()))
        Assert.False(g_SetupSaveFLG)
    End Sub
#End Region

    <Fact>
    Public Sub EveryMenuItemShowsItsHintInTheStatusBarWhileSelected()
        Dim hints As New List(Of String)
        For Each top As MenuItem In Run(Function() Main.Menu.MenuItems.Cast(Of MenuItem)().ToList())
            For Each item In top.MenuItems.Cast(Of MenuItem)().Where(Function(i) i.Text <> "-")
                Run(Sub() top.PerformSelect())
                Assert.Equal("", Run(Function() Main.MainStatusBar.Text))
                Run(Sub() item.PerformSelect())
                hints.Add(Run(Function() Main.MainStatusBar.Text))
                Assert.True(hints.Last() <> "", item.Text & " shows no hint")
            Next
        Next
        Assert.Equal(hints.Count, hints.Distinct().Count())
        Run(Sub() Main.FrontMenu.PerformSelect())
        Assert.Equal("ウィンドウを常に最前面に表示", Run(Function() Main.MainStatusBar.Text))
    End Sub

    ''' <summary>Each dialog opens with its OK (AcceptButton) and Cancel buttons inside its client area.</summary>
    <Fact>
    Public Sub DialogsShowTheirOkAndCancelButtonsWhole()
        g_FormatHistory(1) = "ＭＳ ゴシック,9,0,000000,FFFFFF,"
        Dim inside = Sub(f As Form)
                         For Each b In {f.AcceptButton, f.CancelButton}.Cast(Of Control)()
                             Assert.True(f.ClientRectangle.Contains(f.RectangleToClient(b.RectangleToScreen(b.ClientRectangle))), f.Text & ": " & b.Text)
                         Next
                     End Sub
        For Each item In Run(Function() {Main.ViewPercentMenu, Main.FormatHistoryMenu, Main.AllWindowMenu, Main.OptionMenu, Main.GrepSearchMenu})
            RunWith(Sub() item.PerformClick(), Sub(f)
                                                   inside(f)
                                                   CType(f.CancelButton, Button).PerformClick()
                                               End Sub)
        Next
        Run(Sub() Main.LookMenu.PerformClick())
        Run(Sub() inside(SearchForm1))
        Run(Sub() SearchForm1.Visible = False)
    End Sub
End Class

' Handles the view, page and launch menus of the main form. It restores a font and color setting
' from a history list, sets the form's opacity, and shows or hides the sub toolbar and the tab
' strip. It also jumps to, lists, cycles through and swaps the numbered memo pages. Per-page state
' is kept in shared arrays (g_Text, g_Cursor, g_TxtChg, g_FName) indexed by g_Index, and every
' page switch goes through CommonClass.WndwChange. List dialogs are fed through g_SourceForm,
' g_ListTitle, g_ListText and g_ListIndex before ListForm.ShowDialog, and the user's choice comes
' back in g_ListStr. The launch handlers take the selection, or the cursor line read from
' g_TextLine, and hand it to the shell, the browser or a new process of the application.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナ で生成されたコード "

#End Region

#Region " 書式設定の文字入れ替えｻﾌﾞ(2005.7.14) "
    ''' <summary>
    ''' Shows the saved format history in ListForm. On OK, g_ListStr is read as comma-separated
    ''' fields: font name, size, FontStyle integer, fore color in hex, back color in hex.
    ''' </summary>
    Private Sub FormatHistoryMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatHistoryMenu.Click
        Dim intI As Integer = 0
        Dim ObjX As New ListForm

        g_SourceForm = "MainForm.FormatHistoryMenu"

        g_ListTitle = "書式設定" & "　【履歴】"

        g_ListText = Nothing
        Dim res As DialogResult
        Dim FontStyleX As FontStyle
        Dim strArray() As String
        ' Entry 1 is always copied, even when it is empty. The loop stops at the first empty entry
        ' after that, so a history of "a","b","" produces a two-row list.
        For intI = 1 To UBound(g_FormatHistory)
            If intI > 1 And g_FormatHistory(intI) = "" Then
                Exit For
            End If
            ' The array is grown one slot at a time so that list indices match history indices;
            ' element 0 is left unused.
            ReDim Preserve g_ListText(intI)
            g_ListText(intI) = g_FormatHistory(intI)
        Next
        g_ListIndex = 0

        res = ObjX.ShowDialog(Me)
        If res = DialogResult.OK Then
            ' Example: "Arial,9,1,0,FF" gives Arial at 9 points, style 1 (Bold), fore color 0 and
            ' back color &HFF. A missing field throws here, and nothing in this handler catches
            ' it.
            strArray = Split(g_ListStr, ",")
            FontStyleX = CType(CInt(strArray(2)), FontStyle)
            MemoBox.Font = New Font(strArray(0), CSng(strArray(1)), FontStyleX)
            ' The "&H" prefix makes CInt parse the field as hex. FromWin32 reads the value as
            ' 0x00BBGGRR, so "FF" means red, not blue.
            MemoBox.ForeColor = ColorTranslator.FromWin32(CInt("&H" & strArray(3)))
            MemoBox.BackColor = ColorTranslator.FromWin32(CInt("&H" & strArray(4)))
        End If

    End Sub
#End Region


    Private Sub ViewPercentMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewPercentMenu.Click
        Dim ClsA As New CommonClass
        Dim ViewPercent As String = ""
        Dim OneOfPercent As Integer = 0
        ' CDec avoids binary rounding in the default text. With a Double, 0.29 * 100 gives
        ' 28.999…, which Int would cut to 28; with a Decimal it gives 29, so the box shows "29 %".
        ViewPercent = CStr(Int(CDec(Opacity) * 100)) & " %"
        '入力ダイアログでの処理(2005.11.14)
        If ClsA.IntInputBox("透過度を何％にしますか？（0% ～ 100%）", "透過度", OneOfPercent, ViewPercent, False, True, Nothing, 0, False, "", False, "", False, False, "", False) Then
            ' When the box returns True, OneOfPercent holds the typed integer. Values from 0 to
            ' 100 are applied; anything outside that range gets an error message and leaves
            ' Opacity unchanged.
            If OneOfPercent >= 0 And OneOfPercent <= 100 Then
                ' The / operator returns a Double, so an input of 50 sets Opacity to 0.5.
                Me.Opacity = OneOfPercent / 100
            Else
                ClsA.ErrorMsgOut("０％～１００％の範囲で入力して下さい", "めもめも４")
            End If
        End If

    End Sub

    Private Sub SubToolBarDispOnOffMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubToolBarDispOnOffMenu.Click
        ' The toolbar's state is read from MemoBox's Y position rather than from
        ' SubToolBar1.Visible. If the memo sits directly below the main toolbar and the tab
        ' control, the sub toolbar counts as hidden, so it is shown and both controls move down by
        ' its height. Any other Y counts as shown.
        If (MemoBox.Location.Y = MainToolBar.Size.Height + MemoTabControl.Size.Height) Then
            SubToolBarDispOnOffMenu.Checked = True
            SubToolBar1.Visible = True
            MemoTabControl.Location = New Point(0, MainToolBar.Size.Height + SubToolBar1.Size.Height)
            MemoBox.Location = New Point(0, MainToolBar.Size.Height + SubToolBar1.Size.Height + MemoTabControl.Size.Height)

        Else
            SubToolBarDispOnOffMenu.Checked = False
            SubToolBar1.Visible = False
            MemoTabControl.Location = New Point(0, MainToolBar.Size.Height)
            MemoBox.Location = New Point(0, MainToolBar.Size.Height + MemoTabControl.Size.Height)

        End If

        ' Runs the resize handler so the layout is recomputed for the new offsets. It passes
        ' Nothing for the event args, so that handler must not use e.
        Call MainForm_Resize(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Changes only the tab control's visibility; unlike the sub-toolbar handler, it does not move
    ''' MemoBox.
    ''' </summary>
    Private Sub TabDispOnOffMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabDispOnOffMenu.Click
        With MemoTabControl
            If .Visible = True Then
                TabDispOnOffMenu.Checked = False
                .Visible = False
            Else
                TabDispOnOffMenu.Checked = True
                .Visible = True
            End If
        End With
    End Sub

#Region " ﾒﾆｭｰ及びﾂｰﾙﾊﾞｰ関係処理ｻﾌﾞﾙｰﾁﾝ "

    ''' <summary>
    ''' Each fixed page menu, No1 to No10, calls WndwChange only when the requested page is not
    ''' already current.
    ''' </summary>
    Private Sub No1Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No1Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 1 Then
            Call ClsA.WndwChange(1)
        End If

    End Sub

    Private Sub No2Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No2Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 2 Then
            Call ClsA.WndwChange(2)
        End If

    End Sub

    Private Sub No3Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No3Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 3 Then
            Call ClsA.WndwChange(3)
        End If

    End Sub

    Private Sub No4Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No4Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 4 Then
            Call ClsA.WndwChange(4)
        End If

    End Sub

    Private Sub No5Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No5Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 5 Then
            Call ClsA.WndwChange(5)
        End If

    End Sub

    Private Sub No6Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No6Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 6 Then
            Call ClsA.WndwChange(6)
        End If

    End Sub

    Private Sub No7Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No7Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 7 Then
            Call ClsA.WndwChange(7)
        End If

    End Sub

    Private Sub No8Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No8Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 8 Then
            Call ClsA.WndwChange(8)
        End If

    End Sub

    Private Sub No9Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No9Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 9 Then
            Call ClsA.WndwChange(9)
        End If

    End Sub

    Private Sub No10Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles No10Menu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        If g_Index <> 10 Then
            Call ClsA.WndwChange(10)
        End If

    End Sub

    ''' <summary>
    ''' Lists every page in ListForm. For the current page it uses the live MemoBox text instead of
    ''' g_Text, so unsaved edits appear in the list.
    ''' </summary>
    Private Sub AllWindowMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllWindowMenu.Click
        Dim ClsA As New CommonClass
        'テキストボックスのテキストの内容を入れ替える
        Dim intI As Integer = 0
        Dim ObjX As New ListForm

        g_SourceForm = "MainForm.AllWindowMenu"

        g_ListTitle = "内容一覧表示" & "　【全面】"

        g_ListText = Nothing
        For intI = 1 To UBound(g_Text)
            ReDim Preserve g_ListText(intI)
            If intI = g_Index Then
                g_ListText(intI) = MemoBox.Text
            Else
                g_ListText(intI) = g_Text(intI)
            End If
        Next
        ' The list index is zero-based: if page 3 is current, row 2 is preselected.
        g_ListIndex = g_Index - 1

        Dim res As DialogResult
        res = ObjX.ShowDialog(Me)
        If res = DialogResult.OK Then
            ' g_ListStr is converted with CInt and used as a page number. Text that is not numeric
            ' throws, and this handler has no Try.
            Call ClsA.WndwChange(CInt(g_ListStr))
        End If

    End Sub

    '面入れ替えｻﾌﾞ
    Private Sub WindowSwapMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WindowSwapMenu.Click
        ' Swaps the contents, cursor, change flag and file name of the current page with those of
        ' a page the user enters.
        Dim ClsA As New CommonClass
        Dim intCrsr As Integer
        Dim strFName As String
        Dim TmpIndx As Integer
        Dim IndexOrg As Integer
        Dim strText As String
        Dim intChg As Integer
        Dim StrC As New StringClass
        'テキストボックスのテキストの内容を入れ替える

        TmpIndx = g_Index

        ' The prompt includes the text returned by StrC.FreeWindowGet for the current page.
        If ClsA.IntInputBox("何面と入れ替えますか？" & vbCrLf & vbCrLf & StrC.FreeWindowGet(g_Index), "面入替", IndexOrg, "", False, False, Nothing, 0, False, "", False, "", False, False, "", False) Then
            ' The page range is 1 to c_MaxWndws (10), the pages g_Text holds.
            If IndexOrg >= 1 And IndexOrg <= c_MaxWndws Then
                If IndexOrg <> TmpIndx Then
                    ' Switches to the target page and straight back, so WndwChange has run for
                    ' both pages before any array entry is read.
                    Call ClsA.WndwChange(IndexOrg)   'Tmp
                    Call ClsA.WndwChange(TmpIndx)   'Orgの内容をTmpに移す

                    'Orgの内容を確保
                    strText = g_Text(IndexOrg)
                    intCrsr = g_Cursor(IndexOrg)
                    intChg = g_TxtChg(IndexOrg)
                    strFName = g_FName(IndexOrg)
                    'OrgにTmpの内容を入れる
                    g_Text(IndexOrg) = g_Text(TmpIndx)
                    g_Cursor(IndexOrg) = g_Cursor(TmpIndx)
                    g_TxtChg(IndexOrg) = g_TxtChg(TmpIndx)
                    g_FName(IndexOrg) = g_FName(TmpIndx)

                    ' The form shows page 5 before page 2's entries are overwritten with the saved
                    ' values. The switch back to page 2 then displays page 5's old contents, so
                    ' the user ends on the original page number.
                    Call ClsA.WndwChange(IndexOrg)   'Orgの表示をする
                    'TmpにOrgの内容を入れる
                    g_Text(TmpIndx) = strText
                    g_Cursor(TmpIndx) = intCrsr
                    g_TxtChg(TmpIndx) = intChg
                    g_FName(TmpIndx) = strFName

                    Call ClsA.WndwChange(TmpIndx)   'Tmpの表示をする
                Else
                    ' Choosing the current page is refused, because a swap with itself would do
                    ' nothing.
                    ClsA.ErrorMsgOut("現在開いている面は指定できません", "めもめも４")
                End If
            Else
                ClsA.ErrorMsgOut("１～１０面の範囲内で指定して下さい", "めもめも４")
            End If
        End If


    End Sub

    '前窓移動ｻﾌﾞ
    Private Sub BeforeWndwMoveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeforeWndwMoveMenu.Click
        Dim ClsA As New CommonClass
        Dim BeforeIndex As Integer

        ' Moves to the previous page, wrapping from page 1 to page c_MaxWndws.
        BeforeIndex = g_Index - 1

        If BeforeIndex < 1 Then BeforeIndex = c_MaxWndws

        Call ClsA.WndwChange(BeforeIndex)

    End Sub

    '次窓移動ｻﾌﾞ
    Private Sub AfterWndwMoveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfterWndwMoveMenu.Click
        Dim ClsA As New CommonClass
        Dim AfterIndex As Integer

        ' Moves to the next page, wrapping from page c_MaxWndws to page 1.
        AfterIndex = g_Index + 1

        If AfterIndex > c_MaxWndws Then AfterIndex = 1

        Call ClsA.WndwChange(AfterIndex)

    End Sub

    'CurFile()の手前に表示(2003.6.28)
    Private Sub AddressMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddressMenu.Click, CMAddressMenu.Click
        ' Opens the selection with the shell. In a multi-line selection, each non-empty line is
        ' opened only if it exists as a file or directory. A single-line selection is passed on
        ' without that check.
        Dim ClsA As New CommonClass
        Dim StrTmp As String
        Dim intI As Integer
        Dim strArray() As String = Nothing

        intI = 0
        StrTmp = ""

        Try
            If MemoBox.SelectedText <> "" Then
                strArray = Split(MemoBox.SelectedText, vbCrLf)
                ' UBound above 0 means the selection contains at least one CrLf. A selection that
                ' ends in CrLf produces a trailing empty element, which the inner test skips.
                If UBound(strArray) > 0 Then
                    For intI = 0 To UBound(strArray)
                        StrTmp = strArray(intI)
                        If StrTmp <> "" Then
                            If IO.File.Exists(StrTmp) = True Or IO.Directory.Exists(StrTmp) = True Then
                                ClsA.ShellStart(StrTmp)
                            End If
                        End If
                    Next
                Else
                    ClsA.ShellStart(MemoBox.SelectedText)
                End If
            End If
        Catch exp As Exception
            ClsA.CriticalMsgOut("【例外】関連付け起動" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & exp.Message, "例外処理")
        End Try

        ' EffectDecide runs after the Try block, so it is reached even when the launch throws.
        Call ClsA.EffectDecide()

    End Sub

    'CurFile()の手前に表示(2003.6.28)
    Private Sub CurAddressMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurAddressMenu.Click, CMCurAddressMenu.Click
        Dim ClsA As New CommonClass
        Dim ColumnNo As Integer = 0
        Dim LineNo As Integer = 0

        ' LineNo, as returned by CursorPositionGet, is the index used into g_TextLine. This call
        ' sits outside the Try, so any exception it raises is not handled here.
        Call ClsA.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, ColumnNo, LineNo, 0)

        Try
            ' g_TextLine is indexed by the value CursorPositionGet writes into LineNo, and the
            ' trimmed line is passed on without an existence check.
            If Trim(g_TextLine(LineNo)) <> "" Then
                ClsA.ShellStart(Trim(g_TextLine(LineNo)))
            End If
        Catch exp As Exception
            ClsA.CriticalMsgOut("【例外】関連付け起動" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & exp.Message, "例外処理")
        End Try
    End Sub

    'WebMenu_Click()の手前に表示(2003.6.28)
    Private Sub WebMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebMenu.Click, CMWebMenu.Click
        Dim ClsA As New CommonClass

        'テキストボックスの選択文字列を渡してWeb参照
        Try
            ' Line breaks are removed rather than turned into spaces, so a selection of "abc" and
            ' "def" on two lines is opened as "abcdef".
            Call ClsA.WebNewWindowOpen(MemoBox.SelectedText.Replace(vbCrLf, ""))   'Ver.1.0.0
        Catch exp As Exception
            ClsA.CriticalMsgOut("【例外】Ｗｅｂ起動" & vbCrLf & vbCrLf & "※必要なＤＬＬの確認をして下さい" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & exp.Message, "例外処理")
        End Try
        Call ClsA.EffectDecide()

    End Sub

    'WebMenu_Click()の手前に表示(2003.6.28)
    Private Sub CurWebMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurWebMenu.Click, CMCurWebMenu.Click
        Dim ClsA As New CommonClass
        Dim ColumnNo As Integer = 0
        Dim LineNo As Integer = 0

        'カーソル行の文字列を渡してWeb参照
        Try
            Call ClsA.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, ColumnNo, LineNo, 0)
            ' An empty cursor line falls back to the home page handler, which opens
            ' g_WebHomeAddress.
            If Trim(g_TextLine(LineNo)) = "" Then
                Call WebHomeMenu_Click(sender, e)
            Else
                Call ClsA.WebNewWindowOpen(Trim(g_TextLine(LineNo)))   'Ver.1.0.0
            End If
        Catch exp As Exception
            ClsA.CriticalMsgOut("【例外】Ｗｅｂ起動" & vbCrLf & vbCrLf & "※必要なＤＬＬの確認をして下さい" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & exp.Message, "例外処理")
        End Try

    End Sub

    'WebHome起動(2004.5.6)
    Private Sub WebHomeMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebHomeMenu.Click, CMWebHomeMenu.Click, CMWebHomeNewMenu.Click
        Dim ClsA As New CommonClass
        Try
            Call ClsA.WebNewWindowOpen(g_WebHomeAddress)   'Ver.1.0.0
        Catch exp As Exception
            ClsA.CriticalMsgOut("【例外】Ｗｅｂ起動" & vbCrLf & vbCrLf & "※必要なＤＬＬの確認をして下さい" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & exp.Message, "例外処理")
        End Try

    End Sub

    '選択文字列のファイルをめもめもで開く
    Private Sub Memo2Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Memo2Menu.Click, CMMemo2Menu.Click
        ' Opens each non-empty selected line as a file in this application. Each line is split on
        ' " >> ": the first part is the path, and the second part, or "0" when there is none, is
        ' passed after it. The form's X, Y, width and height follow as further arguments.
        Dim ClsA As New CommonClass
        Dim strParam() As String
        Dim intI As Integer
        Dim strArray() As String
        Dim ClsS As New SetupClass

        strArray = Nothing
        intI = 0
        strParam = Nothing

        ' Settings are saved before any page is opened or any process is started.
        Call ClsS.SetUpSave()

        Try
            If MemoBox.SelectedText <> "" Then
                strArray = Split(MemoBox.SelectedText, vbCrLf)
                For intI = 0 To UBound(strArray)
                    If strArray(intI) <> "" Then
                        strParam = Nothing
                        ' Example: "C:\a.txt >> 12" gives ("C:\a.txt", "12"). Parts after a second
                        ' " >> " are ignored by the launch code.
                        strParam = Split(strArray(intI), " >> ")
                        If UBound(strParam) > 0 Then
                            ' With the flag at 0, the file opens in a page of this form when
                            ' FreeWndwJudge(True) returns True, and in a new process otherwise.
                            ' Any other flag value always starts a new process.
                            If g_Memo2DoOpenFLG = 0 Then
                                If Not ClsA.FreeWndwJudge(True) Then
                                    System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & strParam(1) & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                                Else
                                    ' NextWndwTextOpen receives the whole split array, which has
                                    ' one element when there is no " >> ".
                                    Call NextWndwTextOpen(strParam)
                                End If
                            Else
                                System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & strParam(1) & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                            End If
                        Else
                            If g_Memo2DoOpenFLG = 0 Then
                                If Not ClsA.FreeWndwJudge(True) Then
                                    System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & "0" & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                                Else
                                    Call NextWndwTextOpen(strParam)
                                End If
                            Else
                                System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & "0" & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                            End If
                        End If
                    End If
                Next
            End If
        Catch exp As Exception
            ClsA.CriticalMsgOut("【例外】めもめも起動" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & exp.Message, "例外処理")
        End Try

        Call ClsA.EffectDecide()

    End Sub

    'カーソル行のファイルをめもめもで開く
    Private Sub CurMemo2Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurMemo2Menu.Click, CMCurMemo2Menu.Click
        ' Does the same for the trimmed cursor line. When that line is empty, flag 1 opens a new
        ' instance through NewMemo2Menu_Click and flag 0 does nothing.
        Dim ClsA As New CommonClass
        Dim strParam() As String
        Dim ColumnNo, LineNo As Integer
        Dim ClsS As New SetupClass

        ColumnNo = 0
        LineNo = 0
        strParam = Nothing

        Call ClsS.SetUpSave()

        Call ClsA.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, ColumnNo, LineNo, 0)

        Try
            If Trim(g_TextLine(LineNo)) = "" Then
                If g_Memo2DoOpenFLG = 1 Then
                    Call NewMemo2Menu_Click(sender, e)
                End If
            Else
                ' The line is trimmed before splitting, so spaces around the path are dropped.
                ' Spaces next to the " >> " separator are kept as part of the separator match.
                strParam = Split(Trim(g_TextLine(LineNo)), " >> ")
                If UBound(strParam) > 0 Then
                    If g_Memo2DoOpenFLG = 0 Then
                        If Not ClsA.FreeWndwJudge(True) Then
                            System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & strParam(1) & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                        Else
                            Call NextWndwTextOpen(strParam)
                        End If
                    Else
                        System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & strParam(1) & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                    End If
                Else
                    If g_Memo2DoOpenFLG = 0 Then
                        If Not ClsA.FreeWndwJudge(True) Then
                            System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & "0" & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                        Else
                            Call NextWndwTextOpen(strParam)
                        End If
                    Else
                        System.Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", """" & strParam(0) & """" & Space(1) & "0" & Space(1) & CStr(Me.Location.X) & Space(1) & CStr(Me.Location.Y) & Space(1) & CStr(Me.Size.Width) & Space(1) & CStr(Me.Size.Height))
                    End If
                End If
            End If
        Catch exp As Exception
            ClsA.CriticalMsgOut("【例外】めもめも起動" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & exp.Message, "例外処理")
        End Try

    End Sub

#End Region


End Class

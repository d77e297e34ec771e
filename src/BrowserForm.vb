''' <summary>
''' Runs a tabbed web-browser window that sits alongside MainForm1 and copies its opacity and bounds
''' on load. A single WebBrowser control serves every tab. f_TabUrlInfo keeps one address per tab:
''' it is written whenever a page completes and read back in SelectedIndexChanged, so switching tabs
''' reloads that tab's last page. NewTabWebOpen is the only path that adds tabs, and closing tabs
''' disposes every page and re-adds the remaining ones through it. f_NewTabAddFLG stops
''' SelectedIndexChanged from navigating while tabs are added or rebuilt, and f_ResizeFLG lets a
''' browser resize re-run the form layout only once per completed page.
''' </summary>
Public Class BrowserForm

#Region "フィールド宣言"
    '
    Dim f_ResizeFLG As Boolean = True          'サイズ変更中フラグ（初期設定ＯＮ）
    ''' <summary>
    ''' Width below which ChangeButton stops following the right edge of the form; see
    ''' BrowserForm_Resize.
    ''' </summary>
    Dim f_BrowserFormWidth As Integer = 600    'ブラウザー初期起動サイズ
    ''' <summary>
    ''' Holds the index of the last tab. It is 0 with one tab and -1 while tabs are being rebuilt.
    ''' </summary>
    Dim f_LastTabIndex As Integer = 0           '最終タブ番号
    ''' <summary>
    ''' Index matches tab index, so the array length is always f_LastTabIndex + 1. SelectedIndexChanged
    ''' navigates from this array, so it must be grown before a new tab is selected.
    ''' </summary>
    Dim f_TabUrlInfo(0) As String           'タブ側で記録しておくURL情報（タブ閉じる動作時に二重読込がおきない様にする）
    ''' <summary>
    ''' While True, SelectedIndexChanged does nothing, so selecting or disposing tabs inside
    ''' NewTabWebOpen or the close rebuild does not navigate from a half-built f_TabUrlInfo.
    ''' </summary>
    Dim f_NewTabAddFLG As Boolean = False   '新しいタブ追加動作中フラグ
    ''' <summary>
    ''' Set by NewTabMoveCheck_Click and passed as the last argument to the input box in
    ''' NewWindowButton_Click.
    ''' </summary>
    Dim f_NoMoveNewOpen As Boolean = False  '新タブ追加時に動作を移さない様にするフラグ
    '
    '---<定数>---
    Const fc_TabName As String = "Web"
#End Region

#Region "フォームロード"

    ''' <summary>
    ''' f_LastTabIndex is 0 here, so the first tab is named "Web1", and its URL is stored before
    ''' navigating.
    ''' </summary>
    Private Sub BrowserForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        '透過度
        Me.Opacity = MainForm1.Opacity
        '
        'サイズ変更中フラグ
        f_ResizeFLG = True
        ' Joined here, not by Handles: adding the control to the hidden form in InitializeComponent raises VisibleChanged with Visible False.
        AddHandler WebBrowser.VisibleChanged, AddressOf WebBrowser_VisibleChanged
        '
        'タイトル
        Me.WebTabControl.SelectedTab.Text = fc_TabName & f_LastTabIndex + 1        'Selectedタブをあわせて書き換える
        '
        'WEBブラウザーホーム画面表示
        '
        'タブ側で記録
        f_TabUrlInfo(f_LastTabIndex) = g_WebAddress
        'ＵＲＬ遷移
        WebBrowser.Navigate(g_WebAddress)
        '
        'タブ表示修正
        WebTabTextDisplay()
        '
        'フォーム位置補正
        Me.DesktopBounds = New Rectangle(MainForm1.Location.X, MainForm1.Location.Y, (MainForm1.Size.Width), MainForm1.Size.Height)
        '
        'メインにフォーカスを戻す
        MainForm1.Activate()
        ' ActiveControl only chooses which control has focus when this form is active; it does not
        ' bring this form in front of the main form activated above.
        Me.ActiveControl = Me.WebBrowser
    End Sub
#End Region

#Region "ユーザー操作"
    ''' <summary>
    ''' Fits the tab strip and the browser to the inner width, which is the form width minus both
    ''' side borders. The browser height leaves room for the controls above it plus
    ''' SystemInformation.MinimumWindowSize.Height. With a 4-pixel frame border and an 800-pixel
    ''' width, ChangeButton sits at x = 800 − (8 + its width). At a width of 500 it stays at 600 −
    ''' (8 + its width), where a 600-wide form would put it. WebBrowser_Resize also calls this
    ''' method.
    ''' </summary>
    Private Sub BrowserForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        '
        Dim l_BorderWidth As Integer
        Dim l_MinimumWindowHeight As Integer
        '
        'ウィンドウサイズ制御
        l_BorderWidth = SystemInformation.FrameBorderSize.Width * 2
        l_MinimumWindowHeight = SystemInformation.MinimumWindowSize.Height
        '
        'タブコントロール
        Me.WebTabControl.Size = New System.Drawing.Size(Size.Width - l_BorderWidth, WebTabControl.Size.Height)
        'ブラウザ本体
        Me.WebBrowser.Size = New System.Drawing.Size(Size.Width - l_BorderWidth, Size.Height - (l_MinimumWindowHeight + WebBrowser.Location.Y))
        '
        '本体移動ボタン
        If Size.Width > f_BrowserFormWidth Then
            '最大時
            Me.ChangeButton.Location = New System.Drawing.Point(Size.Width - (l_BorderWidth + ChangeButton.Size.Width), 0)
        Else
            '非最大時
            Me.ChangeButton.Location = New System.Drawing.Point(f_BrowserFormWidth - (l_BorderWidth + ChangeButton.Size.Width), 0)
        End If

    End Sub

    Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackButton.Click
        '
        Dim l_CommonClass As New CommonClass
        '
        '戻る 再表示
        Try
            ' GoBack's Boolean result is not checked, so having no earlier page shows no message;
            ' only an exception reaches the Catch.
            WebBrowser.GoBack()
        Catch ex As Exception
            l_CommonClass.ErrorMsgOut("戻れません", "めもめも４")
        End Try

    End Sub

    Private Sub GoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoButton.Click
        '
        Dim l_CommonClass As New CommonClass
        '
        '次へ 再表示
        Try
            ' As with GoBack, a False result from GoForward passes silently.
            WebBrowser.GoForward()
        Catch ex As Exception
            l_CommonClass.ErrorMsgOut("進めません", "めもめも４")
        End Try
    End Sub

    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        '
        Dim l_CommonClass As New CommonClass
        Dim l_StringClass As New StringClass
        '
        '更新ボタン
        Try
            WebBrowser.Refresh()
            ' Refresh only starts the reload, so the address added to g_InputHistory is the one
            ' shown when the button was pressed.
            l_StringClass.TextHistoryControl(WebBrowserUrlGet(), g_InputHistory)
        Catch ex As Exception
            l_CommonClass.CriticalMsgOut("【例外】更新ボタン押下" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
        End Try
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        '
        'ストップボタン
        WebBrowser.Stop()
        '
    End Sub

    Private Sub ViewPercentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPercentButton.Click
        '
        Dim l_CommonClass As New CommonClass
        ' An Opacity of 0.755 gives the default text "75 %", because Int truncates.
        Dim l_DefText As String = Int(CDec(Opacity) * 100) & " %"
        Dim l_ViewOpacity As Integer = 0
        '
        '透過度入力用
        If l_CommonClass.IntInputBox("透過度を何％にしますか？（0% ～ 100%）", "透過度", l_ViewOpacity, l_DefText, False, True, Me) Then
            If l_ViewOpacity >= 0 And l_ViewOpacity <= 100 Then
                ' An entry of 40 becomes Opacity 0.4. An entry of 0 passes the range check and
                ' makes the window fully transparent.
                Me.Opacity = l_ViewOpacity / 100
            Else
                l_CommonClass.ErrorMsgOut("０％～１００％の範囲で入力して下さい", "めもめも４")
            End If
        End If
    End Sub

    Private Sub WebHomeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebHomeButton.Click
        '
        'ホーム読込
        WebBrowser.Navigate(g_WebHomeAddress)
        '
    End Sub

    Private Sub UrlButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UrlButton.Click
        '
        Dim l_CommonClass As New CommonClass
        Dim l_ViewURL As String = ""
        '
        'タブに表示されているＵＲＬで読込
        If l_CommonClass.StrInputBox("現在のタブで開きたいＵＲＬを入力して下さい", "ＵＲＬ編集・履歴選択", l_ViewURL, WebBrowserUrlGet(), False, True, False, "", Me) Then
            ' The box is prefilled with the current page's address, and the page changes only when
            ' the box returns True.
            WebBrowser.Navigate(l_ViewURL)
        End If
    End Sub

    Private Sub StrSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrSizeButton.Click
        '
        Dim l_CommonClass As New CommonClass
        '
        'インデント更新（０～４の５段階にする）
        g_WebStrSize = g_WebStrSize + 1
        ' The size level cycles from 0 to 4: a press at 4 gives 5, which wraps back to 0.
        If g_WebStrSize > 4 Then
            g_WebStrSize = 0
        End If
        Try
            ' Calls the completion handler directly to relabel StrSizeButton and apply the new
            ' size to the current page. The handler never reads its event argument, so passing
            ' Nothing is harmless.
            WebBrowser_DocumentCompleted(sender, Nothing)
        Catch ex As Exception
            l_CommonClass.CriticalMsgOut("【例外】文字サイズ変更できません" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
        End Try

    End Sub

    Private Sub NewWindowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewWindowButton.Click
        '
        Dim l_OutputString As String = ""
        Dim l_CommonClass As New CommonClass
        '
        'ユーザーに入力をさせる
        If l_CommonClass.StrInputBox("新しいタブで開きたいＵＲＬを入力して下さい", "新しいタブで開く", l_OutputString, g_WebHomeAddress, False, True, False, "", Me, , , , , , False, True, "新しいウィンドウで開く", f_NoMoveNewOpen) Then
            ' g_WideUseCheck, not a value held by this form, decides between opening another
            ' window and opening a new tab.
            If g_WideUseCheck Then
                '
                '新しいウィンドウ
                l_CommonClass.WebNewWindowOpen(l_OutputString)
                '
            Else
                '
                '新しいタブ
                NewTabWebOpen(l_OutputString)
            End If
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' Also bound to double-clicking the tab strip. Every tab is disposed and the ones not named
    ''' are rebuilt in their old order, so the remaining tabs are renumbered from Web1.
    ''' </summary>
    Private Sub TabCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabCloseButton.Click, WebTabControl.DoubleClick
        '
        Dim l_CommonClass As New CommonClass
        Dim i As Integer = 0
        ' Captured before anything is disposed, because the tab count drops as pages are disposed.
        Dim l_TabCount As Integer = WebTabControl.TabCount
        Dim l_CloseTabNo As String = ""
        Dim l_OrChar As String = "/"
        Dim l_Split() As String
        Dim l_CloseTabFLG As Boolean
        Dim intBuff As Integer = 0
        Dim l_TabUrlBuff() As String
        '
        If l_CommonClass.StrInputBox("何番のタブ（Web）を閉じますか？" & vbCrLf & vbCrLf & "＜補足説明＞" & vbCrLf & "・ＯＲ条件指定で複数タブを閉じる事が可能" & vbCrLf & "・開いている最大タブ数より大きい数字を入力すると全てのタブを閉じる事が可能", "指定タブを閉じる", l_CloseTabNo, (WebTabControl.SelectedIndex + 1), False, True, False, "", Me, 0, True, l_OrChar) Then
            'タブ配列登録（重複対応のため）
            l_Split = Split(l_CloseTabNo, l_OrChar)
            'チェック体制・・
            For i = 0 To UBound(l_Split)
                '数値判定
                If IsNumeric(l_Split(i)) Then
                    ' Any bad entry ends the whole operation before a tab is touched, so an input
                    ' of "2/x" closes nothing.
                    If CInt(l_Split(i)) <= 0 Then
                        l_CommonClass.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
                        Exit Sub
                    Else
                        ' f_LastTabIndex + 1 is the number of open tabs, so with 3 tabs an entry of 5
                        ' offers to close all. If accepted, the list is replaced with 1, 2, 3.
                        If CInt(l_Split(i)) > f_LastTabIndex + 1 Then
                            '全部
                            If l_CommonClass.TwoSelectBox("全てのタブを閉じますか？", "めもめも４") Then
                                ' Erase sets l_Split to Nothing, and ReDim Preserve regrows it one
                                ' element per tab. Exit For skips the remaining entries, which are
                                ' no longer in the array.
                                Erase l_Split
                                For intBuff = 1 To f_LastTabIndex + 1
                                    ReDim Preserve l_Split(intBuff - 1)
                                    l_Split(intBuff - 1) = intBuff
                                Next
                                Exit For
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    l_CommonClass.ErrorMsgOut("数値を入力して下さい", "めもめも４")
                    Exit Sub
                End If
            Next
            '
            'タブ記録が最後を消した時
            NewTabMoveCheck.Checked = True
            ' Checked = True makes each NewTabWebOpen below select and load its tab, so the last
            ' rebuilt tab ends up shown. The value -1 lets the first NewTabWebOpen bring the index
            ' to 0.
            f_LastTabIndex = -1
            '
            'タブ記録削除
            l_TabUrlBuff = f_TabUrlInfo
            ' l_TabUrlBuff still refers to the old array, so the addresses survive. NewTabWebOpen
            ' regrows f_TabUrlInfo from nothing as it re-adds tabs.
            Erase f_TabUrlInfo
            '
            '削除
            i = 0   'カウンタ初期化
            ' NewTabWebOpen clears this flag when it returns, but each later call sets it again
            ' before touching the tabs.
            f_NewTabAddFLG = True   'タブ追加動作抑制（設置）
            '
            '全タブ削除
            For intBuff = l_TabCount - 1 To 0 Step -1
                ' Pages are disposed from the last index down, so each remaining index still names
                ' a live page.
                WebTabControl.TabPages(intBuff).Dispose()
            Next
            '
            '設置作業
            For intBuff = 0 To UBound(l_TabUrlBuff)

                'チェックフラグ初期化
                l_CloseTabFLG = False
                For i = 0 To UBound(l_Split)
                    ' With 3 tabs and the input "2/2", tab 2 matches and is skipped, while tabs 1
                    ' and 3 are re-added as Web1 and Web2. A duplicate entry just matches again.
                    If CInt(l_Split(i)) = intBuff + 1 Then
                        l_CloseTabFLG = True
                        Exit For
                    End If
                Next
                '
                If Not l_CloseTabFLG Then
                    '設置
                    NewTabWebOpen(l_TabUrlBuff(intBuff))
                End If
            Next
            '
            'タブが全て削除された時
            If f_LastTabIndex < 0 Then
                If l_CommonClass.TwoSelectBox("ブラウザを閉じますか？", "めもめも４") Then
                    Me.Close()
                Else
                    ' Declining leaves one new tab on the home address, so the form never stays
                    ' with zero tabs.
                    NewTabWebOpen(g_WebHomeAddress)
                End If
            End If
            '
            f_NewTabAddFLG = False  'タブ追加動作抑制を解除
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' Unchecking the box asks once whether new windows should be opened, while checking it always
    ''' clears the flag.
    ''' </summary>
    Private Sub NewTabMoveCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTabMoveCheck.Click
        '
        Dim l_CommonClass As New CommonClass
        '
        'チェックボックス変更したらフラグ変更
        If NewTabMoveCheck.Checked Then
            '
            'チェックされている時
            f_NoMoveNewOpen = False
        Else
            '
            'チェックされていない時
            If l_CommonClass.TwoSelectBox("新しいウィンドウを開く様にしますか？", "めもめも４") Then
                f_NoMoveNewOpen = True
            Else
                f_NoMoveNewOpen = False
            End If
        End If
    End Sub

    Private Sub ChangeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeButton.Click
        '
        '最小化
        Me.WindowState = FormWindowState.Minimized
        'Activateする前の初期表示位置が画面外だとそこに持っていかれる。　なのでActivateする前に表示位置補正する事。
        MainForm1.Activate()
    End Sub

    ''' <summary>
    ''' Runs on every completed load and whenever StrSizeButton calls it. It sets the form title and
    ''' the tab tooltip, stores the address for the selected tab, adds it to the history, and
    ''' reapplies the 0–4 text size.
    ''' </summary>
    Private Sub WebBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser.DocumentCompleted
        '
        'ドキュメント終了コントロール
        '
        Dim l_StringClass As New StringClass
        '
        'タイトル表示
        If g_ScrnTitleSize = 0 Then
            Me.Text = WebBrowserUrlGet()
        Else
            ' With g_ScrnTitleSize at 10, the title is "⇒" plus the last 10 characters of the
            ' address; Right returns the whole string when it is shorter.
            Me.Text = "⇒" & Microsoft.VisualBasic.Right(WebBrowserUrlGet(), g_ScrnTitleSize)
        End If
        'タブの方にもツールチップ
        WebTabControl.SelectedTab.ToolTipText = Me.Text
        'タブの方にも記録しておき（戻る進む等に仕えるから）
        f_TabUrlInfo(WebTabControl.SelectedIndex) = WebBrowserUrlGet()

        '履歴登録
        l_StringClass.TextHistoryControl(WebBrowserUrlGet(), g_InputHistory)
        '
        '文字サイズインデント表示変更
        Select Case g_WebStrSize
            Case 0
                StrSizeButton.Text = "最小"
            Case 1
                StrSizeButton.Text = "小"
            Case 2
                StrSizeButton.Text = "中"
            Case 3
                StrSizeButton.Text = "大"
            Case 4
                StrSizeButton.Text = "最大"
        End Select
        'インデント大きさを変更
        WebBrowser.ActiveXInstance.ExecWB(19, 2, g_WebStrSize, Nothing)
        'インデント大きさを変更をすると以降インデント変更イベントが無視されるためフォーカスをセット
        WebBrowser.Focus()
        '
        f_ResizeFLG = True                          'サイズ変更可
    End Sub

    ''' <summary>
    ''' BrowserForm_Resize resizes the browser, which raises this event again. Clearing the flag
    ''' first stops that from recursing. Later browser resizes are ignored until the next
    ''' DocumentCompleted sets the flag back.
    ''' </summary>
    Private Sub WebBrowser_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowser.Resize
        '
        'インデント変更してる最中は戻す
        If f_ResizeFLG Then
            f_ResizeFLG = False                     'サイズ変更中にした（理由：文字サイズ変更をするＷｅｂページはＷＥＢブラウザのサイズコントロールを奪ってしまう為）
            BrowserForm_Resize(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' This handler is joined in BrowserForm_Load. Whenever the browser becomes hidden after that,
    ''' the form closes.
    ''' </summary>
    Private Sub WebBrowser_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '閉じるボタンを通常の動作にすり替え
        If Not WebBrowser.Visible Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each tab switch reloads the address stored for that tab; no other page state is kept per
    ''' tab.
    ''' </summary>
    Private Sub WebTabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebTabControl.SelectedIndexChanged
        '
        'インデックス変更イベント
        '
        '新しいタブ追加動作中は処理をおこなわないフラグがでければ
        If Not f_NewTabAddFLG Then
            '
            'タブの記録を読込
            WebBrowser.Navigate(f_TabUrlInfo(WebTabControl.SelectedIndex))
            '
            'タブ表示修正
            WebTabTextDisplay()
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' Adds a tab at the end and stores p_TargetUrl at the matching index. The flag is raised
    ''' before Add because adding or selecting a tab can fire SelectedIndexChanged.
    ''' </summary>
    Private Sub NewTabWebOpen(ByVal p_TargetUrl As String)
        '
        Dim l_TabPage As New TabPage
        '
        'タブコントロール書き換え開始
        f_NewTabAddFLG = True

        'タブ増やす
        WebTabControl.TabPages.Add(l_TabPage)
        f_LastTabIndex = f_LastTabIndex + 1

        'タブ記録を増やす
        ReDim Preserve f_TabUrlInfo(f_LastTabIndex)
        'タブを記録しておく
        f_TabUrlInfo(f_LastTabIndex) = p_TargetUrl
        '指定ＵＲＬを読み込む
        If NewTabMoveCheck.Checked Then
            ' The new tab's page is loaded by the Navigate call below, not through
            ' SelectedIndexChanged, which the flag silences.
            With WebTabControl
                '新しいタブに移動TRUEの時
                'タブを現在作ったタブ表示にする
                .SelectedIndex = f_LastTabIndex
                'そのタブタイトル
                .SelectedTab.Text = fc_TabName & f_LastTabIndex + 1
                'そのタブカーソルを当てた時の反応
                If g_ScrnTitleSize = 0 Then
                    .SelectedTab.ToolTipText = p_TargetUrl
                Else
                    .SelectedTab.ToolTipText = "⇒" & Microsoft.VisualBasic.Right(p_TargetUrl, g_ScrnTitleSize)
                End If
                '
            End With
            '
            'ブラウザコントロール
            WebBrowser.Navigate(p_TargetUrl)
            '
        Else
            ' The current page stays shown. The new tab's address is only stored, and it loads
            ' when the tab is later selected through SelectedIndexChanged.
            With WebTabControl.TabPages.Item(f_LastTabIndex)
                '新しいタブに移動FALSEの時
                'そのタブカーソルを当てた時の反応
                If g_ScrnTitleSize = 0 Then
                    .ToolTipText = p_TargetUrl
                Else
                    .ToolTipText = "⇒" & Microsoft.VisualBasic.Right(p_TargetUrl, g_ScrnTitleSize)
                End If
                'タイトル
                .Text = fc_TabName & f_LastTabIndex + 1
            End With
            '
        End If
        '
        'タブ表示修正
        WebTabTextDisplay()
        '
        f_NewTabAddFLG = False
        '
    End Sub

    ''' <summary>
    ''' Makes every tab caption half-width, then makes the selected one full-width, so "Web2" shows
    ''' as "Ｗｅｂ２" when selected and marks the current tab.
    ''' </summary>
    Private Sub WebTabTextDisplay()
        '
        Dim i As Integer = 0
        '
        With WebTabControl
            '全角半角
            For i = 0 To .TabPages.Count - 1
                .TabPages.Item(i).Text = StrConv(.TabPages.Item(i).Text, VbStrConv.Narrow)
            Next
            .SelectedTab.Text = StrConv(.SelectedTab.Text, VbStrConv.Wide)
        End With
        '
    End Sub

    ''' <summary>
    ''' The page's address. Mono's WebBrowser has no page engine and its Url stays Nothing, so the
    ''' address recorded for the tab is used there.
    ''' </summary>
    Private Function WebBrowserUrlGet() As String
        ' Falls back to the entry for the selected tab, so it relies on f_TabUrlInfo covering that
        ' index.
        If WebBrowser.Url Is Nothing Then Return f_TabUrlInfo(WebTabControl.SelectedIndex)
        Return WebBrowser.Url.ToString
    End Function

#End Region


End Class

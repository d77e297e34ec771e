' Handles the main editor window's startup, resizing, activation and closing, the status-bar hints
' for every menu item, and the File menu plus the first Edit commands. Load clears the per-slot
' arrays g_FName, g_Text, g_TxtChg and g_Cursor, creates a new text, then may open a file, set the
' window geometry and move the cursor from command-line arguments; Shown finishes startup. Most
' file commands work the same way: a dialog or list puts a path in g_FName(g_Index), then
' TextFileOpen or TextFileSave runs with an encoding name. Closing and CloseMenu_Click both go
' through MainFormClose, with g_StsCtrl keeping the prompt from running twice. Importing Clipboard
' lets GetDataObject be called without qualification.
Imports System.Windows.Forms.Clipboard

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '''=========================================================================================
    '''   イベント  :  Form.Load
    '''
    '''   機能      :  Form／コントロールの初期設定処理
    '''
    '''   備考      :
    '''=========================================================================================
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cls_Com As New CommonClass
        Dim cls_Setup As New SetupClass
        Dim wCntr As Integer
        Dim wCursorPos As Integer = 0
        ' Five elements, 0 to 4: the first four hold left, top, width and height, and the last is
        ' a marker rather than a coordinate.
        Dim WinSize(4) As Integer   'Integer型で配列の初期化
        'WinSize(0) = 0：Left座標　WinSize(1) = 0：Top座標
        'WinSize(2) = 0：幅　WinSize(3) = 0：高さ
        WinSize(0) = 0
        WinSize(1) = 0
        WinSize(2) = 0
        WinSize(3) = 0
        ' The marker starts at -1 and becomes FLG_OFF only once all four geometry arguments have
        ' been read; after the Try block, that value selects the command-line window placement
        ' instead of the restored one.
        WinSize(4) = -1

        Try
            ' Stays True until MainForm_Shown clears it, so it covers the whole of Load, including
            ' the layout code after the Try block.
            g_FormLoadingFLG = True
            '--------------------------------------------------
            ' システム処理
            '--------------------------------------------------
            '======== セットアップ処理
            cls_Setup.SetUpLoad()

            '======== 全ファイル情報の初期化
            g_Index = 1
            ' Runs 0 to c_MaxWndws inclusive, so each array needs c_MaxWndws + 1 elements; slot 0
            ' is cleared too, although the active slot starts at 1.
            For wCntr = 0 To c_MaxWndws
                g_FName(wCntr) = ""
                g_Text(wCntr) = ""
                g_TxtChg(wCntr) = FLG_OFF
                g_Cursor(wCntr) = 0
            Next
            ' Clearing the guard here means the first Closing event runs the close prompt in
            ' MainFormClose.
            g_StsCtrl = FLG_OFF

            '======== 新規ファイル情報の登録
            TextFileNew()

            '======== 引数があれば開く
            If (Environment.GetCommandLineArgs.GetLength(0) >= 2) Then              '2008.06.25

                ' Element 0 of GetCommandLineArgs is the program itself, so a length of 2 or more
                ' means at least one user argument. Argument 1 is ignored when it equals the
                ' program's own path built from g_CurrntDir; otherwise it goes into slot 1 and is
                ' read as Shift-JIS. Example: "prog C:\a.txt 15 10 20 800 600" opens a.txt, gives
                ' cursor 15, and sets left 10, top 20, width 800 and height 600.
                If ( _
                  (Environment.GetCommandLineArgs(1)) <> (g_CurrntDir & "めもめも４.exe")) Then
                    g_FName(1) = Environment.GetCommandLineArgs(1)
                    TextFileOpen("Shift-JIS")
                End If

                If Environment.GetCommandLineArgs.GetLength(0) >= 3 Then
                    ' CInt throws on non-numeric text. The empty Catch then skips the rest of the
                    ' Try block, including the geometry and the focus setting, but the layout code
                    ' after End Try still runs.
                    wCursorPos = CInt(Environment.GetCommandLineArgs(2))
                End If

                ' Geometry is used only when all four values, arguments 3 to 6, are present (7
                ' elements). With 4 to 6 elements the geometry is ignored and the marker stays -1.
                If Environment.GetCommandLineArgs.GetLength(0) >= 7 Then
                    WinSize(0) = CInt(Environment.GetCommandLineArgs(3))
                    WinSize(1) = CInt(Environment.GetCommandLineArgs(4))
                    WinSize(2) = CInt(Environment.GetCommandLineArgs(5))
                    WinSize(3) = CInt(Environment.GetCommandLineArgs(6))
                    ' UBound(WinSize) is 4, so this sets the marker element that chooses
                    ' WindowAutoAdjust mode 6 below.
                    WinSize(UBound(WinSize)) = FLG_OFF
                End If
            End If


            '======== 初期フォーカス位置設定
            '2010.09.15  ACTIVE直後は有効にならないため(中で再ACTIVE)------->
            Me.ActiveControl = MemoBox
            '2010.09.15  ---------------------------------------------------<

        Catch ex As Exception
        End Try

        '======== ツールバー・ステータスバーの表示設定
        SubToolBar1.Visible = False ' ツールバー表示設定
        ' Stacks the tab control directly under the main toolbar; the memo box is then placed
        ' under both.
        MemoTabControl.Location = New Point(0, MainToolBar.Size.Height)     ' タブの初期表示位置を設定

        '2008.06.02  初期起動時にTextBoxとツールバーの間隔が空くのを修正------->
        MemoBox.Location = New Point(0, MainToolBar.Size.Height + MemoTabControl.Size.Height)
        '2008.06.02  ---------------------------------------------------<

        '======== ウィンドウ設定
        If WinSize(UBound(WinSize)) = FLG_OFF Then '2007.07.31 ADD START
            ' WindowAutoAdjust receives the geometry array only in this branch; the restore branch
            ' passes Nothing.
            cls_Com.WindowAutoAdjust(6, WinSize)    ' ウィンドウ位置の制御（コマンドラインからの起動）
            '2007.07.31 ADD END
        Else
            cls_Com.WindowAutoAdjust(5, Nothing)    ' ウィンドウ位置の制御（履歴復元）
        End If

        '======== MemoBox表示位置の調整	'2010.08.15
        If (g_SubToolBarFLG = FLG_ON) Then
            MemoBox.Location = _
                    New Point(0, MainToolBar.Size.Height + MemoTabControl.Size.Height)
        Else
            ' Each vertical offset adds up the heights of the controls above the memo box; only
            ' this branch includes the sub toolbar's height.
            MemoBox.Location = _
                    New Point(0, MainToolBar.Size.Height + SubToolBar1.Size.Height + MemoTabControl.Size.Height)
        End If

        '======== ツールバー設定
        SubToolBarDispOnOffMenu_Click(sender, Nothing)

        '======== 引数がある時の開く振る舞い
        If wCursorPos > 0 Then
            ' Runs only for a positive cursor argument, so the default 0 or a missing argument
            ' leaves the cursor alone. It runs last, after the text is loaded and the layout is
            ' done, and passes the position and the position minus one to CursorStartPos, whose
            ' result goes to CursorMove.
            Call cls_Com.CursorMove(cls_Com.CursorStartPos(MemoBox.Text, wCursorPos - 1, wCursorPos), _
                                    wCursorPos, True)
        End If

    End Sub

    '''=========================================================================================
    '''   イベント  :  Form.Shown
    '''
    '''   機能      :  フォーム表示後に指定のファイルをキー送信処理	'2012.09.13
    '''
    '''   備考      :
    '''=========================================================================================
    Private Sub MainForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load has finished, so a file opened from the command line is already
        ' in the active slot when this check runs.
        Dim cls_Str As New StringClass

        '======== フォームロード中フラグを解除
        g_FormLoadingFLG = False

        '======== 拡張子によっては指定のファイルをキー送信処理を行う
        If g_FName(g_Index) <> "" AndAlso cls_Str.FileExtensionGet(g_FName(g_Index)) = ".mkey" Then		'2012.09.13 ファイル名がある場合のみ
            ' Runs only when the active slot has a name and its extension is ".mkey"; the
            ' empty-name check comes first because of AndAlso, so FileExtensionGet never sees an
            ' empty string.
            SendKeyMenu_Click(Nothing, Nothing)
        End If

    End Sub

    '''=========================================================================================
    '''   イベント   :  Form.Resize
    '''
    '''   機能       :  フォームの幅にテキストボックスの幅を合わせる
    '''
    '''   備考       :
    '''=========================================================================================
    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        '各種ボーダーサイズ
        Dim wBorder As Integer
        ' The memo box height is the form height minus the total of fixed chrome below.
        Dim wMenuStrip As Integer
        ' Twice the frame border width, once for each side, is taken off the form width for both
        ' the tab control and the memo box.
        wBorder = SystemInformation.FrameBorderSize.Width * 2
        ' Because MemoBox.Location.Y is part of the sum, the memo box must already be in place
        ' before a resize gives it the right height. Example: form height 600, minimum window
        ' height 38, menu 20, memo Y 50 and status bar 22 give a memo height of 600 - 130 = 470.
        wMenuStrip = SystemInformation.MinimumWindowSize.Height + _
                     SystemInformation.MenuHeight + _
                     MemoBox.Location.Y + MainStatusBar.Height

        '各コントロールの再設定
        MemoTabControl.Size = New Size(Me.Size.Width - wBorder, _
                                       MemoTabControl.Size.Height)
        ' Only the memo box height follows the form; the tab control keeps its own height and only
        ' its width changes.
        MemoBox.Size = New Size(Me.Size.Width - wBorder, _
                                Me.Size.Height - wMenuStrip)

    End Sub

    '''=========================================================================================
    '''   イベント  :  Form.Closing
    '''
    '''   備考      :
    '''=========================================================================================
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Starts at 0; MainFormClose reports through it whether the close should go ahead.
        Dim wClosed As Integer = 0

        ' g_StsCtrl is set ON before MainFormClose, so a Closing event raised while it runs, or
        ' one after CloseMenu_Click, which sets the flag itself, skips the prompt and is not
        ' cancelled.
        If g_StsCtrl = FLG_OFF Then
            g_StsCtrl = FLG_ON
            MainFormClose(wClosed)
            ' When MainFormClose leaves wClosed at FLG_OFF, the close is stopped. The guard is
            ' released so a later close attempt prompts again.
            If wClosed = FLG_OFF Then
                e.Cancel = True
                g_StsCtrl = FLG_OFF
            Else
                e.Cancel = False
            End If
        End If
    End Sub

    '''=========================================================================================
    '''   イベント   :  Form.KeyDown
    '''
    '''   機能       :  フォームのキー入力された処理
    '''                 [ESC]は翻訳中ＳＴＯＰ
    '''
    '''   備考       :
    '''=========================================================================================
    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape only sets the cancel flag; nothing in this handler clears it, so that is left to
        ' the code that checks it.
        Select Case e.KeyCode
            Case Keys.Escape
                g_TranCancelFLG = True  ' 翻訳中の時の処理中止フラグ
        End Select
    End Sub

    ' メインフォームがアクティブになった時の処理
    '''=========================================================================================
    '''   イベント   :  Form.Activated
    '''
    '''   機能       :  既存のアプリケーションでコピーされたテキストがあった場合、
    '''                 履歴へ反映する
    '''
    '''   備考       :  テキストでないコピーの場合、エラーが発生するので処理が必要
    '''=========================================================================================
    Private Sub MainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Any exception from reading the clipboard is swallowed, so activation goes on quietly
        ' with no history update.
        Try
            Dim cls_Str As New StringClass      ' 文字列操作クラス
            Dim ClipData As IDataObject
            Dim str As String

            ClipData = GetDataObject()

            '---------- クリップボードに格納されているデータがテキストだった場合
            str = ""
            ' The check is for Text, but the value read is UnicodeText, so it is converted to a
            ' String with CStr.
            If ClipData.GetDataPresent(DataFormats.Text) = True Then
                str = CStr(ClipData.GetData(DataFormats.UnicodeText))

                '---------- 前回と違っていれば、更新する
                If str <> f_ClipDataTextBk Then
                    cls_Str.TextHistoryControl(str, g_InputHistory)
                    f_ClipDataTextBk = str
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ' アクティブではなくなった時の処理
    Private Sub MainForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        ' ステータスバーの表示をクリア
        MainStatusBar.Text = ""
    End Sub

    ' メインメニューにカーソルが合った時の処理
    Private Sub MainMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMenu.Select, EditMenu.Select, SearchMenu.Select, ViewMenu.Select, WindowMenu.Select, FuncMenu.Select, OtherMenu.Select
        ' ステータスバーの表示をクリア
        MainStatusBar.Text = ""
    End Sub

    ' ファイルメニューにカーソルが合った時の処理
    Private Sub FileMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinModeMenu.Select, CloseMenu.Select, CodeModeMenu.Select, HistoryOpenMenu.Select, NewMenu.Select, OpenMenu.Select, OverwriteMenu.Select, PageSetMenu.Select, PreViewMenu.Select, PrintMenu.Select, ReBinOpenMenu.Select, ReDefaultOpenMenu.Select, ReEUCOpenMenu.Select, ReJISOpenMenu.Select, RePartReadAfterMenu.Select, RePartReadBeforeMenu.Select, RePartReadClearMenu.Select, ReUTF16OpenMenu.Select, ReUTF7OpenMenu.Select, ReUTF8OpenMenu.Select, ReOpenMenu.Select, SaveMenu.Select

        ' Needed only by the two partial-read branches, which build their hint from
        ' g_PartReadFileName.
        Dim cls_Com As New CommonClass

        ' Items with no branch of their own, such as the re-open-with-encoding entries, fall to
        ' the Else and clear the status bar.
        If sender Is NewMenu Then
            MainStatusBar.Text = "新規にテキストを作成"

        ElseIf sender Is OpenMenu Then
            MainStatusBar.Text = "既存のテキストを開く"

        ElseIf sender Is ReOpenMenu Then
            MainStatusBar.Text = "現在開いているテキストを読み直す"

        ElseIf sender Is HistoryOpenMenu Then
            MainStatusBar.Text = "過去に読み込んだファイルを開く"

        ElseIf sender Is OverwriteMenu Then
            MainStatusBar.Text = "作業中のテキストを上書き"

        ElseIf sender Is SaveMenu Then
            MainStatusBar.Text = "作業中のテキストを名前を付けて保存"

        ElseIf sender Is CodeModeMenu Then
            MainStatusBar.Text = "文字コードを指定してテキストを開く・保存"

        ElseIf sender Is BinModeMenu Then
            MainStatusBar.Text = "バイナリモードでファイルを開く・保存"

        ElseIf sender Is PageSetMenu Then
            MainStatusBar.Text = "ページレイアウトを設定"

        ElseIf sender Is PreViewMenu Then
            MainStatusBar.Text = "ページ全体を表示"

        ElseIf sender Is PrintMenu Then
            MainStatusBar.Text = "現在のテキストを印刷"

        ElseIf sender Is CloseMenu Then
            MainStatusBar.Text = "アプリケーションを終了"

        ElseIf sender Is RePartReadBeforeMenu Then
            ' Mode 1 with zero bounds gives the partial-read description. Strings.Right keeps the
            ' last c_StatusBarLength characters so the end of a long path stays visible; with a
            ' length of 10, "C:\data\longname.txt" shows as "ngname.txt".
            MainStatusBar.Text = Strings.Right(cls_Com.TextPartReadInfoSet(1, g_PartReadFileName, 0, 0), c_StatusBarLength)       '2015.09.01

        ElseIf sender Is RePartReadAfterMenu Then
            MainStatusBar.Text = Strings.Right(cls_Com.TextPartReadInfoSet(1, g_PartReadFileName, 0, 0), c_StatusBarLength)       '2015.09.01

        ElseIf sender Is RePartReadClearMenu Then
            MainStatusBar.Text = "部分読込情報をクリア"

        Else
            ' ステータスバーの表示をクリア
            MainStatusBar.Text = ""
        End If

    End Sub

    ' 編集メニューにカーソルが合った時の処理
    Private Sub EditMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenu.Select, CutMenu.Select, EXCopyMenu.Select, EXCutMenu.Select, EXPasteMenu.Select, EXSelectMenu.Select, EXUndoMenu.Select, PasteMenu.Select, RectangleMenu.Select, RedoMenu.Select, SelectMenu.Select, UndoMenu.Select

        ' This and the other hint handlers below have no Else, but each item in its Handles list
        ' has its own branch, so every handled item sets a hint.
        If sender Is UndoMenu Then
            MainStatusBar.Text = "直前の操作を元に戻す"

        ElseIf sender Is RedoMenu Then
            MainStatusBar.Text = "直前の操作をやり直す"

        ElseIf sender Is SelectMenu Then
            MainStatusBar.Text = "テキストを全て選択"

        ElseIf sender Is CutMenu Then
            MainStatusBar.Text = "選択したテキストを切り取ってクリップボードにコピー"

        ElseIf sender Is CopyMenu Then
            MainStatusBar.Text = "選択したテキストをクリップボードにコピー"

        ElseIf sender Is PasteMenu Then
            MainStatusBar.Text = "クリップボードの内容を貼り付け"

        ElseIf sender Is EXUndoMenu Then
            MainStatusBar.Text = "過去の操作を元に戻す"

        ElseIf sender Is EXSelectMenu Then
            MainStatusBar.Text = "指定した範囲のテキストを選択"

        ElseIf sender Is EXCutMenu Then
            MainStatusBar.Text = "指定した範囲のテキストを切り取ってクリップボードにコピー"

        ElseIf sender Is EXCopyMenu Then
            MainStatusBar.Text = "指定した範囲のテキストをクリップボードにコピー"

        ElseIf sender Is EXPasteMenu Then
            MainStatusBar.Text = "指定した位置にクリップボードの内容を貼り付け"

        ElseIf sender Is RectangleMenu Then
            MainStatusBar.Text = "指定した範囲のテキストを矩形編集する"

        End If

    End Sub

    ' 検索メニューにカーソルが合った時の処理
    Private Sub SearchMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackMenu.Select, CompareMenu.Select, CursorMenu.Select, FileSearchMenu.Select, GrepSearchMenu.Select, LookMenu.Select, NextMenu.Select, ReplaceMenu.Select, SamplingMenu.Select

        If sender Is LookMenu Then
            MainStatusBar.Text = "指定した文字列を検索"

        ElseIf sender Is NextMenu Then
            MainStatusBar.Text = "次を検索"

        ElseIf sender Is BackMenu Then
            MainStatusBar.Text = "前を検索"

        ElseIf sender Is ReplaceMenu Then
            MainStatusBar.Text = "任意の文字列を指定した文字列に置換"

        ElseIf sender Is SamplingMenu Then
            MainStatusBar.Text = "テキストから指定した条件の行を抽出"

        ElseIf sender Is CompareMenu Then
            MainStatusBar.Text = "２つのテキスト内容を比較"

        ElseIf sender Is CursorMenu Then
            MainStatusBar.Text = "指定位置にカーソルを移動"

        ElseIf sender Is GrepSearchMenu Then
            MainStatusBar.Text = "指定した文字列を含むファイルを抽出"

        ElseIf sender Is FileSearchMenu Then
            MainStatusBar.Text = "指定したフォルダに存在するファイルを抽出"

        End If

    End Sub

    ' 表示メニューにカーソルが合った時の処理
    Private Sub ViewMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatMenu.Select, FrontMenu.Select, RetMenu.Select, SizeMenu.Select, WdNumMenu.Select, CursorPosMenu.Select, FormatHistoryMenu.Select, SubToolBarDispOnOffMenu.Select, LineNumberMenu.Select, TabDispOnOffMenu.Select, ViewPercentMenu.Select

        If sender Is FrontMenu Then
            MainStatusBar.Text = "ウィンドウを常に最前面に表示"

        ElseIf sender Is RetMenu Then
            MainStatusBar.Text = "テキストを右端で折り返し"

        ElseIf sender Is SizeMenu Then
            MainStatusBar.Text = "選択したテキストのバイト数を表示"

        ElseIf sender Is WdNumMenu Then
            MainStatusBar.Text = "選択したテキストの文字数を表示"

        ElseIf sender Is CursorPosMenu Then
            MainStatusBar.Text = "現在のカーソル位置を表示"

        ElseIf sender Is LineNumberMenu Then
            MainStatusBar.Text = "行番号を表示"

        ElseIf sender Is FormatMenu Then
            MainStatusBar.Text = "書式の設定"

        ElseIf sender Is FormatHistoryMenu Then
            MainStatusBar.Text = "過去の書式を設定"

        ElseIf sender Is ViewPercentMenu Then
            MainStatusBar.Text = "めもめも４の透過度を設定"

        ElseIf sender Is SubToolBarDispOnOffMenu Then
            MainStatusBar.Text = "サブツールバー表示ON／OFFを切替"

        ElseIf sender Is TabDispOnOffMenu Then
            MainStatusBar.Text = "タブ表示ON／OFFを切替"

        End If
    End Sub

    ' ウィンドウメニューにカーソルが合った時の処理
    Private Sub WindowMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfterWndwMoveMenu.Select, AllWindowMenu.Select, BeforeWndwMoveMenu.Select, No10Menu.Select, No1Menu.Select, No2Menu.Select, No3Menu.Select, No4Menu.Select, No5Menu.Select, No6Menu.Select, No7Menu.Select, No8Menu.Select, No9Menu.Select, WindowSwapMenu.Select

        If sender Is No1Menu Then
            MainStatusBar.Text = "第１面を開く"

        ElseIf sender Is No2Menu Then
            MainStatusBar.Text = "第２面を開く"

        ElseIf sender Is No3Menu Then
            MainStatusBar.Text = "第３面を開く"

        ElseIf sender Is No4Menu Then
            MainStatusBar.Text = "第４面を開く"

        ElseIf sender Is No5Menu Then
            MainStatusBar.Text = "第５面を開く"

        ElseIf sender Is No6Menu Then
            MainStatusBar.Text = "第６面を開く"

        ElseIf sender Is No7Menu Then
            MainStatusBar.Text = "第７面を開く"

        ElseIf sender Is No8Menu Then
            MainStatusBar.Text = "第８面を開く"

        ElseIf sender Is No9Menu Then
            MainStatusBar.Text = "第９面を開く"

        ElseIf sender Is No10Menu Then
            MainStatusBar.Text = "第１０面を開く"

        ElseIf sender Is AllWindowMenu Then
            MainStatusBar.Text = "全面の内容を一覧表示"

        ElseIf sender Is WindowSwapMenu Then
            MainStatusBar.Text = "現在開いている面を他面と入替"

        ElseIf sender Is BeforeWndwMoveMenu Then
            MainStatusBar.Text = "前の面へ移動"

        ElseIf sender Is AfterWndwMoveMenu Then
            MainStatusBar.Text = "次の面へ移動"

        End If

    End Sub

    ' 機能メニューにカーソルが合った時の処理
    Private Sub FuncMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressDoMenu.Select, AdjustMenu.Select, CalculateDoMenu.Select, DecodeMenu.Select, EncodeMenu.Select, ExchgMenu.Select, FileCopyMenu.Select, FileDeleteMenu.Select, FileDivideMenu.Select, FileOperateMenu.Select, FileUniteMenu.Select, InsertMenu.Select, Memo2DoMenu.Select, RemoveMenu.Select, SendKeyMenu.Select, WebDoMenu.Select

        If sender Is AddressDoMenu Then
            MainStatusBar.Text = "関連付けされているソフトで開く"

        ElseIf sender Is WebDoMenu Then
            MainStatusBar.Text = "ＵＲＬを開く"

        ElseIf sender Is Memo2DoMenu Then
            MainStatusBar.Text = "めもめも４で開く"

        ElseIf sender Is CalculateDoMenu Then
            MainStatusBar.Text = "テキストの簡易計算を行う"

        ElseIf sender Is ExchgMenu Then
            MainStatusBar.Text = "選択した範囲を指定した形式に変換"

        ElseIf sender Is AdjustMenu Then
            MainStatusBar.Text = "選択した範囲を指定した条件で整形"

        ElseIf sender Is InsertMenu Then
            MainStatusBar.Text = "指定した条件で文字列等を挿入"

        ElseIf sender Is RemoveMenu Then
            MainStatusBar.Text = "指定した条件で文字列等を除去"

        ElseIf sender Is EncodeMenu Then
            MainStatusBar.Text = "選択した範囲を暗号化"

        ElseIf sender Is DecodeMenu Then
            MainStatusBar.Text = "選択した範囲を復号化"

        ElseIf sender Is FileOperateMenu Then
            MainStatusBar.Text = "各種ファイル操作を行う"

        ElseIf sender Is FileDivideMenu Then
            MainStatusBar.Text = "ファイルを指定サイズで分割"

        ElseIf sender Is FileUniteMenu Then
            MainStatusBar.Text = "分割したファイルを結合"

        ElseIf sender Is FileCopyMenu Then
            MainStatusBar.Text = "選択されたテキストに記載されているファイルを指定フォルダへコピー"

        ElseIf sender Is FileDeleteMenu Then
            MainStatusBar.Text = "選択されたテキストに記載されているファイルを削除"

        ElseIf sender Is SendKeyMenu Then
            MainStatusBar.Text = "テキストに記載されている内容をキー送信"

        End If

    End Sub

    ' その他メニューにカーソルが合った時の処理
    Private Sub OtherMenu_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Select, IconMenu.Select, OptionMenu.Select, SecurityMenu.Select, VerMenu.Select, WindowAutoAdjustMenu.Select

        If sender Is HelpMenu Then
            MainStatusBar.Text = "ヘルプを表示"

        ElseIf sender Is OptionMenu Then
            MainStatusBar.Text = "各種オプションの設定"

        ElseIf sender Is SecurityMenu Then
            MainStatusBar.Text = "セキュリティの設定"

        ElseIf sender Is WindowAutoAdjustMenu Then
            MainStatusBar.Text = "ウィンドウのサイズを自動調整"

        ElseIf sender Is IconMenu Then
            MainStatusBar.Text = "アイコンをタスクトレイに格納"

        ElseIf sender Is VerMenu Then
            MainStatusBar.Text = "ソフトウェアのバージョンを表示"

        End If

    End Sub

    ' ファイルを新規作成する
    Private Sub NewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewMenu.Click
        Dim cls_Com As New CommonClass

        ' An unchanged slot is reset without asking; otherwise the user must confirm. Both paths
        ' call GlobalInit before TextFileNew.
        If g_TxtChg(g_Index) = FLG_OFF Then
            Call cls_Com.GlobalInit()
            TextFileNew()
        Else
            If cls_Com.TwoSelectBox("新規作成しますか？", "めもめも４") = True Then
                Call cls_Com.GlobalInit()
                TextFileNew()
            End If
        End If
    End Sub

    ' Shift-JISコードと自動判別で開く
    Private Sub OpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMenu.Click
	    ' OpenFileDialogShow puts the chosen path in place for TextFileOpen; every text dialog
	    ' here passes 0 and the binary ones pass 1.
	    If OpenFileDialogShow("ファイルを開く", 0) = True Then	'2015.11.09
		    TextFileOpen("Shift-JIS")
	    End If
    End Sub

    ' アプリケーションのデフォルト設定で開く
    Private Sub ReDefaultOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReDefaultOpenMenu.Click
        ' The re-open handlers read the active slot's current file again with a fixed encoding. A
        ' new, never-saved text has an empty name, so nothing happens.
        If g_FName(g_Index) <> "" Then
            TextFileOpen("Shift-JIS")
        End If
    End Sub

    ' JISコードのファイルを開く
    Private Sub ReJISOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReJISOpenMenu.Click
        If g_FName(g_Index) <> "" Then
            TextFileOpen("ISO-2022-JP")
        End If
    End Sub

    ' UTF-7コードのファイルを開く
    Private Sub ReUTF7OpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReUTF7OpenMenu.Click
        If g_FName(g_Index) <> "" Then
            TextFileOpen("UTF-7")
        End If
    End Sub

    ' UTF-8コードのファイルを開く
    Private Sub ReUTF8OpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReUTF8OpenMenu.Click
        If g_FName(g_Index) <> "" Then
            TextFileOpen("UTF-8")
        End If
    End Sub

    ' EUCコードのファイルを開く
    Private Sub ReEUCOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReEUCOpenMenu.Click
        If g_FName(g_Index) <> "" Then
            TextFileOpen("EUC-JP")
        End If
    End Sub

    ' UTF-16コードのファイルを開く
    Private Sub ReUTF16OpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReUTF16OpenMenu.Click
        If g_FName(g_Index) <> "" Then
            TextFileOpen("UTF-16")
        End If
    End Sub

    ' バイナリモードで開く
    Private Sub ReBinOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReBinOpenMenu.Click
        If g_FName(g_Index) <> "" Then
            ' Same guard as the text re-opens; BinaryFileOpen reads from the name already in the
            ' active slot.
            BinaryFileOpen()
        End If
    End Sub

    ' 部分読込（前部）を行う	'2010.08.15
    Private Sub RePartReadBeforeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RePartReadBeforeMenu.Click
        Dim cls_Com As New CommonClass
        Dim strFName As String = ""	'2016.02.01
        ' Both bounds start at 0 and are passed to every TextPartReadInfoSet call in this handler.
        Dim intFrom As Integer = 0, intTo As Integer = 0

        ' Mode 1 returns the file name stored in g_PartReadFileName; an empty result means no
        ' partial read is set up, and nothing happens.
        strFName = cls_Com.TextPartReadInfoSet(1, g_PartReadFileName, intFrom, intTo)

        If strFName <> "" Then
            If (System.IO.File.Exists(strFName) = True) Then	'2016.02.01
                ' The slot's previous name, with a NUL character appended, is saved before the
                ' slot is pointed at the partial-read file.
                g_FNameBK = g_FName(g_Index) & vbNullChar
                g_FName(g_Index) = strFName
                ' Mode 2 here, and mode 3 in the After handler, build the new partial-read record
                ' from the file and bounds; the record is stored before TextFileOpen runs.
                g_PartReadFileName = cls_Com.TextPartReadInfoSet(2, strFName, intFrom, intTo)
                TextFileOpen("Shift-JIS")
            Else    ' 2016.02.01
                ' A file that no longer exists clears the partial-read record, so the menu hints
                ' and later reads stop referring to it.
                g_PartReadFileName = ""
            End If
        End If
    End Sub

    ' 部分読込（後部）を行う	'2010.08.15
    Private Sub RePartReadAfterMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RePartReadAfterMenu.Click
        Dim cls_Com As New CommonClass
        Dim strFName As String = ""	'2016.02.01
        Dim intFrom As Integer = 0, intTo As Integer = 0

        ' Same steps as RePartReadBeforeMenu_Click except for the mode passed when the record is
        ' rebuilt.
        strFName = cls_Com.TextPartReadInfoSet(1, g_PartReadFileName, intFrom, intTo)	'2015.09.01

        If strFName <> "" Then
            If (System.IO.File.Exists(strFName) = True) Then	'2016.02.01
                g_FNameBK = g_FName(g_Index) & vbNullChar
                g_FName(g_Index) = strFName
                g_PartReadFileName = cls_Com.TextPartReadInfoSet(3, strFName, intFrom, intTo)
                TextFileOpen("Shift-JIS")
            Else    ' 2016.02.01
                g_PartReadFileName = ""
            End If
        End If
    End Sub

    ' 部分読込情報をクリアする	'2010.08.15
    Private Sub RePartReadClearMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RePartReadClearMenu.Click
        Dim cls_Com As New CommonClass

        ' Asks only when a record exists; answering no keeps it.
        If g_PartReadFileName <> "" Then
            If cls_Com.TwoSelectBox("部分読込情報をクリアしますか？", "めもめも４") = True Then
                g_PartReadFileName = ""
            End If
        End If
    End Sub

    ' 履歴からファイルを開く
    Private Sub HistoryOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoryOpenMenu.Click
        ' ListForm takes its input and returns its choice through globals: g_SourceForm,
        ' g_ListTitle, g_ListText and g_ListIndex go in, and g_ListStr comes back.
        Dim frmHistoryOpen As New ListForm	'2015.07.25
        Dim cls_Com As New CommonClass
        Dim ret_SubForm As System.Windows.Forms.DialogResult
        Dim i As Integer = 0

        g_SourceForm = "MainForm.HistoryOpenMenu"
        g_ListTitle = "ファイルを開く　【履歴】"
        ' Resetting to Nothing stops a longer list from an earlier use from leaving stale entries,
        ' since ReDim Preserve only grows the array here.
        g_ListText = Nothing
        ' Entries start at index 1, so g_ListText(0) is never filled. The loop stops at the first
        ' empty entry after index 1, and entry 1 is kept even when empty. Example: history "",
        ' "C:\a.txt", "C:\gone.txt", "" gives items "C:\a.txt" and "-", then stops at index 3.
        For i = 1 To UBound(g_InputHistory)
            If i > 1 And g_InputHistory(i) = "" Then Exit For
            ReDim Preserve g_ListText(i)
            If IO.File.Exists(g_InputHistory(i)) = True Then
                g_ListText(i) = g_InputHistory(i)
            Else
                ' A path that no longer exists is shown as "-" so the positions still match the
                ' history.
                g_ListText(i) = "-"
            End If
        Next
        g_ListIndex = 0

        ret_SubForm = frmHistoryOpen.ShowDialog(Me)

        ' The existence check runs again after OK because a "-" item, or a file deleted while the
        ' list was open, is not a valid path.
        If ret_SubForm = Windows.Forms.DialogResult.OK Then
            ' ファイルの存在チェック
            If System.IO.File.Exists(g_ListStr) Then
                g_FNameBK = g_FName(g_Index) & vbNullChar
                g_FName(g_Index) = g_ListStr
                TextFileOpen("Shift-JIS")
            Else
                cls_Com.ErrorMsgOut("存在しないファイルです", "めもめも４")
            End If
        End If
    End Sub

    ' 作業中のファイルを上書きする
    Private Sub OverwriteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverwriteMenu.Click
        ' Overwrites in Shift-JIS under the current name; a text that has never been saved goes to
        ' Save As instead.
        If g_FName(g_Index) <> "" Then
            TextFileSave("Shift-JIS")
        Else
            SaveMenu_Click(sender, e)
        End If
    End Sub

    ' 作業中のファイルを名前を付けて保存する
    Private Sub SaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenu.Click
        ' TextFileSave runs only if the dialog returns True, so cancelling leaves the file and
        ' change flag as they were.
        If SaveFileDialogShow("名前を付けて保存", 0) = True Then	'2015.10.25
            TextFileSave("Shift-JIS")
        End If
    End Sub

    ' ＪＩＳコードのファイルを開く
    Private Sub JISOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JISOpenMenu.Click
        ' Each encoding-specific open below works the same way and differs only in the dialog
        ' title and the encoding name passed to TextFileOpen.
        If OpenFileDialogShow("ＪＩＳコードで開く", 0) = True Then	'2016.01.27
            TextFileOpen("ISO-2022-JP")
        End If
    End Sub

    ' ＵＴＦ－７コードのファイルを開く
    Private Sub UTF7OpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UTF7OpenMenu.Click
        If OpenFileDialogShow("ＵＴＦ－７コードで開く", 0) = True Then	'2016.01.27
            TextFileOpen("UTF-7")
        End If
    End Sub

    ' ＵＴＦ－８コードのファイルを開く
    Private Sub UTF8OpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UTF8OpenMenu.Click
        If OpenFileDialogShow("ＵＴＦ－８コードで開く", 0) = True Then	'2016.01.27
            TextFileOpen("UTF-8")
        End If
    End Sub

    ' ＥＵＣコードのファイルを開く
    Private Sub EUCOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EUCOpenMenu.Click
        If OpenFileDialogShow("ＥＵＣコードで開く", 0) = True Then	'2016.01.27
            TextFileOpen("EUC-JP")
        End If
    End Sub

    ' ＵＴＦ－１６コードのファイルを開く
    Private Sub UTF16OpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UTF16OpenMenu.Click
        If OpenFileDialogShow("ＵＴＦ－１６コードで開く", 0) = True Then	'2016.01.27
            TextFileOpen("UTF-16")
        End If
    End Sub

    ' 作業中のファイルをＪＩＳコードで保存する
    Private Sub JISSaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JISSaveMenu.Click
        ' The encoding-specific saves mirror the opens: dialog first, then TextFileSave with that
        ' encoding name.
        If SaveFileDialogShow("ＪＩＳコードで保存", 0) = True Then
            TextFileSave("ISO-2022-JP")
        End If
    End Sub

    ' 作業中のファイルをＵＴＦ－７コードで保存する
    Private Sub UTF7SaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UTF7SaveMenu.Click
        If SaveFileDialogShow("ＵＴＦ－７コードで保存", 0) = True Then
            TextFileSave("UTF-7")
        End If
    End Sub

    ' 作業中のファイルをＵＴＦ－８コードで保存する
    Private Sub UTF8SaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UTF8SaveMenu.Click
        If SaveFileDialogShow("ＵＴＦ－８コードで保存", 0) = True Then
            TextFileSave("UTF-8")
        End If
    End Sub

    ' 作業中のファイルをＥＵＣコードで保存する
    Private Sub EUCSaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EUCSaveMenu.Click
        If SaveFileDialogShow("ＥＵＣコードで保存", 0) = True Then
            TextFileSave("EUC-JP")
        End If
    End Sub

    ' 作業中のファイルをＵＴＦ－１６コードで保存する                        '2006.04.13
    Private Sub UTF16SaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UTF16SaveMenu.Click
        If SaveFileDialogShow("ＵＴＦ－１６コードで保存", 0) = True Then
            TextFileSave("UTF-16")
        End If
    End Sub

    ' ファイルをバイナリモードで読み込む
    Private Sub BinOpenMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinOpenMenu.Click
        ' Passes 1 instead of 0, as BinSaveMenu_Click does.
        If OpenFileDialogShow("バイナリモードで開く", 1) = True Then
            BinaryFileOpen()
        End If
    End Sub

    ' ファイルをバイナリモードで保存する
    Private Sub BinSaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinSaveMenu.Click
        Dim cls_Com As New CommonClass
        Dim cls_File As New FileIOClass
        Dim cls_Str As New StringClass      ' 文字列操作クラス

        ' The path is added to history before BinarySave runs, and there is no Try, so a failed
        ' save still leaves the path in g_InputHistory and the exception goes to the caller.
        If SaveFileDialogShow("バイナリモードで保存", 1) = True Then
            '---------- 最近開いた場所の更新
            cls_Str.TextHistoryControl(g_FName(g_Index), g_InputHistory)

            cls_File.BinarySave(g_FName(g_Index), MemoBox.Text, False)
            ' Only after a successful save is the change flag cleared and the title and status
            ' refreshed, in that order.
            g_TxtChg(g_Index) = FLG_OFF
            cls_Com.MainFormTitle()
            cls_Com.StatusDecide()
        End If
    End Sub

    ' ページレイアウトを設定
    Private Sub PageSetMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetMenu.Click
        ' The page setup dialog edits PrintDocument's settings directly; assigning Document back
        ' on OK puts back the same object.
        PageSetupDialog.Document = PrintDocument
        PageSetupDialog.EnableMetric = True
        If PageSetupDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDocument = PageSetupDialog.Document
        End If
    End Sub

    ' 印刷時にページプレビューを表示する
    Private Sub PreViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreViewMenu.Click
        Dim cls_Common As New CommonClass
        Dim ret_SubForm As Windows.Forms.DialogResult = Windows.Forms.DialogResult.None
        Dim cls_Str As New StringClass
        Dim frmPreView As New PreviewForm
        ' Mono's preview leaves its own controller in the document; it is put back after each
        ' preview, as Windows does, so that the next preview and Print use theirs.
        Dim l_PrintController As System.Drawing.Printing.PrintController = PrintDocument.PrintController
        Try
            ' The loop repeats only while the result is None: Retry is turned back into None after
            ' page setup, so the preview reopens with the new settings, and any other result ends
            ' the loop.
            While ret_SubForm = DialogResult.None

                '---------- テキストの行区切りを配列に格納
                g_PrintLine = cls_Str.TextLineSeparate(MemoBox.Text)
                ' The index and page counters are shared with PrintMenu_Click and are reset on
                ' every pass so each preview starts from the first line and page.
                g_PrintIndex = 0
                g_PrintPage = 0
                ' A new form is made on each pass because the previous one is disposed right after
                ' ShowDialog returns.
                frmPreView = New PreviewForm
                frmPreView.PrintPreviewControl.Document = PrintDocument

                ' 印刷プレビューダイアログの表示
                ret_SubForm = frmPreView.ShowDialog(Me)
                frmPreView.Dispose()
                PrintDocument.PrintController = l_PrintController

                Select Case ret_SubForm

                    Case DialogResult.OK    ' 印刷実行
                        ' Printing from the preview goes through PrintMenu_Click, so the user is
                        ' asked to confirm again.
                        PrintMenu_Click(sender, e)

                    Case DialogResult.Retry    ' 印刷設定に戻る
                        ret_SubForm = DialogResult.None
                        PageSetMenu_Click(sender, e)
                End Select
            End While
        Catch ex As Exception
            frmPreView.Close()      ' 印刷プレビューフォームを閉じる
            cls_Common.CriticalMsgOut( _
                "【例外】印刷プレビュー" + vbCrLf + vbCrLf + _
                "<例外ＭＳＧ>" + ex.Message, "例外処理")
        End Try
    End Sub

    ' 作業中のファイルを印刷する
    Private Sub PrintMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintMenu.Click
        Dim cls_Common As New CommonClass
        ' Nothing is printed unless the user confirms; the line array and counters are rebuilt
        ' only after confirmation.
        If cls_Common.TwoSelectBox("印刷しますか？", "めもめも４") = True Then

            Dim cls_Str As New StringClass      ' 文字列操作クラス
            '---------- テキストの行区切りを配列に格納
            g_PrintLine = cls_Str.TextLineSeparate(MemoBox.Text)

            g_PrintIndex = 0
            g_PrintPage = 0
            Try
                ' Print errors are shown in a message instead of propagating, and the counters
                ' stay wherever printing stopped until the next reset.
                PrintDocument.Print()
            Catch ex As Exception
                cls_Common.CriticalMsgOut( _
                    "【例外】印刷" + vbCrLf + vbCrLf + _
                    "<例外ＭＳＧ>" + ex.Message, "例外処理")
            End Try
        End If
    End Sub

    ' アプリケーションを閉じる
    Private Sub CloseMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseMenu.Click
        '---------- アプリケーションを閉じる処理に遷移
        Dim wClosed As Integer = 0
        ' The flag is set here as well, so if MainFormClose closes the form, the resulting Closing
        ' event skips a second prompt.
        g_StsCtrl = FLG_ON
        MainFormClose(wClosed)
        ' A cancelled close resets the guard so the next close attempt, by menu or window, prompts
        ' again.
        If wClosed = FLG_OFF Then
            g_StsCtrl = FLG_OFF
        End If

    End Sub

    ' 直前の操作を取り消す
    Private Sub UndoMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoMenu.Click
        ' FLG_OFF selects undo and FLG_ON selects redo in the shared UndoRedo routine.
        UndoRedo(FLG_OFF)
    End Sub

    ' 取り消した操作を元に戻す
    Private Sub RedoMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoMenu.Click
        UndoRedo(FLG_ON)
    End Sub

    ' テキスト情報を全て選択する
    Private Sub SelectMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectMenu.Click, CMSelectMenu.Click
        ' Handles both the main menu and the context menu item.
        Dim cls_Common As New CommonClass

        MemoBox.SelectAll()

        '---------- カーソル位置の表示
        cls_Common.EffectDecide()

    End Sub

    ' 選択したテキストを切り取り、クリップボードにコピーする
    Private Sub CutMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutMenu.Click, CMCutMenu.Click
        ' テキストが選択されているか確認
        If MemoBox.SelectionLength > 0 Then
            ' Only a non-empty selection is cut, so empty strings never go into g_InputHistory.
            Dim cls_Common As New CommonClass  ' 共通処理クラス
            ' The selected text is added to history before Cut runs, because the selection is gone
            ' once Cut has removed it.
            Dim cls_Str As New StringClass

            '---------- 最近切り取った操作の更新
            cls_Str.TextHistoryControl(MemoBox.SelectedText, g_InputHistory)

            '---------- 選択されたテキストを切り取り
            MemoBox.Cut()

            '---------- ステータス表示を更新する
            cls_Common.EffectDecide()

        End If

    End Sub

End Class

' Holds the program's shared state as module-level globals and constants, and starts the
' application. Main first initialises the histories and menu options through CommonClass and works
' out the executable's directory for g_CurrntDir. It then installs a handler for unhandled
' UI-thread exceptions and runs the message loop on the one MainForm1 instance. Other code, such
' as SetupClass, reads and writes these globals directly through Start. The array bounds declared
' here therefore fix which indices that code may use.
Imports System.IO.File
Imports System.IO
Module Start

    ''' <summary>
    ''' Ends with a backslash once Main has set it, and is still empty while Init runs.
    ''' </summary>
    Public g_CurrntDir As String = "" '起動ディレクトリ

    Public g_Index As Integer = 1                   '一括検索用の一時的文書indexに使用

    ''' <summary>
    ''' Arrays sized by c_MaxWndws have indices 0 to 10, which is eleven elements.
    ''' </summary>
    Public g_FName(c_MaxWndws) As String   'テキストファイルのフル・ファイル名（順番通りで開かれた順）
    Public g_Text(c_MaxWndws) As String    ' <<<<<<<<<<<<< MAXは10まで >>>>>>>>>>>>>
    Public g_TextLine() As String
    Public g_TxtChg(c_MaxWndws) As Integer  'テキストの更新状況（値の大小で更新判定）
    Public g_Cursor(c_MaxWndws) As Integer  'テキストボックスのカーソル位置

    ''' <summary>
    ''' Indices run 0-300, and SetupClass saves and restores slots 1-300 only.
    ''' </summary>
    Public g_InputHistory(300) As String    '入力ヒストリー格納
    ''' <summary>
    ''' Paired by index with g_UndoPage, and both hold 1001 elements.
    ''' </summary>
    Public g_UndoText(1000) As String       '格納テキスト'" アンドゥに使用
    Public g_UndoPage(1000) As String       '格納ページ'" アンドゥに使用
    ''' <summary>
    ''' Indices run 0-10, and SetupClass stores slots 1-10 as five comma-terminated fields each.
    ''' </summary>
    Public g_FormatHistory(c_MaxWndws) As String   '格納書式ヒストリー（Menu)

    Public g_RectangleFLG As Boolean = False            '矩形選択中FLG
    ''' <summary>
    ''' A two-element (X, Y) pair that starts at 0, 0.
    ''' </summary>
    Public g_RectangleStartIndex() As Integer = {0, 0}    '矩形選択の開始位置(X, Y)

    Public g_StsCtrl As Integer = 0    'g_FName::g_TxtChg::g_Cursor  状態管理層（テキストのスワップ単位）
    Public g_UndoCtrl As Integer = 0   'g_UndoPage::g_UndoText  アンドゥ管理層
    Public g_UndoIndex As Integer = 1  '一括検索用の退避pageindex（他のテキスト操作が無いので）

    ''' <summary>
    ''' SetupClass.SetUpLoad sets this when the setup file cannot be parsed, just before it closes
    ''' MainForm1.
    ''' </summary>
    Public g_ErrFLG As Boolean = False  '起動時エラー終了FLG

    Public g_SourceForm As String = ""   '呼出し元フォーム名

    Public g_MsgOutFLG As Boolean = False '緊急ﾒｯｾｰｼﾞ出力中FLG
    Public g_DoEventsFLG As Boolean = True      'ドゥイベンツFLG

    Public g_FormLoadingFLG As Boolean = True    'フォームロード中FLG

    Public g_PrintLine As Integer = 0        '印刷行数
    Public g_PrintIndex As Integer = 0       '印刷index（テキストの先頭から現在印刷中の文字数）
    Public g_PrintPage As Integer = 0        '印刷ページ数

    Public g_LockPassWord As String = ""     '画面ロックパスワード

    ''' <summary>
    ''' Two entries, at index 0 and index 1.
    ''' </summary>
    Public g_Unit As String() = {"バイト", "文字"}              ' "バイト、文字"  単位
    Public g_TranCancelFLG As Boolean = False 'InputFormで翻訳処理中についてのキャンセルFLG
    Public g_TranCancelFLGBK As Boolean = False 'InputFormで翻訳処理中についてのキャンセルFLG（退避用）
    Public g_SetupSaveFLG As Boolean = True 'オプション設定による戻り値を格納する

    Public g_PartReadFileName As String = "" '部分読込を行ったファイル名称

    Public g_FNameBK As String = ""       '部分読込によるテキストのスワップ用（ＭＡＸでもう１つ循環する)

    Public g_MainStatusBarMSG() As String = {"", ""}  'g_MainStatusBarMSG(0) = 選択文字数 g_MainStatusBarMSG(1) = 一括検索結果メッセージ

    Public g_NoEditHistoryFLG As Boolean = False '編集履歴なしFLG

    ''' <summary>
    ''' Ten titles at indices 0-9, while the per-window arrays reach index 10.
    ''' </summary>
    Public g_MemoTabTitle() As String = {"第1面", "第2面", "第3面", "第4面", "第5面", "第6面", "第7面", "第8面", "第9面", "第10面"}

    Public g_SearchTypeName() As String = {"Ｇｒｅｐ検索", "ファイル検索"}    '検索種別名称

    Public g_SrchFLG As Boolean = False '一括検索実行中FLG

    ''' <summary>
    ''' Indices run 0-50, and SetupClass persists slots 1-50 with their commas replaced by
    ''' c_NullDelimiter.
    ''' </summary>
    Public g_ShText(50) As String  'ファイルかぎりの選択中一括検索テキスト'一括検索テキストの切替
    Public g_SearchComboIME As System.Windows.Forms.ImeMode = Windows.Forms.ImeMode.On '一括検索コンボIME
    Public g_ReplaceBoxIME As System.Windows.Forms.ImeMode = Windows.Forms.ImeMode.On   'REPLACE BOX IME
    Public g_PerZoom As Decimal = 1
    ''' <summary>
    ''' From here through g_KeySendPreCheckFLG, each setting has a fixed field position in the setup
    ''' file. Integers are written with CStr and read back with CType, so adding or moving one needs
    ''' matching edits in SetUpSave and SetUpLoad.
    ''' </summary>
    Public g_HeaderFLG As Integer    '印刷設定のヘッダープリントFLG
    Public g_CodePassFLG As Integer    '印刷設定の文字コードプリントFLG
    Public g_JumpFLG As Integer            '印刷設定の頁送りFLG
    ''' <summary>
    ''' Saved without escaping, so a comma in this text would shift every later field on load.
    ''' </summary>
    Public g_WebHomeAddress As String      '印刷設定のアドレス
    Public g_SubToolBarFLG As Integer        '印刷設定のファイル頭書FLG
    Public g_GrepFileSearchFLG As Integer    '印刷設定のＧｒｅｐファイル検索FLG
    Public g_SearchResultCopyFLG As Integer  '印刷設定の一括検索結果複写FLG
    Public g_DirectFixFLG As Integer        '印刷設定のダイレクト修正FLG
    Public g_Memo2DoOpenFLG As Integer       '印刷設定のメモ２＋オープンFLG
    Public g_RCDCrlfFLG As Integer           '印刷設定の末尾改行コードFLG
    Public g_MaxTextSize As Integer          '印刷設定の最大文字数
    Public g_SubFolderFLG As Integer         '印刷設定のサブフォルダー検索FLG
    Public g_ScrnTitleSize As Integer        '印刷設定の画面タイトルサイズ
    ''' <summary>
    ''' Also saved unescaped, so it must not contain a comma.
    ''' </summary>
    Public g_FileExtension As String         '印刷設定のメモ２＋オープンファイルの拡張子
    ''' <summary>
    ''' Two elements, saved as fields 73 and 74.
    ''' </summary>
    Public g_TargetLineNo(1) As Integer      '印刷設定キー種別
    Public g_TextPartReadFLG As Integer      '印刷設定の部分読込FLG
    Public g_OtherProcessOpenFLG As Integer  '印刷設定、別プロセス起動FLG
    Public g_KeySendPreCheckFLG As Integer    '印刷設定の事前チェックON時のみキー送信FLG

    '汎用的ＭＳＧ受渡し用の変数＋ＦＯＲＭ定数
    '「定数」

    Public Const c_SoftVersion As String = "Ver 0.8.0　"
    ''' <summary>
    ''' SetupClass reads the setup file with this same encoding name, written there as a literal.
    ''' </summary>
    Public Const c_DefaultCode As String = "Shift-JIS"          '初期設定コード
    Public Const c_JISCode As String = "ISO-2022-JP"
    Public Const c_UTF7Code As String = "UTF-7"
    Public Const c_UTF8Code As String = "UTF-8"
    Public Const c_EUCCode As String = "EUC-JP"
    Public Const c_UTF16Code As String = "UTF-16"
    ''' <summary>
    ''' VB lets a constant refer to one declared later in the module, so this becomes the title
    ''' followed by ".exe".
    ''' </summary>
    Public Const c_MySoftName As String = c_MySoftTitle & ".exe"
    Public Const c_MySoftTitle As String = "めもめも４"

    Public Const c_GrepDelimiter As String = " >> "
    Public Const c_MaskChar As String = "*"   'マスク文字
    ''' <summary>
    ''' Int32.MaxValue written as text with thousands separators, not a numeric value.
    ''' </summary>
    Public Const c_MaxIntVal As String = "2,147,483,647"
    Public Const FLG_ON As Integer = 1
    Public Const FLG_OFF As Integer = 0
    Public Const c_OmitMark As String = "⇒"            '省略記号

    Public Const c_KeySendFile As String = ".mkey"    'キー送信ファイルの拡張子"."付き
    Public Const c_FileExtension As String = "テキストファイル(*.txt)|*.txt|キー送信ファイル(*.mkey)|*.mkey|その他のファイル(*.log; *.ini; *.dat)|*.log;*.ini;*.dat|すべてのファイル(*.*)|*.*"
    Public Const c_FolderDelimiter As String = "\"

    ''' <summary>
    ''' This is an upper bound, not a count, so arrays declared with it have eleven elements.
    ''' </summary>
    Public Const c_MaxWndws As Integer = 10     'ウイドウ数(MAX)

    ''' <summary>
    ''' A bare file name that SetupClass joins to g_CurrntDir.
    ''' </summary>
    Public Const c_SetupFileN As String = "めもめも４.ini"

    Public Const c_UnitFile As String = "File"             '単位File
    Public Const c_UnitDir As String = "Dir"                 '単位Dir

    Public Const c_ResultYes As String = "Yes"             '戻り値"Yes"
    Public Const c_ResultNo As String = "No"               '戻り値"No"
    Public Const c_ResultCan As String = "Cancel"          '戻り値"Cancel"

    ''' <summary>
    ''' c_UniteFileName is built from this and expands to "_MM4_Unite".
    ''' </summary>
    Public Const c_FileDelimiter As String = "_MM4_"    'ファイル区切り文字
    Public Const c_UniteFileName As String = c_FileDelimiter & "Unite"   '検索用一時ファイル名
    Public Const c_FormatZeroPad As String = "000000"                   'ゼロパディング

    Public Const c_TempFileN As String = "めもめも４.tmp" '一時出力ファイル名
    Public Const c_StandardWaitTime As Integer = 5000         ' 汎用処理待ち時間ＭＡＸタイム＝５秒
    Public Const c_StandardWaitMSG As String = " 経過...　"    ' 汎用処理待ちＭＳＧ
    Public Const c_StatusPastTimer As String = "PastTimer"
    Public Const c_StatusBarLength As Integer = 125          ' 汎用処理待ちＭＳＧ文字列長

    ''' <summary>
    ''' The null character stands in for each comma in history text so that text can share the
    ''' comma-separated setup file. SetUpLoad turns it back into commas.
    ''' </summary>
    Public Const c_NullDelimiter As String = vbNullChar       '<<< NULL文字区切り文字(g_ShText格納用テキスト)

    Public Const c_AddDelimiter As String = "|"           '区切り文字

    Public Const c_AllFiles As String = "*.*"             '全てのファイル
    Public Const c_WildMark As String = "*"               'ワイルドカード指定文字

    Public Const c_ExpAddMSG As String = "＜補足説明＞"      '補足説明用
    Public Const c_ExceptionMSGTitle As String = "例外処理"
    ''' <summary>
    ''' Placed between a message and ex.Message in CriticalMsgOut calls, it leaves a blank line
    ''' before the label.
    ''' </summary>
    Public Const c_AddExceptionMSG As String = vbCrLf & vbCrLf & "<例外ＭＳＧ>"
    Public Const c_ClipBoardNGMSG As String = "クリップボード操作中の為、暫くしてから再操作して下さい" 'クリップボードシステム　ビジー中

    Public Const c_FileReadMark As String = "+"              'file読み込み中マーク
    Public Const c_TextChangeMark As String = " *"           ' テキスト更新状況マーク

    Public Const c_MainFormWidth As Integer = 608
    Public Const c_MainFormHeight As Integer = 454

    Public Const c_MainForm_AllWindowMenu As String = "MainForm.AllWindowMenu"       ' "全ての第ｎ面メニューの定型stringメソッド"
    Public Const c_InputForm As String = "InputForm"     '"INPUTFORM"
    Public Const c_MainForm_EXUndoMenu As String = "MainForm.EXUndoMenu"
    Public Const c_MainForm_InputInsertMenu As String = "MainForm.InputInsertMenu"  '"定型文挿入Menuの定型stringメソッド"
    Public Const c_MainForm_ClipInsertMenu As String = "MainForm.ClipInsertMenu"   '"クリップ挿入Menu定型stringメソッド"
    Public Const c_SearchForm_InputInsertMenu As String = "SearchForm.InputInsertMenu"   '"定型文挿入Menu"
    Public Const c_MainForm_FormatHistoryMenu As String = "MainForm.FormatHistoryMenu"   '"書式Menu定型stringメソッド"
    Public Const c_GrepFileSearchFrom As String = "GrepFileSearchFrom"   '"Grepファイル検索の定型stringメソッド"
    Public Const c_MainForm_HistoryOpenMenu As String = "MainForm.HistoryOpenMenu"   '"履歴オープンMenuの定型stringメソッド"

    '〓〓	Function区					〓〓
    Public g_InputMsg As String = ""      '入力ダイアログ上部の説明
    Public g_InputTitle As String = ""    '入力ダイアログタイトル
    Public g_InputStr As String = ""       '入力ダイアログの入力文字

    Public g_ReadOnlyFLG As Boolean = False     'テキストボックスの割り当てstyle

    Public g_InputBoxIME As System.Windows.Forms.ImeMode = Windows.Forms.ImeMode.On
    Public g_OrBoxVisible As Boolean = False   'g_OrBoxの表示可否FLG
    Public g_AndBoxVisible As Boolean = False
    Public g_OrChar As String = ""     'g_OrBoxの入力文字
    Public g_AndChar As String = ""
    Public g_BigSmallVisible As Boolean = False  'g_BigSmallの表示可否FLG(大小文字区別checkBox)
    Public g_BigSmallCheck As Boolean = False         'g_BigSmallの初期CheckState
    Public g_WideUseVisible As Boolean = False     'g_WideUseの表示可否FLG(全角半角区別checkBox)
    Public g_WideUseCheck As Boolean = False          'g_WideUseの初期CheckState

    Public g_ListTitle As String = ""        '選択リスト表示のタイトル
    Public g_ListText() As String = Nothing           '選択リスト表示の表示要素
    Public g_ListStr As String = ""          '選択リスト表示の選択文字列
    Public g_ListIndex As Integer = 0        '選択リスト表示の選択配列index

    Public g_HistorySearchFLG As Boolean = False   'HistoryForm表示時の検索リングFLG
    Public g_ListHistAddFLG As Boolean = False '検索文字のヒストリーを入力ダイアログのコンボBoxに追加するFLG

    Public g_TextDispVisible As Boolean = True 'テキストの非表示制御
    Public g_TextWrapFLG As Boolean = False         'テキストの折り返し切り替えFLG

    Public g_WebAddress As String = ""     '選択したWebアドレス
    Public g_WebStrSize As Integer = 2     '選択したWebアドレスの種別

    Public g_GrepFileSearchFormInfo() As String '一括検索オプション設定用ダイアログ情報

    ''' <summary>
    ''' Same character as c_AddDelimiter, but held in a variable rather than a constant.
    ''' </summary>
    Public g_FolderDelimiter As String = "|"

    ''' <summary>
    ''' The single main form. SetupClass reaches its MemoBox and PageSetupDialog through
    ''' Start.MainForm1, and Main hands this same instance to Application.Run, so closing it ends
    ''' the message loop.
    ''' </summary>
    Public MainForm1 As New MainForm()
    Public SearchForm1 As New SearchForm()

    'メイン処理を記述する

    <STAThread()> _
    Public Sub Main()
        ' Init runs before g_CurrntDir is assigned, so nothing it calls can rely on the executable
        ' directory.
        Call Init()
        '実行ディレクトリをグローバル変数に設定
        Dim LastPoint As Integer = 0
        ' Element 0 is the program path, and the part up to and including the last backslash is
        ' kept, so "D:\Apps\memo.exe" gives "D:\Apps\". With no backslash, LastIndexOf returns -1
        ' and Substring(0, 0) gives "".
        If Environment.GetCommandLineArgs().GetLength(0) >= 1 Then
            LastPoint = Environment.GetCommandLineArgs(0).LastIndexOf("\")
            g_CurrntDir = Environment.GetCommandLineArgs(0).Substring(0, LastPoint + "\".Length)
        Else
            g_CurrntDir = IO.Directory.GetCurrentDirectory() + "\"
        End If
        '＊トラップ追加＊
        AddHandler Application.ThreadException, _
         AddressOf Application_ThreadException

        ' The handler is added before Application.Run, so exceptions raised in form event handlers
        ' during the loop reach it.
        Application.Run(MainForm1) '新しくフォームを作成しアプリケーションを起動
    End Sub

    ''' <summary>
    ''' Clears the input, undo, format and search histories, then sets the menu option parameters.
    ''' Only the persisted subset of these is overwritten when SetUpLoad finds a setup file.
    ''' </summary>
    Private Sub Init()
        Dim CommonClass As New CommonClass

        Call CommonClass.InputHistoryClear(0)   '格納配列初期化
        Call CommonClass.UndoHistoryClear(0)    '格納配列初期化
        Call CommonClass.FormatHistoryClear()    '格納配列初期化＋表示書式メニュー作成
        Call CommonClass.SearchHistoryClear(0)    '格納配列初期化

        Call CommonClass.OptionSetup()      '各種メニュー用パラメータ設定

    End Sub
    '＊ 追加 ＊
    '=================================
    'フォームで発生したスレッド例外を捕捉し
    'メッセージボックスを表示する
    '=================================
    Private Sub Application_ThreadException(ByVal sender As Object, _
                    ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Only shows the message. Because a handler is attached, the exception counts as handled
        ' and the message loop keeps running.
        Dim CommonClass As New CommonClass

        Call CommonClass.CriticalMsgOut("【例外】メインフォーム実行" & c_AddExceptionMSG & e.Exception.Message, c_ExceptionMSGTitle)

    End Sub

End Module

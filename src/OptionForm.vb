''' <summary>
''' Edits the application's shared option settings. On load it copies the main window's opacity and
''' each value held on Start into a radio pair, check box or text box, and the OK button writes the
''' controls back into the same Start fields. Closing is gated by f_CloseFLG, which only the OK,
''' Cancel and Default buttons set, so the Closing handler cancels every other close attempt. When a
''' close goes through, SetupClass saves the settings unless Cancel cleared f_SaveFLG. The four
''' numeric boxes are re-formatted with thousands separators after each key-up and mouse-up.
''' </summary>
Public Class OptionForm

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Designer-required constructor; InitializeComponent must run here so that every radio button
    ''' and text box the Load handler assigns already exists when Load fires.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加してください

    End Sub

#End Region

#Region " オプション設定 "

    'オプションフォーム消去FLG
    Private f_CloseFLG As Boolean = False


#End Region

#Region " 環境設定ファイル保存ワーク "

    '環境設定ファイル保存ワーク
    Private f_SaveFLG As Boolean = True


#End Region

#Region " オプションフォーム読込時処理 "

    '' <summary>
    ''   オプションフォーム読込時処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub OptionForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'メイン画面の透過率セット
        Me.Opacity = Start.MainForm1.Opacity

        'オプションフォーム消去FLGセット
        f_CloseFLG = False

        'ヘッダー有無デフォルト発生時
        If Start.g_HeaderFLG = 0 Then

            'ヘッダー有無無印刷チェックボックスセット
            Me.NoHeaderRadio.Checked = True

        Else

            'ヘッダー有無印刷発生時
            'ヘッダー有無有印刷チェックボックスセット
            Me.YesHeaderRadio.Checked = True

        End If

        'パスワード有無デフォルト発生時
        If Start.g_CodePassFLG = 0 Then

            'パスワード有無正常暗号化チェックボックスセット
            Me.NoPassRadio.Checked = True

        Else

            'パスワード有無パスワード付暗号化発生時
            'パスワード有無パスワード付き暗号化チェックボックスセット
            Me.YesPassRadio.Checked = True

        End If

        'ジャンプ単位デフォルト発生時
        If Start.g_JumpFLG = 0 Then

            'ジャンプ単位バイト数チェックボックスセット
            Me.ByteJumpRadio.Checked = True

        Else

            'ジャンプ単位文字数発生時
            'ジャンプ単位文字数チェックボックスセット
            Me.WordJumpRadio.Checked = True

        End If

        'Webホームテキスト設定
        Me.WebHomeBox.Text = Start.g_WebHomeAddress

        'サブツールバーデフォルト発生時
        If Start.g_SubToolBarFLG = FLG_OFF Then

            'サブツールバー無チェックボックスセット
            Me.NoSubToolRadio.Checked = True

        Else

            'サブツールバー有発生時
            'サブツールバー有チェックボックスセット
            Me.YesSubToolRadio.Checked = True

        End If

        '文字列検索エラー表示有無デフォルト発生時
        If Start.g_GrepFileSearchFLG = 0 Then

            '文字列検索エラー表示有無表示しないチェックボックスセット
            Me.NoErrorRadio.Checked = True

        Else

            '文字列検索エラー表示有無表示する発生時
            '文字列検索エラー表示有無表示するチェックボックスセット
            Me.YesErrorRadio.Checked = True

        End If

        '文字列検索方向指定送信タイプデフォルト発生時
        Select Case Start.g_DirectFixFLG
            ' Values 0 to 3 each select their own radio button, and any other value falls through
            ' to DirectFixRadio4. Because OK writes 4 for that button, a stored value such as 9
            ' comes back as 4 once the dialog is confirmed.
            Case 0

                '文字列検索方向指定無チェックボックスセット
                Me.DirectFixRadio0.Checked = True

            Case 1

                '文字列検索方向指定先頭発生時
                '文字列検索方向指定先頭チェックボックスセット
                Me.DirectFixRadio1.Checked = True

            Case 2

                '文字列検索方向指定次へ発生時
                '文字列検索方向指定次へチェックボックスセット
                Me.DirectFixRadio2.Checked = True

            Case 3

                '文字列検索方向指定前へ発生時
                '文字列検索方向指定前へチェックボックスセット
                Me.DirectFixRadio3.Checked = True

            ' Catch-all that also takes negative values, so one of the five direction buttons is
            ' set on every load.
            Case Else

                '上記以外
                '文字列検索方向指定末尾チェックボックスセット
                Me.DirectFixRadio4.Checked = True

        End Select

        '起動条件指定起動条件デフォルト発生時
        If Start.g_Memo2DoOpenFLG = 0 Then

            '起動条件次面で開くチェックボックスセット
            Me.NextOpenRadio.Checked = True

        Else

            '起動条件新規に開く発生時
            '起動条件新規に開くチェックボックスセット
            Me.NewOpenRadio.Checked = True

        End If

        '改行コード補正指定改行コード補正デフォルト発生時
        If Start.g_RCDCrlfFLG = 0 Then

            '改行コード補正指定改行コード補正無チェックボックスセット
            Me.NoRCDCrlfRadio.Checked = True

        Else

            '改行コード補正指定改行コード補正有発生時
            '改行コード補正指定改行コード補正有チェックボックスセット
            Me.YesRCDCrlfRadio.Checked = True

        End If

        '警告サイズ指定警告サイズデフォルト発生時
        Me.MaxSizeBox.Text = Format(Start.g_MaxTextSize, "#,0")

        'サブフォルダデフォルト発生時
        If Start.g_SubFolderFLG = 0 Then

            'サブフォルダ指定無チェックボックスセット
            Me.NoSubFolderRadio.Checked = True

        Else

            'サブフォルダ指定有発生時
            'サブフォルダ指定有チェックボックスセット
            Me.YesSubFolderRadio.Checked = True

        End If

        '画面タイトル表示文字数設定
        Me.ScrnTitleSizeBox.Text = Format(Start.g_ScrnTitleSize, "#,0")

        '取扱ファイル拡張子設定
        Me.FExtensionBox.Text = Start.g_FileExtension

        '検索結果ファイルコピーデフォルト発生時
        If Start.g_SearchResultCopyFLG = 0 Then

            '検索結果ファイルコピー指定無チェックボックスセット
            Me.NoCopyRadio.Checked = True

        Else

            '検索結果ファイルコピー指定有発生時
            '検索結果ファイルコピー指定有チェックボックスセット
            Me.YesCopyRadio.Checked = True

        End If

        '指定行間読込開始行数セット
        Me.FromTargetLineBox.Text = Format(Start.g_TargetLineNo(0), "#,0")

        '指定行間読込終了行数セット
        Me.ToTargetLineBox.Text = Format(Start.g_TargetLineNo(1), "#,0")

        'テキストファイル部分読込デフォルト発生時
        If Start.g_TextPartReadFLG = 0 Then

            'テキストファイル部分読込指定無チェックボックスセット
            Me.TextPartReadCheck.Checked = False

        Else

            'テキストファイル部分読込指定有発生時
            'テキストファイル部分読込指定有チェックボックスセット
            Me.TextPartReadCheck.Checked = True

        End If

        '他プロセスで開いている書込禁止ファイルへのアクセスデフォルト発生時
        If Start.g_OtherProcessOpenFLG = 0 Then

            '他プロセスで開いている書込禁止ファイルへのアクセス無チェックボックスセット
            Me.NoOtherProcessRadio.Checked = True

        Else

            '他プロセスで開いている書込禁止ファイルへのアクセス有発生時
            '他プロセスで開いている書込禁止ファイルへのアクセス有チェックボックスセット
            Me.YesOtherProcessRadio.Checked = True

        End If

        'キー送信事前確認デフォルト発生時
        If Start.g_KeySendPreCheckFLG = 0 Then

            'キー送信事前確認無チェックボックスセット
            Me.NoKeySendRadio.Checked = True

        Else

            'キー送信事前確認有発生時
            'キー送信事前確認有チェックボックスセット
            Me.YesKeySendRadio.Checked = True

        End If

        'タブにフォーカスセット
        Me.ActiveControl = Me.OptionTab

    End Sub

#End Region

#Region " オプションフォーム消去時処理 "

    '' <summary>
    ''   オプションフォーム消去時処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub OptionForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The instance is built on every close attempt, including those that get cancelled, but it
        ' is used only when a button set f_CloseFLG and f_SaveFLG is still True. For example, OK
        ' or Default leaves f_SaveFLG True and SetUpSave runs. Cancel sets it False, so nothing is
        ' written. The title-bar close box leaves f_CloseFLG False, so the form stays open.
        Dim SetupClass1 As New SetupClass

        'オプションフォーム消去FLG内容確認
        If f_CloseFLG = False Then

            'オプションフォーム消去FLG＝無発生時
            'オプションフォーム消去キャンセル
            e.Cancel = True

        Else

            'オプションフォーム消去FLG＝有発生時
            '環境設定ファイル保存ワーク内容確認
            If f_SaveFLG Then

                '環境設定ファイル保存ワーク＝有発生時
                '環境設定ファイル保存実行
                SetupClass1.SetUpSave()

            End If

        End If

    End Sub

#End Region

#Region " デフォルトボタン処理 "

    '' <summary>
    ''   デフォルトボタン処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub OptDefaultButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptDefaultButton.Click

        ' Resets the options through CommonClass.OptionSetup only after the user confirms, and the
        ' values currently in the controls are discarded rather than applied. f_SaveFLG is not
        ' touched here, so the Closing handler still calls SetUpSave after this path. Answering no
        ' to the first question leaves the form open and nothing changed.
        Dim CommonClass1 As New CommonClass

        'デフォルト選択確認
        If CommonClass1.TwoSelectBox("デフォルトの設定に戻しますか？", "めもめも４") = True Then

            'デフォルト選択＝はい発生時
            'オプション設定デフォルト
            CommonClass1.OptionSetup()

            ' Asked only after the reset has already happened. A yes clears the shared
            ' g_SetupSaveFLG and a no leaves it as it was; either way the form then closes.
            If CommonClass1.TwoSelectBox("環境設定ファイルを削除しますか？", "めもめも４") = True Then

                '環境設定ファイル保存ワークセット
                Start.g_SetupSaveFLG = False

            End If

            'オプションフォーム消去FLGＯＮ
            f_CloseFLG = True

            '消去実行
            Me.Close()

        End If

    End Sub

#End Region

#Region " ＯＫボタン処理 "

    '' <summary>
    ''   ＯＫボタン処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub DecideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecideButton.Click

        ' Reads every control back into the shared Start fields in a fixed order and closes the
        ' form only if the line-range check further down passes. A box whose text fails IsNumeric
        ' is stored as 0 instead of raising an error, and an empty extension box is replaced by
        ' the built-in filter list. On a failed range check the method exits before f_CloseFLG is
        ' set, so the dialog stays open. Only the line numbers are put back; options assigned
        ' earlier in the method keep their new values.
        Dim CommonClass1 As New CommonClass
        Dim IntWorkCnt As Integer = 0
        ' Snapshot of the current line range, taken before the boxes are parsed. The parsing below
        ' writes into Start.g_TargetLineNo element by element, so without this separate copy the
        ' old start and end would already be overwritten when a failed check needs to restore
        ' them. The copy is sized from UBound of the shared array, so it follows that array's
        ' length.
        Dim IntLineNo() As Integer

        '指定行数ワークサイズ宣言
        ReDim IntLineNo(UBound(Start.g_TargetLineNo))

        '' 指定行数ワークセット
        For IntWorkCnt = 0 To UBound(IntLineNo)

            '指定行数セット
            IntLineNo(IntWorkCnt) = Start.g_TargetLineNo(IntWorkCnt)

        Next

        '
        ''印刷条件発生時の処理
        '
        If Me.YesHeaderRadio.Checked Then

            'ヘッダー有無有印刷発生時
            '印刷条件ヘッダー有印刷設定
            Start.g_HeaderFLG = 1

        ElseIf Me.NoHeaderRadio.Checked Then

            '印刷条件ヘッダー無印刷設定
            Start.g_HeaderFLG = 0

        End If

        '
        '暗号化条件発生時の処理
        '
        If Me.YesPassRadio.Checked Then

            'パスワード有無パスワード付有発生時
            '暗号化条件パスワード付き暗号化設定
            Start.g_CodePassFLG = 1

        ElseIf Me.NoPassRadio.Checked Then

            '暗号化条件正常暗号化設定
            Start.g_CodePassFLG = 0

        End If

        '
        ''カウント単位発生時の処理
        '
        If Me.ByteJumpRadio.Checked Then

            'カウント単位バイト文字発生時
            '文字列操作単位バイト文字設定
            Start.g_JumpFLG = 0

        ElseIf Me.WordJumpRadio.Checked Then

            '文字列操作単位文字数設定
            Start.g_JumpFLG = 1

        End If

        'WEBホーム設定
        Start.g_WebHomeAddress = Me.WebHomeBox.Text

        '
        'サブツールバーのデフォルト発生時の処理
        '
        If Me.NoSubToolRadio.Checked Then

            'サブツールバー無印発生時
            'サブツールバー表示設定
            Start.g_SubToolBarFLG = FLG_OFF

        ElseIf Me.YesSubToolRadio.Checked Then

            'サブツールバー有
            'サブツールバー表示設定
            Start.g_SubToolBarFLG = FLG_ON


        End If

        'エラー出力条件発生時の処理
        '
        If Me.NoErrorRadio.Checked Then

            '文字列検索エラー表示無
            '文字列検索エラー出力設定
            Start.g_GrepFileSearchFLG = 0

        ElseIf Me.YesErrorRadio.Checked Then

            '文字列検索エラー表示有
            '文字列検索エラー出力設定
            Start.g_GrepFileSearchFLG = 1

        End If

        '
        '文字列検索方向指定発生時の処理
        '
        If Me.DirectFixRadio0.Checked Then

            '文字列検索方向指定設定なし発生時
            '文字列検索方向指定/送信なし設定
            Start.g_DirectFixFLG = 0

        ElseIf Me.DirectFixRadio1.Checked Then

            '文字列検索方向指定先頭
            '文字列検索方向指定/先頭設定
            Start.g_DirectFixFLG = 1

        ElseIf Me.DirectFixRadio2.Checked Then

            '文字列検索方向指定/次へ
            '文字列検索方向指定/次へ設定
            Start.g_DirectFixFLG = 2

        ElseIf Me.DirectFixRadio3.Checked Then

            '文字列検索方向指定/前へ
            '文字列検索方向指定/前へ設定
            Start.g_DirectFixFLG = 3

        ElseIf Me.DirectFixRadio4.Checked Then

            '上記以外
            '文字列検索方向指定/末尾設定
            Start.g_DirectFixFLG = 4

        End If

        '
        ''起動条件発生時の処理
        '
        If Me.NewOpenRadio.Checked Then

            '起動条件新規に開くデフォルト発生時
            '起動条件新規に開く設定
            Start.g_Memo2DoOpenFLG = 1

        ElseIf Me.NextOpenRadio.Checked Then

            '起動条件次面で開く
            '起動条件次面で開く設定
            Start.g_Memo2DoOpenFLG = 0

        End If

        '
        '改行コード補正デフォルト発生時の処理
        '
        If Me.NoRCDCrlfRadio.Checked Then

            '改行コード補正指定改行コード補正無発生時
            '改行コード補正指定改行コード補正無チェックセット
            Start.g_RCDCrlfFLG = 0

        ElseIf Me.YesRCDCrlfRadio.Checked Then

            '改行コード補正指定改行コード補正有発生時
            '改行コード補正指定改行コード補正有セット
            Start.g_RCDCrlfFLG = 1

        End If

        'テキストデータサイズ内容確認
        If IsNumeric(Me.MaxSizeBox.Text) = True Then

            'テキストデータサイズ＝整数値発生時
            '警告サイズ指定テキストデータサイズ設定設定
            Start.g_MaxTextSize = CInt(Me.MaxSizeBox.Text)

        Else

            '警告サイズ指定警告サイズ設定
            Start.g_MaxTextSize = 0

        End If

        '警告サイズ設定確認
        If Start.g_MaxTextSize <= 0 Then

            '警告サイズ設定＝0発生時
            'メイン画面部分読み込み・書込先ファイル名消去
            Start.g_PartReadFileName = ""

        End If

        'サブフォルダ内容確認
        If Me.NoSubFolderRadio.Checked = True Then

            'サブフォルダ指定無発生時
            'サブフォルダ指定無チェックボックスセット
            Start.g_SubFolderFLG = 0

        ElseIf Me.YesSubFolderRadio.Checked = True Then

            'サブフォルダ指定有発生時
            'サブフォルダ指定有チェックボックスセット
            Start.g_SubFolderFLG = 1

        End If

        'タイトルバー表示文字数内容確認
        If IsNumeric(Me.ScrnTitleSizeBox.Text) = True Then

            'タイトルバー表示文字数＝整数値発生時
            'タイトル表示文字数設定
            Start.g_ScrnTitleSize = CInt(Me.ScrnTitleSizeBox.Text)

        Else

            'タイトル表示文字数設定
            Start.g_ScrnTitleSize = 0

        End If

        '取扱ファイル拡張子内容確認
        If Me.FExtensionBox.Text = "" Then

            '取扱ファイル拡張子＝なし発生時
            '取扱ファイル拡張子デフォルト拡張子設定
            Start.g_FileExtension = "テキストファイル(*.txt)|*.txt|キー送信ファイル(*.mkey)|*.mkey|その他のファイル(*.log; *.ini; *.dat)|*.log;*.ini;*.dat|すべてのファイル(*.*)|*.*"

        Else

            '取扱ファイル拡張子設定
            Start.g_FileExtension = Me.FExtensionBox.Text

        End If

        'ファイルコピー指定確認処理
        If Me.NoCopyRadio.Checked = True Then

            '結果ファイルコピー指定無発生時
            '結果ファイルコピー指定無チェックボックスセット
            Start.g_SearchResultCopyFLG = 0

        ElseIf Me.YesCopyRadio.Checked = True Then

            '結果ファイルコピー指定有発生時
            '結果ファイルコピー指定有チェックボックスセット
            Start.g_SearchResultCopyFLG = 1

        End If

        '指定行間読込開始行数内容確認
        If IsNumeric(Me.FromTargetLineBox.Text) Then

            '開始行数＝整数値発生時
            '指定行間読込開始行数設定
            Start.g_TargetLineNo(0) = CInt(Me.FromTargetLineBox.Text)

        Else

            '指定行間読込開始行数設定
            Start.g_TargetLineNo(0) = 0

        End If

        '指定行間読込終了行数内容確認
        If IsNumeric(Me.ToTargetLineBox.Text) Then

            '終了行数＝整数値発生時
            '指定行間読込終了行数設定
            Start.g_TargetLineNo(1) = CInt(Me.ToTargetLineBox.Text)

        Else

            '指定行間読込終了行数設定
            Start.g_TargetLineNo(1) = 0

        End If

        '指定行間読込行数内容確認
        If Start.g_TargetLineNo(0) <> 0 Or Start.g_TargetLineNo(1) <> 0 Then

            ' Checked only when at least one bound is non-zero, because both zero means no range
            ' is set. Start 0 with end 20 fails as a missing start. Start 30 with end 20 fails,
            ' and so does start 5 with end 0 because 5 > 0. Start 7 with end 7 passes, so a single
            ' line is accepted. Either failure shows a message, puts the snapshot array back into
            ' Start.g_TargetLineNo and returns without closing.
            If Start.g_TargetLineNo(0) = 0 Then

                '開始行数未設定
                'ワーニングメッセージ表示
                CommonClass1.ErrorMsgOut("指定行間読込の開始行が設定されていません", "めもめも４")

                '指定行数を元に戻す
                Start.g_TargetLineNo = IntLineNo

                'プロシージャ終了
                Exit Sub

            ElseIf Start.g_TargetLineNo(0) > Start.g_TargetLineNo(1) Then

                'ワーニングメッセージ表示
                CommonClass1.ErrorMsgOut("指定行間読込の開始行が終了行を超えています", "めもめも４")

                '指定行数を元に戻す
                Start.g_TargetLineNo = IntLineNo

                'プロシージャ終了
                Exit Sub

            End If

        End If

        'テキストファイル部分読込指定確認処理
        If Me.TextPartReadCheck.Checked = True Then

            'テキストファイル部分読込有発生時
            'テキストファイル部分読込指定有セット
            Start.g_TextPartReadFLG = 1

        Else

            'テキストファイル部分読込無発生時
            'テキストファイル部分読込指定無セット
            Start.g_TextPartReadFLG = 0

        End If

        '他プロセスで開いている書込禁止ファイルへのアクセス指定確認処理
        If Me.NoOtherProcessRadio.Checked = True Then

            '他プロセスで開いている書込禁止ファイルへのアクセス無発生時
            '他プロセスで開いている書込禁止ファイルへのアクセス無チェックボックスセット
            Start.g_OtherProcessOpenFLG = 0

        ElseIf Me.YesOtherProcessRadio.Checked = True Then

            '他プロセスで開いている書込禁止ファイルへのアクセス有発生時
            '他プロセスで開いている書込禁止ファイルへのアクセス有チェックボックスセット
            Start.g_OtherProcessOpenFLG = 1

        End If

        'キー送信事前確認設定確認処理
        If Me.NoKeySendRadio.Checked = True Then

            'キー送信事前確認無発生時
            'キー送信事前確認無チェックボックスセット
            Start.g_KeySendPreCheckFLG = 0

        ElseIf Me.YesKeySendRadio.Checked = True Then

            'キー送信事前確認有発生時
            'キー送信事前確認有チェックボックスセット
            Start.g_KeySendPreCheckFLG = 1

        End If

        'オプションフォーム消去FLG処理
        f_CloseFLG = True

        '消去実行
        Me.Close()

    End Sub

#End Region

#Region " キャンセルボタン処理 "

    '' <summary>
    ''   キャンセルボタン処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub CanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanButton.Click

        'オプションフォーム消去FLG設定
        f_CloseFLG = True

        '環境設定ファイル保存ワークＯＦＦ
        f_SaveFLG = False

        '消去実行
        Me.Close()

    End Sub

#End Region

#Region " 警告サイズＴＥＸＴＢＯＸキーマウスアップ処理 "

    '' <summary>
    ''   警告サイズＴＥＸＴＢＯＸキーマウスアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub MaxSizeBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MaxSizeBox.MouseUp

        '警告サイズコンマ変換処理
        Call MaxSizeBoxCommaEdit()

    End Sub

#End Region

#Region " 警告サイズＴＥＸＴＢＯＸキーアップ処理 "

    '' <summary>
    ''   警告サイズＴＥＸＴＢＯＸキーアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub MaxSizeBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaxSizeBox.KeyUp

        '警告サイズコンマ変換処理
        Call MaxSizeBoxCommaEdit()

    End Sub

#End Region

#Region " 表示文字数数ＴＥＸＴＢＯＸキーマウスアップ処理 "

    '' <summary>
    ''   表示文字数ＴＥＸＴＢＯＸキーマウスアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub ScrnTitleSizeBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScrnTitleSizeBox.MouseUp

        '表示文字数コンマ変換処理
        Call ScrnTitleSizeBoxCommaEdit()

    End Sub

#End Region

#Region " 表示文字数数ＴＥＸＴＢＯＸキーアップ処理 "

    '' <summary>
    ''   表示文字数ＴＥＸＴＢＯＸキーアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub ScrnTitleSizeBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ScrnTitleSizeBox.KeyUp

        '表示文字数コンマ変換処理
        Call ScrnTitleSizeBoxCommaEdit()

    End Sub

#End Region

#Region " 指定開始行ＴＥＸＴＢＯＸマウスアップ処理 "

    '' <summary>
    ''  指定開始行ＴＥＸＴＢＯＸマウスアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub FromTargetLineBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FromTargetLineBox.MouseUp

        '指定開始行コンマ変換処理
        Call FromTargetLineBoxCommaEdit()

    End Sub

#End Region

#Region " 指定開始行ＴＥＸＴＢＯＸキーアップ処理 "

    '' <summary>
    ''  指定開始行ＴＥＸＴＢＯＸキーアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub FromTargetLineBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FromTargetLineBox.KeyUp

        '指定開始行コンマ変換処理
        Call FromTargetLineBoxCommaEdit()

    End Sub

#End Region

#Region " 指定終了行ＴＥＸＴＢＯＸマウスアップ処理 "

    '' <summary>
    ''  指定終了行ＴＥＸＴＢＯＸマウスアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub ToTargetLineBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToTargetLineBox.MouseUp

        '指定終了行コンマ変換処理
        Call ToTargetLineBoxCommaEdit()

    End Sub

#End Region

#Region " 指定終了行ＴＥＸＴＢＯＸキーアップ処理 "

    '' <summary>
    ''  指定終了行ＴＥＸＴＢＯＸキーアップ処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub ToTargetLineBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToTargetLineBox.KeyUp

        '指定終了行コンマ変換処理
        Call ToTargetLineBoxCommaEdit()

    End Sub

#End Region

#Region " 部分読込しない場合チェックボックス処理 "

    '' <summary>
    ''   部分読込しない場合チェックボックス処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub TextPartReadCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPartReadCheck.Click

        ' Click fires after the check state has already flipped, so the message describes the mode
        ' just chosen. Checked means files over the warning size are partly read as text, and
        ' unchecked means they are partly read as binary. The message appears on every click, and
        ' nothing is stored until OK.
        Dim CommonClass1 As New CommonClass

        'チェックボックスオン判定
        If Me.TextPartReadCheck.Checked = True Then

            'ワーニングメッセージ表示
            CommonClass1.ErrorMsgOut("テキストファイル読込時に警告サイズ以上となった場合、" & Chr(13) & Chr(10) & "テキストファイルとして部分読込を行います", "めもめも４")

        Else

            'ワーニングメッセージ表示
            CommonClass1.ErrorMsgOut("テキストファイル読込時に警告サイズ以上となった場合、" & Chr(13) & Chr(10) & "バイナリファイルとして部分読込を行います", "めもめも４")

        End If

    End Sub

#End Region

#Region " 指定行間読込Ｃボタン処理 "

    '' <summary>
    ''   指定行間読込Ｃボタン処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click

        '行指定開始行
        Me.FromTargetLineBox.Text = "0"

        '行指定終了行
        Me.ToTargetLineBox.Text = "0"

        'フォーカス
        Me.FromTargetLineBox.Focus()

    End Sub

#End Region

#Region " Ｗｅｂアドレスダブルクリック＆エンター処理 "

    '' <summary>
    ''  Ｗｅｂアドレスダブルクリック処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub WebHomeBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebHomeBox.DoubleClick, WebHomeBox.Enter

        'Ｗｅｂアドレス全選択
        Me.WebHomeBox.SelectAll()

    End Sub

#End Region

#Region " 取扱拡張子ダブルクリック処理 "

    '' <summary>
    ''  取扱拡張子ダブルクリック処理
    '' </summary>
    '' <param name="sender"></param>
    '' <param name="e"></param>
    Private Sub FExtensionBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FExtensionBox.DoubleClick, FExtensionBox.Enter

        '取扱拡張子全選択
        Me.FExtensionBox.SelectAll()

    End Sub

#End Region

#Region " 警告サイズＴＥＸＴＢＯＸコンマ変換処理 "

    '' <summary>
    ''   警告サイズＴＥＸＴＢＯＸコンマ変換処理
    '' </summary>
    Private Sub MaxSizeBoxCommaEdit()

        ' Normalises the box so that later parsing sees a plain number. The text first goes
        ' through NotNumberExcept. An empty result then becomes "0", and a value MaxIntegerCheck
        ' flags becomes c_MaxIntVal. Anything else goes through CInt and is re-rendered with
        ' grouping, so 1234567 shows as 1,234,567. Assigning Text resets the caret, so it is moved
        ' back to the end and scrolled into view, letting typing continue where it left off. This
        ' runs on each key-up and mouse-up, on text that may already carry commas from the
        ' previous pass.
        Dim StringClass1 As New StringClass

        '数値以外除外
        Me.MaxSizeBox.Text = StringClass1.NotNumberExcept(Me.MaxSizeBox.Text)

        ' The empty test comes before MaxIntegerCheck and CInt, so neither is given an empty
        ' string. The limit test comes before CInt, so a value such as 3000000000 is capped
        ' instead of making CInt overflow.
        If Me.MaxSizeBox.Text = "" Then

            '空白の場合
            '警告サイズ中身初期化（0）
            Me.MaxSizeBox.Text = "0"

        ElseIf StringClass1.MaxIntegerCheck(Me.MaxSizeBox.Text) = True Then

            '2,147,483,647を超える場合
            '2,147,483,647を代入
            Me.MaxSizeBox.Text = c_MaxIntVal

        Else

            '中身必須コンマ処理
            Me.MaxSizeBox.Text = Format(CInt(Me.MaxSizeBox.Text), "#,0")

        End If

        '入力カーソルの位置指定
        Me.MaxSizeBox.SelectionStart = Me.MaxSizeBox.Text.Length

        '表示位置を入力カーソル位置へ
        Me.MaxSizeBox.ScrollToCaret()

    End Sub

#End Region

#Region " 表示文字数ＴＥＸＴＢＯＸコンマ変換処理 "

    '' <summary>
    ''   表示文字数ＴＥＸＴＢＯＸコンマ変換処理
    '' </summary>
    Private Sub ScrnTitleSizeBoxCommaEdit()

        ' Same steps as MaxSizeBoxCommaEdit, applied to the title-length box that OK later stores
        ' in g_ScrnTitleSize. Typing the digits 12345 leaves the text as 12,345 with the caret
        ' after the last digit.
        Dim StringClass1 As New StringClass

        '数値以外除外
        Me.ScrnTitleSizeBox.Text = StringClass1.NotNumberExcept(Me.ScrnTitleSizeBox.Text)

        ' Order matters as in the warning-size box: an emptied box is shown as 0, and an oversized
        ' number is capped before CInt could overflow.
        If Me.ScrnTitleSizeBox.Text = "" Then

            '空白の場合
            '表示文字数中身初期化（0）
            Me.ScrnTitleSizeBox.Text = "0"

        ElseIf StringClass1.MaxIntegerCheck(Me.ScrnTitleSizeBox.Text) = True Then

            '2,147,483,647を超える場合
            '2,147,483,647を代入
            Me.ScrnTitleSizeBox.Text = c_MaxIntVal

        Else

            '中身必須コンマ処理
            Me.ScrnTitleSizeBox.Text = Format(CInt(Me.ScrnTitleSizeBox.Text), "#,0")

        End If

        '入力カーソルの位置指定
        Me.ScrnTitleSizeBox.SelectionStart = Me.ScrnTitleSizeBox.Text.Length

        '表示位置を入力カーソル位置へ
        Me.ScrnTitleSizeBox.ScrollToCaret()

    End Sub

#End Region

#Region " 指定開始行ＴＥＸＴＢＯＸコンマ変換処理 "

    '' <summary>
    ''  指定開始行コンマ変換処理
    '' </summary>
    Private Sub FromTargetLineBoxCommaEdit()

        ' Formats the start-line box with the same steps. The number left here is what the range
        ' check in DecideButton_Click compares with the end line, so a box the user empties
        ' becomes 0, which that check treats as a missing start when the end is set.
        Dim StringClass1 As New StringClass

        '数値以外除外
        Me.FromTargetLineBox.Text = StringClass1.NotNumberExcept(Me.FromTargetLineBox.Text)

        ' Empty becomes 0 first, then the cap is tested, then CInt runs, so 2147483648 typed here
        ' is capped rather than overflowing.
        If Me.FromTargetLineBox.Text = "" Then

            '空白の場合
            '指定開始行中身初期化（0）
            Me.FromTargetLineBox.Text = "0"

        ElseIf StringClass1.MaxIntegerCheck(Me.FromTargetLineBox.Text) = True Then

            '2,147,483,647を超える場合
            '2,147,483,647を代入
            Me.FromTargetLineBox.Text = c_MaxIntVal

        Else

            '中身必須コンマ処理
            Me.FromTargetLineBox.Text = Format(CInt(Me.FromTargetLineBox.Text), "#,0")

        End If

        '入力カーソルの位置指定
        Me.FromTargetLineBox.SelectionStart = Me.FromTargetLineBox.Text.Length

        '表示位置を入力カーソル位置へ
        Me.FromTargetLineBox.ScrollToCaret()

    End Sub

#End Region

#Region " 指定終了行ＴＥＸＴＢＯＸコンマ変換処理 "

    '' <summary>
    ''  指定終了行コンマ変換処理
    '' </summary>
    Private Sub ToTargetLineBoxCommaEdit()

        ' Same normalisation for the end-line box. The Clear button writes "0" to both line boxes
        ' directly, which is also what this method produces for an emptied box.
        Dim StringClass1 As New StringClass

        '数値以外除外
        Me.ToTargetLineBox.Text = StringClass1.NotNumberExcept(Me.ToTargetLineBox.Text)

        ' A cleared end box becomes 0 here. With a non-zero start, that makes the start greater
        ' than the end, which OK rejects.
        If Me.ToTargetLineBox.Text = "" Then

            '空白の場合
            '指定終了行中身初期化（0）
            Me.ToTargetLineBox.Text = "0"

        ElseIf StringClass1.MaxIntegerCheck(Me.ToTargetLineBox.Text) = True Then

            '2,147,483,647を超える場合
            '2,147,483,647を代入
            Me.ToTargetLineBox.Text = c_MaxIntVal

        Else

            '中身必須コンマ処理
            Me.ToTargetLineBox.Text = Format(CInt(Me.ToTargetLineBox.Text), "#,0")

        End If

        '入力カーソルの位置指定
        Me.ToTargetLineBox.SelectionStart = Me.ToTargetLineBox.Text.Length

        '表示位置を入力カーソル位置へ
        Me.ToTargetLineBox.ScrollToCaret()

    End Sub

#End Region

End Class

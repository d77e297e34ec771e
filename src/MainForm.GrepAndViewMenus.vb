' Implements the main form's search, view and format menu handlers, with file search and grep
' search sharing one dialog and the global array g_GrepFileSearchFormInfo. Each search first
' prefills the dialog from that array through LastSearchConditionSuccession, then clears the array
' to a single slot holding the search type name and shows the dialog; on OK, slots 2 to 14 are
' read as the chosen conditions. The folder text in slot 2 is split on g_FolderDelimiter, and each
' folder gets its own pass: list the files, filter them by extension, build a text report and show
' it in another window. A report that grows past g_MaxTextSize bytes is written to numbered files
' in a folder the user picks. The view handlers toggle form state or report counts of the MemoBox
' selection, and the format handlers change MemoBox and then persist the change with FormatSave.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Text
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "
#End Region

	'****************************************************************************************
	'関数名：FileSearchMenu_Click
	'機能　：ファイル検索を実施する
	'****************************************************************************************
    Private Sub FileSearchMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSearchMenu.Click
        Dim l_FileSearch As New GrepFileSearchForm
        Dim l_Ret As System.Windows.Forms.DialogResult
        Dim l_CmnClass As New CommonClass
        Dim l_StrClass As New StringClass
		Dim l_IOClass As New FileIOClass
		Dim l_SearchFolder As String = ""
		Dim l_File As String = ""
		Dim l_ResultCopyFolder As String = ""
		Dim l_HitFileInfo As New System.Text.StringBuilder
		Dim l_HitFileList As New ArrayList
		Dim l_AllFileList As New ArrayList
		Dim l_PropertyFLG As Boolean = False
		Dim l_msg2 As String = " を含む"
		Dim l_SaveDir As String() = {"", ""}
		Dim l_ResultFileIndex As Integer = 0
		Dim l_SearchFolderAry() As String = Nothing
		Dim l_FileTypeAry As String()
		Dim l_index As Integer = 0

		l_FileSearch.AllObjectInitSetting()
		' The clipboard folder is only a first guess, because LastSearchConditionSuccession runs
		' next and replaces it whenever the previous search left a non-empty folder in slot 2.
		l_FileSearch.SearchFolderBox.Text = l_StrClass.ClipboardStringGet("Dir")

		'複数サーチの場合、[初回サーチ情報ではなく前回サーチ情報で表示する]
		LastSearchConditionSuccession(l_FileSearch)

		' This reset must come after LastSearchConditionSuccession, which reads the old values;
		' slot 0 is set to g_SearchTypeName(1), the name used in this handler's prompts, saved
		' file names and summary.
		g_GrepFileSearchFormInfo = Nothing
		ReDim g_GrepFileSearchFormInfo(0)
		g_GrepFileSearchFormInfo(0) = g_SearchTypeName(1)

        '表示
        l_Ret = l_FileSearch.ShowDialog(Me)

        ' Only OK runs the search. On any other result the array keeps just slot 0, so the next
        ' prefill skips every condition because each of its checks needs UBound of at least 2.
        If l_Ret = DialogResult.OK Then
			'2018.01.30 複数フォルダサーチ対応
			l_SearchFolderAry = Split(g_GrepFileSearchFormInfo(2), g_FolderDelimiter)
			' Each folder in the delimited list is searched separately and gets its own result
			' window, so two folders give two windows.
			For l_index = 0 To UBound(l_SearchFolderAry)

				' Report, lists, save folder and part number are reset per folder, so each
				' folder's saved parts are numbered again from 1.
				l_HitFileInfo = New System.Text.StringBuilder
				l_HitFileList = New ArrayList
				l_AllFileList = New ArrayList

				l_SaveDir = {"", ""}
				l_ResultFileIndex = 0

				l_SearchFolder = l_SearchFolderAry(l_index)
				l_ResultCopyFolder = g_GrepFileSearchFormInfo(3)

				' Slot 4 is trimmed of the first character of slot 5 at both ends and then split
				' on slot 5. For example, with ";" as the separator, ";txt;log;" gives
				' {"txt","log"} with no empty first or last entry.
				l_FileTypeAry = Split(g_GrepFileSearchFormInfo(4).Trim(CChar(g_GrepFileSearchFormInfo(5))), g_GrepFileSearchFormInfo(5))

				'プロパティを表示するチェック
				If g_GrepFileSearchFormInfo(11) = "Yes" Then
					l_PropertyFLG = True
				Else
					l_PropertyFLG = False
				End If

				'最後が"\"でない場合付加する
				If l_SearchFolder.Substring(l_SearchFolder.Length - 1, 1) <> "\" Then
					l_SearchFolder = l_SearchFolder & "\"
				End If

				' The copy folder is normalised only when copying is on, so an empty copy folder
				' is accepted when g_SearchResultCopyFLG is not 1.
				If (g_SearchResultCopyFLG = 1) Then
					If l_ResultCopyFolder.Substring(l_ResultCopyFolder.Length - 1, 1) <> "\" Then
						l_ResultCopyFolder = l_ResultCopyFolder & "\"
					End If
				End If

				'処理中はメインフォームのメニューと一覧attachパネル使用不可にする
				l_CmnClass.MainFormLockOnOff(True)

				'19.3.2 ファイル検索仕様変更 追加 2011/08/31
				'Dir(フォルダ・ファイル)存在数分ループしファイルをすべて取得
				l_IOClass.GetAllFiles(l_SearchFolder, "*.*", g_SubFolderFLG, l_AllFileList)

				' GetAllFiles fills l_AllFileList, recursing according to g_SubFolderFLG. Slot 12
				' "No" keeps files whose extension is listed; any other value keeps the unlisted
				' ones and switches the summary wording to "not containing".
				If g_GrepFileSearchFormInfo(12) = "No" Then
					l_HitFileList = l_IOClass.FileListAppointExtnsionGet(l_AllFileList, l_FileTypeAry)
				Else
					l_HitFileList = l_IOClass.FileListAppointNotExtnsionGet(l_AllFileList, l_FileTypeAry)

					l_msg2 = " を含まない"

				End If

				For Each l_File In l_HitFileList

					'20.1.1 複数サーチ結果をテキストファイルに保存する機能を追加 2012/7/27
					If g_MaxTextSize > 0 And l_HitFileInfo.ToString <> vbNullString Then
						' The check runs before the current file is appended, and only when a
						' limit is set and the report is non-empty. With a limit of 1000 and 1020
						' Shift-JIS bytes gathered, the user is asked for a folder and the 1020
						' bytes are saved; a saved part can exceed the limit by one entry.
						If l_StrClass.ByteNumber(l_HitFileInfo.ToString, "Shift-JIS") >= g_MaxTextSize Then
							l_SaveDir(0) = ""

							' The prompt repeats until an existing folder is given, because both a
							' cancelled input box and a missing folder reset l_SaveDir(0) to
							' empty.
							While l_SaveDir(0) = ""
								If l_CmnClass.StrInputBox( _
								g_SearchTypeName(1) & "結果ファイルの保存フォルダを設定して下さい" & vbCrLf & vbCrLf & _
								"※" & g_SearchTypeName(1) & "結果のサイズがテキスト警告サイズを超過する為", _
								g_SearchTypeName(1), _
								l_SaveDir(0), _
								l_SaveDir(1), _
								False, True, True, "", Nothing, 0, False, "", False, "", False, False, "", False) = True Then

									'明示的にフォルダを指定・移動した場合
									If IO.Directory.Exists(l_SaveDir(0)) Then
										' The second element is copied only when a backslash had
										' to be added; it is passed back to StrInputBox if another
										' part has to be saved for this folder.
										If l_SaveDir(0).Substring(l_SaveDir(0).Length - 1, 1) <> "\" Then
											l_SaveDir(0) = l_SaveDir(0) & "\"
											l_SaveDir(1) = l_SaveDir(0)
										End If

										' The number goes up before writing, so the first part is
										' named "<type>結果_1" with no extension; a file with the
										' same name is overwritten by WriteAllText.
										l_ResultFileIndex += 1

										'文字列をファイル出力する
										' Written in the system code page, as FileOpen/Print do on Windows (Mono's Print writes UTF-8).
										IO.File.WriteAllText(l_SaveDir(0) & g_SearchTypeName(1) & "結果_" & l_ResultFileIndex, l_HitFileInfo.ToString, Encoding.Default)
										' Starting a new buffer means each saved part holds only
										' the entries gathered since the previous save.
										l_HitFileInfo = New System.Text.StringBuilder
									Else
										l_CmnClass.ErrorMsgOut("存在しないフォルダです", "めもめも４")
										l_SaveDir(0) = ""
									End If
								Else
									l_SaveDir(0) = ""
								End If
							End While
						End If
					End If

					' Each entry is the full path, then the property text if requested, then CRLF.
					l_HitFileInfo.Append(l_File)
					If l_PropertyFLG Then
						l_HitFileInfo.Append(l_IOClass.FilePropertyGet(l_File, g_GrepFileSearchFormInfo(13)))
					End If
					l_HitFileInfo.Append(vbCrLf)

					' The matched file is copied with the search folder also passed, only when
					' copy mode is 1.
					If g_SearchResultCopyFLG = 1 Then
						l_IOClass.ResultFileCopy(l_File, l_SearchFolder, l_ResultCopyFolder, False, "")
					End If

					l_StrClass.NothingStrSet(g_MainStatusBarMSG(1), "⇒ ファイル一覧出力中")

					'処理中断メッセージ表示＆チェック
					l_CmnClass.InterruptProc(c_StandardWaitTime)

					' Once g_TranCancelFLGBK is set it is not cleared in this method, so a later
					' cancel request ends the loop at once without asking again.
					If g_TranCancelFLG Then

						If g_TranCancelFLGBK Then
							Exit For
						End If

						' Yes records the stop in g_TranCancelFLGBK and leaves the loop; No clears
						' g_TranCancelFLG so that the loop continues until the next request.
						If l_CmnClass.TwoSelectBox("ファイル一覧出力処理を中断しますか？", "めもめも４") = True Then

							g_TranCancelFLGBK = True
							Exit For

						Else
							'処理中断キャンセルフラグをセットする。

							g_TranCancelFLG = False

						End If
					End If
				Next

				' The marker depends on the shared flag rather than on this folder's loop, so it
				' is also appended to the reports of any folders searched after a confirmed stop.
				If g_TranCancelFLGBK Then
					l_HitFileInfo.Append(vbCrLf & "--- ファイル検索処理中断 ---" & vbCrLf)
				End If

				'処理中はメインフォームのメニューと一覧attachパネル使用不可にする
				l_CmnClass.MainFormLockOnOff(False)

				' Because a flush happens before the current file is appended, a non-empty file
				' list never leaves the buffer empty; empty means that no files passed the filter.
				If l_HitFileInfo.ToString = vbNullString Then
					l_CmnClass.InfoMsgOut("対象はありません", "めもめも４")
				Else
					' The count is the whole filtered list for this folder, not only the entries
					' in this last part or those listed before a stop.
					l_HitFileInfo.Append(vbCrLf & "***** ＜" & g_SearchTypeName(1) & "＞ 対象ファイル数＝［" & _
                                Format(l_HitFileList.Count, "#,0") & "］／フォルダ＝［" & l_SearchFolder & _
                                "］／ファイルタイプ＝［" & g_GrepFileSearchFormInfo(4) & l_msg2 & _
                                "］ *****" & vbCrLf)

					l_CmnClass.OtherWindowOut(l_HitFileInfo.ToString, True, "ファイル検索結果")
				End If
			Next
        End If
    End Sub


	'****************************************************************************************
    '関数名：GrepSearchMenu_Click
	'機能　：Ｇｒｅｐ検索を実施する
	'****************************************************************************************
    Private Sub GrepSearchMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrepSearchMenu.Click
		Dim l_GrepSearch As New GrepFileSearchForm
        Dim l_Ret As System.Windows.Forms.DialogResult
        Dim l_CmnClass As New CommonClass
        Dim l_IOClass As New FileIOClass
        Dim l_StrClass As New StringClass
        Dim l_SearchFolder As String = ""
		Dim l_File As String = ""
		Dim l_ResultCopyFolder As String = ""
		Dim l_SearchWords As String = ""
        Dim l_HitFileInfo As New System.Text.StringBuilder
        Dim l_ErrFileInfo As New System.Text.StringBuilder
        Dim l_ResultInfo As String = ""
        Dim l_HitFileList As New ArrayList
		Dim l_AllFileList As New ArrayList
		Dim l_HitCount As Integer = 0
		Dim l_SearchCount As Integer = 0
		Dim l_CharPosition As Integer = 0
        Dim l_SearchOrWords As String = ""
        Dim l_SearchAndWords As String = ""
		Dim l_SearchWordChkFLG As Boolean = False
        Dim l_msg2 As String = " を含む"
        Dim l_FirstHitFLG As Boolean = False
		Dim l_SaveDir As String() = {"", ""}
		Dim l_ResultFileIndex As Integer = 0
		Dim l_SearchFolderAry() As String = Nothing
        Dim l_index As Integer = 0
		Dim l_FileTypeAry() As String
		Dim l_Delimiter As String()

		' Each hit header is the hit number, the first delimiter, and the second delimiter's
		' character repeated 120 times; hit 3 becomes "3:" followed by 120 dashes.
		l_Delimiter = {":", "-"}

		l_GrepSearch.AllObjectInitSetting()
		l_GrepSearch.SearchFolderBox.Text = l_StrClass.ClipboardStringGet("Dir")

		'複数サーチの場合、[初回サーチ情報ではなく前回サーチ情報で表示する]
		LastSearchConditionSuccession(l_GrepSearch)

        g_GrepFileSearchFormInfo = Nothing
        ReDim g_GrepFileSearchFormInfo(0)
        ' Slot 0 names the grep search type, which is used in this handler's prompts, part file
        ' names and summary.
        g_GrepFileSearchFormInfo(0) = g_SearchTypeName(0)

        '表示
        l_Ret = l_GrepSearch.ShowDialog(Me)
		' A cancelled dialog leaves only slot 0, as in file search, so nothing is searched and the
		' next prefill finds no conditions.
		If l_Ret = DialogResult.OK Then

			'2018.01.30 複数フォルダサーチ対応
			l_SearchFolderAry = Split(g_GrepFileSearchFormInfo(2), g_FolderDelimiter)
			For l_index = 0 To UBound(l_SearchFolderAry)

                ' The hit report, the list of files that could not be searched, both counters and
                ' the part numbering all start fresh for each folder.
                l_HitFileInfo = New System.Text.StringBuilder
                l_ErrFileInfo = New System.Text.StringBuilder
                l_HitFileList = New ArrayList
				l_AllFileList = New ArrayList

				l_HitCount = 0
				l_SearchCount = 0
				l_SaveDir = {"", ""}
				l_ResultFileIndex = 0

				l_SearchFolder = l_SearchFolderAry(l_index)
				l_ResultCopyFolder = g_GrepFileSearchFormInfo(3)

				l_FileTypeAry = Split(g_GrepFileSearchFormInfo(4).Trim(CChar(g_GrepFileSearchFormInfo(5))), g_GrepFileSearchFormInfo(5))

				' Slot 6 holds the main search words, slot 7 the OR words and slot 8 the AND
				' words; all are passed to FileInSearch unchanged.
				l_SearchWords = g_GrepFileSearchFormInfo(6)
				l_SearchOrWords = g_GrepFileSearchFormInfo(7)
				l_SearchAndWords = g_GrepFileSearchFormInfo(8)

				' CInt needs slot 9 to hold convertible text. The value is 1-based here, is
				' lowered by one before searching and is raised again in the summary, so an entry
				' of 5 reaches FileInSearch as 4 and is shown as "5".
				l_CharPosition = CInt(g_GrepFileSearchFormInfo(9))

				'検索文字列の位置固定チェック有り無し
				If g_GrepFileSearchFormInfo(10) = "Yes" Then
					l_SearchWordChkFLG = True
				Else
					l_SearchWordChkFLG = False
				End If

				'初Ｈｉｔのみを対象とするチェック
				If g_GrepFileSearchFormInfo(14) = "Yes" Then
					l_FirstHitFLG = True
				Else
					l_FirstHitFLG = False
				End If

				'最後が"\"でない場合付加する
				If l_SearchFolder.Substring(l_SearchFolder.Length - 1, 1) <> "\" Then
					l_SearchFolder = l_SearchFolder & "\"
				End If

				If (g_SearchResultCopyFLG = 1) Then
					If l_ResultCopyFolder.Substring(l_ResultCopyFolder.Length - 1, 1) <> "\" Then
						l_ResultCopyFolder = l_ResultCopyFolder & "\"
					End If
				End If

				'2008.1.11 文字数はバイト数変換で比較する
				'文字数は１から始まるので調整する。
				l_CharPosition = l_CharPosition - 1

				'処理中はメインフォームのメニューと一覧attachパネル使用不可にする
				l_CmnClass.MainFormLockOnOff(True)

				'19.3.2 ファイル検索仕様変更 追加 2011/08/31
				'Dir(フォルダ・ファイル)存在数分ループしファイルをすべて取得
				l_IOClass.GetAllFiles(l_SearchFolder, "*.*", g_SubFolderFLG, l_AllFileList)

				' Same extension filter as file search: slot 12 "No" keeps listed extensions and
				' anything else keeps the others.
				If g_GrepFileSearchFormInfo(12) = "No" Then
					l_HitFileList = l_IOClass.FileListAppointExtnsionGet(l_AllFileList, l_FileTypeAry)
				Else
					l_HitFileList = l_IOClass.FileListAppointNotExtnsionGet(l_AllFileList, l_FileTypeAry)

					l_msg2 = " を含まない"

				End If

				For Each l_File In l_HitFileList

                    '検索した文字列がヒットした場合、
                    If l_IOClass.FileInSearch(l_File, l_SearchWords, l_ResultInfo, l_CharPosition, l_SearchOrWords, l_SearchAndWords, l_SearchWordChkFLG, l_FirstHitFLG) = True Then

						'20.1.1 複数サーチ結果をテキストファイルに保存する機能を追加 2012/7/27
						If g_MaxTextSize > 0 And l_HitFileInfo.ToString <> vbNullString Then
							' The save check runs only for a hit and before its entry is appended,
							' so non-hit files never trigger a save.
							If l_StrClass.ByteNumber(l_HitFileInfo.ToString, "Shift-JIS") >= g_MaxTextSize Then
								l_SaveDir(0) = ""

								While l_SaveDir(0) = ""
									If l_CmnClass.StrInputBox( _
									g_SearchTypeName(0) & "結果ファイルの保存フォルダを設定して下さい" & vbCrLf & vbCrLf & _
									"※" & g_SearchTypeName(0) & "結果のサイズがテキスト警告サイズを超過する為", _
									g_SearchTypeName(0), _
									l_SaveDir(0), _
									l_SaveDir(1), _
									False, True, True, "", Nothing, 0, False, "", False, "", False, False, "", False) = True Then

										'明示的にフォルダを指定・移動した場合
										If IO.Directory.Exists(l_SaveDir(0)) Then
											If l_SaveDir(0).Substring(l_SaveDir(0).Length - 1, 1) <> "\" Then
												l_SaveDir(0) = l_SaveDir(0) & "\"
												l_SaveDir(1) = l_SaveDir(0)
											End If

											l_ResultFileIndex += 1

											'文字列をファイル出力する
											' Written in the system code page, as FileOpen/Print do on Windows (Mono's Print writes UTF-8).
											IO.File.WriteAllText(l_SaveDir(0) & g_SearchTypeName(0) & "結果_" & l_ResultFileIndex, l_HitFileInfo.ToString, Encoding.Default)
											l_HitFileInfo = New System.Text.StringBuilder
										Else
											l_CmnClass.ErrorMsgOut("存在しないフォルダです", "めもめも４")
											l_SaveDir(0) = ""
										End If
									Else
										l_SaveDir(0) = ""
									End If
								End While
							End If
						End If

						' The hit counter is reset only per folder, so numbering continues across
						' saved parts; if part 1 ends at hit 40, the next part starts at 41.
						l_HitCount += 1
                        l_HitFileInfo.Append(l_HitCount)
                        l_HitFileInfo.Append(l_Delimiter(0) & New String(CChar(l_Delimiter(1)), 120))
                        l_HitFileInfo.Append(vbCrLf)
                        l_HitFileInfo.Append(l_ResultInfo)

						If g_SearchResultCopyFLG = 1 Then
							l_IOClass.ResultFileCopy(l_File, l_SearchFolder, l_ResultCopyFolder, False, "")
						End If
                    Else
                        ' A False result adds its result text to the separate error list, which is
                        ' shown after the summary.
                        l_ErrFileInfo.Append(l_ResultInfo)
                    End If

                    ' The counter covers every file examined, hit or not, and feeds the progress
                    ' text, for example "12 of 300 ⇒ 5 Hit" followed by ProgressStateDisp.
                    l_SearchCount += 1

					g_MainStatusBarMSG(0) = "｛Ｇｒｅｐ検索中｝" & _
					Format(l_SearchCount, "#,0") & " of " & Format(l_HitFileList.Count, "#,0") & _
					"　⇒ " & Format(l_HitCount, "#,0") & " Hit" & _
					l_CmnClass.ProgressStateDisp(l_SearchCount, l_HitFileList.Count)

					'処理中断メッセージ表示＆チェック
					l_CmnClass.InterruptProc(c_StandardWaitTime)

                    ' Unlike file search, this loop only reads g_TranCancelFLGBK and writes the
                    ' stop marker itself before leaving.
                    If g_TranCancelFLG Then

						If g_TranCancelFLGBK Then
							l_HitFileInfo.Append(vbCrLf)
							l_HitFileInfo.Append("--- Ｇｒｅｐ検索処理中断 ---")
							l_HitFileInfo.Append(vbCrLf)
							Exit For
                        End If

                        ' No clears g_TranCancelFLG and the search continues; Yes writes the
                        ' marker and stops this folder.
                        If l_CmnClass.TwoSelectBox("Ｇｒｅｐ検索処理を中断しますか？", "めもめも４") = True Then

                            l_HitFileInfo.Append(vbCrLf)
                            l_HitFileInfo.Append("--- Ｇｒｅｐ検索処理中断 ---")
                            l_HitFileInfo.Append(vbCrLf)
                            Exit For

                        Else
                            '処理中断キャンセルフラグをセットする。

                            g_TranCancelFLG = False

                        End If
                    End If
                Next

				'処理中はメインフォームのメニューと一覧attachパネル使用不可にする
				l_CmnClass.MainFormLockOnOff(False)

				' With no hits and no stop marker, only a message is shown, so any error list
				' gathered for the folder is not displayed.
				If l_HitFileInfo.ToString = vbNullString Then
					l_CmnClass.InfoMsgOut("対象はありません", "めもめも４")
				Else
					' The summary gives hits out of files examined by the filter, the folder, the
					' types, the words, and the start position converted back to 1-based.
					l_HitFileInfo.Append(vbCrLf & "***** ＜" & g_SearchTypeName(0) & "＞ 対象ファイル数＝［" _
										& Format(l_HitCount, "#,0") & " of " & _
										Format(l_HitFileList.Count, "#,0") & _
					"］／フォルダ＝［" & l_SearchFolder & "］／ファイルタイプ＝［" & _
					g_GrepFileSearchFormInfo(4) & l_msg2 & "］／検索文字列＝［" & l_SearchWords & _
					"］／検索開始位置＝［" & Format(l_CharPosition + 1, "#,0") & " 桁目］")

					' The fixed or not fixed position and first-hit-only settings are appended so
					' that the summary records every option used.
					If l_SearchWordChkFLG = True Then
						l_HitFileInfo.Append("／検索開始位置＝［固定する］")
					Else
						l_HitFileInfo.Append("／検索開始位置＝［固定しない］")
					End If

					'2018.01.30 初Ｈｉｔのみを対象とする検索の場合
					If l_FirstHitFLG = True Then
						l_HitFileInfo.Append("／［初Ｈｉｔのみ対象］")
					Else
						l_HitFileInfo.Append("／［全Ｈｉｔを対象］")
					End If

					l_HitFileInfo.Append(" *****" & vbCrLf)

					' The list of files that could not be searched follows the summary under its
					' own heading, and is appended only when it is not empty.
					If Not l_ErrFileInfo.ToString = vbNullString Then
						l_HitFileInfo.Append(vbCrLf & vbCrLf)
						l_HitFileInfo.Append("///// 検索不能ファイル /////")
						l_HitFileInfo.Append(vbCrLf)
						l_HitFileInfo.Append(l_ErrFileInfo)
					End If

					' The whole report, including the summary and any error list, is handed to a
					' separate window titled with the grep result name.
					l_CmnClass.OtherWindowOut(l_HitFileInfo.ToString, True, "Ｇｒｅｐ検索結果")
                End If
            Next
		End If
    End Sub

    '****************************************************************************************
    '関数名：LastSearchConditionSuccession
    '機能　：ファイル検索・Ｇｒｅｐ検索実行前に前回検索した情報を初期値として表示する
    '****************************************************************************************
    Private Sub LastSearchConditionSuccession(ByRef p_Object As GrepFileSearchForm)
        'フォームインスタンス変数が格納されている場合
		If g_GrepFileSearchFormInfo IsNot Nothing Then

			'ファイル検索・Grep形式
			'検索実行フォルダ
			If UBound(g_GrepFileSearchFormInfo) >= 2 AndAlso g_GrepFileSearchFormInfo(2) <> "" Then
				' Each slot is guarded by UBound, so an array holding only slot 0 after a
				' cancelled dialog leaves every control at its default. The folder is copied only
				' when non-empty, so the clipboard folder set earlier is kept otherwise.
				p_Object.SearchFolderBox.Text = g_GrepFileSearchFormInfo(2)
			End If

			'結果コピー先フォルダ
			If UBound(g_GrepFileSearchFormInfo) >= 3 Then
				' From slot 3 on, values are copied even when empty, replacing whatever the
				' dialog's initial setup placed there.
				p_Object.ResultCopyFolderBox.Text = g_GrepFileSearchFormInfo(3)
			End If

			'検索対象ファイル
			If UBound(g_GrepFileSearchFormInfo) >= 4 Then
				p_Object.FileTypeBox.Text = g_GrepFileSearchFormInfo(4)
			End If

			If UBound(g_GrepFileSearchFormInfo) >= 5 Then
				p_Object.FileTypeOrBox.Text = g_GrepFileSearchFormInfo(5)
			End If

			'検索文字列
			If UBound(g_GrepFileSearchFormInfo) >= 6 Then
				p_Object.SearchWordsBox.Text = g_GrepFileSearchFormInfo(6)
			End If

			If UBound(g_GrepFileSearchFormInfo) >= 7 Then
				p_Object.SearchWordOrBox.Text = g_GrepFileSearchFormInfo(7)
			End If

			If UBound(g_GrepFileSearchFormInfo) >= 8 Then
				p_Object.SearchWordAndBox.Text = g_GrepFileSearchFormInfo(8)
			End If

			'テキスト開始文字列検索に使用
			If UBound(g_GrepFileSearchFormInfo) >= 9 Then
				p_Object.StartPositionBox.Text = g_GrepFileSearchFormInfo(9)
			End If

			'検索文字列の位置固定チェック有り無し
			If UBound(g_GrepFileSearchFormInfo) >= 10 Then
				' Check boxes are set only for the exact text "Yes"; any other value, including
				' empty, clears them.
				If g_GrepFileSearchFormInfo(10) = "Yes" Then
					p_Object.SearchPositionFixCheck.Checked = True
				Else
					p_Object.SearchPositionFixCheck.Checked = False
				End If
			End If

			'プロパティを表示するチェック
			If UBound(g_GrepFileSearchFormInfo) >= 11 Then
				If g_GrepFileSearchFormInfo(11) = "Yes" Then
					p_Object.FilePropertyCheck.Checked = True
				Else
					p_Object.FilePropertyCheck.Checked = False
				End If
			End If

			'19.4.2 除外Ｇｒｅｐ検索ファイル機能
			If UBound(g_GrepFileSearchFormInfo) >= 12 Then
				If g_GrepFileSearchFormInfo(12) = "Yes" Then
					p_Object.ExceptFileCheck.Checked = True
				Else
					p_Object.ExceptFileCheck.Checked = False
				End If
			End If

			'29.10.2 検索ファイル種別ラジオボタンによるプロパティ表示 修正 2010/09/28
			If UBound(g_GrepFileSearchFormInfo) >= 13 Then
				' Slot 13 goes to the dialog's f_FileProperty field; it is the same value file
				' search passes to FilePropertyGet.
				p_Object.f_FileProperty = g_GrepFileSearchFormInfo(13)
			End If

			'初Ｈｉｔのみを対象とするチェック
			If UBound(g_GrepFileSearchFormInfo) >= 14 Then

				If g_GrepFileSearchFormInfo(14) = "Yes" Then
					p_Object.FirstHitOnlyCheck.Checked = True
				Else
					p_Object.FirstHitOnlyCheck.Checked = False

				End If
			End If

		End If
    End Sub

    '****************************************************************************************
    '関数名：FrontMenu_Click
    '機能　：アプリ最前面表示処理
    '****************************************************************************************
    Private Sub FrontMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontMenu.Click
        ' The menu check mark is kept in step with TopMost so that it shows the current state
        ' after each toggle.
        If Me.TopMost = False Then
            FrontMenu.Checked = True
            Me.TopMost = True
        Else
            FrontMenu.Checked = False
            Me.TopMost = False
        End If
    End Sub

    '****************************************************************************************
    '関数名：RetMenu_Click
    '機能　：改行表示メニュー用
    '****************************************************************************************
    Private Sub RetMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetMenu.Click
        ' The check mark mirrors MemoBox.WordWrap, and each click flips both together.
        If Not MemoBox.WordWrap Then
            RetMenu.Checked = True
            MemoBox.WordWrap = True
        Else
            RetMenu.Checked = False
            MemoBox.WordWrap = False
        End If
    End Sub
	'****************************************************************************************
	'関数名：SizeMenu_Click
	'機能　：総容量を表示する処理
	'****************************************************************************************
    Private Sub SizeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SizeMenu.Click
        Dim l_CmnClass As New CommonClass
        Dim l_ByteMSG As String
        Dim l_StrClass As New StringClass
		' Counts the Shift-JIS bytes of the selection, not of the whole memo; with nothing
		' selected it reports 0. The message is also stored in g_InputHistory.
		l_ByteMSG = Format(l_StrClass.ByteNumber(MemoBox.SelectedText, "Shift-JIS"), "#,0") & " バイト"

		l_CmnClass.InfoMsgOut(l_ByteMSG, "めもめも４")
		l_StrClass.TextHistoryControl(l_ByteMSG, g_InputHistory)

		l_CmnClass.EffectDecide()

    End Sub

	'****************************************************************************************
	'関数名：WdNumMenu_Click
	'機能　：総文字数を表示する処理
	'****************************************************************************************
    Private Sub WdNumMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WdNumMenu.Click
        Dim l_CmnClass As New CommonClass
        Dim l_CharLen As String
        Dim l_StrClass As New StringClass
		' SelectedText.Length counts UTF-16 units, so a character outside the BMP counts as 2 (Mono's
		' SelectionLength counts a selected CRLF as more than two).
		l_CharLen = Format(MemoBox.SelectedText.Length, "#,0") & " 文字"
		' The result is both shown and pushed into the input history, then EffectDecide is called,
		' in the same order as the byte count handler.
		l_CmnClass.InfoMsgOut(l_CharLen, "めもめも４")
		l_StrClass.TextHistoryControl(l_CharLen, g_InputHistory)
		l_CmnClass.EffectDecide()

    End Sub

	'****************************************************************************************
	'関数名：CursorPosMenu_Click
	'機能　：カーソル位置を表示する処理
	'****************************************************************************************
    Private Sub CursorPosMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPosMenu.Click
        Dim l_CmnClass As New CommonClass
        Dim l_Now As Integer
        Dim l_X As Integer
        Dim l_Y As Integer
		Dim l_StrClass As New StringClass
		l_X = 0
		l_Y = 0
		l_Now = 0
		' CursorPositionGet returns a 0-based column in l_X and line in l_Y for the caret; the
		' display adds 1 to each.
		l_CmnClass.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, l_X, l_Y, 0)

		' With g_JumpFLG 0, the column and absolute offset are converted to Shift-JIS byte counts;
		' with "あいb" and the caret after "あい", l_X goes from 2 to 4 and is shown as 5. This reads
		' g_TextLine(l_Y), so that array must hold the current lines.
		If g_JumpFLG = 0 Then
			l_X = l_StrClass.ByteNumber(g_TextLine(l_Y).Substring(0, l_X), "Shift-JIS")
			l_Now = l_StrClass.ByteNumber(MemoBox.Text.Substring(0, MemoBox.SelectionStart), "Shift-JIS")
		Else
			' In the other mode the absolute offset is the raw character index, and
			' g_Unit(g_JumpFLG) supplies the matching unit label.
			l_Now = MemoBox.SelectionStart
		End If

		' The box shows X and Y, with the absolute offset as its value; only when StrInputBox
		' returns True are the Y and then X lines added to the history.
		If l_CmnClass.StrInputBox("カーソル位置＝" & vbCrLf & vbCrLf & "［Ｘ］" & Format(l_X + 1, "#,0") & " " & g_Unit(g_JumpFLG) & "目" & vbCrLf & _
		"［Ｙ］" & Format(l_Y + 1, "#,0") & " 行目", _
		"カーソル位置　【" & g_Unit(g_JumpFLG) & "数指定】", _
		Nothing, _
		Format(l_Now + 1, "#,0") & " " & g_Unit(g_JumpFLG) & "目", _
		False, True, False, "", Nothing, 0, False, "", False, "", False, False, "", False) Then

			l_StrClass.TextHistoryControl("［Ｙ］" & Format(l_Y + 1, "#,0") & " 行目", g_InputHistory)
			l_StrClass.TextHistoryControl("［Ｘ］" & Format(l_X + 1, "#,0") & " " & g_Unit(g_JumpFLG) & "目", g_InputHistory)
		End If
	End Sub
    Private Sub SetLineMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetLineMenu.Click
        Call LineNumberControl(0)
    End Sub

    Private Sub CancelLineMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelLineMenu.Click
        Call LineNumberControl(1)
    End Sub
    '****************************************************************************************
    '関数名：FontMenu_Click
    '機能　：フォントを設定する
    '****************************************************************************************
    Private Sub FontMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontMenu.Click
        Dim l_StrClass As New StringClass
        ' The dialog starts from the current font, so it opens on the existing settings; the font
        ' is applied and saved only on OK.
        With FontDialog
            .Font = MemoBox.Font
            .ShowEffects = False
        End With

        If FontDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            MemoBox.Font = FontDialog.Font

			l_StrClass.FormatSave()

        End If
    End Sub
    '****************************************************************************************
    '関数名：WdClrMenu_Click
    '機能　：文字色を設定する
    '****************************************************************************************
    Private Sub WdClrMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WdClrMenu.Click
        Dim l_StrClass As New StringClass
        ' Seeding the dialog with the current text colour means OK without a change keeps the same
        ' colour; FormatSave runs only on OK.
        With ColorDialog
            .Color = MemoBox.ForeColor
        End With

        If ColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            MemoBox.ForeColor = ColorDialog.Color
            l_StrClass.FormatSave()

        End If
    End Sub
    '****************************************************************************************
    '関数名：BgClrMenu_Click
    '機能　：背景色を設定する
    '****************************************************************************************
    Private Sub BgClrMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BgClrMenu.Click
        Dim l_StrClass As New StringClass
        ' Same pattern for the background: start from the current colour, and apply and persist
        ' only on OK.
        With ColorDialog
            .Color = MemoBox.BackColor
        End With

        If ColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            MemoBox.BackColor = ColorDialog.Color

            l_StrClass.FormatSave()

        End If
    End Sub

	'****************************************************************************************
	'関数名：DefaultFormatMenu_Click
	'機能　：表示形式をデフォルトに戻す
    '****************************************************************************************
    Private Sub DefaultFormatMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultFormatMenu.Click
        Dim l_CmnClass As New CommonClass
        Dim l_StrClass As New StringClass
        ' FormatInit restores the defaults first, and FormatSave then stores them, so the reset
        ' outlives the session.
        l_CmnClass.FormatInit()
        l_StrClass.FormatSave()

    End Sub

End Class

' Menu handlers on the main form for copy, paste, partial cut/copy/paste, rectangle editing,
' search, pane comparison and caret jumps; most are wired to both a menu item and its context-menu
' twin through their Handles clauses. Each click creates fresh CommonClass and StringClass
' helpers, asks for numbers through IntInputBox (whose False result cancels the action), splits
' the selected text with StringClass methods, and then writes the results to the clipboard, to
' g_InputHistory through TextHistoryControl, and back to MemoBox. Most handlers that change text
' or the clipboard finish with EffectDecide. State is shared through globals: g_JumpFLG chooses
' the unit shown from g_Unit and is briefly forced to 0 around byte-based work; g_List* values
' carry data to and from ListForm; and g_RectangleFLG with g_RectangleStartIndex spans two clicks
' of the rectangle menu, where the first click marks a start and the second one acts on it.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	'=========================================================
	'   「コピー」メニュー選択
	'=========================================================
	Private Sub CopyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenu.Click, CMCopyMenu.Click
		'******************************************************
		'   機能
		'       選択されているテキストをコピーする
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		If MemoBox.SelectionLength > 0 Then
			' These helpers are built only when something is selected, so with an empty selection
			' the clipboard, the history and EffectDecide are all left alone.
			Dim comm As New CommonClass
			Dim strObj As New StringClass
			
			' The same selected string goes to TextHistoryControl and, through Copy, to the
			' clipboard, so both receive identical text.
			strObj.TextHistoryControl(MemoBox.SelectedText, g_InputHistory)
			
			MemoBox.Copy()
			
			comm.EffectDecide()
		End If
		
	End Sub
	
	'=========================================================
	'   「貼付」メニュー選択
	'=========================================================
	Private Sub PasteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteMenu.Click, CMPasteMenu.Click
		'******************************************************
		'   機能
		'       クリップボード内のテキストを貼り付ける
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim strObj As New StringClass
		
		' The clipboard text is read and handed to TextHistoryControl before Paste runs, so that
		' step sees the content Paste is about to insert.
		strObj.TextHistoryControl(strObj.ClipboardStringGet(""), g_InputHistory)
		
		' TextBoxBase.Paste replaces the current selection, or inserts at the caret when nothing
		' is selected.
		MemoBox.Paste()
		
		' Unlike CopyMenu_Click, this runs on every click, including when the clipboard holds no
		' text.
		comm.EffectDecide()
		
	End Sub
	
	'=========================================================
	'   「拡張＿元に戻す」メニュー選択
	'=========================================================
	Private Sub EXUndoMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXUndoMenu.Click
		'******************************************************
		'   機能
		'       入力を行った履歴から対象行を選択し、その位置
		'       まで入力を戻す
		'******************************************************
		Dim comm As New CommonClass
		Dim cnt As Integer
		Dim ListObj As ListForm
		Dim iPos As Integer
		Dim Ret As System.Windows.Forms.DialogResult
		Dim iCommaPos As Integer
		
		' cnt, iPos and iCommaPos are reset before use; cnt doubles as the For counter below.
		cnt = 0
		iPos = 0
		iCommaPos = 0
		
		' インスタンス作成後、初期化
		ListObj = New ListForm
		
		' 個々の入力を行う一覧を用意
		g_SourceForm = "MainForm.EXUndoMenu"
		' The dialog's title and rows are set through globals before ShowDialog, and the chosen
		' row comes back in g_ListStr.
		g_ListTitle = "拡張_元に戻す　【履歴】"
		' Clearing g_ListText first lets ReDim Preserve start a new array, so rows left over from
		' an earlier list never remain.
		g_ListText = Nothing
		' Entry 1 is always copied, even if blank; copying stops at the first blank entry after
		' it. With entries "x", "y", "" the list gets indices 1 and 2, and index 0 stays unset
		' because ReDim Preserve sizes the array to cnt + 1.
		For cnt = 1 To UBound(g_UndoText, 1)
			' ブランク行が発生した時点で終了
			If cnt > 1 And g_UndoText(cnt) = "" Then
				Exit For
			Else
				ReDim Preserve g_ListText(cnt)
				g_ListText(cnt) = g_UndoText(cnt)
			End If
		Next
		
		' システムの持つ入力履歴から選択
		g_ListIndex = 0
		' The dialog is modal; any result other than OK leaves the memo, caret and undo state
		' unchanged.
		Ret = ListObj.ShowDialog(Me)
		If Ret = System.Windows.Forms.DialogResult.OK Then
			' 指定番号に対応する入力まで実行
			g_UndoCtrl = 1
			' 文字列以降にも文字数が存在するため、カンマ位置を
			' 検索し、切り取る
			iCommaPos = g_ListStr.LastIndexOf(",")
			' Each list entry is memo text followed by a comma and a caret position. The text
			' itself may contain commas, so the last comma is the split point. For "a,b,12", iCommaPos
			' is 3, iPos becomes 12 through the implicit conversion allowed by Option Strict Off,
			' and the memo gets "a,b". A tail that is not a number raises InvalidCastException.
			iPos = g_ListStr.Substring(iCommaPos + 1)
			MemoBox.Text = g_ListStr.Substring(0, iCommaPos)
			g_UndoCtrl = 0
			' g_UndoIndex goes back to 0 after every restore.
			g_UndoIndex = 0
			
			' カーソルを移動
			comm.CursorMove(iPos, 0, False)
			
			comm.EffectDecide()
			
		End If
	End Sub
	
	'=========================================================
	'   「先頭から選択」メニュー選択
	'=========================================================
	Private Sub TopSelectMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopSelectMenu.Click, CMTopSelectMenu.Click
		'******************************************************
		'   機能
		'       カーソルがある位置まで対象についてテキスト
		'       選択を行う
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		' Selects from the start of the text up to the caret, using only SelectionStart; with the
		' caret at 5, characters 0 through 4 become selected, and any existing selection length is
		' discarded.
		comm.CursorMove(0, MemoBox.SelectionStart, True)
		
		comm.EffectDecide()
		
	End Sub
	
	'=========================================================
	'   「末尾まで選択」メニュー選択
	'=========================================================
	Private Sub LastSelectMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastSelectMenu.Click, CMLastSelectMenu.Click
		'******************************************************
		'   機能
		'       カーソルがある位置から対象についてテキスト
		'       選択を行う
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		' Selects from the caret to the end; with 12 characters and the caret at 4, the length is
		' 12 - 4 = 8.
		comm.CursorMove(MemoBox.SelectionStart, MemoBox.Text.Length - MemoBox.SelectionStart, True)
		
		comm.EffectDecide()
		
	End Sub
	
	'=========================================================
	'   「Ｎ文字目まで選択」メニュー選択
	'=========================================================
	Private Sub CursorSelectMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorSelectMenu.Click, CMCursorSelectMenu.Click
		'******************************************************
		'   機能
		'       何文字目まで選択するか、ユーザに確認し
		'       選択を行う
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		' ret carries the user's 1-based number in, and in mode 0 also carries the length that
		' ByteSubString writes back.
		Dim ret As Integer
		Dim strObj As New StringClass
		
		ret = 0
		' The prompt shows the current unit word taken from g_Unit(g_JumpFLG); cancelling leaves
		' the selection unchanged.
		If comm.IntInputBox("何" & g_Unit(g_JumpFLG) & "目まで選択しますか？", "選択位置確認", ret, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If ret > 0 Then
			' The input is 1-based and becomes a 0-based offset; entering 3 places the boundary
			' before the third unit.
			ret = ret - 1
			If g_JumpFLG = 0 Then
				' In mode 0 the position goes through ByteSubString and is not clamped here; only
				' the length it writes back into ret is used.
				strObj.ByteSubString(MemoBox.Text, ret, ret)
			Else
				' In the other mode, offsets beyond the text are clamped to its end: with 10
				' characters and an input of 50, ret goes 49 then 10.
				If ret > MemoBox.Text.Length Then
					ret = MemoBox.Text.Length
				End If
			End If
			' The selection always spans from the caret to the target, in either direction. With
			' the caret at 2 and ret 6 the call is (2, 4); with the caret at 8 and ret 3 it is (3,
			' 5).
			If MemoBox.SelectionStart < ret Then
				comm.CursorMove(MemoBox.SelectionStart, ret - MemoBox.SelectionStart, True)
			Else
				comm.CursorMove(ret, MemoBox.SelectionStart - ret, True)
			End If
			
		Else
			' Zero or a negative number shows this message and skips EffectDecide.
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
		comm.EffectDecide()
		
	End Sub
	
	'=========================================================
	'   「左端から文字カット」メニュー選択
	'=========================================================
	Private Sub LeftCutMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftCutMenu.Click, CMLeftCutMenu.Click
		'******************************************************
		'   機能
		'       選択されているテキストの左端から文字数指定
		'       範囲を取り出し、残りをメモ帳の内容としクリ
		'       ップボードに内容を設定する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim RetPos As Integer
		Dim sTmpA, sTmpB As String
		Dim strObj As New StringClass
		
		RetPos = 0
		sTmpA = ""
		sTmpB = ""
		' RetPos is filled by reference from the dialog; cancelling returns before anything is
		' touched.
		If comm.IntInputBox("左端から何" & g_Unit(g_JumpFLG) & "切り取りますか？", "拡張_切り取り", RetPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If RetPos > 0 Then
			' Only the selected text is split. Here sTmpA is the piece sent to the clipboard and
			' sTmpB is what stays in the memo.
			strObj.LeftRightParts(MemoBox.SelectedText, RetPos, sTmpA, sTmpB)
			' The remaining part is written back before the clipboard is set, so the memo changes
			' even if the clipboard step later fails.
			comm.MemoBoxUpdate(sTmpB, 1)
			' SetDataObject with a single argument does not ask for the data to remain on the
			' clipboard after the program exits.
			System.Windows.Forms.Clipboard.SetDataObject(sTmpA)
			
			' The history receives exactly the string placed on the clipboard.
			strObj.TextHistoryControl(sTmpA, g_InputHistory)
			
			comm.EffectDecide()
		Else
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
	End Sub
	
	'=========================================================
	'   「右端から文字カット」メニュー選択
	'=========================================================
	Private Sub RightCutMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightCutMenu.Click, CMRightCutMenu.Click
		'******************************************************
		'   機能
		'       選択されているテキストの右端から文字数指定
		'       範囲を取り出し、残りをメモ帳の内容としクリ
		'       ップボードに内容を設定する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim RetPos As Integer
		Dim sTmpA, sTmpB As String
		Dim strObj As New StringClass
		
		RetPos = 0
		sTmpA = ""
		sTmpB = ""
		If comm.IntInputBox("右端から何" & g_Unit(g_JumpFLG) & "切り取りますか？", "拡張_切り取り", RetPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If RetPos > 0 Then
			' The roles are the reverse of LeftCutMenu_Click: sTmpA stays in the memo and sTmpB,
			' the right-end piece, goes to the clipboard and history.
			strObj.RightLeftParts(MemoBox.SelectedText, RetPos, sTmpA, sTmpB)
			comm.MemoBoxUpdate(sTmpA, 1)
			System.Windows.Forms.Clipboard.SetDataObject(sTmpB)
			
			strObj.TextHistoryControl(sTmpB, g_InputHistory)
			
			comm.EffectDecide()
		Else
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
	End Sub
	
	'=========================================================
	'   「中間文字カット」メニュー選択
	'=========================================================
	Private Sub MiddleCutMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiddleCutMenu.Click, CMMiddleCutMenu.Click
		'******************************************************
		'   機能
		'       選択されているテキストの内、指定範囲の文字
		'       数を切り取る
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim iStartPos, iEndPos As Integer
		Dim sTmpA, sTmpB As String
		Dim strObj As New StringClass
		
		iStartPos = 0
		iEndPos = 0
		sTmpA = ""
		sTmpB = ""
		' Two numbers are requested in turn; cancelling either prompt exits without any message.
		If comm.IntInputBox("何" & g_Unit(g_JumpFLG) & "目から切り取りますか？", "拡張_切り取り", iStartPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If iStartPos > 0 Then
			If comm.IntInputBox("何" & g_Unit(g_JumpFLG) & "目まで切り取りますか？", "拡張_切り取り", iEndPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
			
			If iEndPos > 0 Then
				' Equal start and end are accepted, so 3 to 3 takes exactly one unit; a start
				' after the end is rejected with the message below.
				If iStartPos <= iEndPos Then
					' The 1-based positions are passed exactly as entered, with no -1 adjustment
					' as in the jump and select handlers. sTmpA is the extracted middle and sTmpB
					' the text left after removing it.
					strObj.MiddlePartsGet(MemoBox.SelectedText, iStartPos, iEndPos, sTmpA, sTmpB)
					comm.MemoBoxUpdate(sTmpB, 1)
					Clipboard.SetDataObject(sTmpA)
					
					strObj.TextHistoryControl(sTmpA, g_InputHistory)
					
					comm.EffectDecide()
				Else
					comm.ErrorMsgOut("開始位置≦終了位置となる様に指定して下さい", "めもめも４")
					Exit Sub
				End If
			Else
				comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
				Exit Sub
			End If
		Else
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
	End Sub
	
	'=========================================================
	'   「左端から文字コピー」メニュー選択
	'=========================================================
	Private Sub LeftCopyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftCopyMenu.Click, CMLeftCopyMenu.Click
		'******************************************************
		'   機能
		'       選択されているテキストの左端から文字数指定
		'       範囲を取り出し、テキスト全体をクリップボー
		'       ドに設定する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim RetPos As Integer
		Dim sTmpA, sTmpB As String
		Dim strObj As New StringClass
		
		RetPos = 0
		sTmpA = ""
		sTmpB = ""
		If comm.IntInputBox("左端から何" & g_Unit(g_JumpFLG) & "コピーしますか？", "拡張_コピー", RetPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If RetPos > 0 Then
			' The split is the same as in LeftCutMenu_Click, but the memo is not changed and sTmpB
			' is discarded.
			strObj.LeftRightParts(MemoBox.SelectedText, RetPos, sTmpA, sTmpB)
			System.Windows.Forms.Clipboard.SetDataObject(sTmpA)
			
			strObj.TextHistoryControl(sTmpA, g_InputHistory)
			
			comm.EffectDecide()
		Else
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
	End Sub
	
	'=========================================================
	'   「右端から文字コピー」メニュー選択
	'=========================================================
	Private Sub RightCopyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightCopyMenu.Click, CMRightCopyMenu.Click
		'******************************************************
		'   機能
		'       選択されているテキストの右端から文字数指定
		'       範囲を取り出し、テキスト全体をクリップボー
		'       ドに設定する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim RetPos As Integer
		Dim sTmpA, sTmpB As String
		Dim strObj As New StringClass
		
		RetPos = 0
		sTmpA = ""
		sTmpB = ""
		If comm.IntInputBox("右端から何" & g_Unit(g_JumpFLG) & "コピーしますか？", "拡張_コピー", RetPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If RetPos > 0 Then
			' The right-end piece sTmpB is copied, and sTmpA is discarded.
			strObj.RightLeftParts(MemoBox.SelectedText, RetPos, sTmpA, sTmpB)
			System.Windows.Forms.Clipboard.SetDataObject(sTmpB)
			
			strObj.TextHistoryControl(sTmpB, g_InputHistory)
			
			comm.EffectDecide()
		Else
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
	End Sub
	
	'=========================================================
	'   「中間文字コピー」メニュー選択
	'=========================================================
	Private Sub MiddleCopyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiddleCopyMenu.Click, CMMiddleCopyMenu.Click
		'******************************************************
		'   機能
		'       選択されているテキストの内、指定範囲の文字
		'       数 / バイト数をコピーする
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim iStartPos, iEndPos As Integer
		Dim sTmpA, sTmpB As String
		Dim strObj As New StringClass
		
		iStartPos = 0
		iEndPos = 0
		sTmpA = ""
		sTmpB = ""
		If comm.IntInputBox("何" & g_Unit(g_JumpFLG) & "目からコピーしますか？", "拡張_コピー", iStartPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If iStartPos > 0 Then
			If comm.IntInputBox("何" & g_Unit(g_JumpFLG) & "目までコピーしますか？", "拡張_コピー", iEndPos, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
			
			If iEndPos > 0 Then
				If iStartPos <= iEndPos Then
					' Only the extracted middle sTmpA is used; the remainder sTmpB is ignored
					' because nothing is cut.
					strObj.MiddlePartsGet(MemoBox.SelectedText, iStartPos, iEndPos, sTmpA, sTmpB)
					Clipboard.SetDataObject(sTmpA)
					
					strObj.TextHistoryControl(sTmpA, g_InputHistory)
					
					comm.EffectDecide()
				Else
					comm.ErrorMsgOut("開始位置≦終了位置となる様に指定して下さい", "めもめも４")
					Exit Sub
				End If
			Else
				comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
				Exit Sub
			End If
		Else
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
	End Sub
	
	'=========================================================
	'   「左端から文字貼り付け」メニュー選択
	'=========================================================
	Private Sub LeftPasteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftPasteMenu.Click, CMLeftPasteMenu.Click
		'******************************************************
		'   機能
		'       テキストの左端にクリップボード内のデータを
		'       貼り付ける
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim iSelPos As Integer
		
		' The caret offset is saved before EXTextPaste and restored afterwards as a plain offset;
		' it is not shifted by the length of any inserted text.
		iSelPos = MemoBox.SelectionStart
		' The argument selects the paste position: 0 here, 1 for the right end and 2 for the
		' middle handler.
		EXTextPaste(0)
		
		comm.CursorMove(iSelPos, 0, False)
		
	End Sub
	
	'=========================================================
	'   「右端から文字貼り付け」メニュー選択
	'=========================================================
	Private Sub RightPasteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightPasteMenu.Click, CMRightPasteMenu.Click
		'******************************************************
		'   機能
		'       テキストの右端にクリップボード内のデータを
		'       貼り付ける
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim iSelPos As Integer
		
		iSelPos = MemoBox.SelectionStart
		EXTextPaste(1)
		
		comm.CursorMove(iSelPos, 0, False)
		
	End Sub
	
	'=========================================================
	'   「中間に文字貼り付け」メニュー選択
	'=========================================================
	Private Sub MiddlePasteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiddlePasteMenu.Click, CMMiddlePasteMenu.Click
		'******************************************************
		'   機能
		'       テキストの指定位置にクリップボード内のデータ
		'       を貼り付ける
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim iSelPos As Integer
		
		iSelPos = MemoBox.SelectionStart
		EXTextPaste(2)
		
		comm.CursorMove(iSelPos, 0, False)
		
	End Sub
	
	'=========================================================
	'   「矩形編集」メニュー選択
	'=========================================================
	Private Sub RectangleMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleMenu.Click
		'******************************************************
		'   機能
		'       矩形編集開始及び終了を行う
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		' g_JumpFLG is saved here because the action branch forces it to 0 and must restore it
		' afterwards.
		Dim iSavUnitFlg As Integer
		Dim iCur As Integer
		Dim iJpos As Integer
		Dim iLine As Integer
		Dim iCtrlCd As Integer
		Dim strObj As New StringClass
		Dim sTmpA, sTmpB As String
		Dim iCnt As Integer
		Dim sLineBuf As System.Text.StringBuilder
		Dim sTmp_TextLine() As String
		
		' 初期化
		iJpos = 0
		iLine = 0
		iCtrlCd = 0
		iCur = 0
		iSavUnitFlg = g_JumpFLG
		sTmpA = ""
		sTmpB = ""
		iCnt = 0
		sLineBuf = New System.Text.StringBuilder
		sTmp_TextLine = Nothing
		
		' テキストがNothingになっていないかの確認
		If MemoBox.Text = "" Then
			Exit Sub
		End If
		
		' 現在の位置から行の情報を取得
		comm.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, iJpos, iLine, 0)
		
		' 先に現在のテキスト内容を別の内部配列に退避した後、判定処理
		' を続行
		sTmp_TextLine = g_TextLine
		g_TextLine = Nothing
		
		' First click: the start column is the Shift-JIS byte count of the text before the caret
		' plus 1. On the line "あいa" with the caret after "あい", iJpos is 2, that prefix is 4 bytes,
		' and the start column is 5.
		If g_RectangleFLG = False Then
			' 矩形編集開始が宣言されていない場合は位置を設定するのみ
			g_RectangleStartIndex(0) = strObj.ByteNumber(sTmp_TextLine(iLine).Substring(0, iJpos), "Shift-JIS") + 1
			g_RectangleStartIndex(1) = iLine
			comm.InfoMsgOut("矩形編集開始", "めもめも４")
		Else
			' 開始が宣言されたタイミングなら、終了位置まで確認
			iCur = strObj.ByteNumber(sTmp_TextLine(iLine).Substring(0, iJpos), "Shift-JIS")
			g_JumpFLG = 0
			
			' Both axes must be at or after the start. Because the start column is 1-based and
			' iCur is not, a caret in the start column fails the check (start 5 against iCur 4)
			' and triggers a restart.
			If g_RectangleStartIndex(0) <= iCur And g_RectangleStartIndex(1) <= iLine Then
				' 開始行 / 桁位置より指定が大きい場合にのみ実行
				If comm.IntInputBox("矩形編集の内容は？（番号を入力して下さい）" _
								& vbCrLf & vbCrLf & "　【１】コピー" & vbCrLf _
								& "　【２】切り取り", "矩形編集", iCtrlCd, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) Then
					
					' 一旦全てのテキストを取得してから切り取る / コピー
					' 切り取りは文字幅を 0 の空文字列に
					For iCnt = g_RectangleStartIndex(1) To iLine
						' The lines from the start line through the caret line are joined with
						' newlines, with none after the last, and passed as one block together
						' with the two byte columns.
						sLineBuf.Append(sTmp_TextLine(iCnt))
						If iCnt < iLine Then sLineBuf.Append(vbNewLine)
					Next 
					
					' 呼び出し準備
					' 取り出し判定
					If sLineBuf.ToString <> Nothing Then
						Select Case iCtrlCd
							Case 1
								' Copy: the rectangle's text goes to the clipboard and history
								' while the memo stays unchanged.
								strObj.MiddlePartsGet(sLineBuf.ToString, g_RectangleStartIndex(0), iCur, sTmpA, sTmpB)
								
								System.Windows.Forms.Clipboard.SetDataObject(sTmpA)
								' ペースト履歴に追加
								strObj.TextHistoryControl(sTmpA, g_InputHistory)
								
							Case 2
								' Cut: sTmpB holds the whole block from the start line to the
								' caret line with the rectangle removed, and it replaces those
								' lines below.
								strObj.MiddlePartsGet(sLineBuf.ToString, g_RectangleStartIndex(0), iCur, sTmpA, sTmpB)
								
								' sTmpBに１行毎取り出したデータが配列に再度格納される
								sLineBuf = New System.Text.StringBuilder
								For iCnt = 0 To UBound(sTmp_TextLine, 1)
									Select Case iCnt
										' This Case is tested first, so when the start line and
										' the caret line are the same, that line takes the sTmpB
										' path.
										Case iLine
											sLineBuf.Append(sTmpB)
											' A newline follows every line except the last index,
											' which keeps the original line count apart from the
											' collapsed block.
											If iCnt < UBound(sTmp_TextLine, 1) Then sLineBuf.Append(vbNewLine)
										Case Is < g_RectangleStartIndex(1)
											sLineBuf.Append(sTmp_TextLine(iCnt))
											If iCnt < UBound(sTmp_TextLine, 1) Then sLineBuf.Append(vbNewLine)
										Case Is > iLine
											sLineBuf.Append(sTmp_TextLine(iCnt))
											If iCnt < UBound(sTmp_TextLine, 1) Then sLineBuf.Append(vbNewLine)
									End Select
								Next 
								
								' 再表示
								Call comm.MemoBoxUpdate(sLineBuf.ToString, 0)
								' The text change above cleared the flag in MemoBox_TextChanged; set it again so that the
								' toggle at the end ends the mode.
								g_RectangleFLG = True
								
								' The clipboard and history are set only after the memo has been
								' rewritten.
								System.Windows.Forms.Clipboard.SetDataObject(sTmpA)
								Call strObj.TextHistoryControl(sTmpA, g_InputHistory)
								
							Case Else
								' Any code other than 1 or 2 only shows this message; the memo and
								' clipboard are not touched, and the mode still ends at the
								' toggle.
								comm.ErrorMsgOut("１～２の番号を入力して下さい", "めもめも４")
						End Select
					End If
				End If
			Else
				' 上記に当てはまらない場合（要は終了位置が開始位置より上など）
				' は、開始位置を再取得する
				g_RectangleFLG = False
				g_RectangleStartIndex(0) = strObj.ByteNumber(sTmp_TextLine(iLine).Substring(0, iJpos), "Shift-JIS") + 1
				g_RectangleStartIndex(1) = iLine
				comm.InfoMsgOut("矩形編集開始", "めもめも４")
			End If
			
			' The unit flag is restored on every path through the second-click branch.
			g_JumpFLG = iSavUnitFlg
		End If
		
		' フラグを反転
		g_RectangleFLG = Not (g_RectangleFLG)
		
		' Runs on every path except the empty-memo exit.
		comm.EffectDecide()
		
	End Sub
	
	'=========================================================
	'   「検索」メニュー選択
	'=========================================================
	Private Sub LookMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookMenu.Click
		'******************************************************
		'   機能
		'       検索フォームを表示する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		' All search-form handling stays in LookForFormShow; this handler only forwards the click.
		comm.LookForFormShow()
		
	End Sub
	
	'=========================================================
	'   「次を検索」メニュー選択
	'=========================================================
	Private Sub NextMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextMenu.Click
		'******************************************************
		'   機能
		'       次の単語を対象に検索を実行する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		' Nothing happens until g_SrchFLG is True. The direction is passed by checking a radio
		' button on SearchForm1, and that choice remains checked afterwards.
		If g_SrchFLG = True Then
			SearchForm1.NextRadio.Checked = True
			
			comm.SearchDecide()
		End If
		
	End Sub
	
	'=========================================================
	'   「前を検索」メニュー選択
	'=========================================================
	Private Sub BackMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackMenu.Click
		'******************************************************
		'   機能
		'       前の単語を対象に検索を実行する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		If g_SrchFLG = True Then
			' This is the same as NextMenu_Click except that BackRadio sets the direction before
			' SearchDecide runs.
			SearchForm1.BackRadio.Checked = True
			
			comm.SearchDecide()
		End If
		
	End Sub
	
	'=========================================================
	'   「置換」メニュー選択
	'=========================================================
	Private Sub ReplaceMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceMenu.Click
		'******************************************************
		'   機能
		'       置換フォームを表示する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		comm.ReplaceFormShow()
		
	End Sub
	
	'=========================================================
	'   「退避サンプリング開始」メニュー選択
	'=========================================================
	Public Sub HoldMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoldMenu.Click
		'******************************************************
		'   機能
		'       退避サンプリングモードに入る
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim strObj As New StringClass
		
		' Both sampling handlers are Public, unlike most of the others here, so other code can
		' call them directly; they differ only in the Boolean passed to SamplingControl.
		strObj.SamplingControl(True)
	End Sub
	
	'=========================================================
	'   「退避サンプリング終了」メニュー選択
	'=========================================================
	Public Sub NoHoldMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoHoldMenu.Click
		'******************************************************
		'   機能
		'       退避サンプリングモードから出る
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim strObj As New StringClass
		
		strObj.SamplingControl(False)
	End Sub
	
	'=========================================================
	'   「面比較」メニュー選択
	'=========================================================
	Private Sub CompareMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompareMenu.Click
		'******************************************************
		'   機能
		'       メモ帳間で比較を行う
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim iTargetWndw As Integer
		Dim msg As String
		Dim bFormatResult As Boolean
		Dim iNowjumpFLG As Integer
		Dim sDelimiter As String
		Dim iCompareLen, iLineMaxBytes As Integer
		Dim iStartPos As Integer
		Dim strObj As New StringClass
		
		iTargetWndw = 0
		msg = ""
		bFormatResult = False
		iNowjumpFLG = 0
		sDelimiter = ""
		iCompareLen = 0
		iLineMaxBytes = 0
		iStartPos = 0
		
		' The prompt embeds the text from FreeWindowGet for the current pane; cancelling exits.
		If comm.IntInputBox("比較先は何面ですか？" & vbCrLf & vbCrLf _
							& strObj.FreeWindowGet(g_Index) & vbCrLf & vbCrLf _
							& "※比較元と先のテキストに対し、事前に条件改行を行うと" _
							& "比較結果が見易くなります", "比較", iTargetWndw, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		' A target is accepted only in the range 1 to c_MaxWndws and must differ from the current
		' pane g_Index; for example, entering the current pane's own number gives the error below.
		If iTargetWndw >= 1 And iTargetWndw <= c_MaxWndws And iTargetWndw <> g_Index Then
			' 面選択に間違いがない場合、比較元と先が異なる場合に処理
			' を続行
			' まず同一内容かどうかをチェックする
			If MemoBox.Text = g_Text(iTargetWndw) Then
				comm.InfoMsgOut("完全に同一内容です", "めもめも４")
			Else
				' ユーザに比較範囲を設定
				' 改行を跨いでいるのか（文字で指定）、改行内にしか
				' 該当しないのか（桁で指定）、比較対象とする行の文字
				' 数の範囲を指定する
				If comm.IntInputBox("何文字以上の行を比較対象にしますか？" _
									& vbCrLf & vbCrLf & vbCrLf _
									& "※ここで指定する文字数を増やす程、同一行と認識する" _
									& "基準が厳しくなります", "比較", iCompareLen, "1 文字以上", False, True, Nothing, 1, False, "", False, "", False, False, "", False) = False Then Exit Sub
				
				' This dialog also shows a checkbox labelled for formatting the result; its state
				' is read back from g_WideUseCheck on the next line.
				If comm.IntInputBox("何桁目から比較しますか？", "比較", iStartPos, "1 桁目から", False, True, Nothing, 2, False, "", False, "", False, True, "比較結果を整形", True) = False Then Exit Sub
				
				bFormatResult = g_WideUseCheck
				' The main form is locked while the comparison runs and unlocked before the result
				' window opens.
				Call comm.MainFormLockOnOff(True)
				
				' TextCompare fills sDelimiter and iLineMaxBytes by reference. The delimiter
				' separates the two panes in the header and is the split point used when the
				' result is reformatted.
				msg = strObj.TextCompare(MemoBox.Text, g_Text(iTargetWndw), sDelimiter, iLineMaxBytes, iCompareLen, iStartPos)
				msg = "=== 第 " & g_Index & " 面 ===" & sDelimiter & "=== 第 " & iTargetWndw & " 面 ===" & vbCrLf & msg
				
				If bFormatResult = True Then
					' iLineMaxBytes from TextCompare is raised to at least 20 before it goes to
					' DelimiterInterval. DelimiterInterval then runs with the unit flag at 0, and
					' the previous flag is restored right after.
					If iLineMaxBytes < 20 Then
						iLineMaxBytes = 20
					End If
					iNowjumpFLG = g_JumpFLG
					g_JumpFLG = 0
					msg = strObj.DelimiterInterval(msg, sDelimiter, iLineMaxBytes, " ")
					g_JumpFLG = iNowjumpFLG
				End If
				
				' The footer records the settings used; the "#,0" format renders 1234 as "1,234".
				msg = msg & vbCrLf & "***** 比較条件 ＜比較対象行：" & Format(iCompareLen, "#,0") _
					& " 文字以上＞＜比較開始：" & Format(iStartPos, "#,0") & " 桁目から＞"
				
				If bFormatResult = True Then
					msg = msg & "＜比較結果：整形する＞"
				Else
					msg = msg & "＜比較結果：整形しない＞"
				End If
				
				msg = msg & " *****" & vbCrLf
				
				Call comm.MainFormLockOnOff(False)
				
				' The report opens in a separate window titled "比較結果" rather than replacing either
				' pane.
				comm.OtherWindowOut(msg, False, "比較結果")
			End If
		Else
			comm.ErrorMsgOut("比較先に誤りがあります", "めもめも４")
		End If
		
	End Sub
	
	'=========================================================
	'   「先頭」メニュー選択
	'=========================================================
	Public Sub FirstMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstMenu.Click
		'******************************************************
		'   機能
		'       先頭位置にカーソルを移動する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		' The caret goes to offset 0 with length 0, passing True as the third argument, as the
		' select handlers do.
		comm.CursorMove(0, 0, True)
	End Sub
	
	'=========================================================
	'   「末尾」メニュー選択
	'=========================================================
	Public Sub LastMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastMenu.Click
		'******************************************************
		'   機能
		'       末尾位置にカーソルを移動する
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		
		' Text.Length puts the caret after the last character.
		comm.CursorMove(MemoBox.Text.Length, 0, True)
	End Sub
	
	'=========================================================
	'   「指定行へジャンプ」メニュー選択
	'=========================================================
	Private Sub ReservedMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReservedMenu.Click
		'******************************************************
		'   機能
		'       指定した行にジャンプする
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim iLine, iLineLen As Integer
		
		iLine = 0
		iLineLen = 0
		
		' The line number arrives 1-based; cancelling exits before any move.
		If comm.IntInputBox("ジャンプする行番号は？", "指定行へ", iLine, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		
		' ユーザは行番号を１から入力するが、Visual Basic では内部
		' 的に零番目から判断するため、−１して利用している
		iLine = iLine - 1
		' Arguments are evaluated left to right, so iLineLen is read as the length only after
		' CursorStartPos has run. The line number is passed on without a range check here.
		comm.CursorMove(comm.CursorStartPos(MemoBox.Text, iLine, iLineLen), iLineLen, True)
		
	End Sub
	
	'=========================================================
	'   「何文字目にジャンプ」メニュー選択
	'=========================================================
	Private Sub CursorJumpMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorJumpMenu.Click
		'******************************************************
		'   機能
		'       何文字目にジャンプするかユーザに確認し、
		'       ジャンプを行う
		'   引数
		'       sender                  :=  操作された対象の
		'                               :   オブジェクト
		'       e                       :=  イベント発生時の
		'                               :   状態が設定された
		'                               :   オブジェクト
		'******************************************************
		Dim comm As New CommonClass
		Dim ret, iCharPos As Integer
		Dim MemoChar As String
		Dim strObj As New StringClass
		
		' The text is read once, and both the clamp and ByteSubString use this same snapshot.
		MemoChar = MemoBox.Text
		ret = 0
		iCharPos = 0
		If comm.IntInputBox("何" & g_Unit(g_JumpFLG) & "目にジャンプしますか？", g_Unit(g_JumpFLG) & "数指定移動", ret, "", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then Exit Sub
		If ret > 0 Then
			' The input is converted from 1-based to a 0-based offset; entering 1 jumps to the
			' very start.
			ret = ret - 1
			If g_JumpFLG = 0 Then
				' In mode 0 the offset used for the move is whatever iCharPos holds after
				' ByteSubString; the text it returns is not used.
				strObj.ByteSubString(MemoChar, ret, iCharPos)
				ret = iCharPos
			Else
				' In the other mode, offsets past the end are clamped: with 8 characters and an
				' input of 20, ret goes 19 then 8, which is the end of the text.
				If ret > MemoChar.Length Then
					ret = MemoChar.Length
				End If
			End If
			' A zero length with False moves the caret without selecting anything.
			comm.CursorMove(ret, 0, False)
		Else
			' Zero or a negative number shows this message and the caret stays where it was.
			comm.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
			Exit Sub
		End If
		
	End Sub
	
End Class

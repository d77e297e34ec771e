' Handles the main memo window's file drops, paged printing, tray icon, toolbar buttons and tab
' switching, and it opens and saves the text of the current tab. Shared state lives in g_ arrays
' indexed by g_Index, a 1-based tab number up to c_MaxWndws: g_FName holds each tab's path and
' g_TxtChg its edited flag. Opening a text file always goes through TextFileOpen. It asks before
' discarding edits, records history, offers a partial byte-range read for large files, and reads
' with the given encoding. It may then fix line endings or keep only a line range, and finally
' resets the cursor, title and status. Toolbar handlers map each button's ImageIndex to a menu
' click handler, so the image order decides what a button does.
Imports System.IO
Imports System.Text

Partial Public Class MainForm
  Inherits System.Windows.Forms.Form

#Region "部品作成"
#End Region

#Region "イベント"
#Region "D&D及び印刷イベント"
  ''' <summary>
  ''' Only file drops get the Copy effect; anything else is refused, so DragDrop below only ever
  ''' sees a file list.
  ''' </summary>
  Private Sub MemoBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MemoBox.DragEnter
    If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
      e.Effect = DragDropEffects.Copy
    Else
      e.Effect = DragDropEffects.None
    End If
  End Sub

  ''' <summary>
  ''' A single dropped file replaces the current tab. Several files each go into a tab that has no
  ''' name and no edits, and the whole drop is refused with a message if there are too few such
  ''' tabs.
  ''' </summary>
  Private Sub MemoBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MemoBox.DragDrop
    Dim l_GenericClass As New CommonClass
    Dim l_Do As Integer
    Dim l_FileName() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
    Dim l_CurFileName As String
    Dim l_TabNum As Integer

    l_Do = 0
    l_CurFileName = ""
    l_TabNum = 0

    Activate()
    ' UBound of a one-file array is 0, so this branch means two or more files.
    If UBound(l_FileName) > 0 Then
      '空き面の数を算出
      For l_Do = 1 To c_MaxWndws
        If g_FName(l_Do) = "" And g_TxtChg(l_Do) = FLG_OFF Then
          l_TabNum += 1
        End If
      Next l_Do

      ' Because UBound is count minus one, this requires free tabs >= file count. For example, 3
      ' files give UBound 2 and need at least 3 free tabs; if no file can be placed, none is
      ' opened.
      If UBound(l_FileName) < l_TabNum Then
        For Each l_CurFileName In l_FileName
          ' Each file takes the first free tab. The name written into g_FName(g_Index) on the next
          ' step keeps that tab from being chosen again for the following file.
          For l_Do = 1 To c_MaxWndws
            If g_FName(l_Do) = "" And g_TxtChg(l_Do) = FLG_OFF Then
              l_GenericClass.WndwChange(l_Do)
              Exit For
            End If
          Next
          g_FName(g_Index) = l_CurFileName
          TextFileOpen("Shift-JIS")
        Next
      Else
        l_GenericClass.ErrorMsgOut("空き面が足りません", "めもめも４")
        Exit Sub
      End If
    Else
      ' The trailing null char keeps g_FNameBK non-empty even when the current tab is untitled.
      ' TextFileOpen can then tell that a backup exists and strips the null when it restores the
      ' old name.
      g_FNameBK = g_FName(g_Index) & vbNullChar
      g_FName(g_Index) = l_FileName(0)
      TextFileOpen("Shift-JIS")
    End If
  End Sub

  ''' <summary>
  ''' Runs once per printed page. It prints rows of g_TextLine from g_PrintIndex onward until the
  ''' page is full or g_PrintLine is passed, and on each page it can start with a header row.
  ''' g_PrintIndex and g_PrintPage carry over from one page to the next.
  ''' </summary>
  Private Sub PrintDocument_PrintPage(ByVal sender As Object, _
                                      ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
      Handles PrintDocument.PrintPage
    Dim l_LineCnt As Single = 0
    Dim l_Line As Integer = 0
    Dim l_PrintLine As String = ""
    Dim l_NameSta As Integer = 0
    Dim l_PageMessage() As String = {"━ ", " ページ , ", " ━"}
    Dim l_LinePosition As Single = 0.0
    ' 印刷する行数 - 1 を求める
    l_LineCnt = e.MarginBounds.Height / MemoBox.Font.GetHeight(e.Graphics) - 1
    ' l_LineCnt is fractional and rows run while l_Line < l_LineCnt. For example, a 500-unit
    ' margin with 20-unit lines gives 25 - 1 = 24, so rows 0 to 23 print.
    g_PrintPage += 1 'ページ数を加算

    ' 各行についてループする
    While l_Line < l_LineCnt And g_PrintIndex <= g_PrintLine
      ' The header uses row 0 of every page but consumes no text line, so g_PrintIndex is not
      ' advanced and the page holds one text line fewer.
      If l_Line = 0 And g_HeaderFLG = 1 Then
        If g_FName(g_Index) = "" Then
          l_PrintLine = l_PageMessage(0) & g_PrintPage & l_PageMessage(1) & "（無題）" & l_PageMessage(2)
        Else
          ' Takes the part after the last separator. For "C:\memo\a.txt" the index is 7, and
          ' adding 1 gives Substring(8) = "a.txt"; a name with no separator prints whole.
          l_NameSta = g_FName(g_Index).LastIndexOfAny({"\"c, IO.Path.DirectorySeparatorChar})
          If l_NameSta >= 0 Then
            l_NameSta += "\".Length
            l_PrintLine = l_PageMessage(0) & g_PrintPage & l_PageMessage(1) & g_FName(g_Index).Substring(l_NameSta) & l_PageMessage(2)
          Else
            l_PrintLine = l_PageMessage(0) & g_PrintPage & l_PageMessage(1) & g_FName(g_Index) & l_PageMessage(2)
          End If
        End If
      Else
        l_PrintLine = g_TextLine(g_PrintIndex) ' 現在の行を印刷する値にする
        g_PrintIndex += 1
      End If

      ' 印刷する y 座標を求める
      l_LinePosition = e.MarginBounds.Top + (l_Line * MemoBox.Font.GetHeight(e.Graphics))

      ' 印刷する
      e.Graphics.DrawString(l_PrintLine, MemoBox.Font, Brushes.Black, e.MarginBounds.Left, l_LinePosition, New StringFormat())

      ' 行インデックスの更新
      l_Line += 1
    End While

    ' Setting HasMorePages to True makes the printing framework raise PrintPage again, which
    ' continues from the g_PrintIndex left by this page.
    If g_PrintIndex <= g_PrintLine Then     ' まだ印刷していない行があって 
      e.HasMorePages = True                 '  さらに印刷を続ける場合 
    Else
      e.HasMorePages = False                ' すべて印刷した場合 
    End If
  End Sub
#End Region
#Region "NotifyIcon関連"
  ''' <summary>
  ''' A left click on the tray icon restores the window the same way the tray menu's display item
  ''' does.
  ''' </summary>
  Private Sub NotifyIcon_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles NotifyIcon.MouseDown
    If e.Button = MouseButtons.Left Then
      CMDispMenu_Click(sender, e)
    End If
  End Sub

  ''' <summary>
  ''' Shows the form and hides the tray icon, so only one of the two is visible at a time.
  ''' </summary>
  Private Sub CMDispMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMDispMenu.Click
    Visible = True
    NotifyIcon.Visible = False
    MainForm1.Activate()
  End Sub

  Private Sub CMFinMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMFinMenu.Click
    CloseMenu_Click(sender, e)
  End Sub
#End Region
#Region "ツールバーボタン動作"
  ''' <summary>
  ''' Dispatches on the button's ImageIndex, not its position, and passes Nothing as the event args.
  ''' The target handlers therefore must not read e. Overwrite (image 2) is skipped while NoSaveMenu
  ''' is checked.
  ''' </summary>
  Private Sub MainToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles MainToolBar.ButtonClick
    With e
      Select Case .Button.ImageIndex
        Case 0
          NewMenu_Click(sender, Nothing)
          Exit Select
        Case 1
          OpenMenu_Click(sender, Nothing)
          Exit Select
        Case 2
          If NoSaveMenu.Checked = False Then
            OverwriteMenu_Click(sender, Nothing)
          End If
          Exit Select
        Case 3
          PrintMenu_Click(sender, Nothing)
          Exit Select
        Case 4
          PreViewMenu_Click(sender, Nothing)
          Exit Select
        Case 5
          UndoMenu_Click(sender, Nothing)
          Exit Select
        Case 6
          RedoMenu_Click(sender, Nothing)
          Exit Select
        Case 7
          CutMenu_Click(sender, Nothing)
          Exit Select
        Case 8
          CopyMenu_Click(sender, Nothing)
          Exit Select
        Case 9
          PasteMenu_Click(sender, Nothing)
          Exit Select
        Case 10
          LookMenu_Click(sender, Nothing)
          Exit Select
        Case 11
          NextMenu_Click(sender, Nothing)
          Exit Select
        Case 12
          BackMenu_Click(sender, Nothing)
          Exit Select
        Case 13
          SubToolBarDispOnOffMenu_Click(sender, Nothing)
          Exit Select
        Case 14
          LockMenu_Click(sender, Nothing)
          Exit Select
        Case 15
          NoCloseMenu_Click(sender, Nothing)
          Exit Select
        Case 16
          IconMenu_Click(sender, Nothing)
          Exit Select
        Case 17
          AllWindowMenu_Click(sender, Nothing)
          Exit Select
        Case 18
          CompareMenu_Click(sender, Nothing)
          Exit Select
        Case 19
          NoHoldMenu_Click(sender, Nothing)
          Exit Select
        Case 20
          HoldMenu_Click(sender, Nothing)
          Exit Select
      End Select
    End With
  End Sub

  ''' <summary>
  ''' Like the main toolbar, this routes by ImageIndex to the text-editing menu handlers with
  ''' Nothing as event args.
  ''' </summary>
  Private Sub SubToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles SubToolBar1.ButtonClick
    With e
      Select Case .Button.ImageIndex
        Case 0
          CurAddressMenu_Click(sender, Nothing)
          Exit Select
        Case 1
          CurWebMenu_Click(sender, Nothing)
          Exit Select
        Case 2
          CurCalculateMenu_Click(sender, Nothing)
          Exit Select
        Case 3
          LowerMenu_Click(sender, Nothing)
          Exit Select
        Case 4
          UpperMenu_Click(sender, Nothing)
          Exit Select
        Case 5
          SnglMenu_Click(sender, Nothing)
          Exit Select
        Case 6
          DblMenu_Click(sender, Nothing)
          Exit Select
        Case 7
          CompRetMenu_Click(sender, Nothing)
          Exit Select
        Case 8
          TermsRetMenu_Click(sender, Nothing)
          Exit Select
        Case 9
          IntervalMenu_Click(sender, Nothing)
          Exit Select
        Case 10
          AscSortMenu_Click(sender, Nothing)
          Exit Select
        Case 11
          DescSortMenu_Click(sender, Nothing)
          Exit Select
        Case 12
          LeftInsertMenu_Click(sender, Nothing)
          Exit Select
        Case 13
          RightInsertMenu_Click(sender, Nothing)
          Exit Select
        Case 14
          RetRemoveMenu_Click(sender, Nothing)
          Exit Select
        Case 15
          SpcRemoveMenu_Click(sender, Nothing)
          Exit Select
        Case 16
          LSpcRemoveMenu_Click(sender, Nothing)
          Exit Select
        Case 17
          RSpcRemoveMenu_Click(sender, Nothing)
          Exit Select
        Case 18
          EncodeMenu_Click(sender, Nothing)
          Exit Select
        Case 19
          DecodeMenu_Click(sender, Nothing)
          Exit Select
        Case 20
          InputInsertMenu_Click(sender, Nothing)
          Exit Select
        Case 21
          CurMemo2Menu_Click(sender, Nothing)
          Exit Select
      End Select
    End With
  End Sub
#End Region
#Region "TAB画面表示設定切替"
  ''' <summary>
  ''' A double click on the form or on the tab strip toggles tab display through the same menu
  ''' handler.
  ''' </summary>
  Private Sub MainForm_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
    TabDispOnOffMenu_Click(sender, Nothing)
  End Sub

  Private Sub MemoTabControl_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MemoTabControl.MouseDoubleClick
    TabDispOnOffMenu_Click(sender, Nothing)
  End Sub
#End Region
#Region "TABコントロール関連"
  Private Sub MemoTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoTabControl.SelectedIndexChanged
    Dim l_GenericClass As New CommonClass

    ' SelectedIndex is 0-based and g_Index is 1-based, so SelectedIndex 2 maps to tab 3. No switch
    ' is made when that tab is already current.
    If g_Index <> MemoTabControl.SelectedIndex + 1 Then
      l_GenericClass.WndwChange(MemoTabControl.SelectedIndex + 1)
    End If
  End Sub
#End Region
#End Region

#Region "メニュー制御関連"
#Region "タイトル設定/ステータスバー状態 新規時"
  ''' <summary>
  ''' Resets the current tab to an empty, unedited document, clearing its undo history and
  ''' refreshing the cursor, title and status bar.
  ''' </summary>
  Public Sub TextFileNew()
    Dim l_GenericClass As New CommonClass

    l_GenericClass.UndoPageClear()
    MemoBox.Text = ""
    l_GenericClass.CursorMove(0, 0, True) 'TabON時にせずだとタイトルが正しく設定されない
    g_TxtChg(g_Index) = FLG_OFF
    l_GenericClass.MainFormTitle()
    l_GenericClass.StatusDecide()
  End Sub
#End Region

#Region "テキストファイルを開く"
  ''' <summary>
  ''' Loads g_FName(g_Index) into MemoBox with the named encoding. Partial reads and line-range
  ''' loads leave the tab untitled, and size mismatches lead to a forced-text, binary or blank view.
  ''' Every path through the Try ends by unlocking the form in Finally.
  ''' </summary>
  Private Sub TextFileOpen(ByVal p_Encoding As String)
    Dim l_GenericClass As New CommonClass
    Dim l_StringClass As New StringClass
    Dim l_FileIOClass As New FileIOClass
    Dim l_Do As Integer
    Dim l_StrAddress As Integer
    Dim l_EndAddress As Integer
    Dim l_LastStrAddress As Integer
    Dim l_LastEndAddress As Integer
    Dim l_LastFileName As String
    Dim l_PartReadFLG As Boolean
    Dim l_Address() As Integer
    Dim l_StringObj As String
    Dim l_ReadText As String
    Dim l_UseFLG As Boolean
    Dim l_TargetNo As Integer
    Dim l_TextBuilder As System.Text.StringBuilder
    Dim l_TempFileName As String
    Dim l_CRLFOutMsg() As String
    Dim l_ChgMsg As Boolean
    Dim l_ChgCRLFMsg As String

    ' If the user agrees to drop the edits, the tab is cleared and loading continues. Otherwise
    ' the name saved in g_FNameBK by the drop handler is restored and nothing is read.
    If g_TxtChg(g_Index) = FLG_ON Then
      If l_GenericClass.TwoSelectBox("編集中のテキストは不要ですか？", "めもめも４") = True Then
        TextFileNew()
      Else
        If g_FNameBK <> "" Then
          g_FName(g_Index) = l_StringClass.RightStrReplace(g_FNameBK, vbNullChar, "")
          g_FNameBK = ""
        End If
        Exit Sub
      End If
    End If

    'リング型読込対策（保存処理前に履歴が残らないと繰返し処理の始点ファイルが破損する）
    l_StringClass.TextHistoryControl(g_FName(g_Index), g_InputHistory)
    ' The backup name is cleared only after the history call, because it is not needed once
    ' loading has begun.
    g_FNameBK = ""

    l_ReadText = ""
    l_TargetNo = 0
    l_Address = New Integer() {0, 0}
    l_TextBuilder = New System.Text.StringBuilder
    l_ChgMsg = False
    l_ChgCRLFMsg = ""
    l_StrAddress = 0
    l_EndAddress = 0
    l_StringObj = ""
    l_LastStrAddress = 0
    l_LastEndAddress = 0
    l_LastFileName = ""
    l_PartReadFLG = False
    l_CRLFOutMsg = New String() {"・改行コードの補正を行いました（ＣＲＬＦ）"}
    l_TempFileName = ""

    '複数行封じ込め対策（バックアップ重複時にオフセットずれて複数の空行が挿入される問題への対策)
    g_Text(g_Index) = ""
    g_Cursor(g_Index) = 0

    Try
      '開こうとしてるファイルがテキストかバイナリかメッセージ表示用の文字を格納
      If g_TextPartReadFLG = 0 Then
        l_StringObj = "バイナリファイル"
      Else
        l_StringObj = "テキストファイル"
      End If

      'テキストファイルかバイナリファイルに関わらず、警告サイズ以上なら部分読込の確認を行う
      'ファイルサイズが警告サイズ以上の場合
      If g_MaxTextSize > 0 AndAlso FileLen(g_FName(g_Index)) >= g_MaxTextSize Then
        ' The call with 1 gives the file name of the last partial read together with its start and
        ' end bytes. If the same file is opened again, partial reading is assumed without asking
        ' and the old range is offered as defaults. Otherwise the defaults are byte 1 to
        ' g_MaxTextSize.
        l_LastFileName = l_GenericClass.TextPartReadInfoSet(1, g_PartReadFileName, l_LastStrAddress, l_LastEndAddress)
        If g_FName(g_Index) = l_LastFileName Then
          l_PartReadFLG = True
        Else
          l_LastStrAddress = 1
          l_LastEndAddress = g_MaxTextSize

          l_PartReadFLG = l_GenericClass.TwoSelectBox("警告サイズ（" & Format(g_MaxTextSize, "#,0") & " バイト）以上ですが、" & vbCrLf & l_StringObj & "として部分読込しますか？", "めもめも４")
        End If

        ' Both byte prompts must be accepted. If either is cancelled, the flow falls through to
        ' the blank-tab reset below.
        If l_PartReadFLG = True Then
          If l_GenericClass.IntInputBox("何バイト目から部分読込しますか？" & vbCrLf & vbCrLf & _
                                        "※開始：1 ～ " & Format(FileLen(g_FName(g_Index)), "#,0") & " バイトまで指定可" & vbCrLf & vbCrLf & _
                                        "【ファイル】" & g_FName(g_Index), _
                                        l_StringObj & "部分読込開始", l_StrAddress, _
                                        Format(l_LastStrAddress, "#,0") & " バイト", False, True, Nothing, 0, False, _
                                        "", False, "", False, False, "", False) = True Then
            If l_GenericClass.IntInputBox("何バイト目まで部分読込しますか？" & vbCrLf & vbCrLf & _
                                          "※終了：1 ～ " & Format(FileLen(g_FName(g_Index)), "#,0") & " バイトまで指定可", _
                                          l_StringObj & "部分読込終了", l_EndAddress, _
                                          Format(l_LastEndAddress, "#,0") & " バイト", False, True, Nothing, 1, False, _
                                          "", False, "", False, False, "", False) = True Then
              ' Reversed input is accepted; for example, start 500 and end 100 become the range
              ' 100 to 500.
              If l_StrAddress > l_EndAddress Then
                l_GenericClass.SwapInteger(l_StrAddress, l_EndAddress)
              End If
              ' Records this file and range with mode 0, so the next open of the same file can
              ' reuse them.
              g_PartReadFileName = l_GenericClass.TextPartReadInfoSet(0, g_FName(g_Index), l_StrAddress, l_EndAddress)

              ' With g_TextPartReadFLG at 0 the bytes are shown in binary form. Otherwise they are
              ' decoded as text and get the same CRLF check as a full read.
              If g_TextPartReadFLG = 0 Then
                MemoBox.Text = l_FileIOClass.BinaryPartRead(g_FName(g_Index), l_StrAddress, l_EndAddress)
              Else
                l_ReadText = l_FileIOClass.BinaryTextChange(g_FName(g_Index), l_StrAddress, l_EndAddress)

                'テキストファイルの場合のみ改行コードチェック／変換を行う
                If g_RCDCrlfFLG = 1 Then
                  If l_StringClass.RetCRLFJudge(l_ReadText) = False Then
                    l_ChgMsg = True
                    l_ChgCRLFMsg &= l_CRLFOutMsg(0) & vbCrLf
                    l_ReadText = l_StringClass.RetCRLFAdjust(l_ReadText)
                  End If
                End If
                MemoBox.Text = l_ReadText
                If l_ChgMsg = True Then
                  '改行コード変更時のメッセージ
                  l_GenericClass.ErrorMsgOut(l_ChgCRLFMsg, "めもめも４")
                End If
              End If

              '注 部分読込は無題に設定
              g_FName(g_Index) = ""

              ' Exit Sub skips the common tail at the end of the method, so the cursor, title and
              ' status are set here. Finally still unlocks the form.
              l_GenericClass.CursorMove(0, 0, True)
              l_GenericClass.MainFormTitle()
              l_GenericClass.StatusDecide()
              Exit Sub
            End If
          End If
        End If

        ' Reached when a file at or above the warning size is not read in part. The tab is reset
        ' to blank instead of loading the whole file.
        l_GenericClass.GlobalInit()
        TextFileNew()
        Exit Sub
      End If

      ' When g_OtherProcessOpenFLG is non-zero, the text is read from the file returned by
      ' TempFileNameMake, which is deleted after reading.
      If g_OtherProcessOpenFLG = 0 Then
        Dim l_TextFile As New StreamReader(g_FName(g_Index), System.Text.Encoding.GetEncoding(p_Encoding))
        MemoBox.Text = "" 'フォントチェンジ対策
        l_ReadText = l_TextFile.ReadToEnd()
        l_TextFile.Close()
      Else
        l_TempFileName = l_FileIOClass.TempFileNameMake(True, g_FName(g_Index))
        Dim l_TextFile As New StreamReader(l_TempFileName, System.Text.Encoding.GetEncoding(p_Encoding))
        MemoBox.Text = "" 'フォントチェンジ対策
        l_ReadText = l_TextFile.ReadToEnd()
        l_TextFile.Close()
        System.IO.File.Delete(l_TempFileName)
      End If

      'テキストファイルの場合のみ改行コードチェック／変換を行う
      If g_RCDCrlfFLG = 1 Then
        ' When RetCRLFJudge reports mixed or non-CRLF endings, the text is converted and a note is
        ' queued. l_ChgMsg then also makes the tab untitled and leaves it marked as edited.
        If l_StringClass.RetCRLFJudge(l_ReadText) = False Then
          l_ChgMsg = True
          l_ChgCRLFMsg &= l_CRLFOutMsg(0) & vbCrLf
          l_ReadText = l_StringClass.RetCRLFAdjust(l_ReadText)
        End If
      End If

      '指定行間読込がスタートアップにあればそれを優先して読み込む
      If g_TargetLineNo(0) > 0 And g_TargetLineNo(1) > 0 Then
        l_ChgMsg = True
        l_ChgCRLFMsg &= "・指定行間読込を行いました" & vbCrLf

        ' The return value is used as the last 0-based line index of the loaded text, and the
        ' lines themselves are then read from g_TextLine.
        l_Address(0) = l_StringClass.TextLineSeparate(l_ReadText)

        ' Clamps the 1-based end line to a 0-based index. For text of 10 lines (last index 9), an
        ' end of 15 becomes 9 and an end of 5 becomes 4.
        If g_TargetLineNo(1) > l_Address(0) + 1 Then
          l_Address(1) = l_Address(0)
        Else
          l_Address(1) = g_TargetLineNo(1) - 1
        End If

        ' A start line past the end is corrected by prompting. The loop ends only on an in-range
        ' number, and cancelling shows the prompt again.
        If g_TargetLineNo(0) > l_Address(0) + 1 Then
          l_UseFLG = True
          Do While l_UseFLG = True
            If l_GenericClass.IntInputBox("指定行間読込の開始行をテキスト最終行以下に補正して下さい" & vbCrLf & vbCrLf & _
                                          "※開始行：1 ～ " & Format(l_Address(0) + 1, "#,0") & " 行まで指定可", _
                                          "指定行間読込（入力必須）", l_TargetNo, l_Address(0) + 1 & " 行～", False, True, Nothing, 0, False, _
                                          "", False, "", False, False, "", False) = True Then
              If l_TargetNo > 0 And l_TargetNo <= l_Address(0) + 1 Then
                l_TargetNo -= 1
                l_UseFLG = False
              Else
                l_GenericClass.ErrorMsgOut("入力された開始行が範囲外です", "めもめも４")
              End If
            End If
          Loop
        Else
          l_TargetNo = g_TargetLineNo(0) - 1
        End If

        ' Joins the chosen lines with newlines and adds none after the last. For example, start 3
        ' and end 5 take indexes 2 to 4; if start comes after end, the result is empty.
        For l_Do = l_TargetNo To l_Address(1)
          l_TextBuilder.Append(g_TextLine(l_Do))
          If l_Do < l_Address(1) Then
            l_TextBuilder.Append(vbNewLine)
          End If
        Next l_Do

        l_ReadText = l_TextBuilder.ToString
      End If

      '改行コード等に関わらず取り込む設定の場合、下に改行コード等の注意事項表示を行わない
      MemoBox.Text = l_ReadText
      ' The size check runs only when nothing was converted. For Shift-JIS, a file length that
      ' differs from the byte count of the decoded text is treated as a non-text file, and the
      ' user chooses forced text (nulls become spaces), binary view, or a blank tab.
      If l_ChgMsg = False Then
        'Shift-JISの時だけサイズチェックを行う
        If p_Encoding = "Shift-JIS" And FileLen(g_FName(g_Index)) <> l_StringClass.ByteNumber(MemoBox.Text, p_Encoding) Then
          MemoBox.Text = ""
          Select Case l_GenericClass.ThreeSelectBox("テキストファイルではありませんが、開きますか？" & vbCrLf & vbCrLf & _
                                                    "　【は　い】テキストファイルとして強制的に開きます" & vbCrLf & _
                                                    "　【いいえ】バイナリモードで開きます" & vbCrLf, "めもめも４")
            Case "Yes"
              MemoBox.Text = l_ReadText.Replace(vbNullChar, Space(1))
            Case "No"
              MemoBox.Text = l_FileIOClass.BinaryRead(g_FName(g_Index), True)
            Case Else
              l_GenericClass.GlobalInit()
              TextFileNew()
              Exit Sub
          End Select
        End If
      Else
        ' Converted or cut text is left untitled so that saving cannot overwrite the source with
        ' altered content, and the queued notes are shown together.
        g_FName(g_Index) = ""
        l_GenericClass.ErrorMsgOut(l_ChgCRLFMsg, "めもめも４")
      End If

    Catch ex As Exception
      ' On any read failure the tab is made untitled, so a later save cannot target the file that
      ' failed.
      g_FName(g_Index) = ""
      l_GenericClass.CriticalMsgOut("【例外】テキストファイルを開く" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
    Finally
      l_ReadText = Nothing
      l_GenericClass.MainFormLockOnOff(False)
    End Try

    ' Only clean loads clear the edited flag; converted loads stay edited so the user is asked
    ' before discarding them.
    l_GenericClass.CursorMove(0, 0, True)
    If l_ChgMsg = False Then
      g_TxtChg(g_Index) = FLG_OFF
    End If
    l_GenericClass.MainFormTitle()
    l_GenericClass.StatusDecide()

    'mkeyファイル出力がスタートアップにあればそれを優先して処理
    If g_FormLoadingFLG = False And g_FName(g_Index) <> "" Then
      If l_StringClass.FileExtensionGet(g_FName(g_Index)) = ".mkey" Then
        SendKeyMenu_Click(Nothing, Nothing)
      End If
    End If

  End Sub
#End Region

#Region "テキストファイルを保存"
  ''' <summary>
  ''' Records history, then overwrites (append False) the current file with MemoBox text. The edited
  ''' flag is cleared only if the write succeeds, while the title and status are refreshed in either
  ''' case.
  ''' </summary>
  Private Sub TextFileSave(ByVal p_Encoding As String)
    Dim l_GenericClass As New CommonClass
    Dim l_StringClass As New StringClass

    Try
      'リング型読込対策（保存処理前に履歴が残らないと繰返し処理の始点ファイルが破損する）
      l_StringClass.TextHistoryControl(g_FName(g_Index), g_InputHistory)

      Using l_writer As New System.IO.StreamWriter(g_FName(g_Index), False, System.Text.Encoding.GetEncoding(p_Encoding))
        l_writer.Write(MemoBox.Text)
      End Using
      g_TxtChg(g_Index) = FLG_OFF

    Catch ex As Exception
      l_GenericClass.CriticalMsgOut("【例外】テキストファイル保存" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
    Finally
      l_GenericClass.MainFormTitle()
      l_GenericClass.StatusDecide()
    End Try
  End Sub
#End Region

#Region "バイナリファイルを開く"
  ''' <summary>
  ''' Uses the same discard prompt and name restore as TextFileOpen, then shows the file through
  ''' BinaryRead. If l_UseFLG is still False afterwards, the tab is reset to blank.
  ''' </summary>
  Private Sub BinaryFileOpen()
    Dim l_GenericClass As New CommonClass
    Dim l_FileIOClass As FileIOClass
    Dim l_UseFLG As Boolean
    Dim l_StringClass As New StringClass

    l_FileIOClass = New FileIOClass
    l_UseFLG = False

    If g_TxtChg(g_Index) = FLG_ON Then
      If l_GenericClass.TwoSelectBox("編集中のテキストは不要ですか？", "めもめも４") = True Then
        TextFileNew()
      Else
        If g_FNameBK <> "" Then
          g_FName(g_Index) = l_StringClass.RightStrReplace(g_FNameBK, vbNullChar, "")
          g_FNameBK = ""
        End If
        Exit Sub
      End If
    End If

    'リング型読込対策（保存処理前に履歴が残らないと繰返し処理の始点ファイルが破損する）
    l_StringClass.TextHistoryControl(g_FName(g_Index), g_InputHistory)
    g_FNameBK = ""

    l_GenericClass.UndoPageClear()

    g_Text(g_Index) = ""
    g_Cursor(g_Index) = 0
    MemoBox.Text = l_FileIOClass.BinaryRead(g_FName(g_Index), l_UseFLG)

    If l_UseFLG = False Then
      l_GenericClass.GlobalInit()
      TextFileNew()
    End If
    l_GenericClass.CursorMove(0, 0, True)
    g_TxtChg(g_Index) = FLG_OFF
    l_GenericClass.MainFormTitle()
    l_GenericClass.StatusDecide()
  End Sub
#End Region

#Region "メイン画面を閉じる"
  ''' <summary>
  ''' Closing is blocked while a lock password is set. Otherwise it closes directly when no tab is
  ''' edited, or asks first when any tab is.
  ''' </summary>
  Private Sub MainFormClose(ByRef p_CloseFLG As Integer)
    Dim l_GenericClass As New CommonClass
    Dim l_Do As Integer
    Dim l_TextChk As Integer
    Dim l_SetupClass As New SetupClass

    ' p_CloseFLG returns 1 only when Close was called.
    p_CloseFLG = FLG_OFF

    l_TextChk = 0

    ' A set lock password blocks closing, and p_CloseFLG stays 0.
    If g_LockPassWord <> "" Then
      l_GenericClass.ErrorMsgOut("セキュリティの解除が必要です", "めもめも４")
      Exit Sub
    End If

    ' The edited flags of all tabs are summed, and a zero sum is taken to mean no tab holds
    ' unsaved edits.
    For l_Do = 1 To c_MaxWndws
      l_TextChk += g_TxtChg(l_Do)
    Next l_Do

    If l_TextChk = 0 Then
      Me.Close() '終了時タイトル再表示対策（システム提供処理）
      p_CloseFLG = FLG_ON
    Else
      If l_GenericClass.TwoSelectBox("編集中のテキストがありますが、" & vbCrLf & "終了して宜しいですか？", "めもめも４") = True Then
        Me.Close()
        p_CloseFLG = FLG_ON
      End If
    End If

    ' Runs only after a close and when g_ErrFLG is False. Settings are then either saved or the
    ' ini file in g_CurrntDir is deleted.
    If p_CloseFLG = FLG_ON And g_ErrFLG = False Then
      If g_SetupSaveFLG = True Then
        l_SetupClass.SetUpSave()
      Else
        System.IO.File.Delete(g_CurrntDir & "めもめも４.ini")
      End If
    End If
  End Sub
#End Region

#Region "クリップボードから貼り付け"
  ''' <summary>
  ''' Merges clipboard lines into MemoBox row by row, starting at the cursor's line. Mode 0 puts
  ''' each clipboard line before the text line of the same row, mode 1 puts it after, and mode 2
  ''' puts it between the left and right parts split at the cursor column.
  ''' </summary>
  Private Sub EXTextPaste(ByVal p_SwitchFLG As Integer)
    Dim l_GenericClass As CommonClass
    Dim l_iData As System.Windows.Forms.IDataObject
    Dim l_Do As Integer
    Dim l_CBText As String
    Dim l_readText() As String
    Dim l_LastLength As Integer
    Dim l_RightLines() As String
    Dim l_StrAddress As Integer
    Dim l_EndAddress As Integer
    Dim l_Address As Integer
    Dim l_OutLastLine As Integer
    Dim l_CBLine As Integer
    Dim l_LeftLines() As String
    Dim l_LeftStr As String
    Dim l_RightStr As String
    Dim l_OutText As System.Text.StringBuilder
    Dim l_StringClass As StringClass
    Dim l_GenericClass02 As CommonClass

    Try
      l_GenericClass = New CommonClass
      l_StringClass = New StringClass

      l_Do = 0
      l_EndAddress = 0
      l_Address = 0
      l_StrAddress = 0
      l_LastLength = 0
      l_OutLastLine = 0
      l_CBLine = 0

      l_iData = Clipboard.GetDataObject()

      l_CBText = ""
      l_readText = Nothing

      l_OutText = New System.Text.StringBuilder
      l_LeftStr = ""
      l_RightStr = ""
      l_RightLines = Nothing
      l_LeftLines = Nothing

      'クリップボードにテキストデータがある場合
      If l_iData IsNot Nothing AndAlso l_iData.GetDataPresent(DataFormats.Text) Then
        '文字列の取得
        l_CBText = CType(l_iData.GetData(DataFormats.UnicodeText), String)
        l_LastLength = l_StringClass.TextLineSeparate(l_CBText)
        ' l_readText holds the clipboard lines for the merge, with l_LastLength as their last
        ' index.
        l_readText = g_TextLine
        'リング型読込対策
        l_StringClass.TextHistoryControl(l_CBText, g_InputHistory)

        ' Gives the cursor column in l_StrAddress, the cursor line in l_Address, and the text's
        ' last line index in l_EndAddress.
        l_GenericClass.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, l_StrAddress, l_Address, l_EndAddress)

        ' The last output row is whichever is later: the end of the text or the end of the pasted
        ' block. For example, text ending at row 4 with the cursor on row 3 and clipboard index 2
        ' gives rows 0 to 5.
        If l_EndAddress > l_LastLength + l_Address Then
          l_OutLastLine = l_EndAddress
        Else
          l_OutLastLine = l_LastLength + l_Address
        End If

        Select Case p_SwitchFLG
          Case 2
            ' With g_JumpFLG at 0, the character column is turned into a Shift-JIS byte offset
            ' before the text is split at it.
            If g_JumpFLG = 0 Then
              l_StrAddress = l_StringClass.ByteNumber(g_TextLine(l_Address).Substring(0, l_StrAddress), "Shift-JIS")
            End If
            l_StringClass.LeftRightParts(MemoBox.Text, l_StrAddress, l_LeftStr, l_RightStr)
            l_LeftLines = Split(l_LeftStr, vbNewLine, -1)
            l_RightLines = Split(l_RightStr, vbNewLine, -1)
        End Select

        ' Rows before the cursor line take no clipboard line, because the l_Do >= l_Address test
        ' holds back l_CBLine until that row.
        For l_Do = 0 To l_OutLastLine
          Select Case p_SwitchFLG
            Case 0
              If l_CBLine <= l_LastLength And l_Do >= l_Address Then
                l_OutText.Append(l_readText(l_CBLine))
                l_CBLine += 1
              End If
              If l_Do <= l_EndAddress Then
                l_OutText.Append(g_TextLine(l_Do))
              End If
            Case 1
              If l_Do <= l_EndAddress Then
                l_OutText.Append(g_TextLine(l_Do))
              End If
              If l_CBLine <= l_LastLength And l_Do >= l_Address Then
                l_OutText.Append(l_readText(l_CBLine))
                l_CBLine += 1
              End If
            Case 2
              If l_Do <= UBound(l_LeftLines) Then
                l_OutText.Append(l_LeftLines(l_Do))
              End If
              If l_CBLine <= l_LastLength And l_Do >= l_Address Then
                l_OutText.Append(l_readText(l_CBLine))
                l_CBLine += 1
              End If
              If l_Do <= UBound(l_RightLines) Then
                l_OutText.Append(l_RightLines(l_Do))
              End If
          End Select

          ' CRLF goes between rows only, so the result has no trailing newline.
          If l_Do < l_OutLastLine Then
            l_OutText.Append(vbCrLf)
          End If
        Next l_Do

        l_GenericClass.MemoBoxUpdate(l_OutText.ToString, 0)

        'TAB貼付速度向上策
        Clipboard.SetDataObject(l_CBText)

        l_GenericClass.EffectDecide()
      End If
    Catch ex As Exception

      ' Any failure in this method is reported as the clipboard being busy, and the text is left
      ' unchanged.
      l_GenericClass02 = New CommonClass
      l_GenericClass02.CriticalMsgOut("クリップボード操作中の為、暫くしてから再操作して下さい", "めもめも４")

    End Try

  End Sub
#End Region
#End Region

End Class

Option Strict Off
Option Explicit On

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	Public f_SetupFileTimeStamp As String : '環境設定ファイルタイムスタンプ
	
    Private Sub FileDivideMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDivideMenu.Click
        Dim com As New CommonClass
        Dim fl As New FileIOClass
        Dim s_BinaryString As String
        Dim s_TargetFileName As String
        Dim s_Input As String
        Dim r_FLG As Boolean
        Dim s_NewFileName As String
        Dim i_DivideSize As Integer
        Dim l_FileSeek As Long
        Dim i_NewFileSerial As Integer
        Dim l_BinarySeek As Long
        Dim st As New StringClass

        s_TargetFileName = ""
        s_Input = ""
        i_DivideSize = 0
        l_FileSeek = 1
        s_BinaryString = ""
        i_NewFileSerial = 0
        l_BinarySeek = 0
        s_NewFileName = ""
        r_FLG = False

        'クリップボードの取得
        s_TargetFileName = st.ClipboardStringGet("File")

        If com.StrInputBox("分割するファイルを設定して下さい", "ファイル分割", s_Input, s_TargetFileName, False, True, False, "", Nothing, 0, False, "", False, "", False, False, "", False) = False Then
            Exit Sub
        End If

        If IO.File.Exists(s_Input) = True Then
            If FileLen(s_Input) = 0 Then
                com.ErrorMsgOut("０バイトファイルです", "めもめも４")
                Exit Sub
            End If

            If com.IntInputBox("分割サイズは何バイト？" & ControlChars.CrLf & ControlChars.CrLf & "※" & Format(FileLen(s_Input), "#,0") & " バイトまで指定可", "ファイル分割", i_DivideSize, Format(FileLen(s_Input), "#,0") & " バイト", False, True, Nothing, 0, False, "", False, "", False, False, "", False) = False Then
                Exit Sub
            End If

            s_NewFileName = s_Input & "_MM4_" & Format(i_NewFileSerial, "000000")
            Do While IO.File.Exists(s_NewFileName)
                IO.File.Delete(s_NewFileName)
                i_NewFileSerial = i_NewFileSerial + 1
                s_NewFileName = s_Input & "_MM4_" & Format(i_NewFileSerial, "000000")
            Loop
            i_NewFileSerial = 0

            com.MainFormLockOnOff(True)

            Do While l_FileSeek <= FileLen(s_Input)
                l_BinarySeek = l_FileSeek + i_DivideSize - 1
                g_MainStatusBarMSG(0) = "｛ファイル分割中｝" & Format(l_FileSeek, "#,0") & " of " & Format(FileLen(s_Input), "#,0") & " バイト処理..." & com.ProgressStateDisp(l_FileSeek, FileLen(s_Input))
                If i_DivideSize < 1 _
                Or st.MaxIntegerCheck(l_BinarySeek) = True Then
                    com.ErrorMsgOut("指定サイズが不正です", "めもめも４")
                    r_FLG = True
                    Exit Do
                End If

                s_BinaryString = fl.BinaryPartRead(s_Input, l_FileSeek, l_BinarySeek)
                fl.BinarySave(s_Input & "_MM4_" & Format(i_NewFileSerial, "000000"), s_BinaryString, False)
                l_FileSeek = l_FileSeek + i_DivideSize
                i_NewFileSerial = i_NewFileSerial + 1

                'コマンドキャンセルチェック
                com.InterruptProc(c_StandardWaitTime)
                If g_TranCancelFLG = True Then
                    If com.TwoSelectBox("ファイル分割処理を中断しますか？", "めもめも４") = True Then
                        r_FLG = True
                        Exit Do
                    Else
                        g_TranCancelFLG = False
                    End If
                End If
            Loop

            com.MainFormLockOnOff(False)
            If r_FLG = True Then
                Exit Sub
            End If

            com.InfoMsgOut("ファイル分割が完了しました" & ControlChars.CrLf & ControlChars.CrLf & "※分割ファイル名　→　元ファイル名_MM4_000000から連番", "めもめも４")
            com.ShellStart(st.FolderPathGet(s_Input))
        Else
            com.ErrorMsgOut("存在しないファイルです", "めもめも４")
            Exit Sub
        End If
    End Sub

    Private Sub FileUniteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileUniteMenu.Click
        Dim com As New CommonClass
        Dim fl As New FileIOClass
        Dim r_FLG As Boolean
        Dim s_TargetFileName As String
        Dim s_Input As String
        Dim s_NewFileName As String
        Dim i_NewFileSerial As Integer
        Dim s_OldSerialString As String
        Dim r_AppendFLG As Boolean
        Dim i_fileCNT As Integer
        Dim st As New StringClass

        s_TargetFileName = ""
        s_Input = ""
        s_NewFileName = ""
        i_NewFileSerial = 0
        s_OldSerialString = ""
        r_FLG = False
        r_AppendFLG = False
        i_fileCNT = 0

        'クリップボードの取得
        s_TargetFileName = st.ClipboardStringGet("File")

        s_OldSerialString = "_MM4_" & Format(i_NewFileSerial, "000000")
        If com.StrInputBox("分割したファイル名の中から、" & ControlChars.CrLf & "先頭のファイル（～" & s_OldSerialString & "）を設定して下さい", "ファイル結合", s_Input, s_TargetFileName, False, True, False, "", Nothing, 0, False, "", False, "", False, False, "", False) = False Then
            Exit Sub
        End If

        If IO.File.Exists(s_Input) = True Then
            If s_Input.LastIndexOf(s_OldSerialString) < 0 _
            Then
                com.ErrorMsgOut("ファイル分割した先頭ファイルではありません", "めもめも４")
                Exit Sub
            End If

            Do While IO.File.Exists(st.RightStrReplace(s_Input, "000000", Format(i_fileCNT, "000000")))
                i_fileCNT = i_fileCNT + 1
            Loop
            com.MainFormLockOnOff(True)

            Do While IO.File.Exists(s_Input)
                If i_NewFileSerial = 0 Then
                    r_AppendFLG = False
                Else
                    r_AppendFLG = True
                End If
                g_MainStatusBarMSG(0) = "｛ファイル結合中｝" & Format(i_NewFileSerial + 1, "#,0") & " of " & Format(i_fileCNT, "#,0") & " ファイル処理..." & com.ProgressStateDisp(i_NewFileSerial + 1, i_fileCNT)

                s_NewFileName = st.RightStrReplace(s_Input, s_OldSerialString, "_MM4_Unite")
                fl.BinarySave(s_NewFileName, fl.BinaryRead(s_Input, True), r_AppendFLG)

                i_NewFileSerial = i_NewFileSerial + 1
                s_OldSerialString = "_MM4_" & Format(i_NewFileSerial, "000000")
                s_Input = st.RightStrReplace(s_NewFileName, "_MM4_Unite", s_OldSerialString)

                'コマンドキャンセルチェック
                com.InterruptProc(c_StandardWaitTime)
                If g_TranCancelFLG = True Then
                    If com.TwoSelectBox("ファイル結合処理を中断しますか？", "めもめも４") = True Then
                        r_FLG = True
                        Exit Do
                    Else
                        g_TranCancelFLG = False
                    End If
                End If
            Loop

            com.MainFormLockOnOff(False)
            If r_FLG = True Then
                Exit Sub
            End If

            com.InfoMsgOut("ファイル結合が完了しました" & ControlChars.CrLf & ControlChars.CrLf & "※結合ファイル名　→　" & st.FileNameGet(s_NewFileName), "めもめも４")
            com.ShellStart(st.FolderPathGet(s_Input))
        Else
            com.ErrorMsgOut("存在しないファイルです", "めもめも４")
            Exit Sub
        End If
    End Sub

    Private Sub FileCopyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileCopyMenu.Click
        Dim com As New CommonClass
        Dim st As New StringClass
        Dim fl As New FileIOClass
        Dim i As Integer
        Dim destdir As String
        Dim basename As String
        Dim ext As String
        Dim re As Boolean
        Dim TxtLine As Integer
        Dim okCNT As Integer
        Dim ngCNT As Integer
        Dim wk As String
        Dim fixext As Boolean
        Dim sb As System.Text.StringBuilder

        i = 0
        TxtLine = 0
        destdir = ""
        re = True
        okCNT = 0
        ngCNT = 0
        basename = ""
        ext = ""
        fixext = True
        sb = New System.Text.StringBuilder

        wk = ""
        If MemoBox.SelectionLength <= 0 Then
            Exit Sub
        End If

        If com.StrInputBox("ファイルコピー先フォルダを設定して下さい", "ファイルコピー", destdir, "", False, True, True, "", Nothing, 0, False, "", False, "", False, True, "同一ファイル名上書き確認", re) = False Then
            Exit Sub
        Else
            re = g_WideUseCheck
            If IO.Directory.Exists(destdir) = True Then
                If destdir.Substring(destdir.Length - 1, 1) <> IO.Path.DirectorySeparatorChar Then
                    destdir = destdir & IO.Path.DirectorySeparatorChar
                End If
            Else
                com.ErrorMsgOut("存在しないフォルダです", "めもめも４")
                Exit Sub
            End If
        End If

        TxtLine = st.TextLineSeparate(MemoBox.SelectedText)
        If com.StrInputBox("ベースファイル名を付与し、自動採番してファイルコピーする場合は" & ControlChars.CrLf & "ベースファイル名を設定して下さい" & ControlChars.CrLf & ControlChars.CrLf & "＜補足説明＞" & ControlChars.CrLf & "・一括リネームをせず、そのままのファイル名でコピーする場合はキャンセル押下", _
"ベースファイル名設定", basename, "", False, True, False, "", Nothing, 1, False, "", False, "", False, True, "ファイル拡張子を継承", fixext) = True Then
            fixext = g_WideUseCheck
        Else
            basename = ""
        End If

        For i = 0 To TxtLine
            If IO.File.Exists(g_TextLine(i)) = True Then
                If destdir = st.FolderPathGet(g_TextLine(i)) Then
                    ngCNT = ngCNT + 1
                    sb.Append("［ＮＧ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.Tab & st.FolderPathGet(g_TextLine(i)) & ControlChars.Tab & destdir & ControlChars.CrLf)
                    GoTo skip
                ElseIf basename = "" Then
                    'ベースファイル名がない場合は原ファイル名を設定
                    If fl.ResultFileCopy(g_TextLine(i), st.FolderPathGet(g_TextLine(i)), destdir, re, "") = True Then
                        okCNT = okCNT + 1
                        sb.Append("［ＯＫ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.Tab & st.FolderPathGet(g_TextLine(i)) & ControlChars.Tab & destdir & ControlChars.CrLf)
                    Else
                        ngCNT = ngCNT + 1
                        sb.Append("［ＮＧ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.Tab & st.FolderPathGet(g_TextLine(i)) & ControlChars.Tab & destdir & ControlChars.CrLf)
                    End If
                    GoTo skip
                End If

                If fixext = True Then
                    ext = st.FileExtensionGet(g_TextLine(i))
                Else
                    ext = ""
                End If
                wk = CStr(i + 1).PadLeft(CStr(TxtLine + 1).Length, "0"c) & "_" & basename & ext

                If fl.ResultFileCopy(g_TextLine(i), st.FolderPathGet(g_TextLine(i)), destdir, re, wk) = True Then
                    okCNT = okCNT + 1
                    sb.Append("［ＯＫ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.Tab & st.FolderPathGet(g_TextLine(i)) & ControlChars.Tab & destdir & ControlChars.Tab & wk & ControlChars.CrLf)
                Else
                    ngCNT = ngCNT + 1
                    sb.Append("［ＮＧ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.Tab & st.FolderPathGet(g_TextLine(i)) & ControlChars.Tab & destdir & ControlChars.Tab & wk & ControlChars.CrLf)
                End If

            ElseIf g_TextLine(i) <> "" Then
                ngCNT = ngCNT + 1
                sb.Append("［ＮＧ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.CrLf)
            End If
skip:
        Next

        com.InfoMsgOut("ファイルコピーが完了しました" & ControlChars.CrLf & ControlChars.CrLf & "［ＯＫ］ " & Format(okCNT, "#,0") & " ファイル" & ControlChars.CrLf & "［ＮＧ］ " & Format(ngCNT, "#,0") & " ファイル", "めもめも４")
        com.OtherWindowOut(sb.ToString, False, "ファイルコピー結果")
        com.EffectDecide()
    End Sub

    Private Sub FileDeleteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDeleteMenu.Click
        Dim com As New CommonClass
        Dim st As New StringClass
        Dim i As Integer
        Dim TxtLine As Integer
        Dim okCNT As Integer
        Dim ngCNT As Integer
        Dim sb As System.Text.StringBuilder

        i = 0
        TxtLine = 0
        okCNT = 0
        ngCNT = 0
        sb = New System.Text.StringBuilder

        If MemoBox.SelectionLength <= 0 Then
            Exit Sub
        End If

        If com.TwoSelectBox("選択されたファイルを削除して宜しいですか？", "めもめも４") = False Then
            Exit Sub
        End If

        TxtLine = st.TextLineSeparate(MemoBox.SelectedText)

        For i = 0 To TxtLine
            If IO.File.Exists(g_TextLine(i)) = True Then
                IO.File.Delete(g_TextLine(i))
                okCNT = okCNT + 1
                sb.Append("［ＯＫ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.CrLf)
            ElseIf g_TextLine(i) <> "" Then
                ngCNT = ngCNT + 1
                sb.Append("［ＮＧ］ " & ControlChars.Tab & g_TextLine(i) & ControlChars.CrLf)
            End If
        Next

        com.InfoMsgOut("ファイル削除が完了しました" & ControlChars.CrLf & ControlChars.CrLf & "［ＯＫ］ " & Format(okCNT, "#,0") & " ファイル" & ControlChars.CrLf & "［ＮＧ］ " & Format(ngCNT, "#,0") & " ファイル", "めもめも４")
        com.OtherWindowOut(sb.ToString, False, "ファイル削除結果")
        com.EffectDecide()
    End Sub

    Private Sub SendKeyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendKeyMenu.Click
        Dim com As New CommonClass
        Dim st As New StringClass
        Dim i As Integer
        Dim TxtLine As Integer
        Dim ime As Windows.Forms.ImeMode
        Dim end_line As Integer
        Dim send() As String
        Dim timeSTR() As String
        Dim j As Integer

        TxtLine = 0
        i = 0
        send = Nothing
        end_line = 0
        timeSTR = Nothing
        j = 0
        ime = MemoBox.ImeMode

        If MemoBox.Text = "" Then
            Exit Sub
        End If

        If MemoBox.ImeMode <> Windows.Forms.ImeMode.Off Then
            MemoBox.ImeMode = Windows.Forms.ImeMode.Off
        End If

        If g_KeySendPreCheckFLG = 1 Then
            If com.TwoSelectBox("キー送信を開始しますか？", "めもめも４") = False Then
                Exit Sub
            End If
            KeySendActiveWait()
        End If
        g_TranCancelFLG = False

        TxtLine = st.TextLineSeparate(MemoBox.Text)
        For i = TxtLine To 0 Step -1
            If g_TextLine(i) <> "" Then
                If g_TextLine(i).Substring(0, 1) <> "/" Then
                    end_line = i
                    Exit For
                End If
            End If
        Next

        send = g_TextLine : 'キー送信用文字列分離

        Try
            g_DoEventsFLG = False
            For i = 0 To end_line
                If send(i) = "" Then
                    GoTo skip
                End If

                Select Case send(i).Substring(0, 1)
                    Case "/"
                        GoTo skip

                    Case ":"
                        Threading.Thread.Sleep(CInt(send(i).Substring(1)))

                    Case ";"
                        If send(i).Length = 1 Then
                            SendKeys.Flush()
                        Else
                            timeSTR = Microsoft.VisualBasic.Split(send(i).Substring(1), ";")
                            If UBound(timeSTR, 1) = 0 Then
                                Windows.Forms.Application.DoEvents()
                                Threading.Thread.Sleep(CInt(send(i).Substring(1)))
                            Else
                                For j = 1 To CInt(timeSTR(1))
                                    Windows.Forms.Application.DoEvents()
                                    Threading.Thread.Sleep(CInt(timeSTR(0)))
                                Next
                            End If
                        End If

                    Case "@"
                        If send(i).Length = 1 Then
                            If com.TwoSelectBox("キー送信を中断しますか？", "めもめも４") = True Then
                                Exit Sub
                            End If
                        Else
                            Select Case send(i).Substring(1)
                                Case "@"
                                    com.InfoMsgOut("キー送信を終了しました", "めもめも４")
                                    Exit Sub
                                Case Else
                                    If com.TwoSelectBox(send(i).Substring(1).Replace("@", ControlChars.CrLf), "めもめも４") = True Then
                                        Exit Sub
                                    End If
                            End Select
                        End If
                        KeySendActiveWait()

                    Case "!"
                        SendKeys.SendWait(send(i).Substring(1))

                    Case Else
                        SendKeys.Send(send(i))

                End Select
skip:
                'コマンドキャンセルチェック
                If g_TranCancelFLG = True Then
                    If com.TwoSelectBox("キー送信を中断しますか？", "めもめも４") = True Then
                        com.InfoMsgOut("キー送信を中断しました" & ControlChars.CrLf & ControlChars.CrLf & "※" & CStr(i + 1) & " 行目までキー送信済", "めもめも４")
                        Exit Sub
                    Else
                        g_TranCancelFLG = False
                        KeySendActiveWait()
                    End If
                End If
            Next

            Exit Sub

        Catch ex As Exception
            com.CriticalMsgOut("【例外】キー送信　（" & CStr(i + 1) & " 行目）" & ControlChars.CrLf & ControlChars.CrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
            Exit Sub

        Finally
            g_TranCancelFLG = False
            g_DoEventsFLG = True
            MemoBox.ImeMode = ime
        End Try
    End Sub

    Private Sub KeySendActiveWait()
        'After a question, Mono gives the focus back to the window in front only once the window manager's events are pumped (Windows at once)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            For i As Integer = 1 To 10
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            Next
        End If
    End Sub

    Private Sub HelpMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Click
        Dim com As New CommonClass
        Dim fn As String

        fn = g_CurrntDir & "めもめも４ヘルプ.txt"
        Try
            Call Diagnostics.Process.Start(g_CurrntDir & "めもめも４.exe", Chr(34) & fn & Chr(34) & Space(1) & "0" & Space(1) & CStr(Location.X) & Space(1) & CStr(Location.Y) & Space(1) & CStr(Size.Width) & Space(1) & CStr(Size.Height))
        Catch ex As Exception
            com.CriticalMsgOut("【例外】ヘルプ表示" & ControlChars.CrLf & ControlChars.CrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
            Exit Sub
        End Try
    End Sub

    Private Sub OptionMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionMenu.Click
        Dim optForm As New OptionForm
        Dim com As New CommonClass
        Dim L_Setup As New SetupClass

        Try
            'タイムスタンプチェック
            If f_SetupFileTimeStamp <> "" Then
                If f_SetupFileTimeStamp <> System.IO.File.GetLastWriteTime(g_CurrntDir & "めもめも４.ini").ToString("yyyy/MM/dd HH:mm:ss") Then
                    If com.TwoSelectBox("環境設定ファイルが変更されていますが、" & ControlChars.CrLf & "反映しますか？", "めもめも４") = True Then
                        L_Setup.SetUpLoad()
                    End If
                End If
            End If
            optForm.ShowDialog(Me)

        Catch ex As Exception
            optForm.Close()
            com.CriticalMsgOut("【例外】オプション設定" & ControlChars.CrLf & ControlChars.CrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
            Exit Sub
        End Try
    End Sub

    Private Sub LockMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockMenu.Click
        Dim com As New CommonClass

        If NoCloseMenu.Checked = True Then
            com.ErrorMsgOut("終了不可の解除を行って下さい", "めもめも４")
            Exit Sub
        End If
        If NoSaveMenu.Checked = True Then
            com.ErrorMsgOut("保存禁止の解除を行って下さい", "めもめも４")
            Exit Sub
        End If

        SecurityLock(0)
    End Sub

    Private Sub NoCloseMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoCloseMenu.Click
        Dim com As New CommonClass

        If LockMenu.Checked = True Then
            com.ErrorMsgOut("鍵の解除を行って下さい", "めもめも４")
            Exit Sub
        End If
        SecurityLock(1)
    End Sub

    Private Sub NoSaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoSaveMenu.Click
        Dim com As New CommonClass

        If LockMenu.Checked = True Then
            com.ErrorMsgOut("鍵の解除を行って下さい", "めもめも４")
            Exit Sub
        End If
        OverwriteMenu.Enabled = NoSaveMenu.Checked
        SaveMenu.Enabled = NoSaveMenu.Checked
        JISSaveMenu.Enabled = NoSaveMenu.Checked
        UTF7SaveMenu.Enabled = NoSaveMenu.Checked
        UTF8SaveMenu.Enabled = NoSaveMenu.Checked
        EUCSaveMenu.Enabled = NoSaveMenu.Checked
        UTF16SaveMenu.Enabled = NoSaveMenu.Checked
        BinSaveMenu.Enabled = NoSaveMenu.Checked
        NoSaveMenu.Checked = Not NoSaveMenu.Checked
        If NoSaveMenu.Checked = True Then
            com.InfoMsgOut("保存禁止を設定しました", "めもめも４")
        Else
            com.InfoMsgOut("保存禁止を解除しました", "めもめも４")
        End If
    End Sub

    Private Sub NoEditHistoryMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoEditHistoryMenu.Click
        Dim com As New CommonClass

        NoEditHistoryMenu.Checked = Not NoEditHistoryMenu.Checked
        g_NoEditHistoryFLG = NoEditHistoryMenu.Checked
        If NoEditHistoryMenu.Checked = True Then
            com.InfoMsgOut("編集履歴なしを設定しました", "めもめも４")
        Else
            com.InfoMsgOut("編集履歴なしを解除しました", "めもめも４")
        End If
    End Sub

    Private Sub EditHistoryClearMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditHistoryClearMenu.Click
        Dim com As New CommonClass
        com.HistoryClearGetFreeMemory()
    End Sub

    Private Sub UpWindowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpWindowMenu.Click
        Dim L_Common As New CommonClass

        L_Common.WindowAutoAdjust(1, Nothing)
    End Sub

    Private Sub DownWindowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownWindowMenu.Click
        Dim L_Common As New CommonClass

        L_Common.WindowAutoAdjust(2, Nothing)
    End Sub

    Private Sub LeftWindowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftWindowMenu.Click
        Dim L_Common As New CommonClass

        L_Common.WindowAutoAdjust(3, Nothing)
    End Sub

    Private Sub RightWindowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightWindowMenu.Click
        Dim L_Common As New CommonClass

        L_Common.WindowAutoAdjust(4, Nothing)
    End Sub

    Private Sub AverageWindowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AverageWindowMenu.Click
        Dim L_Common As New CommonClass

        L_Common.WindowAutoAdjust(5, Nothing)
    End Sub

    Private Sub IconMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconMenu.Click
        Me.Visible = False
        NotifyIcon.Visible = True
        NotifyIcon.Text = "⇒" & Microsoft.VisualBasic.Right(Me.Text, 60)
    End Sub

    Private Sub VerMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerMenu.Click, CMVerMenu.Click
        Dim com As New CommonClass

        com.InfoMsgOut("Ver 0.8.0　", "めもめも４")
    End Sub

    Private Sub MainToolBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainToolBar.MouseMove
        For Each l_Button As ToolBarButton In MainToolBar.Buttons
            If l_Button.Rectangle.Contains(e.Location) Then MainStatusBar.Text = l_Button.ToolTipText
        Next
    End Sub

    Private Sub SubToolBar1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SubToolBar1.MouseMove
        For Each l_Button As ToolBarButton In SubToolBar1.Buttons
            If l_Button.Rectangle.Contains(e.Location) Then MainStatusBar.Text = l_Button.ToolTipText
        Next
    End Sub

    Private Sub MemoBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoBox.MouseLeave
        MainStatusBar.Text = ""
    End Sub

    Private Sub MemoBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MemoBox.MouseUp
        Dim com As New CommonClass

        MainStatusBar.Text = ""
        com.EffectDecide()
    End Sub

    Private Sub MemoBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MemoBox.KeyDown
        MainStatusBar.Text = ""
    End Sub

    Private Sub MemoBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MemoBox.KeyUp
        Dim com As New CommonClass

        com.EffectDecide()
    End Sub

    Private Sub MemoBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoBox.TextChanged
        Dim com As New CommonClass
        Dim st As New StringClass

        If g_MaxTextSize > 0 And g_MsgOutFLG = False Then
            If st.ByteNumber(MemoBox.Text, "Shift-JIS") >= g_MaxTextSize Then
                g_MsgOutFLG = True
                com.ErrorMsgOut("警告サイズ（" & Format(g_MaxTextSize, "#,0") & " バイト）以上です", "めもめも４")
                g_MsgOutFLG = False
            End If
        End If
        MainStatusBar.Text = ""

        g_RectangleFLG = False
        If g_TxtChg(g_Index) = FLG_OFF And g_StsCtrl = FLG_OFF Then
            g_TxtChg(g_Index) = FLG_ON
            com.MainFormTitle()
            com.StatusDecide()
            If g_MaxTextSize > 0 Then
                com.AutoMemoryFree(g_MaxTextSize)
            End If
        End If

        If g_UndoCtrl = 0 Then
            If g_UndoIndex > 0 And g_UndoPage(g_UndoIndex) <> "" Then
                st.TextHistoryControl(g_UndoPage(g_UndoIndex), g_UndoText)
                st.TextHistoryControl(g_UndoPage(g_UndoIndex), g_UndoPage)
            End If
            g_UndoIndex = 0
            If MemoBox.Text <> "" Then
                st.TextHistoryControl(MemoBox.Text & "," & CStr(MemoBox.SelectionStart), g_UndoText)
                st.TextHistoryControl(MemoBox.Text & "," & CStr(MemoBox.SelectionStart), g_UndoPage)
            End If
        End If
        com.EffectDecide()
    End Sub

End Class

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "メイン関連"
#Region "「メイン」メニュー"
    Private Sub NewMemo2Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewMemo2Menu.Click, CMNewMemo2Menu.Click, CMMemo2NewMenu.Click
        Dim VBCommon As New CommonClass
        Dim VBSetup As New SetupClass

        Call VBSetup.SetUpSave()

        Try

            Process.Start(g_CurrntDir & "めもめも４.exe", """" & g_CurrntDir & "めもめも４.exe""" & Space(1) & 0 & Space(1) & Location.X & Space(1) & Location.Y & Space(1) & Size.Width & Space(1) & Size.Height)

        Catch ex As Exception
            VBCommon.CriticalMsgOut("【例外】めもめも起動" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
        End Try

    End Sub

    Private Sub CalculateMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculateMenu.Click, CMCalculateMenu.Click
        Dim VBString As New StringClass

        Call VBString.MultiLineCalc(MemoBox.SelectedText, "計算結果　【選択部分】")
    End Sub

    Private Sub CurCalculateMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurCalculateMenu.Click, CMCurCalculateMenu.Click
        Dim VBCommon As New CommonClass
        Dim X As Integer = 0
        Dim Y As Integer = 0
        Dim VBString As New StringClass

        Call VBCommon.CursorPositionGet(MemoBox.Text, MemoBox.SelectionStart, X, Y)
        Call VBString.MultiLineCalc(g_TextLine(Y), "計算結果　【カーソル行】")
    End Sub

    Private Sub AllCalculateMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllCalculateMenu.Click, CMAllCalculateMenu.Click
        Dim CalcString As String
        Dim VBString As New StringClass

        CalcString = MemoBox.Text.Substring(MemoBox.SelectionStart, MemoBox.Text.Length - MemoBox.SelectionStart)
        Call VBString.MultiLineCalc(CalcString, "計算結果　【カーソル以降】")
    End Sub
#End Region
#Region "「文字列」メニュー"
#Region "「大文字小文字→小文字」サブメニュー"
    Private Sub LowerMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowerMenu.Click, CMLowerMenu.Click
        Dim VBCommon As New CommonClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(MemoBox.SelectedText.ToLower, 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「大文字小文字→大文字」サブメニュー"
    Private Sub UpperMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpperMenu.Click, CMUpperMenu.Click
        Dim VBCommon As New CommonClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(MemoBox.SelectedText.ToUpper, 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「全角半角→半角」サブメニュー"
    Private Sub SnglMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SnglMenu.Click, CMSnglMenu.Click
        Dim VBCommon As New CommonClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(StrConv(MemoBox.SelectedText, vbNarrow), 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「全角半角→全角」サブメニュー"
    Private Sub DblMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DblMenu.Click, CMDblMenu.Click
        Dim VBCommon As New CommonClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(StrConv(MemoBox.SelectedText, vbWide), 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「タブ」→「スペース」変換」サブメニュー"
    Private Sub TabSpaceMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabSpaceMenu.Click, CMTabSpaceMenu.Click
        Dim VBCommon As New CommonClass

        Call VBCommon.MemoBoxUpdate(MemoBox.SelectedText.Replace(vbTab, "   "), 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「改行→一定」サブメニュー"
    Private Sub ReturnSameMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReturnSameMenu.Click, CMReturnSameMenu.Click
        Dim VBCommon As New CommonClass
        Dim T As String = MemoBox.SelectedText
        Dim R As String = "@"
        Dim SelectNum As Integer = 0

        If VBCommon.IntInputBox("統一する改行コードは？（番号を入力して下さい）" & vbCrLf & vbCrLf _
                             & "　【１】ＣＲ" & vbCrLf _
                             & "　【２】ＬＦ" & vbCrLf _
                             & "　【３】ＣＲＬＦ", "改行コード統一", SelectNum) Then
            If SelectNum >= 1 And SelectNum <= 3 Then
                Do Until T.IndexOf(R, 0) < 0
                    R = " " & R & " "
                Loop
                T = T.Replace(vbCrLf, R)
                T = T.Replace(vbCr, R)
                T = T.Replace(vbLf, R)

                Select Case SelectNum
                    Case 1
                        T = T.Replace(R, vbCr)
                    Case 2
                        T = T.Replace(R, vbLf)
                    Case 3
                        T = T.Replace(R, vbCrLf)
                End Select
                Call VBCommon.MemoBoxUpdate(T, 1)
                Call VBCommon.EffectDecide()
            Else
                Call VBCommon.ErrorMsgOut("１～３の番号を入力して下さい", "めもめも４")
            End If
        End If

    End Sub
#End Region
#Region "「数値の進数変換」サブメニュー"
    Private Sub NumberChgMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberChgMenu.Click, CMNumberChgMenu.Click
        Dim VBCommon As New CommonClass
        ' Read half-width, as .NET Framework's Int and CDec read full-width digits under a Japanese culture (Mono's do not).
        Dim A As String = StrConv(MemoBox.SelectedText, VbStrConv.Narrow)
        Dim SelectNum As Integer = 0

        If VBCommon.IntInputBox("進数変換の内容は？（番号を入力して下さい）" & vbCrLf & vbCrLf _
                             & "　【１】１０進数 ⇒ １６進数" & vbCrLf _
                             & "　【２】１６進数 ⇒ １０進数", "進数変換", SelectNum) Then
            If SelectNum >= 1 And SelectNum <= 2 Then
                Try
                    Select Case SelectNum
                        Case 1
                            A = Hex(Int(A))
                        Case 2
                            A = CDec("&H" & A)
                    End Select
                    Call VBCommon.MemoBoxUpdate(A, 1)
                Catch ex As Exception
                    VBCommon.CriticalMsgOut("【例外】変換不可能なテキスト" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
                Finally
                    Call VBCommon.EffectDecide()
                End Try
            Else
                Call VBCommon.ErrorMsgOut("１または２を入力して下さい", "めもめも４")
            End If
        End If
    End Sub
#End Region
#Region "「強制改行」サブメニュー"
    Private Sub CompRetMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompRetMenu.Click, CMCompRetMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass
        Dim RetWidth As Integer = 0
        Dim ResultStr As String = ""

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        If VBCommon.IntInputBox("何" & g_Unit(g_JumpFLG) & "で強制改行しますか？", "強制改行確認", RetWidth) Then
            If RetWidth <= 0 Then
                Call VBCommon.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
                Exit Sub
            End If
            Call VBCommon.MainFormLockOnOff(True)
            ResultStr = StringCommon.CarriageReturn(MemoBox.SelectedText, RetWidth)
            Call VBCommon.MainFormLockOnOff(False)
            Call VBCommon.MemoBoxUpdate(ResultStr, 1)
        End If
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「条件改行」サブメニュー"
    Private Sub TermsRetMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TermsRetMenu.Click, CMTermsRetMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass
        Dim Index As Integer = 0
        Dim RetWidth As Integer = 0
        Dim TextMax As Integer
        Dim StrBuilder As New System.Text.StringBuilder

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        TextMax = StringCommon.TextLineSeparate(MemoBox.SelectedText)
        If VBCommon.IntInputBox("改行対象となる行は、何" & g_Unit(g_JumpFLG) & "を超過している場合ですか？", "条件改行確認", RetWidth) Then
            If RetWidth <= 0 Then
                Call VBCommon.ErrorMsgOut("１以上を入力して下さい", "めもめも４")
                Exit Sub
            End If
            Call VBCommon.MainFormLockOnOff(True)
            For Index = 0 To TextMax
                If g_JumpFLG = 0 Then
                    If StringCommon.ByteNumber(g_TextLine(Index), "Shift-JIS") > RetWidth Then
                        StrBuilder.Append(StringCommon.CarriageReturn(g_TextLine(Index), RetWidth))
                    Else
                        StrBuilder.Append(g_TextLine(Index))
                        StrBuilder.Append(vbCrLf)
                    End If
                Else
                    If g_TextLine(Index).Length > RetWidth Then
                        StrBuilder.Append(StringCommon.CarriageReturn(g_TextLine(Index), RetWidth))
                    Else
                        StrBuilder.Append(g_TextLine(Index))
                        StrBuilder.Append(vbCrLf)
                    End If
                End If
            Next
            Call VBCommon.MainFormLockOnOff(False)
            Call VBCommon.MemoBoxUpdate(StrBuilder.ToString.Remove(StrBuilder.ToString.Length - vbCrLf.Length, vbCrLf.Length), 1)
        End If
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「文字間隔調整」サブメニュー"
    Private Sub IntervalMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntervalMenu.Click, CMIntervalMenu.Click
        Dim VBCommon As New CommonClass
        Dim Delim As String = ""
        Dim IntervalWidth As Integer = 0
        Dim Target As String = ""
        Dim TargetNum As Integer = 0
        Dim Start As Integer = 0
        Dim StartRet As Integer = 0
        Dim SelText As String
        Dim StringCommon As New StringClass
        Dim J As Integer
        Dim Start_Delim As Integer()

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        SelText = MemoBox.SelectedText

        If VBCommon.StrInputBox("文字の等間隔調整をする際の区切り文字は？", "デリミタ文字確認", Delim, "，") Then
            If SelText.IndexOf(Delim, 0) < 0 Then
                Call VBCommon.ErrorMsgOut("区切り文字が存在しません", "めもめも４")
                Exit Sub
            End If
            If VBCommon.IntInputBox("何" & g_Unit(g_JumpFLG) & "間隔に調整しますか？" & vbCrLf & vbCrLf _
                                 & "※自動調整をする場合は０を入力", "文字間隔確認", IntervalWidth) Then

                If IntervalWidth < 0 Then
                    Call VBCommon.ErrorMsgOut("０以上を入力して下さい", "めもめも４")
                    Exit Sub
                ElseIf IntervalWidth = 0 Then
                    ReDim Start_Delim(0 To 2)
                    Start_Delim(0) = 0
                    Start_Delim(1) = 0
                    Start_Delim(2) = 0
                    TargetNum = 1
                    J = g_JumpFLG
                    Do While Start_Delim(0) >= 0
                        Start_Delim(1) = SelText.IndexOf(Delim, Start)
                        Start_Delim(2) = SelText.IndexOf(vbCrLf, Start)
                        If Start_Delim(1) >= 0 And Start_Delim(2) >= 0 Then
                            If Start_Delim(1) < Start_Delim(2) Then
                                StartRet = 1
                            Else
                                StartRet = 2
                            End If
                        ElseIf Start_Delim(1) >= 0 And Start_Delim(2) < 0 Then
                            StartRet = 1
                        ElseIf Start_Delim(1) < 0 And Start_Delim(2) >= 0 Then
                            StartRet = 2
                        Else
                            StartRet = 1
                        End If
                        Start_Delim(0) = Start_Delim(StartRet)
                        If Start_Delim(0) >= 0 Then
                            If TargetNum < StringCommon.ByteNumber(SelText.Substring(Start, Start_Delim(0) - Start), "Shift-JIS") Then
                                TargetNum = StringCommon.ByteNumber(SelText.Substring(Start, Start_Delim(0) - Start), "Shift-JIS")
                            End If
                        Else
                            If TargetNum < StringCommon.ByteNumber(SelText.Substring(Start), "Shift-JIS") Then
                                TargetNum = StringCommon.ByteNumber(SelText.Substring(Start), "Shift-JIS")
                            End If
                        End If

                        If StartRet = 1 Then
                            Start = Start_Delim(0) + Delim.Length
                        Else
                            Start = Start_Delim(0) + vbCrLf.Length
                        End If
                    Loop
                    g_JumpFLG = 0
                    Call VBCommon.MemoBoxUpdate(StringCommon.DelimiterInterval(SelText, Delim, TargetNum, " "), 1)
                    g_JumpFLG = J
                Else
                    If Not VBCommon.StrInputBox("間隔を調整する文字は？", "調整文字確認", Target, "　") Then
                        Exit Sub
                    End If
                    Call VBCommon.MemoBoxUpdate(StringCommon.DelimiterInterval(SelText, Delim, IntervalWidth, Target), 1)
                End If
            End If
        End If
    End Sub
#End Region
#Region "「文字逆転」サブメニュー"
    Private Sub TxtRvsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRvsMenu.Click, CMTxtRvsMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass
        Dim ResultStr As String = ""

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MainFormLockOnOff(True)
        ResultStr = StringCommon.TextReverse(MemoBox.SelectedText)
        Call VBCommon.MainFormLockOnOff(False)
        Call VBCommon.MemoBoxUpdate(ResultStr, 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「内容の並び替え」サブメニュー"
#Region "「昇順(A→Z,0→9)」サブメニュー"
    Private Sub AscSortMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AscSortMenu.Click, CMAscSortMenu.Click
        Dim VBCommon As New CommonClass
        Dim X As Integer = 0
        Dim Y As Integer
        Dim StrBuilder As New System.Text.StringBuilder
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Y = StringCommon.TextLineSeparate(MemoBox.SelectedText)
        StrBuilder = New System.Text.StringBuilder()
        Array.Sort(g_TextLine)
        For X = 0 To Y
            StrBuilder.Append(g_TextLine(X))
            If X < Y Then
                StrBuilder.Append(vbCrLf)
            End If
        Next
        Call VBCommon.MemoBoxUpdate(StrBuilder.ToString, 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "降順(Z→A,9→0)」サブメニュー"
    Private Sub DescSortMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescSortMenu.Click, CMDescSortMenu.Click
        Dim VBCommon As New CommonClass
        Dim X As Integer = 0
        Dim Y As Integer
        Dim StrBuilder As New System.Text.StringBuilder
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Y = StringCommon.TextLineSeparate(MemoBox.SelectedText)
        StrBuilder = New System.Text.StringBuilder()
        Array.Sort(g_TextLine)
        For X = Y To 0 Step -1
            StrBuilder.Append(g_TextLine(X))
            If X > 0 Then
                StrBuilder.Append(vbCrLf)
            End If
        Next
        Call VBCommon.MemoBoxUpdate(StrBuilder.ToString, 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#End Region
#Region "「任意文字挿入」サブメニュー"
#Region "「左端」→「任意文字挿入」サブメニュー"
    Private Sub LeftInsertMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftInsertMenu.Click, CMLeftInsertMenu.Click
        Dim VBCommon As New CommonClass
        Dim X As Integer = 0
        Dim Y As Integer
        Dim Inst As String = ""
        Dim StrBuilder As New System.Text.StringBuilder
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Y = StringCommon.TextLineSeparate(MemoBox.SelectedText)

        If VBCommon.StrInputBox("左端に追加する文字列は？", "任意文字追加　【左端】", Inst) Then

            For X = 0 To Y
                StrBuilder.Append(Inst)
                StrBuilder.Append(g_TextLine(X))
                If X < Y Then
                    StrBuilder.Append(vbCrLf)
                End If
            Next
            Call VBCommon.MemoBoxUpdate(StrBuilder.ToString, 1)
        End If
    End Sub
#End Region
#Region "「右端」→「任意文字挿入」サブメニュー"
    Private Sub RightInsertMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightInsertMenu.Click, CMRightInsertMenu.Click
        Dim VBCommon As New CommonClass
        Dim X As Integer = 0
        Dim Y As Integer
        Dim Inst As String = ""
        Dim StrBuilder As New System.Text.StringBuilder
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Y = StringCommon.TextLineSeparate(MemoBox.SelectedText)

        If VBCommon.StrInputBox("右端に追加する文字列は？", "任意文字追加　【右端】", Inst) Then

            For X = 0 To Y
                StrBuilder.Append(g_TextLine(X))
                StrBuilder.Append(Inst)
                If X < Y Then
                    StrBuilder.Append(vbCrLf)
                End If
            Next
            Call VBCommon.MemoBoxUpdate(StrBuilder.ToString, 1)
        End If
    End Sub
#End Region
#Region "「履歴」サブメニュー"
    Private Sub InputInsertMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputInsertMenu.Click, CMInputInsertMenu.Click
        Dim VBList As New ListForm
        Dim VBCommon As New CommonClass
        Dim I As Integer = 0

        g_SourceForm = "MainForm.InputInsertMenu"
        g_ListTitle = "テキスト挿入　【履歴】"
        g_ListText = Nothing
        For I = 1 To UBound(g_InputHistory)
            If I > 1 And g_InputHistory(I) = "" Then Exit For
            ReDim Preserve g_ListText(0 To I)
            g_ListText(I) = g_InputHistory(I)
        Next

        g_ListIndex = 0

        Select Case VBList.ShowDialog(Me)
            Case Windows.Forms.DialogResult.OK
                Call VBCommon.MemoBoxUpdate(g_ListStr, 1)
        End Select

    End Sub
#End Region
#Region "「クリップボード挿入」サブメニュー"
    Private Sub ClipInsertMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClipInsertMenu.Click, CMClipInsertMenu.Click
        Dim I As Integer = 0
        Dim VBList As New ListForm

        g_SourceForm = "MainForm.ClipInsertMenu"
        g_ListTitle = "クリップボード挿入　【履歴】"
        g_ListText = Nothing
        For I = 1 To UBound(g_InputHistory)
            If I > 1 And g_InputHistory(I) = "" Then Exit For
            ReDim Preserve g_ListText(0 To I)
            g_ListText(I) = g_InputHistory(I)
        Next

        g_ListIndex = 0

        Select Case VBList.ShowDialog(Me)
            Case Windows.Forms.DialogResult.OK
                Call System.Windows.Forms.Clipboard.SetDataObject(g_ListStr)
        End Select

    End Sub
#End Region
#End Region
#End Region
#Region "「日時・ファイル名挿入」メニュー"
    Private Sub DateMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateMenu.Click, CMDateMenu.Click
        Dim VBCommon As New CommonClass
        Dim Inst As String = ""

        If VBCommon.StrInputBox("↓　現在の日時は　↓", "挿入　【現在日時】", Inst, Now.ToString, True) Then
            Call VBCommon.MemoBoxUpdate(Inst, 1)
        End If
    End Sub

    Private Sub FileNameMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileNameMenu.Click, CMFileNameMenu.Click
        Dim VBCommon As New CommonClass
        Dim Inst As String = ""

        If g_FName(g_Index) = "" Then Exit Sub
        If VBCommon.StrInputBox("↓　開いているファイル名は　↓", "挿入　【ファイル名】", Inst, g_FName(g_Index), True) Then
            Call VBCommon.MemoBoxUpdate(Inst, 1)
        End If
    End Sub
#End Region
#Region "「改行・空行・スペース削除」メニュー"
#Region "「改行削除」メニュー"
    Private Sub RetRemoveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RetRemoveMenu.Click, CMRetRemoveMenu.Click
        Dim VBCommon As New CommonClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(MemoBox.SelectedText.Replace(vbCrLf, ""), 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「空行削除」メニュー"
    Private Sub NullLineMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NullLineMenu.Click, CMNullLineMenu.Click
        Dim VBCommon As New CommonClass
        Dim X As Integer = 0
        Dim OneFLG As Boolean
        Dim Y As Integer
        Dim StrBuilder As New System.Text.StringBuilder
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Y = StringCommon.TextLineSeparate(MemoBox.SelectedText)
        OneFLG = False
        For X = 0 To Y
            If g_TextLine(X) <> "" Then
                If Not OneFLG Then
                    OneFLG = True
                Else
                    StrBuilder.Append(vbCrLf)
                End If
                StrBuilder.Append(g_TextLine(X))
            End If
        Next

        Call VBCommon.MemoBoxUpdate(StrBuilder.ToString, 1)
    End Sub
#End Region
#Region "「連続行削除」メニュー"
    Private Sub SameLineMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SameLineMenu.Click, CMSameLineMenu.Click
        Dim VBCommon As New CommonClass
        Dim X As Integer = 0
        Dim Y As Integer
        Dim ResultStr As String
        Dim Sequential_str As String
        Dim StrBuilder As New System.Text.StringBuilder
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Y = StringCommon.TextLineSeparate(MemoBox.SelectedText)
        Sequential_str = g_TextLine(0)
        ResultStr = ""
        StrBuilder.Append(Sequential_str)
        StrBuilder.Append(vbCrLf)
        For X = 1 To Y
            If g_TextLine(X) <> Sequential_str Then
                Sequential_str = g_TextLine(X)
                StrBuilder.Append(Sequential_str)
                If X < Y Then
                    StrBuilder.Append(vbCrLf)
                End If
            End If
        Next
        ResultStr = StrBuilder.ToString
        If g_TextLine(Y) <> "" And ResultStr.LastIndexOf(vbCrLf) = ResultStr.Length - vbCrLf.Length Then
            ResultStr = ResultStr.Substring(0, ResultStr.Length - vbCrLf.Length)
        End If

        Call VBCommon.MemoBoxUpdate(ResultStr, 1)
    End Sub
#End Region
#Region "「スペース削除」系メニュー"
#Region "「スペース削除」メニュー"
    Private Sub SpcRemoveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcRemoveMenu.Click, CMSpcRemoveMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(StringCommon.SpaceRemove(MemoBox.SelectedText, 0), 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「左端スペース削除」メニュー"
    Private Sub LSpcRemoveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LSpcRemoveMenu.Click, CMLSpcRemoveMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(StringCommon.SpaceRemove(MemoBox.SelectedText, 1), 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#Region "「右端スペース削除」メニュー"
    Private Sub RSpcRemoveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RSpcRemoveMenu.Click, CMRSpcRemoveMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        Call VBCommon.MemoBoxUpdate(StringCommon.SpaceRemove(MemoBox.SelectedText, 2), 1)
        Call VBCommon.EffectDecide()
    End Sub
#End Region
#End Region
#End Region
#Region "「暗号・クリップ初期化」メニュー"
    Private Sub ClipDeleteMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClipDeleteMenu.Click, CMClipDeleteMenu.Click
        Call System.Windows.Forms.Clipboard.Clear()
    End Sub
#End Region
#Region "暗号化・復号化関連"
    Private Sub EncodeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncodeMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass
        Dim C As String = MemoBox.SelectedText
        Dim PASS As String = ""
        Dim Rev As Integer = 0
        Dim PASS2 As String = ""

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        If g_CodePassFLG = 1 Then
            If Not VBCommon.StrInputBox("暗号化パスワードを入力して下さい", "暗号化", PASS, "", False, False, False, "*") Then Exit Sub
            PASS2 = PASS
            If Not VBCommon.StrInputBox("再度、暗号化パスワードを入力して下さい", "暗号化（確認用）", PASS, "", False, False, False, "*", Nothing, 1) Then Exit Sub
            If PASS = PASS2 Then
                Rev = PASS.Length
                PASS = StringCommon.TextEncode(PASS.Length & PASS, g_CodePassFLG, Rev)
            Else
                Call VBCommon.ErrorMsgOut("パスワードが違います", "めもめも４") : Exit Sub
            End If
        End If
        Call VBCommon.PastTimeGet(True)
        C = StringCommon.TextEncode(C, g_CodePassFLG, Rev)
        C = StringCommon.PressText(0, PASS & C)
        If g_CodePassFLG = 1 Then
            C = StringCommon.TextReverse(C.Substring(0, Int(C.Length / 2))) & StringCommon.TextReverse(C.Substring(Int(C.Length / 2)))
        End If
        Call VBCommon.MemoBoxUpdate(C, 1)
        Call VBCommon.EffectDecide()
        MainStatusBar.Text = Microsoft.VisualBasic.Right(VBCommon.PastTimeGet(False), c_StatusBarLength)
    End Sub

    Private Sub DecodeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecodeMenu.Click
        Dim VBCommon As New CommonClass
        Dim StringCommon As New StringClass
        Dim C As String = MemoBox.SelectedText.Replace(vbCrLf, "")
        Dim PASS As String = ""
        Dim Rev As Integer = 0

        If MemoBox.SelectionLength <= 0 Then Exit Sub

        If g_CodePassFLG = 1 Then
            If Not VBCommon.StrInputBox("復号化パスワードを入力して下さい", "復号化", PASS, "", False, False, False, "*") Then Exit Sub
            Rev = PASS.Length
            C = StringCommon.TextReverse(C.Substring(0, Int(C.Length / 2))) & StringCommon.TextReverse(C.Substring(Int(C.Length / 2)))
        End If
        Call VBCommon.PastTimeGet(True)
        Try
            C = StringCommon.PressText(1, C)
            If g_CodePassFLG = 1 Then
                PASS = StringCommon.TextEncode(PASS.Length & PASS, g_CodePassFLG, Rev)
                If PASS = C.Substring(0, PASS.Length) Then
                    C = C.Remove(0, PASS.Length)
                Else
                    Call VBCommon.ErrorMsgOut("パスワードが違います", "めもめも４") : Exit Sub
                End If
            End If
            C = StringCommon.TextDecode(C, g_CodePassFLG, Rev)
            Call VBCommon.MemoBoxUpdate(C, 1)
        Catch ex As Exception
            VBCommon.CriticalMsgOut("【例外】復号化" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
        End Try
        Call VBCommon.EffectDecide()
        MainStatusBar.Text = Microsoft.VisualBasic.Right(VBCommon.PastTimeGet(False), c_StatusBarLength)
    End Sub
#End Region
#End Region
End Class

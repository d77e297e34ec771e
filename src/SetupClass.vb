' Saves the editor's settings as one comma-separated line in the setup .ini beside the executable,
' and restores them at startup. SetUpSave reads the font, colours, print margins, module-level
' flags and histories from Start.MainForm1 and the Start globals. It appends them in a fixed order
' and rewrites the file only when the text changed. SetUpLoad splits the same text on commas and
' assigns each value by its absolute position, so the append order in SetUpSave and the indices in
' SetUpLoad must always change together. Both methods record the file's last-write time on
' MainForm1.f_SetupFileTimeStamp.
Imports System.IO
Imports System.Text
Public Class SetupClass

    ''' <summary>
    ''' This is the field separator for the whole file. In history entries it is swapped for
    ''' c_NullDelimiter, so a comma typed by the user cannot shift the positions that SetUpLoad
    ''' reads.
    ''' </summary>
    Private Const sc_Delimiter As String = ","

    ''' <summary>
    ''' Writes the fields in the order SetUpLoad expects: 0 font name, 1 size, 2 style, 3-4 colours,
    ''' 5-7 print flags, 8 address, 9-12 margins, 13-62 format entries, 63-72 option values, 73-74
    ''' target line numbers, 75-124 search history, 125-424 input history and 425-427 trailing
    ''' flags.
    ''' </summary>
    Public Sub SetUpSave()
        Dim i As Integer = 0
        ' Main sets g_CurrntDir with a trailing backslash, so plain concatenation gives the full
        ' path.
        Dim SetupFile As String = g_CurrntDir + c_SetupFileN
        Dim FileText As String = ""
        Dim SaveText As New StringBuilder
        i = 0 '初期化

        '======================================================================
        '【プロフィール更新項目】
        '     0-x  デザインフォント名称
        '     1-x　フォントサイズ
        '     2-x  フォントスタイル（B U  I）
        '     3-x  文字ＦＯＲＣＯＬＯＲ
        '     4-x  文字ＢＡＣＫＣＯＬＯＲ
        '======================================================================

        '======================================================================
        '各ウィンドの設定情報を格納する
        '      フォント名称,  フォントサイズ,フォントスタイル(太字 斜体 下線),前景色,背景色
        '         SJIS     文字数　単位：行  行:128文字まで   行:128文字まで      行:8文字まで       行:8文字まで
        '======================================================================
        SaveText.Append(Start.MainForm1.MemoBox.Font.Name + sc_Delimiter)  'デザインフォント名称
        SaveText.Append(CStr(Start.MainForm1.MemoBox.Font.Size) + sc_Delimiter) 'フォントサイズ
        SaveText.Append(CStr(Start.MainForm1.MemoBox.Font.Style) + sc_Delimiter) 'フォントスタイル、太文字、斜体、下線
        '***** 前景色を書き込み
        SaveText.Append(Hex(Start.MainForm1.MemoBox.ForeColor.B).PadLeft(2, "0"c) + Hex(Start.MainForm1.MemoBox.ForeColor.G).PadLeft(2, "0"c) + Hex(Start.MainForm1.MemoBox.ForeColor.R).PadLeft(2, "0"c) + sc_Delimiter)
        '***** 背景色を書き込み
        SaveText.Append(Hex(Start.MainForm1.MemoBox.BackColor.B).PadLeft(2, "0"c) + Hex(Start.MainForm1.MemoBox.BackColor.G).PadLeft(2, "0"c) + Hex(Start.MainForm1.MemoBox.BackColor.R).PadLeft(2, "0"c) + sc_Delimiter)

        SaveText.Append(CStr(g_HeaderFLG) + sc_Delimiter) '印刷設定のヘッダープリントFLG
        SaveText.Append(CStr(g_CodePassFLG) + sc_Delimiter) '印刷設定の文字コードプリントFLG
        SaveText.Append(CStr(g_JumpFLG) + sc_Delimiter) '印刷設定の頁送りFLG

        SaveText.Append(g_WebHomeAddress + sc_Delimiter)      '印刷設定のアドレス

        ' These margins come back at fields 9-12 into the same four PageSettings properties.
        SaveText.Append(CStr(Start.MainForm1.PageSetupDialog.PageSettings.Margins.Top) + sc_Delimiter) '印刷余白
        SaveText.Append(CStr(Start.MainForm1.PageSetupDialog.PageSettings.Margins.Bottom) + sc_Delimiter) '印刷余白
        SaveText.Append(CStr(Start.MainForm1.PageSetupDialog.PageSettings.Margins.Left) + sc_Delimiter) '印刷余白
        SaveText.Append(CStr(Start.MainForm1.PageSetupDialog.PageSettings.Margins.Right) + sc_Delimiter) '印刷余白

        '書式
        For i = 1 To UBound(g_FormatHistory) '全ての第ｎ面ループ≪≪≪格納配列設定≫≫0-5:5=メニューデータ

            ' Each format slot takes exactly five fields. An unused slot writes five bare commas
            ' so later slots keep their indices, and a stored entry is expected to carry its own
            ' five trailing commas, as SetUpLoad builds it.
            If g_FormatHistory(i) = "" Then
                SaveText.Append(",,,,,")
            Else
                SaveText.Append(g_FormatHistory(i)) '書式メニューデータ
            End If
        Next

        SaveText.Append(CStr(g_SubToolBarFLG) + sc_Delimiter) '印刷設定のファイル頭書FLG
        SaveText.Append(CStr(g_GrepFileSearchFLG) + sc_Delimiter) '印刷設定のＧｒｅｐファイル検索FLG
        SaveText.Append(CStr(g_DirectFixFLG) + sc_Delimiter) '印刷設定のダイレクト修正FLG
        SaveText.Append(CStr(g_Memo2DoOpenFLG) + sc_Delimiter) '印刷設定のメモ２＋オープンFLG

        SaveText.Append(CStr(g_RCDCrlfFLG) + sc_Delimiter) '印刷設定の末尾改行コードFLG
        SaveText.Append(CStr(g_MaxTextSize) + sc_Delimiter) '印刷設定の最大文字数
        SaveText.Append(CStr(g_SubFolderFLG) + sc_Delimiter) '印刷設定のサブフォルダー検索FLG
        SaveText.Append(CStr(g_ScrnTitleSize) + sc_Delimiter) '印刷設定の画面タイトルサイズ
        SaveText.Append(g_FileExtension + sc_Delimiter) '印刷設定のメモ２＋オープンFLGファイルの拡張子
        SaveText.Append(CStr(g_SearchResultCopyFLG) + sc_Delimiter) '印刷設定の一括検索結果複写FLG
        ' g_TargetLineNo has elements 0 and 1, which become fields 73 and 74.
        For i = 0 To UBound(g_TargetLineNo)
            SaveText.Append(CStr(g_TargetLineNo(i)) + sc_Delimiter) '印刷設定キー種別
        Next

        'GREP検索ヒストリー
        For i = 1 To UBound(Start.g_ShText) '第ｎ面ループ≪≪≪格納配列設定≫≫

            ' Commas inside an entry become the null character before writing, and SetUpLoad swaps
            ' them back. Slots 1 to 50 land in fields 75-124; slot 0 is not saved.
            SaveText.Append(Replace(Start.g_ShText(i), sc_Delimiter, c_NullDelimiter) + sc_Delimiter)     'GREP検索ヒストリーデータ≫≫パス付き エラー回避
        Next
        '入力ヒストリー
        For i = 1 To UBound(g_InputHistory) '第ｎ面ループ≪≪≪格納配列設定≫≫

            ' Input history slots 1 to 300 use the same escaping and fill fields 125-424.
            SaveText.Append(Replace(g_InputHistory(i), sc_Delimiter, c_NullDelimiter) + sc_Delimiter) '入力ヒストリーMENUデータ
        Next
        SaveText.Append(CStr(g_TextPartReadFLG) + sc_Delimiter) '印刷設定の部分読込FLG
        SaveText.Append(CStr(g_OtherProcessOpenFLG) + sc_Delimiter) '印刷設定の別プロセス起動FLG
        SaveText.Append(CStr(g_KeySendPreCheckFLG) + sc_Delimiter) '印刷設定の事前チェックON時のみキー送信FLG 

        ' The existing file is read only to compare it with the new text.
        If File.Exists(SetupFile) Then
            Dim objReader As New StreamReader(SetupFile, Encoding.GetEncoding("Shift-JIS"))
            FileText = objReader.ReadToEnd()
            objReader.Close()
        End If

        ' Rewrites only when the text differs, so unchanged settings keep the file's last-write
        ' time. A missing file leaves FileText empty and is always written.
        If FileText <> SaveText.ToString Then
            'プロフィールファイルを更新する
            ' Written in the system code page, as FileOpen/Print do on Windows (Mono's Print writes UTF-8).
            File.WriteAllText(SetupFile, SaveText.ToString(), Encoding.Default)
        End If
        'プロフィールタイムスタンプ取り込み
        Start.MainForm1.f_SetupFileTimeStamp = System.IO.File.GetLastWriteTime(g_CurrntDir + c_SetupFileN).ToString("yyyy/MM/dd HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Restores what SetUpSave wrote. Without a file, only CommonClass.FormatInit runs and the
    ''' globals keep their startup values. Any conversion or index failure goes to the Catch, and
    ''' values already assigned before the failing field stay applied.
    ''' </summary>
    Public Sub SetUpLoad()
        Dim CommonClass As New CommonClass

        If Not File.Exists(g_CurrntDir + c_SetupFileN) Then
            'メニュー作成と同時に書式変換も行う
            Call CommonClass.FormatInit()

            Exit Sub
        End If
        ' The timestamp is taken before parsing, in the same format that SetUpSave records.
        Start.MainForm1.f_SetupFileTimeStamp = System.IO.File.GetLastWriteTime(g_CurrntDir + c_SetupFileN).ToString("yyyy/MM/dd HH:mm:ss")
        'プロフィール復元

        '<<< プロフィール初期設定 >>> ===============================================================
        Dim FilePathS As String = g_CurrntDir + c_SetupFileN
        Dim i As Integer = 0
        Dim FormatIndex As Integer = 0
        Dim objReader As StreamReader
        Try 'ファイル復元用

            objReader = New StreamReader(FilePathS, Encoding.GetEncoding("Shift-JIS"))
            Dim strSet_Line As String = objReader.ReadToEnd()
            ' A complete file splits into 429 elements: 428 values plus the empty piece after the
            ' final comma. A shorter file makes a fixed index throw, which lands in the Catch.
            Dim strSet() As String = Split(strSet_Line, sc_Delimiter)
            objReader.Close()
            '初期設定
            '      0-0 SJIS１
            '      0-1 SJIS１FONTSIZE
            '      0-2 SJIS１FONTSTYLE
            '      0-3 SJIS１前景色
            '      0-4 SJIS１背景色

            '各ウィンドの設定情報を格納する
            '      フォント名称,  フォントサイズ,フォントスタイル(太字 斜体 下線),前景色,背景色
            '         SJIS     文字数　単位：行  行:128文字まで   行:128文字まで      行:8文字まで       行:8文字まで
            '======================================================================
            Dim MyStyle As FontStyle = CType(strSet(2), FontStyle)
            Start.MainForm1.MemoBox.Font = New System.Drawing.Font(strSet(0), CType(strSet(1), Single), MyStyle)
            ' The stored BBGGRR text gets an "&H" prefix and is converted as a hex number, and
            ' FromWin32 takes the low byte as red. Pure red is saved as "0000FF", becomes &H0000FF
            ' = 255 and reads back as R=255, G=0, B=0.
            Start.MainForm1.MemoBox.ForeColor = System.Drawing.ColorTranslator.FromWin32(CType("&H" & strSet(3), Int32))
            Start.MainForm1.MemoBox.BackColor = System.Drawing.ColorTranslator.FromWin32(CType("&H" & strSet(4), Int32))

            ' Fields 5-8 are the three print flags and the address, in the order SetUpSave appends
            ' them.
            g_HeaderFLG = CType(strSet(5), Integer)
            g_CodePassFLG = CType(strSet(6), Integer)
            g_JumpFLG = CType(strSet(7), Integer)
            g_WebHomeAddress = strSet(8)


            With Start.MainForm1.PageSetupDialog.PageSettings.Margins       '印刷余白
                .Top = CType(strSet(9), Single)
                .Bottom = CType(strSet(10), Single)
                .Left = CType(strSet(11), Single)
                .Right = CType(strSet(12), Single)
            End With
            '書式
            For i = 1 To UBound(g_FormatHistory) '全ての第ｎ面ループ≪≪≪格納配列設定≫≫0-5
                ' Slot i starts at field 13+(i-1)*5, so slot 1 uses fields 13-17 and slot 10 uses
                ' 58-62.
                FormatIndex = 13 + ((i - 1) * 5)
                ' An empty first field marks a slot saved as unused, and that entry keeps whatever
                ' it held before loading. The rebuilt entry ends with a comma, matching what
                ' SetUpSave appends unchanged.
                If strSet(FormatIndex) <> "" Then
                    g_FormatHistory(i) = strSet(FormatIndex) + "," + _
                                        strSet(FormatIndex + 1) + "," + _
                                        strSet(FormatIndex + 2) + "," + _
                                        strSet(FormatIndex + 3) + "," + _
                                        strSet(FormatIndex + 4) + ","
                End If
            Next

            ' Fields 63-72 follow the last format slot and must keep SetUpSave's append order.
            g_SubToolBarFLG = CType(strSet(63), Integer)
            g_GrepFileSearchFLG = CType(strSet(64), Integer)
            g_DirectFixFLG = CType(strSet(65), Integer)
            g_Memo2DoOpenFLG = CType(strSet(66), Integer)
            g_RCDCrlfFLG = CType(strSet(67), Integer)
            g_MaxTextSize = CType(strSet(68), Integer)
            g_SubFolderFLG = CType(strSet(69), Integer)
            g_ScrnTitleSize = CType(strSet(70), Integer)
            g_FileExtension = strSet(71)
            g_SearchResultCopyFLG = CType(strSet(72), Integer)

            For i = 0 To UBound(g_TargetLineNo)
                ' 73+i reads fields 73 and 74 for the two elements.
                g_TargetLineNo(i) = CType(strSet(73 + i), Integer)
            Next

            'GREP検索ヒストリー
            For i = 1 To UBound(Start.g_ShText) '第ｎ面ループ≪≪≪格納配列設定≫≫

                ' An empty field equals vbNullString under VB string comparison, so it becomes "".
                ' Slot i reads field 74+i, so slot 1 is field 75.
                If strSet(74 + i) = vbNullString Then
                    Start.g_ShText(i) = ""
                Else
                    Start.g_ShText(i) = (Replace(strSet(74 + i), c_NullDelimiter, sc_Delimiter))       'エラー回避
                End If
            Next

            '入力ヒストリー
            For i = 1 To UBound(g_InputHistory) '第ｎ面ループ≪≪≪格納配列設定≫≫

                ' Slot i reads field 124+i, from 125 for slot 1 through 424 for slot 300.
                If strSet(124 + i) = vbNullString Then
                    g_InputHistory(i) = ""
                Else
                    g_InputHistory(i) = (Replace(strSet(124 + i), c_NullDelimiter, sc_Delimiter))
                End If

            Next

            ' The three values after the input history are the last fields in the file.
            g_TextPartReadFLG = CType(strSet(425), Integer)
            g_OtherProcessOpenFLG = CType(strSet(426), Integer)
            g_KeySendPreCheckFLG = CType(strSet(427), Integer)
        Catch ex As Exception
            Call CommonClass.CriticalMsgOut("【例外】環境設定ファイル『" & c_SetupFileN & "』の内容が不正です" & vbCrLf & vbCrLf & "再起動して下さい" & c_AddExceptionMSG & ex.Message, c_ExceptionMSGTitle)
            ' Removing the bad file makes the next start take the no-file path with FormatInit
            ' instead of failing again.
            System.IO.File.Delete(g_CurrntDir + c_SetupFileN)
            ' g_ErrFLG tells the rest of the program that startup ended on this error before
            ' MainForm1 closes.
            g_ErrFLG = True
            Start.MainForm1.Close()
            Exit Sub

        End Try

    End Sub

End Class

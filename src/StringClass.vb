''' <summary>
''' Gives the application's text commands their string work: Shift-JIS byte counting and cutting,
''' line-break checks, line splitting, trimming, padding, reversing, hex encoding, substitution
''' packing, line comparison, line filtering and a running calculator. TextLineSeparate writes the
''' CRLF-separated lines into the shared global g_TextLine and returns the last index. Callers then
''' read that array, so each call replaces the previous split, and TextCompare copies it before
''' splitting again. The global g_JumpFLG selects the unit for cutting and padding: 0 means
''' Shift-JIS bytes through ByteNumber and ByteSubString, and any other value means characters.
''' MultiLineCalc chains CalcTextAdjust, TextLineSeparate and TextCalculate, and SamplingControl
''' chains OrAndDelimiterSeparate, TextLineSeparate and TextLineStrHitJudge.
''' </summary>
Public Class StringClass

    'ユニークな文字列（基本的に窓から窓への置換は第六ディミリタで対応する。しかし置換等によって代替不可な場合はこれを使い対応する）
    Public Const cc_BaseDelimiter As String = "⇔" '第七ディミリタ

    '######################################################################################
    '機能：改行コード調整
    '
    '引数：p_InText ･･･ 対象文字列
    '
    '戻値：Boolean（改行コードがすべて［\r\n］の場合 True）
    '
    '機能：対象の文字列にあるすべての改行コードを確認する
    '　　　改行コードが「CR」或いは「LF」のみのものが含まれる場合は False を返す
    '
    'メモ：
    '######################################################################################
    Public Function RetCRLFJudge(ByVal p_InText As String) As Boolean
        ' Splits the text three ways and compares the piece counts. Each CRLF adds one piece to
        ' all three splits, while a lone CR or a lone LF adds a piece only to its own split. For
        ' "a\r\nb\n" the CR split has 2 pieces, the LF split 3 and the CRLF split 2, so the result
        ' is False. Text with no breaks at all, an empty string included, gives one piece in each
        ' split and returns True.
        Dim CRSplit() As String
        Dim LFSplit() As String
        Dim CRLFSplit() As String
        Dim Rtn As Boolean = False
        Dim CRLFArray(2) As Integer

        CRLFArray(0) = 0
        CRLFArray(1) = 0
        CRLFArray(2) = 0

        CRSplit = Split(p_InText, ControlChars.Cr)
        LFSplit = Split(p_InText, ControlChars.Lf)
        CRLFSplit = Split(p_InText, ControlChars.CrLf)

        ' Both comparisons are needed: "\n\r" has equal CR and LF counts (2 pieces each) but only
        ' one CRLF piece, so it fails the first test.
        If UBound(CRLFSplit) = UBound(CRSplit) And _
           UBound(CRLFSplit) = UBound(LFSplit) Then
            Rtn = True
        Else
            Rtn = False
        End If
        Return Rtn

    End Function


    '######################################################################################
    '機能：「フォーム毎の状態バーデータの作成処理」
    '
    '引数：p_Index ･･･ 選択中のフォーム番号
    '
    '戻値：String 状態バーに表示する文字列
    '
    '機能：フォーム毎の変更状態を状態バーに表示するための文字列
    '
    'メモ：
    '######################################################################################
    Public Function FreeWindowGet(ByVal p_Index As Integer) As String
        ' Builds one bracketed cell per window number from 1 to c_MaxWndws, reading g_FName and
        ' g_TxtChg at those same indexes. The selected window gets ≪ ≫ and a full-width number,
        ' and the others get [ ] and a half-width number. A '+' marks a window with a file name,
        ' and a '*' marks one whose g_TxtChg is anything but FLG_OFF. With p_Index 2, window 1
        ' holding a file with no change, and window 2 nameless but edited, the first two cells
        ' read "[+1 ]≪ ２*≫".
        Dim i As Integer
        Dim Rtn_sb As New System.Text.StringBuilder

        'フォーム毎にファイル名・選択状態・変更状態を取る
        For i = 1 To c_MaxWndws

            If i = p_Index Then
                Rtn_sb.Append("≪")
            Else
                Rtn_sb.Append("[")
            End If

            If g_FName(i) = "" Then
                Rtn_sb.Append(Space(1))
            Else
                Rtn_sb.Append("+")
            End If

            If i = p_Index Then
                Rtn_sb.Append(StrConv(CStr(i), VbStrConv.Wide))
            Else
                Rtn_sb.Append(CStr(i))
            End If

            If g_TxtChg(i) = FLG_OFF Then
                Rtn_sb.Append(Space(1))
            Else
                ' LTrim(" *") yields just "*", so a changed window's mark takes the same single
                ' position as the space of an unchanged one.
                Rtn_sb.Append(LTrim(" *"))
            End If

            If i = p_Index Then
                Rtn_sb.Append("≫")
            Else
                Rtn_sb.Append("]")
            End If
        Next

        Return Rtn_sb.ToString

    End Function


    '######################################################################################
    '機能：数字以外除去処理
    '
    '引数：p_InStr ･･･ 対象の文字列
    '
    '戻値：String 数字のみの文字列
    '
    '機能：対象の文字列より数値以外を除去する
    '　　　例）９５％ ⇒ 95
    '　　　カンマは読み飛ばし、それ以外の文字に達した時点で処理を終える
    '
    'メモ：
    '######################################################################################
    Public Function NotNumberExcept(ByVal p_InStr As String) As String
        ' Converts to half-width first so that full-width digits and commas match the Select
        ' cases. It then copies digits, skips commas and stops at the first other character,
        ' ignoring everything after it. "１,２３4円5" gives "1234". Input that starts with a sign, a
        ' space or a decimal point gives an empty string, because the scan ends at once.
        Dim idx As Integer
        Dim Rtn_sb As New System.Text.StringBuilder
        Dim work As String

        work = StrConv(p_InStr, VbStrConv.Narrow)
        For idx = 0 To work.Length - 1
            Select Case work.Substring(idx, 1)
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Rtn_sb.Append(work.Substring(idx, 1))
                Case ","
                Case Else
                    Exit For
            End Select
        Next

        Return Rtn_sb.ToString

    End Function

    '######################################################################################
    '機能：最大整数値チェック処理
    '
    '引数：p_InVal ･････整数を表す文字列
    '
    '戻値：Boolean（最大整数を越えている場合 True）
    '
    '機能：整数値を入力する TextBox などに入力された文字列がその整数に
    '　　　変換した時に最大整数（2,147,483,647）を越えていないかチェックする。
    '
    '　　　カンマを除いた文字長が最大整数の文字長より長い場合は即 True を返す
    '
    'メモ：
    '######################################################################################
    Public Function MaxIntegerCheck(ByVal p_InVal As String) As Boolean
        ' An empty string is treated as 0 and returns False. Otherwise the method decides in two
        ' steps. First, a comma-stripped length longer than that of c_MaxIntVal returns True
        ' without parsing. Second, the text is parsed as a Long and compared. Taking c_MaxIntVal
        ' as the header's 2,147,483,647: "12345678901" (eleven digits) is rejected by length
        ' alone. "3,000,000,000" strips to ten digits, passes the length test, and is then
        ' rejected because 3000000000 is greater than 2147483647. Text that CLng cannot read
        ' raises a conversion exception, which this method does not catch.
        Dim work_Long As Long

        '文字列が空のときは０とする
        If p_InVal = "" Then p_InVal = CStr(0)

        'p_InVal の長さが "2,147,483,647".Length より大きい場合は即 True をかえす
        If p_InVal.Replace(",", "").Length > c_MaxIntVal.Replace(",", "").Length Then
            Return True
        End If

        work_Long = CLng(p_InVal)

        ' c_MaxIntVal goes through CInt here, so it must hold text CInt can read. The Long on the
        ' left lets ten-digit values above the Integer range be compared without overflowing.
        If work_Long > CInt(c_MaxIntVal) Then
            Return True
        End If

        Return False

    End Function


    '######################################################################################
    '機能：バイト単位の文字列切り出し
    '
    '引数：p_Str ･・･････切り出しの対象とする文字列
    '　　：p_Number ･････取り出したい文字数（バイト）
    '　　：p_StrLen ･････p_Str から実際に取られた文字列の長さ（文字数）を返す
    '
    '戻値：String 切り出した文字列
    '
    '機能：元の文字列から指定されたバイト数に収まる文字のみを取り出して返す
    '
    'メモ：バイト数は「Shift-JIS」として数える
    '######################################################################################
    Public Function ByteSubString(ByVal p_Str As String, _
                                  ByVal p_Number As Integer,
                                  Optional ByRef p_StrLen As Integer = 0) As String

        ' Returns the longest leading part of p_Str whose Shift-JIS byte count does not exceed
        ' p_Number. Its length in characters comes back through p_StrLen, so CarriageReturn,
        ' LeftRightParts and RightLeftParts can advance or cut by characters. When even the first
        ' character does not fit, as with "あ" and p_Number 1, the result is an empty string with
        ' p_StrLen 0.
        Dim iXuni As Integer        ' Unicodeでの文字数
        Dim iXeuc As Integer        ' 切り出しを始める文字数
        Dim wDiff As Integer        ' 指定バイト数との差
        Dim lLen As Integer         ' p_Str の LenB()


        '文字列が空のとき、あるいは文字列指定長が０以下のとき不正値と判断する
        If p_Str = "" Or p_Number <= 0 Then
            ' Reached for an empty p_Str or for a p_Number of zero or less. The result is Nothing
            ' rather than "", and callers see p_StrLen 0.
            p_StrLen = 0
            Return Nothing
        End If

        'p_Str のバイト長を取得
        lLen = ByteNumber(p_Str)

        iXuni = 0
        iXeuc = 0
        wDiff = 0

        ' Every character costs at least one byte, so no fitting prefix can be longer than
        ' p_Number characters or than the string itself. The search therefore starts at the
        ' smaller of the two.
        If p_Number > lLen Or p_Number > p_Str.Length Then
            iXeuc = p_Str.Length
        Else
            iXeuc = p_Number
        End If

        ' Steps back one character at a time. When the prefix is two or more bytes over, it first
        ' jumps back Floor(wDiff/2) characters, because a Shift-JIS character is at most two
        ' bytes, and the +1 cancels the loop's own Step -1. Trace for "あいう" (6 bytes) with
        ' p_Number 3: start at 3; wDiff 3 gives 3-1+1 and the loop steps to 2; "あい" is 1 over, so
        ' step to 1; "あ" is -1, so exit with "あ". At zero characters wDiff is always negative, so
        ' the loop never goes below 0.
        For iXuni = iXeuc To 0 Step -1
            wDiff = ByteNumber(p_Str.Substring(0, iXuni)) - p_Number

            If wDiff >= 2 Then
                iXuni = iXuni - CInt(Math.Floor(wDiff / 2)) + 1
            ElseIf wDiff <= 0 Then
                Exit For
            End If

        Next

        ' At this point iXuni is the character length of the fitting prefix, and 0 when nothing
        ' fits.
        p_StrLen = iXuni
        Return p_Str.Substring(0, iXuni)

    End Function


    '######################################################################################
    '機能：文字列のバイト長取得
    '
    '引数：p_Str ･･･ 対象の文字列
    '　　：p_Code ･･･文字列のコード種類
    '
    '戻値：文字列のバイト長
    '
    '機能：文字列のバイト長を返す
    '　　　参考に System.Text.Encoding での「Shift-JIS」の名前を張り付ける
    '　　　Windows-31j
    '　　　932
    '　　　shift_jis
    '　　　sjis
    'メモ：
    '######################################################################################
    Public Function ByteNumber(ByVal p_Str As String, Optional ByVal p_Code As String = "Shift-JIS") As Integer
        ' Counts bytes as encoded by System.Text.Encoding.GetEncoding(p_Code), which is Shift-JIS
        ' by default. There, ASCII and half-width katakana take one byte and full-width characters
        ' two, so "aあ" gives 3. p_Code must be a name the encoding lookup knows, or GetEncoding
        ' throws.
        Return System.Text.Encoding.GetEncoding(p_Code).GetByteCount(p_Str)
    End Function


    '######################################################################################
    '機能：改行コード統一処理
    '
    '引数：p_InText ･･･ 対象文字列
    '
    '戻値：String 改行コードを［\r\n］に揃えた文字列
    '
    '機能：「CR」或いは「LF」のみの改行コードを［\r\n］に変換する
    '
    'メモ：
    '######################################################################################
    Public Function RetCRLFAdjust(ByVal p_InText As String) As String
        ' The order of the three replacements matters. CRLF becomes LF first so that it does not
        ' later turn into two breaks, then lone CRs become LF, and only then is every LF widened
        ' to CRLF. "a\rb\nc\r\nd" becomes "a\r\nb\r\nc\r\nd". "\n\r" becomes two CRLF breaks,
        ' since it holds two lone breaks.
        Dim Rtn_str As String = ""

        Rtn_str = p_InText
        Rtn_str = Rtn_str.Replace(ControlChars.CrLf, ControlChars.Lf)
        Rtn_str = Rtn_str.Replace(ControlChars.Cr, ControlChars.Lf)
        Rtn_str = Rtn_str.Replace(ControlChars.Lf, ControlChars.CrLf)

        Return Rtn_str

    End Function


    '######################################################################################
    '機能：クリップボードからのデータ取得処理
    '
    '引数：p_Unit ･････クリップボードに取られるデータの単位（"File","Dir"）
    '
    '戻値：クリップボード内の Text データ
    '
    '機能：クリップボード内に取られたデータを取得する
    '　　　"File","Dir" 指定時は存在しないパスなら空文字を返す
    '
    'メモ：
    '######################################################################################
    Public Function ClipboardStringGet(Optional ByVal p_Unit As String = "") As String
        ' Works only when the clipboard reports text. It reads the Unicode text and removes every
        ' CRLF, so a path copied with a trailing line break becomes a single line, and several
        ' lines are run together. With p_Unit "File" or "Dir", the text is kept only if that file
        ' or folder exists. Any other p_Unit returns the text as read.
        Dim ClipData As IDataObject
        Dim Rtn_Str As String
        Dim Common As CommonClass

        Try

            ClipData = Clipboard.GetDataObject()
            Rtn_Str = ""

            If ClipData IsNot Nothing AndAlso ClipData.GetDataPresent(DataFormats.Text) Then

                Rtn_Str = CStr(ClipData.GetData(DataFormats.UnicodeText)).Replace(vbCrLf, "")

                '「File」「Dir」の場合の制御を加える
                Select Case p_Unit
                    Case "File"
                        If System.IO.File.Exists(Rtn_Str) Then
                        Else
                            Rtn_Str = ""
                        End If
                    Case "Dir"
                        If System.IO.Directory.Exists(Rtn_Str) Then
                        Else
                            Rtn_Str = ""
                        End If
                End Select

            End If

            Return Rtn_Str

        Catch ex As Exception
            ' Any exception in the Try block ends here, for example while another program holds
            ' the clipboard. A message is shown and "" is returned, so callers see the same value
            ' as for an empty clipboard.
            Common = New CommonClass
            Common.CriticalMsgOut("クリップボード操作中の為、暫くしてから再操作して下さい", "めもめも４")
            Return ""
        End Try

    End Function


    '######################################################################################
    '機能：ファイルのパスを返す
    '
    '引数：p_FileName ･･･ ファイルのフルパス
    '
    '戻値：ファイルのパス部を返す
    '
    '機能：ファイルのフルパスからファイル名を除去する
    '　　　例）"\\foo\moo\bar.txt" ⇒ "\\foo\moo\"
    '
    'メモ：
    '######################################################################################
    Public Function FolderPathGet(ByVal p_FileName As String) As String
        ' Cuts after the last backslash or platform directory separator and keeps that separator.
        ' "C:\bar.txt" gives "C:\", and a name with no separator gives "". Adding the length of
        ' "\" keeps exactly the one separator character, whichever of the two was found.
        Dim idx As Integer
        Dim Rtn_str As String

        Rtn_str = ""
        idx = 0

        ' On Windows both entries are the backslash; where the platform separator is "/", either
        ' character ends the folder part.
        idx = p_FileName.LastIndexOfAny({"\"c, IO.Path.DirectorySeparatorChar})
        If idx >= 0 Then
            Rtn_str = p_FileName.Substring(0, idx + "\".Length)
        End If

        Return Rtn_str

    End Function


    '######################################################################################
    '機能：ファイル名のみ返す
    '
    '引数：p_FileName ･･･ ファイルのフルパス
    '
    '戻値：ファイル名を返す
    '
    '機能：ファイルのフルパスからファイルのパスを除去し、ファイル名だけとする
    '　　　例）"\\foo\moo\bar.txt" ⇒ "bar.txt"
    '
    'メモ：
    '######################################################################################
    Public Function FileNameGet(ByVal p_FileName As String) As String
        ' Takes everything after the last backslash or platform directory separator. A path ending
        ' in a separator gives "". So does a bare name with no separator at all, such as
        ' "bar.txt", and FileExtensionGet inherits this.
        Dim idx As Integer
        Dim Rtn_str As String

        Rtn_str = ""
        idx = 0

        idx = p_FileName.LastIndexOfAny({"\"c, IO.Path.DirectorySeparatorChar})
        If idx >= 0 Then
            Rtn_str = p_FileName.Substring(idx + "\".Length)
        End If

        Return Rtn_str

    End Function


    '######################################################################################
    '機能：半角濁点・半濁点の後ろにNULLを入れたテキストを全角にする
    '
    '引数：p_Str ･･･ 対象文字列
    '
    '戻値：全角にした文字列
    '
    'メモ：前の仮名と結合した濁点はNULLを残し、単独で残った濁点はNULLを外すので、
    '　　　文字位置は元のテキストと一致する
    '######################################################################################
    Public Function WideKeepPosition(ByVal p_Str As String) As String
        ' Expects a NUL after each half-width voiced or semi-voiced mark. StrConv Wide merges a
        ' kana and its following mark into one character, and the NUL behind them then fills the
        ' freed position. A mark left on its own widens to a separate mark, and the regex drops
        ' its NUL. So "ｶﾞ" sent as "ｶﾞ\0" becomes "ガ\0", and a lone "ﾞ\0" becomes "゛". Each result
        ' has the same length as the text before the NULs were added.
        Return System.Text.RegularExpressions.Regex.Replace(StrConv(p_Str, VbStrConv.Wide), "([\u3099-\u309C])\x00", "$1")
    End Function


    '######################################################################################
    '機能：テキストを反転させる
    '
    '引数：p_RevText ･･･ 対象文字列
    '
    '戻値：反転処理を行った文字列
    '
    '機能：対象の文字列の文字を末尾から先頭に向けて反転させる
    '　　　例）"One Two Three" ⇒ "eerhT owT enO"
    '
    'メモ：反転処理を行う文字列の末尾から走査し、先頭方向に文字列を取りそれを追加していく
    '　　　走査している中で、高サロゲートペア・低サロゲートペアの処理は考慮されていない
    '######################################################################################
    Public Function TextReverse(ByVal p_RevText As String) As String
        ' Appends characters from last to first, so "abc" gives "cba". On every character it also
        ' sets the status message through NothingStrSet (only if none is set) and calls
        ' Common.InterruptProc(c_StandardWaitTime). That per-character cost is paid even for the
        ' four-character groups TextEncode reverses.
        Dim Common As New CommonClass
        Dim idx As Integer
        Dim Rtn_sb As New System.Text.StringBuilder

        idx = 0

        For idx = p_RevText.Length - 1 To 0 Step -1

            'テキストの終端から順にセットする
            Rtn_sb.Append(p_RevText.Substring(idx, 1))
            NothingStrSet(g_MainStatusBarMSG(1), "⇒ テキスト反転中")
            Common.InterruptProc(c_StandardWaitTime)

        Next

        Return Rtn_sb.ToString

    End Function


    '######################################################################################
    '機能：末尾文字列の置換
    '
    '引数：p_InputStr ･･･ テキスト
    '　　：p_FindStr ･････置換のトリガーとする文字列
    '　　：p_ReplaceStr ･･置換の為の文字列
    '
    '戻値：置換処理した文字列
    '
    '機能：元のテキストで最後に現れる指定された文字列以降を削除し、指定された文字列を付加して返す
    '　　　例）"A_B_C" のテキストから末尾の"_"以降を除去して "+" をセットする場合
    '　　　　　　RightStrReplace("A_B_C","_","+") ⇒ "A_B+"
    '　　　指定された文字列が無い場合は元のテキストをそのまま返す
    '
    'メモ：
    '######################################################################################
    Public Function RightStrReplace(ByVal p_InputStr As String, _
              ByVal p_FindStr As String, ByVal p_ReplaceStr As String) As String
        Dim idx As Integer
        Dim Rtn_str As String

        idx = 0
        Rtn_str = ""

        ' LastIndexOf picks the final occurrence. Everything from that match onward, the match
        ' included, is dropped, and p_ReplaceStr is appended only when a match exists. "a.b.txt"
        ' with "." and ".bak" gives "a.b.bak".
        idx = p_InputStr.LastIndexOf(p_FindStr)
        If idx >= 0 Then

            Rtn_str = p_InputStr.Substring(0, idx) + p_ReplaceStr

        Else
            Rtn_str = p_InputStr
        End If

        Return Rtn_str

    End Function


    '######################################################################################
    '機能：履歴管理処理
    '
    '引数：p_InStr ･･･ 対象文字列
    '　　：p_OutStr ･･･ 履歴管理結果を返す
    '
    '戻値：なし
    '
    '機能：第二引数にある検索、文字列置換履歴を管理する
    '　　　渡された文字列が既に履歴上に在るか検索し、在れば先頭に移す
    '　　　渡された文字列が履歴上に無ければ履歴の先頭に加える（古い履歴を後ろへ移す）
    '
    'メモ：起動中の履歴（各機能登録版）を利用する為、参照渡しで処理結果を上書きする
    '######################################################################################
    Public Sub TextHistoryControl(ByVal p_InStr As String, ByRef p_OutStr() As String)

        ' Treats p_OutStr as a most-recent-first list in slots 1 to UBound, with slot 0 unused.
        ' The global g_NoEditHistoryFLG or an empty p_InStr leaves the list untouched. Entries
        ' match only when exactly equal, so a difference in case or spacing adds a new entry.
        If g_NoEditHistoryFLG Then Exit Sub

        Dim Common As New CommonClass
        Dim ret_MaxIdx As Integer           '変数：履歴の数（0 は使用せず）
        Dim ret_Idx As Integer
        Dim ret_ID As Integer
        Dim ret_swap_String As String       '内容：履歴の入れ替え用文字列

        ret_MaxIdx = UBound(p_OutStr)
        ret_Idx = 0
        ret_ID = 0
        ret_swap_String = ""

        If p_InStr = "" Then
            Exit Sub
        End If

        '渡された文字列が履歴上に在るか→すでに履歴上にある文字列が渡されたか
        For ret_Idx = 1 To ret_MaxIdx
            If p_InStr = p_OutStr(ret_Idx) Then
                ret_ID = ret_Idx
                Exit For
            End If
        Next

        ' ret_ID 0 means the string is new, and 2 or more means it was found lower down. 1 means
        ' it is already first, which needs no Case and leaves the list as it is.
        Select Case ret_ID

            Case 0
                '履歴になかった文字列が渡された（末尾を消去）
                '古い履歴は後ろへ移動、新しいものを最初にセット
                For ret_Idx = ret_MaxIdx To 2 Step -1
                    ' Shifting from the bottom up overwrites the last slot first, so the oldest
                    ' entry is dropped: history a,b,c,d with new x becomes x,a,b,c.
                    p_OutStr(ret_Idx) = p_OutStr(ret_Idx - 1)
                Next
                p_OutStr(1) = p_InStr

            Case 2 To ret_MaxIdx
                '一番最初にあった文字列以外の履歴が渡された（渡された履歴（ret_ID）を先頭にする）
                '古い履歴は後ろへ移動、新しいものを最初にセット

                '先頭の履歴を退避
                ret_swap_String = p_OutStr(1)

                '古い履歴を後ろへ（渡された文字列の位置まで）
                For ret_Idx = ret_ID To 3 Step -1
                    ' Shifts slots 3 to ret_ID down by one, closing the gap left by the found
                    ' entry; slot 2 then receives the old first entry. For a,b,c,d with c found at
                    ' slot 3: slot 3 takes b, slot 1 takes c and slot 2 takes a, giving c,a,b,d.
                    ' When ret_ID is 2 the loop does not run, and only the top two entries swap.
                    p_OutStr(ret_Idx) = p_OutStr(ret_Idx - 1)
                Next
                '先頭に渡された文字列を入れる
                p_OutStr(1) = p_InStr
                '前の先頭を後ろへ
                p_OutStr(2) = ret_swap_String

        End Select

    End Sub


    '######################################################################################
    '機能：テキストの行数を返し、文字列を行毎にグローバル変数に渡す
    '
    '引数：p_Str ･･･ 対象文字列
    '
    '戻値：文字列の最終行のインデックス
    '
    '機能：対象の文字列を改行単位に区分（改行ごとに新しいフィールドにする）
    '　　　区分した各行はグローバル変数 "g_TextLine" に格納する
    '
    'メモ：改行は［\r\n］を単位とする。「CR」或いは「LF」のみの改行では区分されない
    '　　　尚グローバル変数 "g_TextLine" の最終要素には最後の［\r\n］以降の文字列が入る
    '　　　（文字列が［\r\n］で終わる場合は文字列長が 0 のフィールドとなる）
    '
    '######################################################################################
    Public Function TextLineSeparate(ByVal p_Str As String) As Integer
        ' Splits only at CRLF, growing the global g_TextLine with ReDim Preserve for each line.
        ' What follows the last CRLF is stored as the final element. "a\r\nb\r\n" gives
        ' {"a","b",""} and returns 2. An empty string gives {""} and returns 0, so callers can
        ' always loop from 0 to the returned index. Each call replaces the previous array, so
        ' callers that need two splits at once must copy g_TextLine before splitting again.
        Dim Rtn As Integer
        Dim Min As Integer
        Dim Chg_Str As Integer      '［\r\n］の位置

        Rtn = 0
        Min = 0
        Chg_Str = 0

        g_TextLine = Nothing

        'IndexOf() の返り値が -1 になるまでループ
        Do Until Chg_Str < 0

            'ループ中個々の段階において行を区切る単位である［\r\n］を捜す
            Chg_Str = p_Str.IndexOf(ControlChars.CrLf, Min)

            If Chg_Str >= 0 Then
                '［\r\n］の手前までを可変長配列に格納
                ReDim Preserve g_TextLine(Rtn)
                ' The length Chg_Str - Min copies the line without its CRLF, and a lone CR or LF
                ' stays inside the line text.
                g_TextLine(Rtn) = p_Str.Substring(Min, Chg_Str - Min)

                '捜す位置を［\r\n］の次までずらす
                Min = Chg_Str + ControlChars.CrLf.Length
                Rtn = Rtn + 1

            End If

        Loop

        '最後の［\r\n］以降を最終行として格納
        ReDim Preserve g_TextLine(Rtn)
        ' After the loop, Min points just past the last CRLF, or at 0 when there was none. The
        ' tail is therefore the last line, and it is empty when the text ends in CRLF.
        g_TextLine(Rtn) = p_Str.Substring(Min, p_Str.Length - Min)

        Return Rtn

    End Function


    '######################################################################################
    '機能：強制改行処理
    '
    '引数：p_Str ･･･ 対象文字列
    '　　：p_Num ･････左から文字数
    '
    '戻値：String 改行を入れた文字列
    '
    '機能：強制改行処理
    '
    'メモ：
    '######################################################################################
    Public Function CarriageReturn(ByVal p_Str As String, p_Num As Integer) As String
        ' Cuts p_Str into pieces of p_Num units and ends every piece, the last one included, with
        ' CRLF. With g_JumpFLG 0 the units are Shift-JIS bytes measured by ByteSubString; any
        ' other value means characters. The whole string is treated as one run, so CRLFs already
        ' present count like other characters instead of restarting the count. In character mode,
        ' "abcde" with 2 gives "ab\r\ncd\r\ne\r\n".
        Dim Common As New CommonClass
        Dim i As Integer = 0       'ループ用変数
        Dim c As String = ""
        Dim lLen As Integer = 0
        Dim work As New System.Text.StringBuilder

        '処理ループ
        If g_JumpFLG = 0 Then

            Do Until i >= p_Str.Length
                ' Each piece is the longest prefix of the rest that fits p_Num bytes, and lLen
                ' gives how many characters to advance. "あいうab" with 4 gives "あい" and then "うab".
                ' When not even one character fits (p_Num 1 before "あ"), lLen is 0 and the Else
                ' branch appends the whole remainder as the last piece. Appending the remainder
                ' also ends the loop.
                c = ByteSubString(p_Str.Substring(i), p_Num, lLen)

                If lLen > 0 Then
                    work.Append(c)
                    i += lLen
                Else
                    work.Append(p_Str.Substring(i))
                    i += (p_Str.Substring(i)).Length
                End If

                work.Append(vbCrLf)
                NothingStrSet(g_MainStatusBarMSG(1), "⇒ テキスト強制改行中")
                Common.InterruptProc(c_StandardWaitTime)
            Loop

            Return work.ToString

        End If

        Do Until i >= p_Str.Length

            ' The last piece may be shorter than p_Num. i advances by p_Num either way, which
            ' carries it past the end and stops the loop.
            If (p_Str.Length - i) >= p_Num Then
                work.Append(p_Str.Substring(i, p_Num))
            Else
                work.Append(p_Str.Substring(i))
            End If

            work.Append(vbCrLf)
            i += p_Num
            NothingStrSet(g_MainStatusBarMSG(1), "⇒ テキスト強制改行中")
            Common.InterruptProc(c_StandardWaitTime)

        Loop

        Return work.ToString

    End Function


    '######################################################################################
    '機能：テキストエンコード
    '
    '引数：p_EncodeText ･･･ エンコード前の一般テキスト
    '
    '戻値：エンコード後のテキスト
    '
    '機能：一般テキストをコード化するエンコード処理
    '　　　１文字を４桁の16進数文字列にする（パターンにより桁の並びを反転させる）
    '　　　逆処理の"TextDecode(TextEncode(p_EncodeText))"の処理結果は"p_EncodeText"と同一
    '
    'メモ：文字列からの文字/コードの変換は以下を参考にする。
    '　　　　http://support.microsoft.com/kb/321753/ja
    '######################################################################################
    Public Function TextEncode(ByVal p_EncodeText As String, _
                               Optional ByVal p_Pattern As Integer = 0, Optional ByVal p_Value As Integer = 0) As String
        ' Turns each UTF-16 code unit into four hex digits using AscW, Hex and PadLeft. With
        ' p_Pattern 0 every group is reversed, so "A" (65, "0041") becomes "1400". Otherwise a
        ' position is kept plain when (i+1) Mod p_Value is 0 or 1 and reversed in between. p_Value
        ' 3 gives plain, reversed, plain, plain, reversed, plain, while 1 or 2 keeps every group
        ' plain. A non-zero p_Pattern needs a non-zero p_Value, because Mod by zero throws.
        ' TextDecode must be given the same p_Pattern and p_Value.
        Dim i As Integer = 0
        Dim th As New System.Text.StringBuilder

        For i = 0 To p_EncodeText.Length - 1

            'パターン毎にEncode文字列を作る
            If p_Pattern = 0 Then
                th.Append(TextReverse(Hex(AscW(p_EncodeText.Substring(i, 1))).PadLeft(4, "0"c)))
            Else
                If (i + 1) Mod p_Value <= 1 Then
                    th.Append(Hex(AscW(p_EncodeText.Substring(i, 1))).PadLeft(4, "0"c))
                Else
                    th.Append(TextReverse(Hex(AscW(p_EncodeText.Substring(i, 1))).PadLeft(4, "0"c)))
                End If
            End If

        Next

        Return th.ToString.ToUpper

    End Function


    '######################################################################################
    '機能：テキストデコード
    '
    '引数：p_DecodeText ･･･ デコード前のコードテキスト
    '
    '戻値：デコード後のテキスト
    '
    '機能：コード化されたテキストを一般テキストに戻すデコード処理
    '　　　逆処理の"TextEncode(TextDecode(p_DecodeText))"の処理結果は"p_DecodeText"と同一
    '
    'メモ：文字列からの文字/コードの変換は以下を参考にする。
    '　　　　http://support.microsoft.com/kb/321753/ja
    '######################################################################################
    Public Function TextDecode(ByVal p_DecodeText As String, _
                               Optional ByVal p_Pattern As Integer = 0, Optional ByVal p_Value As Integer = 0) As String
        ' Reads four characters at a time and reverses a group exactly where TextEncode reversed
        ' it, applying the same Mod rule with idx counting groups. It then parses the group as hex
        ' through CDec("&H...") and appends ChrW of the value. "1400" with pattern 0 reverses to
        ' "0041" and yields "A". Trailing characters that do not fill a group of four are ignored.
        ' A group that is not hex makes CDec throw, and nothing here catches it.
        Dim i As Integer = 0
        Dim wLen As Integer = 4                             '１文字は４文字
        Dim idx As Integer = 0
        Dim work As New System.Text.StringBuilder

        Do While i <= p_DecodeText.Length - wLen

            'パターン毎要素を４文字ずつ抽出してChrW()する
            If p_Pattern = 0 Then
                work.Append(ChrW(Convert.ToInt32(CDec("&H" + TextReverse(p_DecodeText.Substring(i, wLen))))))
            Else
                If (idx + 1) Mod p_Value <= 1 Then
                    work.Append(ChrW(Convert.ToInt32(CDec("&H" + p_DecodeText.Substring(i, wLen)))))
                Else
                    work.Append(ChrW(Convert.ToInt32(CDec("&H" + TextReverse(p_DecodeText.Substring(i, wLen))))))
                End If
            End If

            i += wLen

            idx += 1

        Loop

        Return work.ToString

    End Function


    '######################################################################################
    '機能：圧縮処理
    '
    '引数：p_Devide ･･･ 処理区分（０：圧縮／１：伸ばし）
    '　　：p_PrssText ･･･ 対象文字列
    '
    '戻値：処理を行った文字列
    '
    '機能：圧縮処理、及び圧縮された文字列の解凍を行う
    '
    'メモ：
    '######################################################################################
    Public Function PressText(ByVal p_Devide As Integer, _
                              ByVal p_PrssText As String) As String
        ' Applies one ordered list of substitutions, in which wC(i) and wN(i) form a pair.
        ' p_Devide 0 replaces every wC(i) with wN(i) from the first pair to the last. p_Devide 1
        ' replaces wN with wC from the last pair to the first, so the steps are undone in reverse
        ' order. Any other p_Devide returns the text unchanged. Later pairs match text that
        ' earlier pairs produced, so the order of both arrays is part of the format. The arrays
        ' must stay the same length, because wN is read at every index of wC.
        Dim i As Integer = 0
        Dim u_Index As Integer          '変数：配列の添え字上限
        Dim wC As String() = New String() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", _
                                           "......", ".....", "....", "...", "..", _
                                           "$$", "//", "@@", "%%", ";;", "&&", "''", "**", "!!", "::", "__", "++", "##", "^^", "==", _
                                           ";/$.", ":,#,", "#/", "/,", ".@", "$@", "/'", "#,", ",;", "^&", ",/", "&%", "*$", "$&", "%'", "#.%;", "^/", _
                                           "#@", "@,", ";/"}
        Dim wN As String() = New String() {".", "$", "/", "@", "%", ";", "&", "'", "*", "!", ":", "_", "+", "#", "^", "=", _
                                           "-", "?", "|", _
                                           ",", "8", "2", "5", "B", "0", "F", "6", "E", "3", "A", "7", "C", "1", "9", "D", "4", _
                                           "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
        Dim work_sb As New System.Text.StringBuilder

        u_Index = UBound(wC)

        work_sb.Append(p_PrssText)

        For i = 0 To u_Index
            Select Case p_Devide
                Case 0
                    work_sb.Replace(wC(i), wN(i))
                Case 1
                    work_sb.Replace(wN(u_Index - i), wC(u_Index - i))
            End Select
        Next

        Return work_sb.ToString

    End Function


    '######################################################################################
    '機能：空白文字削除処理
    '
    '引数：p_Str ･･･ 対象文字列
    '　　：p_RemoveFLG ･･･ 除去区分（０：両端／１：左／２：右）
    '
    '戻値：String 処理した文字列
    '
    '機能：対象の文字列の各行の両端、左、右の空白文字を除去した文字列を返す
    '
    'メモ：
    '######################################################################################
    Public Function SpaceRemove(ByVal p_Str As String, Optional ByVal p_RemoveFLG As Integer = 0) As String
        ' Splits into CRLF lines and trims each with Trim, LTrim or RTrim according to
        ' p_RemoveFLG, then rejoins them with CRLF. The line count and any final empty line are
        ' kept. "  a \r\n b" with 1 gives "a \r\nb". A p_RemoveFLG other than 0, 1 or 2 appends no
        ' line text, leaving only the breaks.
        Dim i As Integer
        Dim Count As String
        Dim work As New System.Text.StringBuilder

        Count = TextLineSeparate(p_Str)

        For i = 0 To Count
            Select Case p_RemoveFLG
                Case 0
                    work.Append(Trim(g_TextLine(i)))
                Case 1
                    work.Append(LTrim(g_TextLine(i)))
                Case 2
                    work.Append(RTrim(g_TextLine(i)))
            End Select
            If i < Count Then work.Append(vbCrLf)
        Next

        Return work.ToString

    End Function


    '######################################################################################
    '機能：文字列を数値として文字列を計算し結果を返す
    '
    '引数：p_Str ･･･ 前処理済みの計算式の文字列
    '　　：ByVal p_DecimalVal ･･･ 計算用の値（可変）
    '　　：p_AbleFLG ･･･ 計算できたか否かを返す
    '
    '戻値：数式の計算結果
    '
    '機能：第一引数の文字に対して[＋][－][＊][×][／][÷][＾]の計算を行う
    '　　　○文頭が数字の場合は演算子の左右の値で計算する
    '　　　○文頭が演算子の場合は第二引数の値を左辺として計算する
    '　　　○演算子が無い場合は第一引数の値を返す
    '　　　○文頭がそれ以外の場合は第二引数の値をそのまま返す
    '
    'メモ：
    '######################################################################################
    Public Function TextCalculate(ByVal p_Str As String, _
        Optional ByVal p_DecimalVal As Decimal = 0, Optional ByRef p_AbleFLG As Boolean = True) As Decimal

        ' Evaluates one step of a running calculation on text shaped by CalcTextAdjust. The first
        ' character chooses the case. A full-width digit means the left operand is the number
        ' before the operator, or the whole text when there is no operator. An operator means the
        ' running value p_DecimalVal is the left operand. Any other first character, or an empty
        ' string, returns p_DecimalVal unchanged. Digits must be full-width at this point to be
        ' recognised.
        Dim Common As New CommonClass
        Dim i As Integer = 0        'ループ用変数（その１）
        Dim Ret_Type As Integer     '変数：先頭が数字（１）か演算子（２）か
        Dim wSymbol As String()     '配列：検索用文字列＝演算子
        Dim Ret_Decimal As Decimal
        Dim Rtn_Decimal As Decimal
        Dim Ret_Int As Integer      '変数：演算子の位置

        Ret_Type = 0

        'In/Out 文字列　[＋][－][＊][×][／][÷][＾]
        wSymbol = New String() {"＋", "－", "＊", "×", "／", "÷", "＾"}

        Ret_Decimal = 0
        Ret_Int = 0

        '先頭が数字か演算子だけだった場合への制御
        If p_Str.Length > 0 Then
            Select Case p_Str.Substring(0, 1)
                Case "１", "２", "３", "４", "５", "６", "７", "８", "９", "０"
                    Ret_Type = 1
                Case wSymbol(0), wSymbol(1), wSymbol(2), wSymbol(3), wSymbol(4), wSymbol(5), wSymbol(6)
                    Ret_Type = 2
                Case Else
                    'それ以外の文字列が先頭にある時は、第二引数をそのまま返す
                    Return p_DecimalVal
            End Select
        Else
            Return p_DecimalVal
        End If


        ' The operator is the first symbol in wSymbol's list order that occurs anywhere in the
        ' text, not the leftmost one. Each line must therefore hold at most one operator, which
        ' CalcTextAdjust arranges by breaking the text before every operator. If no symbol is
        ' found, the loop runs out with Ret_Int at -1 and the whole text is parsed as one number.
        For i = 0 To UBound(wSymbol)

            Ret_Int = p_Str.IndexOf(wSymbol(i), 0)

            '演算子が見つかった時点で抜ける
            If Ret_Int >= 0 Then
                Exit For
            Else
                Continue For
            End If

        Next


        ' The numbers are read in half-width, as .NET Framework's CDec reads full-width digits under a Japanese culture (Mono's does not).
        p_Str = StrConv(p_Str, VbStrConv.Narrow)
        ' Ret_Int was found in the full-width text and is reused on the narrowed text. Positions
        ' stay valid as long as each character narrows to a single character, as digits, operators
        ' and the decimal point do.
        Try

            If Ret_Int >= 0 Then
                ' i still holds the index of the matched symbol, so the two multiplication signs
                ' share a case and so do the two division signs. Worked line: with p_DecimalVal
                ' 300 and "＋２００", the text starts with an operator, Ret_Int is 0, and the result
                ' is 300 + 200 = 500.
                Select Case i

                    Case 0
                        '[＋]
                        If Ret_Type = 1 Then
                            Ret_Decimal = CDec(p_Str.Substring(0, Ret_Int)) + CDec(p_Str.Substring(Ret_Int + 1))
                        Else
                            Ret_Decimal = p_DecimalVal + CDec(p_Str.Substring(Ret_Int + 1))
                        End If

                    Case 1
                        '[－]
                        If Ret_Type = 1 Then
                            Ret_Decimal = CDec(p_Str.Substring(0, Ret_Int)) - CDec(p_Str.Substring(Ret_Int + 1))
                        Else
                            Ret_Decimal = p_DecimalVal - CDec(p_Str.Substring(Ret_Int + 1))
                        End If

                    Case 2, 3
                        '[＊][×]
                        If Ret_Type = 1 Then
                            Ret_Decimal = CDec(p_Str.Substring(0, Ret_Int)) * CDec(p_Str.Substring(Ret_Int + 1))
                        Else
                            Ret_Decimal = p_DecimalVal * CDec(p_Str.Substring(Ret_Int + 1))
                        End If

                    Case 4, 5
                        '[／][÷]
                        If Ret_Type = 1 Then
                            ' A zero divisor throws DivideByZeroException. The Catch then shows
                            ' the message, clears p_AbleFLG and returns 0.
                            Ret_Decimal = CDec(p_Str.Substring(0, Ret_Int)) / CDec(p_Str.Substring(Ret_Int + 1))
                        Else
                            Ret_Decimal = p_DecimalVal / CDec(p_Str.Substring(Ret_Int + 1))
                        End If

                    Case 6
                        '[＾]
                        If Ret_Type = 1 Then
                            ' ^ works on Double, so both Decimal operands are widened and the
                            ' power is narrowed back to Decimal on assignment. A power beyond the
                            ' Decimal range throws into the Catch.
                            Ret_Decimal = CDec(p_Str.Substring(0, Ret_Int)) ^ CDec(p_Str.Substring(Ret_Int + 1))
                        Else
                            Ret_Decimal = p_DecimalVal ^ CDec(p_Str.Substring(Ret_Int + 1))
                        End If

                End Select

                Return Ret_Decimal

            Else
                ' Without an operator, the narrowed text must be a plain number: "１２．５" becomes
                ' 12.5, while "１２円" fails in CDec and goes to the Catch.
                Rtn_Decimal = CDec(p_Str)

            End If


        Catch ex As Exception
            ' Every failure ends the same way: a message, p_AbleFLG cleared and a result of 0.
            ' MultiLineCalc stops at the first such line.
            Common.CriticalMsgOut("【例外】計算不可能なテキスト" & vbCrLf & vbCrLf & "<例外ＭＳＧ>" & ex.Message, "例外処理")
            p_AbleFLG = False
            Return 0

        End Try

        Return Rtn_Decimal

    End Function


    '######################################################################################
    '機能：テキスト比較処理
    '
    '引数：p_Str1 ･･･ 比較元テキスト
    '　　：p_Str2 ･･･ 比較先テキスト
    '　　：p_Delimiter ･･･ 比較テキストの記号（罫線）
    '　　：p_LineMaxBytes ･･･ 最大行(位置決めを揃える基のバイト位置) 
    '　　：p_CompareLength ･･･ 比較対象とする行の最小文字数
    '　　：p_StartPos ･･･ 比較開始位置（桁数）
    '
    '戻値：String テキスト比較結果
    '　　：String p_Delimiter 罫線
    '　　：Integer p_LineMaxBytes 各行中の最長
    '
    '機能：第一引数と第二引数等を比較して一覧（表）を生成する
    '
    'メモ：
    '######################################################################################
    Public Function TextCompare(ByVal p_Str1 As String, _
                               ByVal p_Str2 As String, ByRef p_Delimiter As String, _
                               ByRef p_LineMaxBytes As Integer, _
                               ByVal p_CompareLength As Integer, _
                               ByVal p_StartPos As Integer) As String
        Dim Common As New CommonClass
        Dim g_Idx As Integer                        '変数：第一引数の文字列のインデックス
        Dim h_Idx As Integer                        '変数：第二引数の文字列のインデックス
        Dim p_Idx As Integer                        '変数：第二引数の文字列の比較開始位置
        Dim hit As Boolean                          '変数：比較されたものがあるか
        Dim max_Bytes As Integer                    '変数：行の長さ（バイト）の最長
        Dim short_FLG As Boolean                    '変数：比較元の行が既定の文字数より短いか

        Dim Str1_Len As Integer = TextLineSeparate(p_Str1)
        Dim Str1() As String
        Str1 = g_TextLine                           'グローバル変数への依存を避ける
        Dim g_Offset As Integer

        Dim Str2_Len As Integer = TextLineSeparate(p_Str2)
        Dim Str2() As String
        Str2 = g_TextLine                           'グローバル変数への依存を避ける
        Dim h_Offset As Integer

        Dim mark_Str As String() = New String() {"【○】", "【×】", "【　】", "|⇔|"}  '0:一致 1:不一致 2:補充 3:枠
        Dim hikaku_sb As System.Text.StringBuilder              '１行分の比較結果
        Dim kekka_sb As System.Text.StringBuilder               '比較結果全体

        g_Idx = 0
        h_Idx = 0
        p_Idx = 0

        hit = False
        hikaku_sb = New System.Text.StringBuilder
        ' The left column is at least as wide as the match mark; "【○】" counts 6 Shift-JIS bytes.
        max_Bytes = ByteNumber(mark_Str(0))         '基のバイト長を設定
        kekka_sb = New System.Text.StringBuilder
        g_Offset = Str1_Len
        h_Offset = Str2_Len

        ' More lines in p_Str1 than in p_Str2 only produces a warning; the comparison still runs.
        If g_Offset > h_Offset Then
            Common.ErrorMsgOut("行数が少ない面を比較元とした方が比較精度は良くなります", "めもめも４")
        End If

        '罫線がテキスト中に含まれない様に調整
        Do While p_Str1.IndexOf(mark_Str(3), 0) >= 0 _
            Or p_Str2.IndexOf(mark_Str(3), 0) >= 0

            ' Wraps the separator in more bars until neither text contains it, so "|⇔|" grows to
            ' "||⇔||" and so on. The final form comes back through p_Delimiter.
            mark_Str(3) = "|" & mark_Str(3) & "|"

        Loop

        NothingStrSet(g_MainStatusBarMSG(1), "⇒ テキスト比較中")

        '第一引数の文字列のインデックス数分ループ
        For g_Idx = 0 To g_Offset

            hit = False
            ' hikaku_sb collects the p_Str2 lines skipped while looking for this line's match.
            ' They are written out only if a match is found or the short-line rule fires.
            ' Otherwise they are discarded, and p_Idx stays put so that the next p_Str1 line can
            ' still match them.
            hikaku_sb = New System.Text.StringBuilder

            '既定の文字列長未満ならば比較の対象にならない
            If Str1(g_Idx).Length < p_CompareLength Then
                ' A line shorter than p_CompareLength is still compared with the next unused
                ' p_Str2 line but gets no further search.
                short_FLG = True
            Else
                short_FLG = False
            End If

            '第二引数の文字列のインデックス数分ループ
            For h_Idx = p_Idx To h_Offset

                '比較対象にならない行は第二引数の１行を不一致として次へ
                If short_FLG And Not (h_Idx = p_Idx) Then
                    ' Short-line rule: on the second pass, the first unused p_Str2 line has
                    ' already failed to match and is waiting in hikaku_sb. It is written as
                    ' unmatched and p_Idx moves past it, and the short line itself is then written
                    ' as unmatched. If only one p_Str2 line remains, this branch is never reached
                    ' and nothing is consumed.
                    kekka_sb.Append(hikaku_sb.ToString)
                    p_Idx = h_Idx
                    Exit For
                End If

                '開始位置以降の文字列が一致する時
                If PosRightStrGet(Str1(g_Idx), p_StartPos) = _
                                PosRightStrGet(Str2(h_Idx), p_StartPos) Then
                    ' PosRightStrGet compares from the 1-based column p_StartPos, so text before
                    ' that column does not affect the match. p_Idx then moves past the matched
                    ' line.
                    hit = True
                    p_Idx = h_Idx + 1
                    Exit For
                End If

                'h_Idxの文字列にg_Idxの文字列がなかった
                hikaku_sb.Append(mark_Str(2))
                hikaku_sb.Append(mark_Str(3))   '罫線
                hikaku_sb.Append(mark_Str(1))
                hikaku_sb.Append(Str2(h_Idx))
                hikaku_sb.Append(vbCrLf)
                Common.InterruptProc(c_StandardWaitTime)

            Next

            ' Worked case with p_Str1 "a\r\nb", p_Str2 "x\r\nb", p_StartPos 1 and p_CompareLength
            ' 0. "a" finds nothing, its skipped lines are dropped, and it is written as unmatched.
            ' "b" skips "x" and matches "b". The rows are therefore ×a, then ×x on the right, then
            ' ○b against ○b. Str2(h_Idx) is read only in this branch, where Exit For left h_Idx on
            ' the match.
            If hit = True Then
                kekka_sb.Append(hikaku_sb.ToString)
                kekka_sb.Append(mark_Str(0))       '合った印を付加
                kekka_sb.Append(Str1(g_Idx))
                kekka_sb.Append(mark_Str(3))
                kekka_sb.Append(mark_Str(0))
                kekka_sb.Append(Str2(h_Idx))
                kekka_sb.Append(vbCrLf)
            Else
                kekka_sb.Append(mark_Str(1))       '合わなかった印を付加
                kekka_sb.Append(Str1(g_Idx))
                kekka_sb.Append(mark_Str(3))
                kekka_sb.Append(mark_Str(2))
                kekka_sb.Append(vbCrLf)
            End If

            '比較元の行の最長のバイト数を求める
            If g_Idx <= g_Offset AndAlso _
                max_Bytes < ByteNumber(Str1(g_Idx) & mark_Str(0)) Then
                ' p_LineMaxBytes measures each p_Str1 line together with the mark, which is the
                ' left column of its row. p_Str2 lines are not measured.
                max_Bytes = ByteNumber(Str1(g_Idx) & mark_Str(0))
            End If

        Next

        ' p_Str2 lines after the last match were never consumed, so they are appended as
        ' right-only rows. When p_Idx is already past the end, nothing is added.
        For h_Idx = p_Idx To h_Offset
            kekka_sb.Append(mark_Str(2))           '不足データを最後に付加
            kekka_sb.Append(mark_Str(3))
            kekka_sb.Append(mark_Str(1))
            kekka_sb.Append(Str2(h_Idx))
            kekka_sb.Append(vbCrLf)
            Common.InterruptProc(c_StandardWaitTime)
        Next

        p_Delimiter = mark_Str(3)                   '引数に罫線を出力
        p_LineMaxBytes = max_Bytes                  '引数に行を整える為の幅（行中の文字列のバイト長）
        Return kekka_sb.ToString

    End Function


    '######################################################################################
    '機能：区切り記号に対する文字列間隔調整処理
    '
    '引数：p_Text ･･･ 対象文字列
    '　　：p_Delimiter ･･･ 区切り文字
    '　　：p_Interval ･･･ テキスト数
    '　　：p_PadStr ･･･ 詰め文字
    '
    '戻値：String 調整済み文字列
    '
    '機能：対象文字列との区分け文字（あるいは文字列）を基に文字列間隔調整を行う
    '
    'メモ：
    '######################################################################################
    Public Function DelimiterInterval(ByVal p_Text As String, ByVal p_Delimiter As String, _
        ByVal p_Interval As Integer, ByVal p_PadStr As String) As String

        ' For each CRLF line, splits on p_Delimiter and appends p_PadStr to every field, the last
        ' one included, until the field reaches p_Interval. The unit is characters when g_JumpFLG
        ' is non-zero and Shift-JIS bytes when it is 0. Longer fields are left as they are, and a
        ' multi-character p_PadStr can overshoot. In character mode "ab,c" with ",", 3 and " "
        ' gives "ab ,c  ". In byte mode "あ" already counts 2 bytes, so it gets one space.
        Dim Common As New CommonClass
        Dim line As Integer = 0
        Dim idx As Integer = 0
        Dim Rnum As Integer = TextLineSeparate(p_Text)
        Dim Split_Text As String() = Nothing
        Dim work_str As New System.Text.StringBuilder
        Dim work_Unit As New System.Text.StringBuilder

        '全行ループ
        For line = 0 To Rnum
            Split_Text = Split(g_TextLine(line), p_Delimiter)

            '行内にある要素の数ループ
            For idx = 0 To UBound(Split_Text)
                work_Unit = New System.Text.StringBuilder
                work_Unit.Append(Split_Text(idx))

                If g_JumpFLG <> 0 Then

                    Do Until work_Unit.ToString.Length >= p_Interval
                        work_Unit.Append(p_PadStr)
                    Loop

                Else

                    Do Until ByteNumber(work_Unit.ToString) >= p_Interval
                        work_Unit.Append(p_PadStr)
                    Loop

                End If

                work_str.Append(work_Unit.ToString)

                'Split_Text(idx) と Split_Text(idx + 1) 間に  p_Delimiter を追加するが 最後の要素へは追加しない
                If idx < UBound(Split_Text) Then
                    work_str.Append(p_Delimiter)
                End If
                NothingStrSet(g_MainStatusBarMSG(1), "⇒ 文字間隔調整中")
                Common.InterruptProc(c_StandardWaitTime)
            Next
            '最終行以外は改行を付加
            If line < Rnum Then
                work_str.Append(vbCrLf)
            End If
        Next

        Return work_str.ToString

    End Function


    '######################################################################################
    '機能：文字列が空の場合文字を代入する
    '
    '引数：p_TargetStr ･･･ 対象文字列
    '　　：p_SetStr ･･･ セットしたい文字列
    '
    '戻値：なし
    '
    '機能：渡された文字列が空の時、処理文字列をセットする
    '
    'メモ：
    '######################################################################################
    Public Sub NothingStrSet(ByRef p_TargetStr As String, ByVal p_SetStr As String)

        ' VB's = treats Nothing as equal to "", so a Nothing target is filled as well. The long
        ' loops use this so that a status message already in g_MainStatusBarMSG(1) is not
        ' overwritten.
        If p_TargetStr = "" Then
            p_TargetStr = p_SetStr
        End If

    End Sub


    '######################################################################################
    '機能：開始位置（桁数）から右端までの文字列の切り出し
    '
    '引数：p_InStr ･･･ 対象文字列
    '　　：p_StartPos ･･･ 開始位置（桁）
    '
    '戻値：String 切り出した対象文字列
    '
    '機能：第一引数の文字列に対し、第二引数の桁から右へ取り出し文字列を返す
    '
    'メモ：
    '######################################################################################
    Public Function PosRightStrGet(ByVal p_InStr As String, ByVal p_StartPos As Integer) As String
        ' p_StartPos is a 1-based column: 1 and 0 both return the whole string, and 3 on "abc"
        ' returns "c". Any column beyond the length returns "".
        Dim Rtn_str As String = ""

        If p_StartPos <= p_InStr.Length Then
            'Left() Mid() 等で"1"としても０列目として探されるから１を差引く
            '（"StartPos"が１以後の数字に渡されることを前提にして記述している）
            If p_StartPos > 0 Then
                p_StartPos -= 1
            End If
            Rtn_str = p_InStr.Substring(p_StartPos)
        End If

        Return Rtn_str

    End Function


    '######################################################################################
    '機能：OR/AND条件となる区切り文字を判定し処理分けをする
    '
    '引数：p_InStr ･･･ 処理対象文字列
    '　　：p_OrChar ･･･ OR区切り文字
    '　　：p_AndChar ･･･ AND区切り文字
    '　　：p_OrFLG ･･･ OR条件が成立か否かを表す
    '
    '戻値：String(n) 分けた文字列
    '
    '機能：区切り文字にて文字列を分けて返す。その際 OR か AND 条件になっているかを返す
    '
    'メモ：
    '######################################################################################
    Public Function OrAndDelimiterSeparate(ByVal p_InStr As String, _
                                           ByRef p_OrChar As String, _
                                           ByRef p_AndChar As String, _
                                           ByRef p_OrFLG As Boolean) As String()

        ' A non-empty p_OrChar takes precedence, and the AND character is examined only when
        ' p_OrChar is empty. p_OrFLG stays True except after an AND split. When no split happens,
        ' both delimiters are cleared through ByRef and the whole input comes back as one element,
        ' so callers always get at least one word. "foo&bar" with p_OrChar "" and p_AndChar "&"
        ' gives {"foo","bar"} and p_OrFLG False. Consecutive delimiters give empty words, and
        ' IndexOf finds an empty word at the start index.
        Dim Rtn_String() As String = Nothing

        p_OrFLG = True        'OR として扱う

        If p_OrChar = "" Then

            If p_AndChar <> "" Then
                'AND区切り文字があれば、ヒットしているものに対し AND 処理を行う
                If p_InStr.IndexOf(p_AndChar, 0) >= 0 Then
                    '検索条件セット （AND）
                    p_OrFLG = False
                    Rtn_String = Split(p_InStr, p_AndChar)
                End If
            End If

        Else    'OrChar がセットされている場合
            'OR区切り文字がヒットしているものに対し OR 処理を行う
            If p_InStr.IndexOf(p_OrChar, 0) >= 0 Then
                Rtn_String = Split(p_InStr, p_OrChar)
            End If
        End If

        If Rtn_String Is Nothing Then

            'OR/AND条件設定文字列がなかった場合
            p_OrChar = ""
            p_AndChar = ""

            ReDim Rtn_String(0)
            Rtn_String(0) = p_InStr

        End If

        Return Rtn_String

    End Function


    '######################################################################################
    '機能：行内に目的の文字列があるか分析する
    '
    '引数：p_InStr ･･･ 対象文字列
    '　　：p_SearchWords ･･･ 検索文字列
    '　　：p_UpperFLG ･･･ 大文字と小文字の判定フラグ（True:区別しない／False:区別する）
    '　　：ByVal p_OrFLG as boolean ･･･ AND／OR指定を表すフラグ（True:OR／False:AND）
    '　　：p_StartPos ･･･ 検索開始位置
    '　　：p_StartPosFixFLG ･･･ 検索開始位置を固定するか
    '
    '戻値：Boolean
    '
    '機能：第一引数の文字列に第二引数の文字列がヒットするか調べ、結果を返す
    '
    'メモ：
    '######################################################################################
    Public Function TextLineStrHitJudge(ByVal p_InStr As String, _
                                        ByVal p_SearchWords() As String, _
                                        ByVal p_UpperFLG As Boolean, _
                                        ByVal p_OrFLG As Boolean, _
                                        ByVal p_StartPos As Integer, ByVal p_StartPosFixFLG As Boolean) As Boolean

        ' OR mode returns True as soon as one word is found, and AND mode returns False as soon as
        ' one is missing. An empty word list leaves OR at False and AND at True. p_UpperFLG True
        ' compares upper-cased copies, so case is ignored. The search begins at the 0-based index
        ' p_StartPos. With p_StartPosFixFLG, a word counts only if IndexOf's earliest hit is
        ' exactly p_StartPos. For "abcabc", "c" and p_StartPos 1: unfixed gives True, fixed gives
        ' False (hit at 2). A line shorter than p_StartPos + 1 never matches.
        Dim HitPosition As Integer          '変数：配列確認中のヒット位置
        Dim GroupIterator As Integer = 0    'ループ変数
        Dim IfReturn As Boolean

        '##########################################################################
        '
        '　　【引数：p_OrFLG】
        '　　　　　［値:True］複数文字列の１つがヒットした時
        '　　　　　［値:False］複数の文字列が全てヒットした時
        '
        '　　　Or 処理、複数文字列の１つがヒットすれば適合
        '　　　And処理、複数の文字列の全てに適合
        '
        '##########################################################################

        If p_OrFLG Then
            'True：条件の一つが合っていれば適合とする
            IfReturn = False

            '配列の中のものの確認ループ
            For GroupIterator = 0 To UBound(p_SearchWords)

                '文字列が検索開始位置より短い場合は比較しない
                If p_InStr.Length >= p_StartPos + 1 Then

                    If p_UpperFLG Then
                        '大文字と小文字を区別しない（無視）
                        HitPosition = p_InStr.ToUpper.IndexOf(p_SearchWords(GroupIterator).ToUpper, p_StartPos)

                        If HitPosition >= 0 Then
                            '開始位置固定ならヒット位置が開始位置の時のみ適合
                            If (Not p_StartPosFixFLG) Or (p_StartPosFixFLG And HitPosition = p_StartPos) Then
                                IfReturn = True

                                Exit For
                            End If

                        End If
                    Else
                        '大文字と小文字を区別する
                        HitPosition = p_InStr.IndexOf(p_SearchWords(GroupIterator), p_StartPos)

                        If HitPosition >= 0 Then

                            '開始位置固定ならヒット位置が開始位置の時のみ適合
                            If (Not p_StartPosFixFLG) Or (p_StartPosFixFLG And HitPosition = p_StartPos) Then
                                IfReturn = True

                                Exit For
                            End If

                        End If

                    End If

                End If

            Next

        Else
            'False：全ての条件が合致しないといけない
            IfReturn = True


            '配列の中のものの確認ループ
            For GroupIterator = 0 To UBound(p_SearchWords)

                If p_InStr.Length >= p_StartPos + 1 Then

                    If p_UpperFLG Then
                        '大文字と小文字を区別しない（無視）
                        HitPosition = p_InStr.ToUpper.IndexOf(p_SearchWords(GroupIterator).ToUpper, p_StartPos)

                        If HitPosition >= 0 Then

                            If p_StartPosFixFLG And Not HitPosition = p_StartPos Then
                                IfReturn = False

                                Exit For
                            End If

                        Else

                            ' A word not found anywhere from p_StartPos makes the AND test fail.
                            IfReturn = False

                            Exit For

                        End If

                    Else

                        '大文字と小文字を区別する
                        HitPosition = p_InStr.IndexOf(p_SearchWords(GroupIterator), p_StartPos)

                        If HitPosition >= 0 Then

                            If p_StartPosFixFLG And Not HitPosition = p_StartPos Then
                                IfReturn = False

                                Exit For
                            End If

                        Else

                            IfReturn = False

                            Exit For

                        End If

                    End If

                Else
                    '行末に達していて（以降に）比較対象が無い場合⇒合っていない
                    IfReturn = False

                    ' In AND mode, a line too short to reach p_StartPos fails at once.
                    Exit For

                End If

            Next

        End If

        Return IfReturn

    End Function


    '######################################################################################
    '機能：日本語計算式対応処理のための文字列調整を行う処理
    '
    '引数：p_AdjustStr ･･･ 対象の文字列
    '
    '戻値：String 処理が行われた文字列
    '
    '機能：日本語による計算式に対応するための前処理文字列調整処理
    '　　　対象文字列を大文字・全角文字にし、改行を除去する
    '　　　計算の対象となる記号[＋－＊×／÷＾＝]の前に改行を入れる
    '　　　対象文字列から全角空白・タブ・括弧・カンマを除去する
    '
    'メモ：
    '######################################################################################
    Public Function CalcTextAdjust(ByVal p_AdjustStr As String) As String
        ' Produces one operation per line for MultiLineCalc and TextCalculate. Upper-casing and
        ' StrConv Wide turn half-width input full-width, so typed digits and operators can match
        ' wSymbol. CRLFs are removed and one is put back before every operator. Full-width spaces
        ' (half-width ones after widening), tabs, parentheses and commas are dropped. "100+20*3"
        ' becomes "１００", "＋２０" and "＊３" on separate lines. These are evaluated strictly in order,
        ' (100 + 20) × 3 = 360, without parentheses or operator precedence.
        Dim i As Integer = 0
        Dim wSymbol As String()
        Dim Rtn_String As String = ""

        'In/Out 文字列　[＋][－][＊][×][／][÷][＾][＝]
        wSymbol = New String() {"＋", "－", "＊", "×", _
                                "／", "÷", "＾", "＝"}

        '大文字・全角文字化し、改行を除去
        Rtn_String = Replace(StrConv(p_AdjustStr.ToUpper, VbStrConv.Wide), vbCrLf, "")

        '演算子の前に改行を入れる
        For i = 0 To UBound(wSymbol)
            ' A text that starts with an operator gets a leading empty line. TextCalculate passes
            ' over that line by returning the running value unchanged.
            Rtn_String = Rtn_String.Replace(wSymbol(i), vbCrLf & wSymbol(i))
        Next

        '空白・タブ除去
        Rtn_String = Rtn_String.Replace("　", "")
        Rtn_String = Rtn_String.Replace(vbTab, "")

        '"（、）"を消す
        Rtn_String = Rtn_String.Replace("（", "")
        Rtn_String = Rtn_String.Replace("）", "")

        '桁区切り"，"を消す
        Rtn_String = Rtn_String.Replace("，", "")

        Return Rtn_String

    End Function


    '######################################################################################
    '機能：複数行計算処理
    '
    '引数：p_CalcText ･･･ 複数行からなる計算式
    '　　：p_Title ･･･ 計算結果を返す為のタイトル文字列
    '
    '戻値：なし
    '
    '機能：支払合計等の複数行に対し計算を行う
    '
    'メモ：
    '######################################################################################
    Public Sub MultiLineCalc(ByVal p_CalcText As String, _
                             ByVal p_Title As String)
        ' Keeps a running total in decimalVal. Each line of the adjusted text goes to
        ' TextCalculate with the total so far as its left operand. A line beginning with ＝ ends
        ' the run, so anything after it is ignored. A failing line, whose message is already
        ' shown, stops the loop and no result is offered. Otherwise StrInputBox shows
        ' CStr(decimalVal), and when it returns True, Msg is copied to the clipboard. EffectDecide
        ' runs in both cases.
        Dim Common As New CommonClass
        Dim i As Integer = 0
        Dim Ret_StrLen As Integer = 0                       '変数：テキスト配列のインデックス上限
        Dim decimalVal As Decimal = 0                       '変数：計算結果を保持する
        Dim ret_AbleFLG As Boolean = True                   '変数：計算できたかを表すフラグ変数
        Dim Msg As String = ""

        '計算用に文字列を調整
        p_CalcText = CalcTextAdjust(p_CalcText)

        Ret_StrLen = TextLineSeparate(p_CalcText)

        '行毎の計算ループ
        For i = 0 To Ret_StrLen

            '＝が先頭の行で計算を終了
            If Trim(g_TextLine(i)).IndexOf("＝", 0) = 0 Then
                Exit For
            End If

            ' ret_AbleFLG is passed ByRef. TextCalculate clears it on failure, and the loop checks
            ' it after every line.
            decimalVal = TextCalculate(g_TextLine(i), decimalVal, ret_AbleFLG)

            If ret_AbleFLG = False Then
                Exit For
            End If

        Next

        If ret_AbleFLG Then
            If Common.StrInputBox("計算結果　＝" & vbCrLf & vbCrLf & _
                                  "※ＯＫボタンでクリップボードにコピーされます", p_Title, _
                                  Msg, CStr(decimalVal), True, True, False, "", Nothing, 0, False, "", False, "", _
                                  False, False, "", False) Then
                Clipboard.SetDataObject(Msg)
            End If
        End If

        Common.EffectDecide()

    End Sub


    '######################################################################################
    '機能：フォントとフォント色、背景色の状態を文字列として取得し履歴管理する
    '
    '引数：なし
    '
    '戻値：なし
    '
    '機能：書式情報を文字列にして書式履歴に加える
    '
    'メモ：書式情報＝Ａ，Ｂ，Ｃ，Ｄ，Ｅ，
    '　　　　Ａ＝フォント名
    '　　　　Ｂ＝サイズ
    '　　　　Ｃ＝スタイル
    '　　　　　例）Regular＝0／Bold＝1／Italic＝2／BoldItalic＝3
    '　　　　Ｄ＝前景色（フォント色）を16進数で青・緑・赤の順に並べたもの
    '　　　　Ｅ＝背景色を16進数で青・緑・赤の順に並べたもの
    '
    '######################################################################################
    Public Sub FormatSave()

        ' Reads the main form's MemoBox and builds "name,size,style,foreground,background," with a
        ' trailing comma. Each colour is written as two-digit hex bytes in blue, green, red order,
        ' so a red font on a white background ends in "0000FF,FFFFFF,". The string goes into the
        ' global g_FormatHistory through TextHistoryControl. An identical format therefore moves
        ' to the top instead of being added twice, and nothing changes while g_NoEditHistoryFLG is
        ' set.
        Dim wStr As String = ""
        Dim a_Form As MainForm = MainForm1

        '　　　　Ａ＝フォント名
        wStr = a_Form.MemoBox.Font.Name & ","
        '　　　　Ｂ＝size
        wStr = wStr & a_Form.MemoBox.Font.Size & ","
        '　　　　Ｃ＝スタイル
        wStr = wStr & a_Form.MemoBox.Font.Style & ","
        '　　　　Ｄ＝前景色（フォント色）
        wStr = wStr & Hex(a_Form.MemoBox.ForeColor.B).PadLeft(2, "0"c) & Hex(a_Form.MemoBox.ForeColor.G).PadLeft(2, "0"c) & _
               Hex(a_Form.MemoBox.ForeColor.R).PadLeft(2, "0"c) & ","
        '　　　　Ｅ＝背景色
        wStr = wStr & Hex(a_Form.MemoBox.BackColor.B).PadLeft(2, "0"c) & Hex(a_Form.MemoBox.BackColor.G).PadLeft(2, "0"c) & _
               Hex(a_Form.MemoBox.BackColor.R).PadLeft(2, "0"c) & ","

        a_Form = Nothing

        '書式履歴に加える
        TextHistoryControl(wStr, g_FormatHistory)

    End Sub


    '######################################################################################
    '機能：サンプリング検索処理
    '
    '引数：p_ExistsFLG ･･･ 抽出条件（True：含む／False：含まない）
    '
    '戻値：なし
    '
    '機能：Start.MainForm1.MemoBox.Textから指定文字列を含む（含まない）行を抽出し
    '　　　別の窓に出力する
    '
    'メモ：
    '######################################################################################
    Public Sub SamplingControl(ByVal p_ExistsFLG As Boolean)

        ' Filters the lines of the main form's MemoBox into a new window. The first dialog takes
        ' the search text, which is then split using the OrChar and AndChar passed to it. The
        ' second dialog takes a 1-based start column. The case and fixed-start choices are read
        ' from g_BigSmallCheck and g_WideUseCheck after the dialogs. p_ExistsFLG True keeps lines
        ' where TextLineStrHitJudge succeeds, and False keeps lines where it fails. Cancelling the
        ' first dialog shows nothing, and cancelling the second leaves at once.
        If Start.MainForm1.MemoBox.Text = "" Then Exit Sub

        Dim Common As New CommonClass
        Dim i As Integer                            '変数：行番号
        Dim AndChar As String                       '変数：AND区切り文字
        Dim TH_Before_MakeStr As String             '変数：抽出条件の見出し文字列
        Dim Ret_Int As Integer                      '変数：テキストの最終行のインデックス
        Dim OrChar As String                        '変数：OR区切り文字
        Dim OrFLG As Boolean                        '変数：OR条件か否か
        Dim Rt_String As String = ""                '変数：検索文字列
        Ret_Int = 0
        i = 0
        Dim Searchstring() As String                '配列：１行単位に検索する為の文字列
        Dim Start_Pos As Integer                    '変数：検索開始位置（何文字目から検索するか）
        Dim WideUse_Flg As Boolean                  '変数：検索開始位置固定フラグ
        Dim ShutsuryokuText_sb As New System.Text.StringBuilder
        OrChar = ""
        AndChar = ""
        Searchstring = Nothing
        OrFLG = True
        Start_Pos = 0
        WideUse_Flg = False
        Dim BigSmallCheck_Flg As Boolean = False    '変数：大文字小文字を区別しないか
        TH_Before_MakeStr = ""

        '######################################################################################
        '　　１．設問：抽出する文字列は何か？
        '　　２．設問：何桁目から検索しますか？
        '　　３．設問：検索開始位置を固定
        Dim Question_Msg() As String = New String() {"対象となる文字列を入力して下さい", _
                                                   "何桁目から検索しますか？", _
                                                   "検索開始位置を固定"}
        Dim Msg() As String = New String() {"抽出　【含む】", "抽出　【含まない】"}
        Dim Kakushu_Msg() As String = New String() {"抽出（含む）", "抽出（含まない）"}

        If p_ExistsFLG = False Then
            '含まない行を抽出
            If Common.StrInputBox(Kakushu_Msg(1) & Question_Msg(0), Msg(1), Rt_String, "", False, True, False, "", _
                                  Nothing, 0, True, OrChar, True, AndChar, True, False, "", False) Then
                ' BigSmallCheck_Flg True means case is ignored, the inverse of the global
                ' g_BigSmallCheck.
                BigSmallCheck_Flg = Not g_BigSmallCheck

                If Not Common.IntInputBox(Question_Msg(1), Msg(1), Start_Pos, "1 桁目から", False, True, Nothing, 1, _
                                          False, "", False, "", False, True, Question_Msg(2), False) Then
                    Exit Sub
                End If

                '桁数を０から始まる数字と合わせる（"Start_Pos"が１～の数値として入力されていることを前提にした修正）
                Start_Pos -= 1
                '桁数マイナスはない
                If Start_Pos < 0 Then Start_Pos = 0

                ' Start_Pos is now a 0-based index clamped at 0, which is what TextLineStrHitJudge
                ' expects. The summary adds 1 back to show the column as entered.
                WideUse_Flg = g_WideUseCheck

                'OR/AND条件設定
                Searchstring = OrAndDelimiterSeparate(Rt_String, OrChar, AndChar, OrFLG)

                ' Each kept line is copied with its own CRLF, so the condition summary added later
                ' starts on a line of its own.
                Ret_Int = TextLineSeparate(Start.MainForm1.MemoBox.Text)

                For i = 0 To Ret_Int
                    '検索(抽出【含まない】)
                    If TextLineStrHitJudge(g_TextLine(i), Searchstring, BigSmallCheck_Flg, _
                                           OrFLG, Start_Pos, WideUse_Flg) = False Then
                        ShutsuryokuText_sb.Append(g_TextLine(i))
                        ShutsuryokuText_sb.Append(vbCrLf)
                    End If
                Next

                ' The summary records the search text as typed, the column, and the case and
                ' fixed-start settings in force, so the output window shows how it was produced.
                TH_Before_MakeStr = vbCrLf & "***** ＜抽出【含まない】＞ 検索文字列＝［" & Rt_String _
                                    & "］／検索開始位置＝［" & Format(Start_Pos + 1, "#,0") & " 桁目］"

                If BigSmallCheck_Flg Then
                    TH_Before_MakeStr &= "／大文字と小文字＝［区別しない］"
                Else
                    TH_Before_MakeStr &= "／大文字と小文字＝［区別する］"
                End If

                If WideUse_Flg Then
                    TH_Before_MakeStr &= "／検索開始位置＝［固定する］"
                Else
                    TH_Before_MakeStr &= "／検索開始位置＝［固定しない］"
                End If

                TH_Before_MakeStr &= " *****" & vbCrLf

            Else
                'キャンセルされた時、検索文字列を空に
                Rt_String = ""
            End If


        ElseIf p_ExistsFLG = True Then
            '含む行を抽出
            If Common.StrInputBox(Kakushu_Msg(0) & Question_Msg(0), Msg(0), Rt_String, "", False, True, False, "", _
                                  Nothing, 0, True, OrChar, True, AndChar, True, False, "", False) Then

                BigSmallCheck_Flg = Not g_BigSmallCheck

                If Not Common.IntInputBox(Question_Msg(1), Msg(0), Start_Pos, "1 桁目から", False, True, Nothing, 1, _
                                          False, "", False, "", False, True, Question_Msg(2), False) Then
                    Exit Sub
                End If

                '桁数を０から始まる数字と合わせる（"Start_Pos"が１～の数値として入力されていることを前提にした修正）
                Start_Pos -= 1
                '桁数マイナスはない
                If Start_Pos < 0 Then Start_Pos = 0

                WideUse_Flg = g_WideUseCheck

                Searchstring = OrAndDelimiterSeparate(Rt_String, OrChar, AndChar, OrFLG)

                Ret_Int = TextLineSeparate(Start.MainForm1.MemoBox.Text)

                For i = 0 To Ret_Int
                    '検索(抽出【含む】)
                    If TextLineStrHitJudge(g_TextLine(i), Searchstring, BigSmallCheck_Flg, _
                                           OrFLG, Start_Pos, WideUse_Flg) Then
                        ShutsuryokuText_sb.Append(g_TextLine(i))
                        ShutsuryokuText_sb.Append(vbCrLf)
                    End If
                Next

                TH_Before_MakeStr = vbCrLf & "***** ＜抽出【含む】＞ 検索文字列＝［" & Rt_String _
                                    & "］／検索開始位置＝［" & Format(Start_Pos + 1, "#,0") & " 桁目］"

                If BigSmallCheck_Flg Then
                    TH_Before_MakeStr &= "／大文字と小文字＝［区別しない］"
                Else
                    TH_Before_MakeStr &= "／大文字と小文字＝［区別する］"
                End If

                If WideUse_Flg Then
                    TH_Before_MakeStr &= "／検索開始位置＝［固定する］"
                Else
                    TH_Before_MakeStr &= "／検索開始位置＝［固定しない］"
                End If

                TH_Before_MakeStr &= " *****" & vbCrLf

            Else
                'キャンセルされた時、検索文字列を空に
                Rt_String = ""
            End If

        End If

        '抽出結果を別の窓に出力
        If Not Rt_String = "" Then

            ' In VB, an empty string compares equal to Nothing, so this is True when no line was
            ' kept. The enclosing test already skipped the cancelled case, where Rt_String was
            ' cleared.
            If ShutsuryokuText_sb.ToString = Nothing Then

                Common.InfoMsgOut("対象はありません", "めもめも４")

            Else
                '抽出条件を末尾に付加
                ShutsuryokuText_sb.Append(TH_Before_MakeStr)

                Common.OtherWindowOut(ShutsuryokuText_sb.ToString, False, "抽出結果")

            End If

        End If

    End Sub


    '######################################################################################
    '機能：テキストを左右に分割
    '
    '引数：p_Str ･･･ 対象文字列
    '　　：p_Num ･･･ 桁数
    '　　：p_LStr ･･･ 左側の文字列を返す
    '　　：p_RStr ･･･ 右側の文字列を返す
    '
    '戻値：なし
    '
    '機能：各行を左から指定された桁数で左右に分割する
    '
    '######################################################################################
    Public Sub LeftRightParts(ByVal p_Str As String, ByVal p_Num As Integer, _
        Optional ByRef p_LStr As String = "", Optional ByRef p_RStr As String = "")
        ' Splits every CRLF line at p_Num units from the left into p_LStr and p_RStr. The two
        ' outputs stay line-aligned, because each gets a CRLF after every line but the last even
        ' where its part is empty. With g_JumpFLG 0 the unit is Shift-JIS bytes and the cut is the
        ' longest prefix fitting p_Num bytes, so "あいう" with 3 gives "あ" and "いう". Otherwise the
        ' unit is characters, and "abcde" with 2 gives "ab" and "cde". A line shorter than p_Num
        ' goes wholly to the left.
        Dim Count As Integer = 0
        Dim wLen As Integer = 0
        Dim Ltext_sb As New System.Text.StringBuilder
        Dim Rtext_sb As New System.Text.StringBuilder
        Dim Rnum As Integer

        Rnum = TextLineSeparate(p_Str)

        For Count = 0 To Rnum

            If g_JumpFLG = 0 Then

                '指定されたバイト数があるかどうか
                If ByteNumber(g_TextLine(Count)) >= p_Num Then

                    ' Only wLen, the character count of the fitting prefix, is used; the cut is
                    ' then made on the line itself.
                    ByteSubString(g_TextLine(Count), p_Num, wLen)
                    Ltext_sb.Append(g_TextLine(Count).Substring(0, wLen))
                    Rtext_sb.Append(g_TextLine(Count).Substring(wLen))

                Else

                    Ltext_sb.Append(g_TextLine(Count))

                End If

            Else

                '指定された文字数があるかどうか
                If g_TextLine(Count).Length >= p_Num Then

                    Ltext_sb.Append(g_TextLine(Count).Substring(0, p_Num))
                    Rtext_sb.Append(g_TextLine(Count).Substring(p_Num))

                Else

                    Ltext_sb.Append(g_TextLine(Count))

                End If

            End If

            If Count < Rnum Then
                Ltext_sb.Append(vbCrLf)
                Rtext_sb.Append(vbCrLf)
            End If

        Next

        p_LStr = Ltext_sb.ToString
        p_RStr = Rtext_sb.ToString

    End Sub


    '######################################################################################
    '機能：右からテキストを分割
    '
    '引数：p_Str ･･･ 対象文字列
    '　　：p_Num ･･･ 桁数
    '
    '戻値：String 左分割
    '　　：String 右分割
    '
    '機能：右から数えて左右分割する
    '
    '######################################################################################
    Public Sub RightLeftParts(ByVal p_Str As String, ByVal p_Num As Integer, _
                              Optional ByRef p_LStr As String = "", Optional ByRef p_RStr As String = "")

        ' Mirror of LeftRightParts, counting from the right. In byte mode the line is reversed
        ' with TextReverse, and ByteSubString finds how many of its last characters fit p_Num
        ' bytes. The line is then cut that many characters before its end. "abあ" with 3 reverses
        ' to "あba", whose fitting prefix "あb" is 2 characters long, giving "a" and "bあ". A line
        ' shorter than p_Num goes wholly to the right, and the two outputs stay line-aligned.
        Dim Count As Integer = 0
        Dim wLen As Integer = 0
        Dim Ltext_sb As New System.Text.StringBuilder
        Dim Rtext_sb As New System.Text.StringBuilder
        Dim Rnum As Integer

        Rnum = TextLineSeparate(p_Str)

        For Count = 0 To Rnum

            If g_JumpFLG = 0 Then

                If ByteNumber(g_TextLine(Count)) >= p_Num Then

                    'ByteSubString(TextReverse(g_TextLine(Count)), p_Num) ⇒ 右端の指定バイト数の文字列
                    ByteSubString(TextReverse(g_TextLine(Count)), p_Num, wLen)
                    Ltext_sb.Append(g_TextLine(Count).Substring(0, g_TextLine(Count).Length - wLen))
                    Rtext_sb.Append(g_TextLine(Count).Substring(g_TextLine(Count).Length - wLen))

                Else

                    Rtext_sb.Append(g_TextLine(Count))

                End If

            Else

                If g_TextLine(Count).Length >= p_Num Then

                    '後ろから文字数分を右側、残りを左側とする
                    Ltext_sb.Append(g_TextLine(Count).Substring(0, g_TextLine(Count).Length - p_Num))
                    Rtext_sb.Append(g_TextLine(Count).Substring(g_TextLine(Count).Length - p_Num))

                Else

                    Rtext_sb.Append(g_TextLine(Count))

                End If

            End If

            If Count < Rnum Then
                Ltext_sb.Append(vbCrLf)
                Rtext_sb.Append(vbCrLf)
            End If

        Next

        p_LStr = Ltext_sb.ToString
        p_RStr = Rtext_sb.ToString

    End Sub


    '######################################################################################
    '機能：文字列の中央部を返す
    '
    '引数：p_Str ･･･ 対象文字列
    '　　：p_StartIdx ･･･ 取る文字列の最初の位置
    '　　：p_EndIdx ･･･ 取る文字列の最後の位置
    '
    '戻値：p_MiddleStr 中央部のテキスト
    '　　：p_RestStr 両端の合わせた結果
    '
    '機能：指定された桁数から指定された桁数間の文字列を取り出し、同時に両端を取り出す
    '　　　頭（先頭）が１桁目である
    '
    '######################################################################################
    Public Sub MiddlePartsGet(ByVal p_Str As String, _
                              ByVal p_StartIdx As Integer, ByVal p_EndIdx As Integer, _
                              Optional ByRef p_MiddleStr As String = "", Optional ByRef p_RestStr As String = "")

        ' Takes columns p_StartIdx to p_EndIdx (1-based, inclusive) of every line as the middle,
        ' and joins what lies on either side into p_RestStr. It calls LeftRightParts twice, so the
        ' g_JumpFLG unit applies. For "abcdef" with 2 and 4 in character mode: the first cut gives
        ' "a" and "bcdef", the second takes 3 units for "bcd" and leaves "ef", and the rest is
        ' "aef".
        Dim wR_PadStr() As String
        Dim wR_sv As String
        Dim wL_PadStr() As String
        Dim wL_Str As String
        Dim wL_sv As Integer = p_StartIdx - 1      '開始位置の左側の桁数
        wL_Str = ""
        Dim i As Integer
        Dim wPad As Integer
        Dim wStr As System.Text.StringBuilder
        Dim wM_sv As String = ""
        wR_sv = ""
        Dim wR_Str As String = ""
        wStr = New System.Text.StringBuilder
        wPad = 0
        i = 0

        '桁数マイナスにはならない
        If wL_sv > 0 Then
            '開始位置の左側を切り離す
            LeftRightParts(p_Str, wL_sv, wL_Str, wR_Str)
        Else
            ' With p_StartIdx 1 or less nothing is cut off the left, and wL_Str stays "".
            wR_Str = p_Str
        End If

        '中央テキスト取得（終端-開始）
        wL_sv = p_EndIdx - p_StartIdx + 1
        ' The middle width counts both ends, so columns 2 to 4 give 3 units.
        LeftRightParts(wR_Str, wL_sv, wM_sv, wR_sv)
        p_MiddleStr = wM_sv

        ' The left and right parts are split on CRLF and rejoined row by row. When nothing was cut
        ' on the left, wL_Str is a single empty row while wR_sv may have many. The rows are
        ' therefore padded to the longer list rather than assumed equal.
        wL_PadStr = Split(wL_Str, vbCrLf)
        wR_PadStr = Split(wR_sv, vbCrLf)

        '行数の多い方に行数を合わせる
        If UBound(wL_PadStr) < UBound(wR_PadStr) Then
            wPad = UBound(wR_PadStr)
        Else
            wPad = UBound(wL_PadStr)
        End If

        For i = 0 To wPad
            '左右の両端を行毎に結合する
            If i <= UBound(wL_PadStr) Then _
                wStr.Append(wL_PadStr(i))
            If i <= UBound(wR_PadStr) Then _
                wStr.Append(wR_PadStr(i))
            If i < wPad Then _
                wStr.Append(vbCrLf)
        Next

        p_RestStr = wStr.ToString

    End Sub


    '######################################################################################
    '機能：ファイルの拡張子を返す
    '
    '引数：p_FileName ･･･ ファイルのフルパス
    '
    '戻値：String 拡張子
    '
    '機能：対象のファイルパスより拡張子を返す処理
    '  　　　C:\Home\Foo\Tmp.Dat ⇒ ".Dat"
    '
    '######################################################################################
    Public Function FileExtensionGet(ByVal p_FileName As String) As String
        ' Looks for the last dot only within the file-name part, so dots in folder names are
        ' ignored. "archive.tar.gz" yields ".gz", and a name without a dot yields "". FileNameGet
        ' returns "" for a name with no directory separator, so a bare "Tmp.Dat" also yields "".
        Dim FileOnly As String
        Dim idx As Integer
        Dim Rtn_Str As String = ""

        idx = 0

        FileOnly = FileNameGet(p_FileName)

        '拡張子の位置を検索
        idx = FileOnly.LastIndexOf(".")

        If idx >= 0 Then
            '拡張子の位置から右を抽出
            Rtn_Str = FileOnly.Substring(idx)
        End If

        Return Rtn_Str

    End Function

End Class

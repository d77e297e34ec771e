''' <summary>
''' Turns files into hex-dump text and back, reports file times and size, searches files line by
''' line for words, builds and filters file lists by wildcard patterns, and copies result files into
''' a mirrored folder tree. Hex dumps are two uppercase digits and a space per byte, with a line
''' break after every 16 bytes. The byte-saving method strips those breaks and spaces again, so a
''' byte range can be dumped, written to a temporary file and read back as Shift-JIS text. The
''' sharing mode used when opening files is chosen from g_OtherProcessOpenFLG. Long loops set slot 1
''' of g_MainStatusBarMSG and call InterruptProc on each step. Errors caught in the Try blocks are
''' shown through CriticalMsgOut, in some places only when g_GrepFileSearchFLG is 1.
''' </summary>
Public Class FileIOClass
    'バイナリファイル部分読込
    Public Function BinaryPartRead(ByVal p_FName As String, ByVal p_FromByte As Integer, ByVal p_ToByte As Integer) As String

        ' Dumps bytes p_FromByte through p_ToByte of the file as hex text, counting from 1 and
        ' including both ends. For a 100-byte file, a request of 95 to 200 becomes 95 to 100 and
        ' yields six "XX " entries with no line break.
        Dim _BinaryText As New System.Text.StringBuilder
        Dim _FSIZE As Long
        ' One-byte buffer: each Read call fetches a single byte, so _FromByteCnt is the 1-based
        ' position of the byte now held in _DATA(0).
        Dim _DATA(0) As Byte
        Dim _FromByteCnt As Integer
        Dim _LINECNT As Integer
        Dim _CShareFLG As IO.FileShare
        Dim _file As CommonClass
        _file = New CommonClass

        _FromByteCnt = 0
        _LINECNT = 0
        ' _FSIZE starts as the file length only so the read loop is entered. Inside the loop it is
        ' reused as the count returned by Read, which is 0 at end of file.
        _FSIZE = FileLen(p_FName)
        _CShareFLG = System.IO.FileShare.Read

        Try
            ' The upper clamps run before the lower ones. For an empty file both bounds are
            ' therefore first set to 0 and then raised to 1, and the empty-file check below
            ' returns.
            If p_FromByte > FileLen(p_FName) Then
                p_FromByte = FileLen(p_FName)
            End If
            If p_ToByte > FileLen(p_FName) Then
                p_ToByte = FileLen(p_FName)
            End If
            If p_FromByte < 1 Then
                p_FromByte = 1
            End If
            If p_ToByte < 1 Then
                p_ToByte = 1
            End If
            ' After clamping, both bounds are at least 1, so only an empty file or a reversed
            ' range reaches this return. For example, From 50 and To 10 returns an empty string
            ' without opening the file.
            If p_FromByte < 1 Or p_ToByte < 1 Or _
               FileLen(p_FName) = 0 Or p_FromByte > p_ToByte Then
                Return ""
            End If

            'ファイルをオープンする共有オプションの設定
            If g_OtherProcessOpenFLG = 0 Then
                '共有する
                _CShareFLG = System.IO.FileShare.Read
            Else
                '一部共有する
                _CShareFLG = System.IO.FileShare.ReadWrite
            End If

            ' _CShareFLG controls what other processes may do while this stream is open. It is
            ' Read when g_OtherProcessOpenFLG is 0, so they may only read; otherwise it is
            ' ReadWrite.
            Dim ffs As New System.IO.FileStream( _
                                              p_FName, _
                                              System.IO.FileMode.Open, _
                                              System.IO.FileAccess.Read, _
                                              _CShareFLG)

            'ファイルを１バイトずつ読み込む
            Do While (_FSIZE > 0)
                _FSIZE = ffs.Read(_DATA, 0, _DATA.Length)
                If _FSIZE > 0 Then
                    '1バイト抜き取る
                    _FromByteCnt = _FromByteCnt + 1
                    ' Bytes before p_FromByte are read and skipped. The first byte past p_ToByte
                    ' ends the loop, so nothing after the range is read.
                    If _FromByteCnt >= p_FromByte Then
                        If _FromByteCnt > p_ToByte Then
                            Exit Do
                        End If

                        ' Hex gives uppercase digits without padding, so PadLeft makes byte 10
                        ' appear as "0A".
                        _BinaryText.Append(Hex(_DATA(0)).PadLeft(2, "0"c))
                        _BinaryText.Append(" ")
                        _LINECNT = _LINECNT + 1
                        ' The 16th byte of a line adds a break. The next byte pushes the count to
                        ' 17, which resets it to 1. Breaks therefore fall after bytes 16, 32, 48
                        ' and so on of the dump, counted from p_FromByte rather than from the
                        ' start of the file.
                        If _LINECNT = 16 Then
                            _BinaryText.Append(vbNewLine)
                        ElseIf _LINECNT > 16 Then
                            _LINECNT = 1
                        End If
                    End If
                End If
            Loop
            ffs.Close()

        Catch ex As Exception
            _file.CriticalMsgOut("【例外】バイナリファイル部分読込" + vbNewLine + vbNewLine + _
                                 "<例外ＭＳＧ>" + ex.Message, _
                                 "例外処理")
        End Try

        ' The text built so far is returned even after a caught exception, so a failure shows up
        ' as a shorter or empty dump.
        Return _BinaryText.ToString
    End Function

#Region " ファイルプロパティセットとゲット "
    ''' <summary>
    ''' Builds a tab-prefixed list in ＜ ＞ brackets of the properties whose keywords occur anywhere
    ''' in p_FileProperty: 作成 for creation time, 更新 for last write time, 操作 for last access time and
    ''' 容量 for size. Entries always come in that fixed order joined by ｜, whatever order the
    ''' keywords had. A request with none of the keywords returns a tab followed by ＜＞.
    ''' </summary>
    Public Function FilePropertyGet(ByVal p_FileName As String, _
                                    ByVal p_FileProperty As String) As String
        Dim _PropertyBuf As New System.Text.StringBuilder
        Dim _PropertyDelimiter As String() = {"作成", "更新", "操作", "容量"}
        ' _Breack stays True until the first entry is written, so a ｜ separator goes only between
        ' entries and never before the first one.
        Dim _Breack As Boolean
        _Breack = True

        _PropertyBuf.Append(vbTab)
        _PropertyBuf.Append("＜")

        'ファイルプロパティの格納順番は以下とする
        '※１）"作成 プロパティのテキスト"
        '※２）"更新 プロパティのテキスト"
        '※３）"操作 プロパティのテキスト"
        '※４）"容量 プロパティのテキスト"
        If p_FileProperty.IndexOf(_PropertyDelimiter(0)) >= 0 Then
            'ファイルプロパティのゲット
            _Breack = False
            ' Times are shown in a fixed pattern of year, month and day, followed by a 24-hour
            ' time with seconds.
            _PropertyBuf.Append(_PropertyDelimiter(0) + " " + _
                            System.IO.File.GetCreationTime(p_FileName).ToString("yyyy/MM/dd HH:mm:ss"))
        End If
        If p_FileProperty.IndexOf(_PropertyDelimiter(1)) >= 0 Then
            If Not _Breack Then
                _PropertyBuf.Append("｜")
            Else
                _Breack = False
            End If

            'ファイルプロパティの更新(ファイル変更)
            _PropertyBuf.Append(_PropertyDelimiter(1) + " " + _
                                System.IO.File.GetLastWriteTime(p_FileName).ToString("yyyy/MM/dd HH:mm:ss"))
        End If
        If p_FileProperty.IndexOf(_PropertyDelimiter(2)) >= 0 Then
            If Not _Breack Then
                _PropertyBuf.Append("｜")
            Else
                _Breack = False
            End If

            'ファイルプロパティの更新(ファイルアクセス)
            _PropertyBuf.Append(_PropertyDelimiter(2) + " " + _
                                System.IO.File.GetLastAccessTime(p_FileName).ToString("yyyy/MM/dd HH:mm:ss"))
        End If
        ' The size format pads to ten digits in groups, so a 1234-byte file shows as 0,000,001,234
        ' バイト. Larger sizes simply gain more digits.
        If p_FileProperty.IndexOf(_PropertyDelimiter(3)) >= 0 Then
            If Not _Breack Then
                _PropertyBuf.Append("｜")
            Else
                _Breack = False
            End If

            'ファイルの容量を取得
            _PropertyBuf.Append(_PropertyDelimiter(3) + " " + _
                                Format(FileLen(p_FileName), "0,000,000,000") + _
                                " バイト")
        End If

        _PropertyBuf.Append("＞")

        Return _PropertyBuf.ToString
    End Function
#End Region

    'ファイルをバイナリで読み込む
    Public Function BinaryRead(ByVal p_FName As String, _
                               Optional ByRef p_ReadState As Boolean = True) As String
        ' Reads the whole file at once and dumps every byte in the same hex layout as
        ' BinaryPartRead, with CR LF after each 16 bytes. The ByRef p_ReadState reports the
        ' outcome: True when the dump completed, False when an exception was caught. In the
        ' failure case the text built so far is returned.
        Dim _LpPos As Integer
        Dim _byteArr As Byte() = Nothing
        Dim _BinaryText As New System.Text.StringBuilder
        Dim _LineCount As Integer
        Dim _CShareFLG As IO.FileShare
        Dim _file As CommonClass
        _file = New CommonClass
        _LpPos = 0
        _LineCount = 0
        _CShareFLG = System.IO.FileShare.Read

        ' The sharing choice is the same as in BinaryPartRead. Using closes the stream even when
        ' opening or reading throws, before the catch runs.
        Try
            'ファイルをオープンする共有オプションの設定
            If g_OtherProcessOpenFLG = 0 Then
                '一部共有のみ(読込)
                _CShareFLG = System.IO.FileShare.Read
            Else
                '一部共有のみ(読込/書込)
                _CShareFLG = System.IO.FileShare.ReadWrite
            End If
            'ファイルを開く
            Using ffs As New System.IO.FileStream( _
                                              p_FName, _
                                              System.IO.FileMode.Open, _
                                              System.IO.FileAccess.Read, _
                                              _CShareFLG)

                'ファイル全体をバイト配列に読み込む
                ReDim _byteArr(ffs.Length - 1)
                ' ReDim to Length - 1 sizes the array to the file length. For an empty file the
                ' bound is -1, so the array is empty, the loop below never runs, and an empty
                ' string comes back with p_ReadState True.
                ffs.Read(_byteArr, 0, _byteArr.Length)
            End Using

            'バイナリ情報に16バイト毎に改行コード\r\nを入れる
            For _LpPos = 0 To UBound(_byteArr, 1)
                _BinaryText.Append(Hex(_byteArr(_LpPos)).PadLeft(2, "0"c))
                _BinaryText.Append(" ")
                _LineCount = _LineCount + 1
                If _LineCount = 16 Then
                    _BinaryText.Append(vbCrLf)
                ElseIf _LineCount > 16 Then
                    _LineCount = 1
                End If
            Next

            p_ReadState = True

        Catch ex As Exception
            _file.CriticalMsgOut("【例外】バイナリ読込" + vbNewLine + vbNewLine + _
                                 "<例外ＭＳＧ>" + ex.Message, _
                                 "例外処理")
            p_ReadState = False
        End Try

        Return _BinaryText.ToString
    End Function

    'ファイルをバイナリ形式で保存する
    Public Function BinarySave( _
                    ByVal p_FName As String, _
                    ByVal p_SaveText As String, _
                    Optional ByVal p_AppendFLG As Boolean = False) As Boolean

        '追記しない場合は既存ファイルを削除する
        If System.IO.File.Exists(p_FName) And Not p_AppendFLG Then
            ' Without p_AppendFLG the old file is removed first. Binary mode does not truncate, so
            ' without this a shorter save would leave the old file's tail after the new bytes.
            System.IO.File.Delete(p_FName)
        End If

        Dim _file As CommonClass
        Dim _HexPos As Long
        Dim _BinaryData As Byte
        Dim _classString As StringClass
        '------------------------------------------
        Dim _Saved As Boolean
        ' _Saved becomes the result. It stays True unless an exception is caught while opening,
        ' seeking or writing.
        _Saved = True
        '------------------------------------------
        _HexPos = 0
        _BinaryData = 0
        _classString = New StringClass
        _file = New CommonClass

        ' CR LF pairs, half-width spaces and full-width spaces are stripped, so dump text becomes
        ' a plain run of hex digits. For example, "4F 4B " followed by a break becomes "4F4B".
        p_SaveText = p_SaveText.Replace(vbCrLf, "")
        p_SaveText = p_SaveText.Replace(" ", "")
        p_SaveText = p_SaveText.Replace("　", "")

        Try
            'バイナリファイルをオープン
            FileOpen(1, p_FName, OpenMode.Binary)

            ' VB file positions start at 1, so seeking to length + 1 makes the next FilePut land
            ' just after the last existing byte.
            If p_AppendFLG Then Seek(1, FileLen(p_FName) + 1)

            ' Each pass takes two characters as one byte, so "4F4B" writes 0x4F and then 0x4B. An
            ' odd digit count or a non-hex character makes Substring or the conversion throw. The
            ' catch then reports it and False is returned, with the earlier bytes already in the
            ' file.
            Do While (_HexPos < p_SaveText.Length)
                'バイナリファイルを書き込む
                _BinaryData = CByte(CDec("&H" + p_SaveText.Substring(_HexPos, 2)))

                ' FilePut with a Byte variable writes exactly one byte at the current position and
                ' advances it.
                FilePut(1, _BinaryData)

                ' The status text and InterruptProc run once per written byte, so their cost grows
                ' with the size of the data.
                _HexPos = _HexPos + 2

                'ファイル保存中ステータスバーセット
                _classString.NothingStrSet(g_MainStatusBarMSG(1), "⇒ バイナリ保存中")

                'ステータスバー描写
                _file.InterruptProc(c_StandardWaitTime)
            Loop

        Catch ex As Exception
            _Saved = False
            _file.CriticalMsgOut("【例外】バイナリ保存" + vbNewLine + vbNewLine + _
                                 "<例外ＭＳＧ>" + ex.Message, _
                                 "例外処理")
        Finally
            'バイナリファイルをクローズ
            FileClose(1)
        End Try

        ' FileClose(1) in the Finally block releases file number 1 on both the success and failure
        ' paths before this value is returned.
        Return _Saved

    End Function

    'バイナリをテキストに変換する
    Public Function BinaryTextChange( _
                    ByVal p_FileName As String, _
                    ByVal p_FromByte As Integer, _
                    ByVal p_ToByte As Integer) As String

        ' Shows a byte range of a file as text. BinaryPartRead dumps the range, BinarySave writes
        ' those bytes to a temporary file, and the file is then read back with the Shift-JIS
        ' encoding. No exceptions are caught here, but Finally still deletes the temporary file
        ' and unlocks the main form.
        Dim _file As CommonClass
        Dim _reader As System.IO.StreamReader
        Dim _Text As String
        Dim _TempFName As String
        '------------------------------------------
        Dim _classString As StringClass

        _Text = ""

        '一時ファイル名を取得する
        _TempFName = TempFileNameMake(False)

        _classString = New StringClass
        _file = New CommonClass

        'メイン画面ロックオン処理
        _file.MainFormLockOnOff(True)
        ' In the dump each byte is two digits followed by a space, so "00" can only match a zero
        ' byte. Replace turns each NUL byte into 20, the ASCII space, before saving. For example,
        ' bytes 41 00 42 read back as "A B".
        Try

            'ファイルＯｐｅｎ中ステータスバーセット
            _classString.NothingStrSet(g_MainStatusBarMSG(1), "⇒ ファイルＯｐｅｎ中")

            'バイナリファイルを一時ファイルに書き込む
            BinarySave(_TempFName, BinaryPartRead(p_FileName, p_FromByte, p_ToByte).Replace("00", "20"), False)

            '上記にて作成された一時ファイルを読み込む
            _reader = New System.IO.StreamReader(_TempFName, System.Text.Encoding.GetEncoding("Shift-JIS"))
            ' ReadToEnd decodes the whole temporary file in one call. The reader is closed here so
            ' the Finally block can delete the file.
            _Text = _reader.ReadToEnd
            _reader.Close()
        Finally
            '一時ファイルの削除を行う
            System.IO.File.Delete(_TempFName)

            'メイン画面ロック解除処理
            _file.MainFormLockOnOff(False)
        End Try

        Return _Text
    End Function

    'ファイル内文字列検索(Grep)
    Public Function FileInSearch( _
                    ByVal p_FileName As String, _
                    ByVal p_SearchWord As String, _
                    ByRef p_HitNumbersStr As String, _
                    ByRef p_StartPos As Integer, _
                    ByRef p_OrChar As String, _
                    ByRef p_AndChar As String, _
                    ByVal p_StartPosFixFLG As Boolean, _
                    ByVal p_FirstHitFLG As Boolean) As Boolean

        ' Runs a grep over one file. Each line is tested by TextLineStrHitJudge against the word
        ' list split from p_SearchWord by the OR and AND delimiters, and hit lines are collected
        ' into p_HitNumbersStr. Returns True when a line hit and no exception occurred.
        ' p_FirstHitFLG stops the search after the first hit line.
        Dim _file As CommonClass
        Dim _Handle As System.IO.StreamReader
        Dim _hit As Boolean
        Dim _LineCnt As Integer
        Dim _Text As String
        Dim _hitbuf As New System.Text.StringBuilder
        Dim _orlist As String()
        Dim _sstring As StringClass
        Dim _OrFLG As Boolean
        '----------------------------------------------------------------------
        _file = New CommonClass
        _sstring = New StringClass
        _hit = False
        _Handle = Nothing
        _LineCnt = 0
        _Text = ""
        _orlist = Nothing
        _OrFLG = True
        '----------------------------------------------------------------------

        Try
            'マイナス開始位置の確認
            If p_StartPos < 0 Then p_StartPos = 0

            'オア文、アンド文の取得
            _orlist = _sstring.OrAndDelimiterSeparate(p_SearchWord, p_OrChar, p_AndChar, _OrFLG)
            '----------------------------------------------------------------------

            'ファイルをオープンする共有オプションの設定
            ' Read in the system code page, as FileOpen/LineInput do on Windows (Mono's LineInput reads UTF-8).
            If g_OtherProcessOpenFLG = 0 Then
                '共有する
                _Handle = New System.IO.StreamReader(New System.IO.FileStream(p_FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.None), System.Text.Encoding.Default)
            Else
                '一部共有する
                _Handle = New System.IO.StreamReader(New System.IO.FileStream(p_FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite), System.Text.Encoding.Default)
            End If

            ' Flag value 0 opens the file with FileShare.None, so no other process may open it
            ' during the search, unlike the dump readers; other values allow reading and writing.
            ' Peek returns -1 only at end of stream, so a last line without a break is still read.
            ' _LineCnt is the 1-based line number.
            Do While _Handle.Peek() >= 0
                _LineCnt = _LineCnt + 1

                'ファイルをＬｉｎｅ単位で読み込みます。
                _Text = _Handle.ReadLine()

                'キーワードの有無を判断
                If _Text.Length >= p_StartPos + 1 Then
                    ' This point is reached only when the line extends past p_StartPos. For
                    ' example, with p_StartPos 5, a line of five characters or fewer is never
                    ' tested.
                    If _sstring.TextLineStrHitJudge(_Text, _
                                                    _orlist, _
                                                    True, _
                                                    _OrFLG, _
                                                    p_StartPos, _
                                                    p_StartPosFixFLG) Then
                        ' A hit entry is two spaces, the file name, " >> ", the line number, " >>
                        ' " and the line, for example "  a.txt >> 12 >> some text", followed by CR
                        ' LF. NUL characters in the line are replaced by spaces.
                        _hit = True
                        _hitbuf.Append(Space(2))
                        _hitbuf.Append(p_FileName)
                        _hitbuf.Append(" >> ")
                        _hitbuf.Append(CStr(_LineCnt))
                        _hitbuf.Append(" >> ")
                        _hitbuf.Append(_Text.Replace(vbNullChar, Space(1)))
                        _hitbuf.Append(vbCrLf)
                        'ヒット毎に処理抜け'ファイル内に１つでも該当する文字列があれば終了
                        If p_FirstHitFLG Then GoTo FileSearchBreack
                    End If
                End If

                'ファイル内文字列検索中ステータスバーセット
                _sstring.NothingStrSet(g_MainStatusBarMSG(1), "⇒ ファイル内文字列検索中")

                'ステータスバー描写
                _file.InterruptProc(c_StandardWaitTime)

            Loop

        Catch ex As Exception
            ' On any exception the result is False, even if lines already hit. Those entries stay,
            ' and the file name is added on its own line so the caller can see which file failed.
            ' The message box appears only when g_GrepFileSearchFLG is 1.
            _hit = False
            _hitbuf.Append(Space(2))
            _hitbuf.Append(p_FileName)
            _hitbuf.Append(vbCrLf)
            'ファイルＧＲＥＰログは出力しないが例外メッセージは発生させる
            If g_GrepFileSearchFLG = 1 Then
                _file.CriticalMsgOut("【例外】検索不可能なファイル" + vbNewLine + vbNewLine + _
                                     p_FileName + vbNewLine + vbNewLine + _
                                     "<例外ＭＳＧ>" + ex.Message, _
                                     "例外処理")
            End If
        Finally
            ' _Handle is still Nothing when opening failed, and this check keeps Finally from
            ' calling Close on it.
            If _Handle IsNot Nothing Then _Handle.Close()
        End Try
' Reached both by falling out of the Try and by the GoTo on a first hit. In both cases the Finally
' block has already closed the reader.
FileSearchBreack:
        p_HitNumbersStr = _hitbuf.ToString
        Return _hit

    End Function

    'サブフォルダも含めて全てのファイルを取得する
    Public Sub GetAllFiles( _
                    ByVal p_FolderName As String, _
                    ByVal p_SearchFile As String, _
                    ByVal p_SubFolderGet As Boolean, _
                    ByRef p_FileList As ArrayList)

        ' Collects paths matching p_SearchFile into the caller's p_FileList, which must already
        ' exist and is shared by every recursive call. A folder's own files are added before its
        ' subfolders are visited depth first, and subfolders are visited only when p_SubFolderGet
        ' is True.
        Dim _file As CommonClass
        Dim _Files As String()
        Dim _Dirs As String()
        Dim _DirName As String
        Dim _classString As StringClass
        '-------------------------------------------------
        _file = New CommonClass
        _classString = New StringClass
        _Files = Nothing
        _Dirs = Nothing
        _DirName = ""
        '-------------------------------------------------

        Try
            'ディレクトリにあるファイルの一覧を取得する
            _Files = System.IO.Directory.GetFiles(p_FolderName, p_SearchFile)
            'ファイル一覧に追加する
            p_FileList.AddRange(_Files)

            'ディレクトリにあるサブディレクトリの一覧を取得する
            If p_SubFolderGet = True Then
                _Dirs = System.IO.Directory.GetDirectories(p_FolderName)
                For Each _DirName In _Dirs
                    ' The same list object is passed down, so deeper results are appended in
                    ' place, in visiting order.
                    GetAllFiles(_DirName, p_SearchFile, p_SubFolderGet, p_FileList)

                    'ファイル一覧作成中ステータスバーセット
                    _classString.NothingStrSet(g_MainStatusBarMSG(1), "⇒ ファイル一覧作成中")

                    'ステータスバー描写
                    _file.InterruptProc(c_StandardWaitTime)

                    ' After each subfolder a cancel request is checked. If g_TranCancelFLGBK is
                    ' already set, a deeper call already had the user confirm, so this level quits
                    ' without asking. Otherwise the user is asked. Yes copies the flag into
                    ' g_TranCancelFLGBK so every outer level also stops; No clears the request and
                    ' listing goes on.
                    If g_TranCancelFLG Then
                        If g_TranCancelFLGBK Then
                            Exit For
                        ElseIf _file.TwoSelectBox("ファイル一覧作成処理を中断しますか？", _
                                                  "めもめも４") Then
                            g_TranCancelFLGBK = g_TranCancelFLG
                            Exit For
                        Else
                            g_TranCancelFLG = False
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' An exception, such as a folder that cannot be listed, ends only this call. Files
            ' already added stay in the list, and the calling level continues with its next
            ' subfolder. The message appears only when g_GrepFileSearchFLG is 1.
            If g_GrepFileSearchFLG = 1 Then
                _file.CriticalMsgOut("【例外】全ファイル取得" + vbNewLine + vbNewLine + _
                                     "<例外ＭＳＧ>" + ex.Message, _
                                     "例外処理")
            End If
        End Try

    End Sub

    '結果ファイルコピー
    Public Function ResultFileCopy( _
                    ByVal p_FileName As String, _
                    ByVal p_InCopyPath As String, _
                    ByVal p_OutCopyPath As String, _
                    Optional ByVal p_UpdateCheckFLG As Boolean = False, _
                    Optional ByVal p_CopyFileName As String = "") As Boolean

        ' Copies p_FileName into the tree under p_OutCopyPath, keeping its path relative to
        ' p_InCopyPath. When p_CopyFileName is given, the copy takes that name instead. Returns
        ' False when the user declines to overwrite or the copy fails, and True otherwise.
        Dim _file As CommonClass
        Dim _StockFileName As String
        Dim _StockFilePath As String
        Dim _Copy As Boolean
        Dim _FolderExists As Boolean
        '-----------------------------------
        Dim _classString As StringClass
        _file = New CommonClass
        _classString = New StringClass

        _Copy = True
        _StockFilePath = ""
        ' The destination appends the part of p_FileName after p_InCopyPath.Length characters to
        ' p_OutCopyPath. For example, "C:\in\sub\a.txt" with "C:\in" and "D:\out" gives
        ' "D:\out\sub\a.txt" before its folder part is taken. This runs before the Try, so a
        ' p_FileName shorter than p_InCopyPath throws to the caller.
        _StockFileName = ""

        'コピーファイル名の指定がない場合
        If p_CopyFileName = "" Then
            '結果ファイル
            _StockFileName = _classString.FolderPathGet(p_OutCopyPath + p_FileName.Substring(p_InCopyPath.Length)) + _
                             _classString.FileNameGet(p_FileName)
        Else
            '結果ファイル
            _StockFileName = _classString.FolderPathGet(p_OutCopyPath + p_FileName.Substring(p_InCopyPath.Length)) + _
                             p_CopyFileName
        End If
        _StockFilePath = _classString.FolderPathGet(_StockFileName)

        Try
            ' The user is asked before an existing file is replaced only when p_UpdateCheckFLG is
            ' set. Declining returns False without copying. Without the flag, Copy overwrites
            ' silently.
            If p_UpdateCheckFLG And System.IO.File.Exists(_StockFileName) Then
                If _file.TwoSelectBox("コピー先に同一名称のファイルが存在しますが、" + vbCrLf + _
                                      "上書きして宜しいですか？" + vbCrLf + vbCrLf + _
                                      "⇒" + _StockFileName, _
                                                         "めもめも４") = False Then Return False
            End If

            'フォルダ存在チェック
            _FolderExists = System.IO.Directory.Exists(_StockFilePath)
            ' CreateDirectory also creates every missing parent folder, so a deep relative path
            ' needs no extra steps.
            If _FolderExists = False Then
                'フォルダ存在しない場合、ディレクトリを作成する
                System.IO.Directory.CreateDirectory(_StockFilePath)
            End If
            'ファイルコピー
            System.IO.File.Copy(p_FileName, _StockFileName, True)

        Catch ex As Exception
            _Copy = False
            _file.CriticalMsgOut("【例外】結果ファイルコピー" + vbNewLine + vbNewLine + _
                                 "<例外ＭＳＧ>" + ex.Message, _
                                 "例外処理")
        End Try

        Return _Copy

    End Function

    '拡張子 or ファイル名指定で一覧を取得する_取得
    Function FileListAppointExtnsionGet(ByVal p_FileLists As ArrayList, _
                                        ByVal p_FileTypes() As String) As ArrayList
        ' Keeps the paths from p_FileLists whose file name matches any pattern in p_FileTypes,
        ' ignoring case, with * marking where other characters may appear. Each path is added at
        ' most once, in input order, on the first pattern that matches. The input list is left
        ' unchanged.
        Dim _file As CommonClass
        Dim _FileList As New ArrayList
        Dim _FileName As String
        Dim _Hit As Boolean
        Dim _Cnt As Integer
        Dim _Cnt2 As Integer
        Dim _PointeCnt As Integer
        Dim _splitList() As String
        Dim _TypeCnt As Integer
        Dim _FileSplitName As String
        Dim _FwChk As Boolean
        Dim _BkChk As Boolean
        Dim _classString As StringClass
        '----------------------------------------------
        _file = New CommonClass
        _classString = New StringClass
        _FileName = ""
        _Cnt = 0
        _FileSplitName = ""
        _TypeCnt = 0
        _Hit = False
        _PointeCnt = 0
        _FwChk = False
        _BkChk = False
        '----------------------------------------------

        'ファイル一覧から対象拡張子を抽出ステータスバーセット
        _classString.NothingStrSet(g_MainStatusBarMSG(1), "⇒ ファイル一覧から対象拡張子を抽出中")

        For Each _FileName In p_FileLists
            For _Cnt = 0 To UBound(p_FileTypes)
                _FileSplitName = _classString.FileNameGet(_FileName)
                '前方一致判断
                If p_FileTypes(_Cnt).Substring(0, 1) = "*" Then
                    ' _FwChk means the pattern starts with *, so the first piece may start
                    ' anywhere. _BkChk means it ends with *, so the last piece need not end the
                    ' name. An empty pattern string makes Substring throw out of this method.
                    _FwChk = True
                Else
                    _FwChk = False
                End If
                '後方一致判断
                If p_FileTypes(_Cnt).Substring(p_FileTypes(_Cnt).Length - 1, 1) = "*" Then
                    _BkChk = True
                Else
                    _BkChk = False
                End If

                'Trim関数にて先頭と末尾の＊は取り除く
                _splitList = Split(p_FileTypes(_Cnt).Replace("*.*", "*").Trim("*"c), "*")
                _Hit = False
                _PointeCnt = 0
                For _Cnt2 = 0 To UBound(_splitList)
                    ' Pieces are searched left to right starting at _PointeCnt. The next search
                    ' starts one character past the previous find, not past its end, so pieces may
                    ' overlap. For example, "ab*bc" matches "abc".
                    _TypeCnt = _FileSplitName.ToUpper.IndexOf(_splitList(_Cnt2).ToUpper, _PointeCnt)
                    If _TypeCnt < 0 Then Exit For

                    '_PointeCntは次回の開始位置を記憶
                    _PointeCnt = _TypeCnt + 1

                    ' Without a leading *, the first piece must begin the name. For example, "ab*"
                    ' fails on "xab" because "ab" is found at index 1.
                    If _Cnt2 = 0 And _FwChk = False AndAlso _TypeCnt <> 0 Then
                        Exit For
                    End If

                    ' Only the last piece decides a hit. A trailing "*" accepts at once. A
                    ' leading or inner "*" needs the last piece to end the name, e.g. "*.txt" hits
                    ' "a.txt" but not "a.txt.bak", and "a*c" hits "acbc". With no "*" the piece
                    ' must end the name where it was found.
                    If _Cnt2 = UBound(_splitList) Then
                        If _BkChk Then
                            _Hit = True
                        ElseIf _FwChk Or _Cnt2 > 0 Then
                            '前方一致かつ後方一致
                            If _FileSplitName.ToUpper.LastIndexOf(_splitList(_Cnt2).ToUpper) + _splitList(_Cnt2).Length = _
                                                 _FileSplitName.Length Then
                                _Hit = True
                            End If
                        ElseIf _TypeCnt + _splitList(_Cnt2).Length = _FileSplitName.Length Then
                            '完全一致
                            _Hit = True
                        End If
                    End If
                Next

                If _Hit Then
                    _FileList.Add(_FileName)
                    Exit For
                End If
            Next

            'ステータスバー描写
            _file.InterruptProc(c_StandardWaitTime)
        Next
        Return _FileList

    End Function

    '拡張子 or ファイル名指定で一覧を取得する_逆取得
    Function FileListAppointNotExtnsionGet(ByVal p_FileLists As ArrayList, _
                                           ByVal p_FileTypes() As String) As ArrayList
        ' Returns the paths from p_FileLists that FileListAppointExtnsionGet does not keep for the
        ' same patterns, in input order. Each input path is compared with every kept path using
        ' the = string comparison, so the work grows with the product of the two list sizes.
        Dim _file As CommonClass
        Dim _FileList As New ArrayList
        Dim _FileList2 As New ArrayList

        Dim _FilePath As String
        Dim _FileName As String
        Dim _Hit As Boolean
        Dim _classString As StringClass
        '-------------------------------------------
        _file = New CommonClass
        _classString = New StringClass
        _FilePath = ""
        _FileName = ""
        _Hit = False
        '-------------------------------------------

        'ファイル一覧から対象拡張子以外を抽出ステータスバーセット
        _classString.NothingStrSet(g_MainStatusBarMSG(1), "⇒ ファイル一覧から対象拡張子以外を抽出中")

        ' The kept list follows the same pattern rules, so a pattern here excludes exactly the
        ' paths it would include there.
        _FileList = FileListAppointExtnsionGet(p_FileLists, p_FileTypes)

        For Each _FilePath In p_FileLists
            _Hit = False
            For Each _FileName In _FileList
                '針の合わせ込み
                If _FilePath = _FileName Then
                    _Hit = True
                    Exit For
                End If
            Next
            ' A path listed twice in the input is judged separately each time, so its copies are
            ' kept or dropped together.
            If _Hit = False Then
                '合わせ込みが無いものが除外部分として格納される
                _FileList2.Add(_FilePath)
            End If

            'ステータスバー描写
            _file.InterruptProc(c_StandardWaitTime)
        Next
        Return _FileList2

    End Function

    '一時ファイル作成
    Function TempFileNameMake(ByVal p_CopyFLG As Boolean, _
                              Optional ByVal p_CopyFileName As String = "") As String
        ' Picks an unused temporary file name in g_CurrntDir. With p_CopyFLG it also fills that
        ' file with a copy of p_CopyFileName. Without the flag no file is created, so the name is
        ' known to be free only at the moment of the check.
        Dim _tempFile As String
        Dim file_attr As FileAttribute
        Dim AttributesTemp As FileAttribute
        _tempFile = g_CurrntDir + "めもめも４.tmp"
        ' Underscores are appended until no file has the name. For example, if both the base name
        ' and the base name with one underscore exist, the result ends in two underscores.
        Do Until System.IO.File.Exists(_tempFile) = False
            _tempFile = _tempFile + "_"
        Loop

        '一時ファイルのコピーフラグがON 
        If p_CopyFLG Then
            '元ファイルを一時ファイルへコピー
            System.IO.File.Copy(p_CopyFileName, _tempFile)

            '読み込み専用属性をはずす
            AttributesTemp = System.IO.File.GetAttributes(_tempFile)
            ' Clearing only the ReadOnly bit keeps the other attributes that File.Copy carried
            ' over from the source, while letting the copy be written and deleted later.
            file_attr = AttributesTemp And Not FileAttribute.ReadOnly
            System.IO.File.SetAttributes(_tempFile, _
                file_attr)
        End If

        Return _tempFile
    End Function

End Class

Namespace Global.ComShare

    Public Module clsUtil

        ''' <summary>prmDigits 桁未満を切り捨てる。</summary>
        Public Function ToRoundDown(ByVal prmValue As Decimal, ByVal prmDigits As Integer) As Decimal
            ' Example with prmDigits 2: 1.239 × 100 = 123.9, truncated to 123, divided by 100
            ' gives 1.23. Truncate moves toward zero, so -1.239 gives -1.23.
            Dim scale As Decimal = CDec(10 ^ prmDigits)
            Return Math.Truncate(prmValue * scale) / scale
        End Function

        ''' <summary>prmValue を小数 prmDigits 桁に四捨五入する (.5 は 0 から遠い方へ)。</summary>
        Public Function ToHalfAdjust(ByVal prmValue As Double, ByVal prmDigits As Integer) As Double
            ' Example with 0 digits: 2.5 gives 3 and -2.5 gives -3, where the default banker's
            ' rounding would give 2 and -2.
            Return Math.Round(prmValue, prmDigits, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>
        ''' 時数の集計に使う科目番号。基本科目 (prmBaseFlg = 1) は学校共通の教科コード、それ以外は科目連番。
        ''' </summary>
        Public Function 科目連番変換(ByVal prmSubjectCd As Integer, ByVal prmSubjectSeqNo As Integer, ByVal prmBaseFlg As Integer) As Integer
            ' Example: SubjectCd 2, SeqNo 15, BaseFlg 1 gives 2. Any BaseFlg other than 1 gives
            ' 15.
            If prmBaseFlg = 1 Then Return prmSubjectCd
            Return prmSubjectSeqNo
        End Function

        ''' <summary>prmDate の週の月曜日 (日曜日は前の月曜日)</summary>
        Public Function GetMonday(ByVal prmDate As Date) As Date
            ' DayOfWeek counts Sunday as 0. (0+6) Mod 7 = 6 moves Sunday back six days, Monday
            ' moves 0 days, and Saturday moves 5. The time of day is dropped.
            Return prmDate.Date.AddDays(-((CInt(prmDate.DayOfWeek) + 6) Mod 7))
        End Function

        ''' <summary>Shift_JIS のバイトで数えた prmStart (1 から) からの prmLength バイト。</summary>
        Public Function MidB(ByVal prmValue As String, ByVal prmStart As Integer, ByVal prmLength As Integer) As String
            ' Code page 932 is Shift_JIS, where kana and kanji take two bytes.
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim b As Byte() = sjis.GetBytes(prmValue)
            ' prmStart must be at least 1; a start past the end clamps to an empty result.
            ' Example: "aあb" is 4 bytes, and MidB("aあb", 2, 2) gives "あ". A cut through a two-byte
            ' character does not decode back to that character.
            Dim start As Integer = Math.Min(prmStart - 1, b.Length)
            Return sjis.GetString(b, start, Math.Min(prmLength, b.Length - start))
        End Function

        Public Function LeftB(ByVal prmValue As String, ByVal prmLength As Integer) As String
            Return MidB(prmValue, 1, prmLength)
        End Function

        Public Function RightB(ByVal prmValue As String, ByVal prmLength As Integer) As String
            ' Example: "aあb" has 4 bytes. prmLength 3 starts at byte 2 and gives "あb". A length
            ' larger than the byte count starts at 1 and returns the whole string.
            Dim n As Integer = System.Text.Encoding.GetEncoding(932).GetByteCount(prmValue)
            Return MidB(prmValue, Math.Max(1, n - prmLength + 1), prmLength)
        End Function

        Public Function StringToDate(ByVal prmValue As String, ByVal prmFormat As String) As Date
            ' Needs an exact match with prmFormat; any other text throws FormatException.
            Return Date.ParseExact(prmValue, prmFormat, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>prmArray の中の prmValue の位置 (無ければ -1)。</summary>
        Public Function IndexOf(ByVal prmValue As Integer, ByVal prmArray() As Integer) As Integer
            ' Returns the first position when a value appears more than once.
            Return Array.IndexOf(prmArray, prmValue)
        End Function

        ''' <summary>prmArray に prmValue があるか。</summary>
        Public Function InArray(ByVal prmValue As Integer, ByVal prmArray() As Integer) As Boolean
            Return Array.IndexOf(prmArray, prmValue) >= 0
        End Function

        ''' <summary>
        ''' Excel の保存先を聞き、実行ファイルの横の excel フォルダのテンプレート prmTemplate をそこへ写す。
        ''' 写した先のパスを返す (やめたら "")。
        ''' </summary>
        Public Function ExcelSaveFileDialog(ByVal prmOwner As IWin32Window, ByVal prmTemplate As String, ByVal prmFileName As String) As String
            ' If the user cancels, "" is returned and nothing is copied.
            Using dlg As New SaveFileDialog With {.FileName = prmFileName, .Filter = "Excel ブック (*.xlsx)|*.xlsx", .OverwritePrompt = True}
                If dlg.ShowDialog(prmOwner) <> DialogResult.OK Then Return String.Empty
                ' The template comes from the "excel" folder under the application base directory
                ' and overwrites any file at the chosen path.
                IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "excel", prmTemplate), dlg.FileName, True)
                Return dlg.FileName
            End Using
        End Function

        ''' <summary>行・列 (1 から) を A1 形式にする。例: (1, 20) は "T1"。</summary>
        Public Function ExlR1C1ToA1(ByVal prmRow As Integer, ByVal prmCol As Integer) As String
            Dim s As String = String.Empty
            Do While prmCol > 0
                ' Bijective base 26. Example: column 28 gives (27 Mod 26) = 1, so "B", then column
                ' (27 \ 26) = 1 gives "A", for "AB". Column 20 gives "T". A column of 0 or less
                ' leaves only the row number.
                s = ChrW(AscW("A"c) + (prmCol - 1) Mod 26) & s
                prmCol = (prmCol - 1) \ 26
            Loop
            Return s & prmRow.ToString()
        End Function

        ''' <summary>範囲の A1 形式。例: (3, 2, 5, 2) は "B3:B5"。</summary>
        Public Function ExlR1C1ToA1(ByVal prmRow1 As Integer, ByVal prmCol1 As Integer, ByVal prmRow2 As Integer, ByVal prmCol2 As Integer) As String
            ' Joins the two cells with ":"; the order is not normalized.
            Return ExlR1C1ToA1(prmRow1, prmCol1) & ":" & ExlR1C1ToA1(prmRow2, prmCol2)
        End Function

    End Module

End Namespace

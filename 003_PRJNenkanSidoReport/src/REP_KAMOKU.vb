' Groups one subject's units (TANGEN) and per-month plans (YOTEI) and writes them into an Excel
' sheet through ExcelUtility as bordered blocks of cells. SeqNo1 picks the data source throughout:
' zero uses the YOTEI entry for each month, and any other value uses the units that have nonzero
' hours in MonthJisuu for that month. TangenInMonth is the shared filter, and it also writes
' PrintJisuu on each unit it returns, which the output code then sums into month totals.
' GetDataCount sizes the block, the first OutputExcel overload stores the block's rows in R1 and
' R2, and the header overload stores its columns in C1 and C2 for the last overload to reuse.
Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComShare.clsUtil
Imports PRJ_NenkanSidoReport.NenkanSidoConst
Imports PRJ_NenkanSidoReport.NenkanSidoGlobals
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Excel = AdvanceSoftware.ExcelCreator

Public Class REP_KAMOKU
    ''' <summary>
    ''' Only its Nen is read here, as the year for the jisuu and junkyo lookups and for
    ''' TangenDotokuText, so it must be set before those run.
    ''' </summary>
    Public Property KMK As JD_MSUBJECT
    Public Property KamokuNm As String = String.Empty
    Public Property SubjectCd As Integer = 0
    ''' <summary>
    ''' Zero switches every output and row count in this class to YOTEI instead of TANGEN; 標準時数 also
    ''' uses it as a lookup key for one teacher type.
    ''' </summary>
    Public Property SeqNo1 As Integer = 0
    Public Property SeqNo2 As Integer = 0
    ''' <summary>
    ''' An empty value or "99" makes the header overloads print only KamokuNm in merged cells; any
    ''' other value also prints SeiNm beside or below it.
    ''' </summary>
    Public Property Junkyo As String = String.Empty
    Public Property SeiNm As String = String.Empty
    Public Property BaseFlg As Integer = 0
    Public Property TANGEN As List(Of REP_TANGEN) = New List(Of REP_TANGEN)
    ''' <summary>
    ''' Keyed by month number; the plan branches skip months with no entry, except the OutputExcel
    ''' overload that takes pos, which indexes it directly.
    ''' </summary>
    Public Property YOTEI As New Dictionary(Of Integer, WK_YOTEI)
    Public Property HyojunJisuu As Decimal = 0
    Public Property TotalJisuu As Integer = 0
    Public Property ForeColor As Color = Color.Black
    Public Property BackColor As Color = Color.White
    Public Property Box As Rectangle
    ''' <summary>
    ''' Indexed by each unit's StartIndex and EndIndex in TangenText and HaveOverFlow; only entries
    ''' with a TAN count toward TukiTangenJisuu.
    ''' </summary>
    Public Property JISU As List(Of WK_JISUU) = New List(Of WK_JISUU)
    Public Property OutputJisuu As List(Of WK_JISUU) = New List(Of WK_JISUU)
    Public Property PrintY As Single = 0
    Public Property PrintH As Single = 0
    Public Property PrintX As Single = 0
    Public Property PrintW As Single = 0
    Public Property PrintFont As Dictionary(Of Integer, Font)
    Public Property PrintHeight As Dictionary(Of Integer, Single)
    Public Property PrintTbx As Dictionary(Of Integer, TextBox)
    Public Property PrintRtx As Dictionary(Of Integer, RichTextBox)
    ''' <summary>
    ''' R1 and R2 are the first and last sheet rows of the subject block, set by the first
    ''' OutputExcel overload; C1 and C2 are the header's column span, set by the header overload and
    ''' read by the overload that takes CL and a row.
    ''' </summary>
    Public Property R1 As Integer = 0
    Public Property R2 As Integer = 0
    Public Property C1 As Integer = 0
    Public Property C2 As Integer = 0
    ''' <summary>
    ''' Returns the first unit whose KYO matches both the unit code and the split number; units
    ''' without KYO are passed over, and Nothing means no match.
    ''' </summary>
    Public Function Find(ByVal strTangenCd As String, ByVal intBunkatuNo As Integer) As REP_TANGEN
        For Each TAN As REP_TANGEN In TANGEN
            If Not TAN.KYO Is Nothing AndAlso TAN.KYO.KyoukashoTangenCd = strTangenCd AndAlso TAN.KYO.BunkatuNo = intBunkatuNo Then
                Return TAN
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Looks for a different unit object with the same unit code as TAN whose BunkatuFlag is off;
    ''' TAN.KYO must not be Nothing, or reading its code throws.
    ''' </summary>
    Public Function Find(ByVal TAN As REP_TANGEN) As REP_TANGEN
        For Each T As REP_TANGEN In TANGEN
            If Not T Is TAN AndAlso Not T.KYO Is Nothing AndAlso T.KYO.KyoukashoTangenCd = TAN.KYO.KyoukashoTangenCd AndAlso Not T.BunkatuFlag Then
                Return T
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Matches on the unit name alone, so when names repeat the first unit in list order wins.
    ''' </summary>
    Public Function Find(ByVal strTangenNm As String) As REP_TANGEN
        For Each TAN As REP_TANGEN In TANGEN
            If TAN.TangenNm = strTangenNm Then
                Return TAN
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The first unit with BunkatuFlag off and the given code; because of AndAlso, KYO is read only
    ''' for units whose flag is off, and each of those must have KYO set.
    ''' </summary>
    Public Function BunkatuMoto(ByVal strTangenCd As String) As REP_TANGEN
        For Each TAN As REP_TANGEN In TANGEN
            If Not TAN.BunkatuFlag AndAlso TAN.KYO.KyoukashoTangenCd = strTangenCd Then
                Return TAN
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Counts slots rather than hours: each JISU entry for the month that is tied to a unit adds
    ''' one, and entries with no TAN are ignored.
    ''' </summary>
    Public Function TukiTangenJisuu(ByVal intMonth As Integer) As Integer
        Dim intResult As Integer = 0

        For Each J As WK_JISUU In JISU
            If J.MONTH = intMonth AndAlso Not J.TAN Is Nothing Then
                intResult += 1
            End If
        Next

        Return intResult
    End Function
    ''' <summary>
    ''' Side effect: each returned unit gets PrintJisuu set to its hours for this month, so a call
    ''' for another month overwrites it; units that lack the month or have zero hours are left out
    ''' and keep their old PrintJisuu.
    ''' </summary>
    Public Overridable Function TangenInMonth(ByVal intMonth As Integer) As List(Of REP_TANGEN)
        Dim lstResult As New List(Of REP_TANGEN)

        For Each TAN As REP_TANGEN In TANGEN
            If Not TAN.MonthJisuu.ContainsKey(intMonth) Then
                '印刷月の中にない
            Else
                If TAN.MonthJisuu(intMonth) = 0 Then
                    '単元時数は0
                Else
                    TAN.PrintJisuu = TAN.MonthJisuu(intMonth)
                    lstResult.Add(TAN)
                End If
            End If
        Next

        Return lstResult
    End Function

    ''' <summary>
    ''' If Jisuu carries fractions, CInt rounds the running total after each addition with banker's
    ''' rounding, so 0 + 0.5 gives 0 and then 0 + 1.5 gives 2.
    ''' </summary>
    Public Function TangenTotalJisuu() As Integer
        Dim intResult As Integer = 0
        Dim T As REP_TANGEN

        For Each T In TANGEN
            intResult = CInt(intResult + T.Jisuu)
        Next
        Return intResult
    End Function
    ''' <summary>
    ''' True when some other unit's BunkatuMoto is this very TAN object; this is a reference
    ''' comparison, not a comparison of codes.
    ''' </summary>
    Public Function Is分割元(ByVal TAN As REP_TANGEN) As Boolean
        For Each T As REP_TANGEN In TANGEN
            If Not T Is TAN AndAlso T.BunkatuMoto Is TAN Then
                Return True
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Stops at the first unit with at least one Dotoku id; an empty TANGEN gives False.
    ''' </summary>
    Public Function HaveDotoku() As Boolean
        For Each TAN As REP_TANGEN In TANGEN
            If TAN.Dotoku.Count > 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    '合計分を取得
    Public Function TangenJisuu(ByVal lstMonth As List(Of Integer)) As Decimal
        ' Adds the totals for each listed month; because each call goes through TangenInMonth,
        ' PrintJisuu afterwards holds the values for the last month in the list.
        Dim dcmCount As Decimal = 0
        Dim intMonth As Integer

        For Each intMonth In lstMonth
            dcmCount += TangenJisuu(intMonth)
        Next

        Return dcmCount
    End Function

    ''' <summary>
    ''' Sums the month's hours over the units that TangenInMonth keeps; units with 3, 0 and 2 hours
    ''' give 5, the zero unit having been filtered out.
    ''' </summary>
    Public Function TangenJisuu(ByVal intMonth As Integer) As Decimal
        Dim T As REP_TANGEN
        Dim dcmCount As Decimal = 0
        For Each T In TangenInMonth(intMonth)
            dcmCount += T.MonthJisuu(intMonth)
        Next
        Return dcmCount
    End Function
    ''' <summary>
    ''' For each unit with Dotoku ids, adds a "●" line with the unit name and then one "NERAI NAME"
    ''' line per id that Pickup finds for intNen; ids not found add nothing, and units without
    ''' Dotoku are skipped.
    ''' </summary>
    Public Function TangenDotokuText(ByVal intNen As Integer, ByVal intMonth As Integer) As String
        Dim strResult As String = String.Empty
        Dim Tan As REP_TANGEN
        Dim DK As ComSys.SY_DOTOKU_NAIYO_KOMOKU
        Dim intDotoku As Integer

        ' Going through TangenInMonth limits the text to units with hours this month and also
        ' resets their PrintJisuu to this month.
        For Each Tan In TangenInMonth(intMonth)
            If Tan.Dotoku.Count = 0 Then
                '道徳が紐づいていない
            Else
                ' Line breaks go only between entries, so the result has no leading or trailing
                ' vbCrLf, and an empty result means no unit qualified.
                If Not String.IsNullOrEmpty(strResult) Then strResult &= vbCrLf
                strResult &= "●" & Tan.TangenNm
                For Each intDotoku In Tan.Dotoku
                    DK = G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen, intDotoku)
                    If Not DK Is Nothing Then
                        If Not String.IsNullOrEmpty(strResult) Then strResult &= vbCrLf
                        strResult &= DK.NERAI & " " & DK.NAME
                    End If
                Next
            End If
        Next
        Return strResult
    End Function
    ''' <summary>
    ''' Lists each unit whose Dotoku contains intId as "●name/month". The months come from the JISU
    ''' entries at StartIndex and EndIndex, so months 4 and 6 give "/4月～6月" and equal months give
    ''' just "/4月". A unit with StartIndex -1, or whose first entry is OverFlow, falls back to
    ''' prmMonth.LastMonth.
    ''' </summary>
    Public Function TangenText(ByVal prmMonth As DIC_REP_MONTH, ByVal intId As Integer) As String
        Dim intMonth As Integer = prmMonth.LastMonth
        Dim strResult As String = String.Empty
        Dim TAN As REP_TANGEN
        Dim JS, JZ As WK_JISUU
        For Each TAN In TANGEN
            If Not TAN.Dotoku.Contains(intId) Then
                '道徳を含まない
            Else
                If Not String.IsNullOrEmpty(strResult) Then strResult &= vbCrLf
                If TAN.StartIndex <> -1 Then
                    JS = JISU(TAN.StartIndex)
                    ' EndIndex is read only when StartIndex is not -1, and it must then also be a
                    ' valid JISU index.
                    JZ = JISU(TAN.EndIndex)
                    If Not JS.OverFlow Then
                        strResult &= "●" & TAN.TangenNm & "/" & JS.MONTH.ToString & "月"
                        If JS.MONTH <> JZ.MONTH Then strResult &= "～" & JZ.MONTH.ToString & "月"
                    Else
                        strResult &= "●" & TAN.TangenNm & "/" & intMonth.ToString & "月"
                    End If
                Else
                    strResult &= "●" & TAN.TangenNm & "/" & intMonth.ToString & "月"
                End If
            End If
        Next
        Return strResult
    End Function
    ''' <summary>
    ''' True as soon as one unit has no start slot (StartIndex -1) or starts on an OverFlow entry;
    ''' JISU must cover every StartIndex that is not -1.
    ''' </summary>
    Public Function HaveOverFlow() As Boolean
        For Each TAN As REP_TANGEN In TANGEN
            If TAN.StartIndex = -1 Then
                Return True
            Else
                If JISU(TAN.StartIndex).OverFlow Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Compares G_TeacherKbn as text with the A1情報教育 id: on a match the month hours for KMK.Nen are
    ''' read with SeqNo1 as the key, and otherwise with SeqNo2.
    ''' </summary>
    Public Function 標準時数(ByVal CL As CL, ByVal lstMonth As List(Of Integer)) As Decimal
        Dim dcmResult As Decimal = 0

        'ここもシーケンス（小数点付き）
        If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.A1情報教育) Then
            dcmResult = CL.L_JD_JISUU.GetTukiJisuu(KMK.Nen, SeqNo1, lstMonth)
        Else
            dcmResult = CL.L_JD_JISUU.GetTukiJisuu(KMK.Nen, SeqNo2, lstMonth)
        End If
        Return dcmResult
    End Function
    ''' <summary>
    ''' Returns the largest per-month row count as an Integer in an Object, without the floor of
    ''' three or the extra total row that GetDataCount adds.
    ''' </summary>
    Public Function GetMaxLines(ByVal lstMonth As List(Of Integer)) As Object
        Dim intResult As Integer = 0
        Dim YO As WK_YOTEI
        Dim tmpMonth As Integer
        Dim tmpList As List(Of REP_TANGEN)

        For Each tmpMonth In lstMonth
            If SeqNo1 = 0 Then
                If YOTEI.ContainsKey(tmpMonth) Then
                    YO = YOTEI(tmpMonth)
                    If YO.Count > intResult Then
                        intResult = YO.Count
                    End If
                End If
            Else
                ' Reusing TangenInMonth here also overwrites PrintJisuu for each month it visits.
                tmpList = TangenInMonth(tmpMonth)
                If tmpList.Count > intResult Then
                    intResult = tmpList.Count
                End If

            End If
        Next
        Return intResult
    End Function

    ''' <summary>
    ''' Writes the whole subject block from intRow down: the row count comes from GetDataCount,
    ''' every row gets height sngHeight, and each printable month gets a thin box from R1 to R2
    ''' across its columns before its content is written.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer), ByVal sngHeight As Single, ByVal blnDotoku As Boolean, ByVal intRow As Integer)
        R1 = intRow
        ' With at most 2 units in any month and 合計 output on, GetDataCount gives 3, so intRow 10
        ' yields R2 = 12.
        R2 = intRow + GetDataCount(lstMonth) - 1
        xls.SetKamokuName(R1, R2, 1, KamokuNm)
        Dim intRow2 As Integer
        For intRow2 = R1 To R2
            xls(intRow2) = sngHeight
        Next

        With xls
            Dim YO As WK_YOTEI
            Dim intMonth2 As Integer
            Dim RM As REP_MONTH
            Dim dcmMonthTangen As Decimal
            Dim intMonth As Integer
            Dim lstTangen As List(Of REP_TANGEN)
            Dim intRow3 As Integer
            Dim TAN As REP_TANGEN
            Dim strJisuu As ComClass.JISUU_STRING
            Dim intRow4 As Integer
            If SeqNo1 = 0 Then
                '予定
                For Each intMonth2 In lstMonth
                    If Not YOTEI.ContainsKey(intMonth2) Then
                        '月がない
                    Else
                        RM = prnMonth(intMonth2)
                        ' A month with zero class days is left without a box or content unless
                        ' C_授業日数ゼロ月 is set.
                        If C_授業日数ゼロ月 OrElse RM.DAYS <> 0 Then
                            xls.Box(R1, RM.C1, R2, RM.C2, Excel.BorderStyle.Thin)
                            YO = YOTEI(intMonth2)
                            YO.OutputExcel1(xls, blnDotoku, R1, R2, RM.C1)
                        End If
                    End If
                Next
            Else
                '単元
                For Each intMonth In lstMonth
                    dcmMonthTangen = 0
                    RM = prnMonth(intMonth)
                    If C_授業日数ゼロ月 OrElse RM.DAYS <> 0 Then
                        ' This call also sets PrintJisuu for intMonth on each unit, and the month
                        ' sum below depends on it.
                        lstTangen = TangenInMonth(intMonth)
                        xls.Box(R1, RM.C1, R2, RM.C2, Excel.BorderStyle.Thin)
                        ' Units go one per row from R1; GetDataCount reserved rows for the busiest
                        ' month, plus the total row when needed.
                        intRow3 = R1
                        For Each TAN In lstTangen
                            TAN.OutputExcel(xls, blnDotoku, intRow3, RM.C1)
                            dcmMonthTangen += TAN.PrintJisuu
                            intRow3 += 1
                        Next
                        ' The total goes on the last row R2, with the title in the first month
                        ' column and the hours in the third; the merge and alignment run even when
                        ' the month has no units, so that row is formatted but left blank.
                        If P_合計出力 Then
                            If lstTangen.Count > 0 Then
                                .SetValue(R2, RM.C1, R2, RM.C1, True, False, P_合計タイトル)
                                strJisuu = New JISUU_STRING(dcmMonthTangen, P_標準時数分数, P_時数表記)
                                .SetValue(R2, RM.C1 + 2, R2, RM.C1 + 2, False, False, strJisuu.OneLine)
                            End If
                            .CellMerge(R2, RM.C1, R2, RM.C1 + 1)
                            .HorizontalAlignment(R2, RM.C1) = Excel.HorizontalAlignment.Center
                            .VerticalAlignment(R2, RM.C1) = Excel.VerticalAlignment.Center
                            .HorizontalAlignment(R2, RM.C1 + 2) = Excel.HorizontalAlignment.Center
                            .VerticalAlignment(R2, RM.C1 + 2) = Excel.VerticalAlignment.Center
                        End If
                        ' With Dotoku the first column is its own narrow column, matching the
                        ' header where it holds ◆, so it gets a separate hair divider.
                        If blnDotoku Then
                            xls.Right(R1, RM.C1, R2, RM.C1, Excel.BorderStyle.Hair)
                        End If
                        xls.Right(R1, RM.C1 + 1, R2, RM.C1 + 1, Excel.BorderStyle.Hair)
                        ' Hair lines go under each row except R2, whose bottom edge is already
                        ' covered by the thin box.
                        For intRow4 = R1 To R2 - 1
                            xls.Under(intRow4, RM.C1, intRow4, RM.C2, Excel.BorderStyle.Hair)
                        Next
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the subject's two header rows at intRow and intRow + 1 and records their column span
    ''' in C1 and C2. In plan mode the name takes one column merged over both rows; in unit mode the
    ''' name spans intStartCol to intStartCol + 2 and the second row holds the column labels.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal blnDotoku As Boolean, ByVal intRow As Integer, ByVal intStartCol As Integer)
        Dim intRow2 As Integer = intRow + 1
        Dim intCol1 As Integer = 0
        Dim intCol2 As Integer = 0
        Dim intCol3 As Integer = intStartCol + 2
        With xls
            If SeqNo1 = 0 Then
                '予定での出力
                C1 = intStartCol
                C2 = intStartCol
                .CellMerge(intRow, C1, intRow2, C1)
                .SetValue(intRow, C1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, C1) = Excel.HorizontalAlignment.Center
                .VerticalAlignment(intRow, C1) = Excel.VerticalAlignment.Center
                .BackColor(intRow, C1) = P_月など背景色
                xls.Box(intRow, C1, intRow2, C1, Excel.BorderStyle.Thin)
            Else
                '単元での出力
                C1 = intStartCol
                C2 = intCol3
                ' With Dotoku, ◆ takes the first column and the 単元 label the second; without it,
                ' intCol1 stays 0 and is not used, and the label sits in the first column merged
                ' with the second.
                If blnDotoku Then
                    intCol1 = C1
                    intCol2 = C1 + 1
                Else
                    intCol1 = 0
                    intCol2 = C1
                End If
                .CellMerge(intRow, C1, intRow, C2)
                .Box(intRow, C1, intRow, C2, Excel.BorderStyle.Thin)
                .SetValue(intRow, C1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, C1) = Excel.HorizontalAlignment.Center
                .VerticalAlignment(intRow, C1) = Excel.VerticalAlignment.Center
                .BackColor(intRow, C1) = P_月など背景色

                If Not blnDotoku Then
                    .Cell(ExlR1C1ToA1(intRow2, C1, intRow2, C1 + 1)).Attr.MergeCells = True
                End If
                '道徳のダイヤ
                If blnDotoku Then
                    .SetValue(intRow2, intCol1, False, False, "◆")
                    .HorizontalAlignment(intRow2, intCol1) = Excel.HorizontalAlignment.Center
                    .VerticalAlignment(intRow2, intCol1) = Excel.VerticalAlignment.Center
                    .BackColor(intRow2, intCol1) = P_月など背景色
                    .Right(intRow2, intCol1, Excel.BorderStyle.Hair)
                End If

                '単元名タイトル
                .SetValue(intRow2, intCol2, False, False, "単元")
                .HorizontalAlignment(intRow2, intCol2) = Excel.HorizontalAlignment.Center
                .VerticalAlignment(intRow2, intCol2) = Excel.VerticalAlignment.Center
                .BackColor(intRow2, intCol2) = P_月など背景色

                ' This divider after the second column is drawn in both cases and separates the
                ' label area from the 時 column.
                .Right(intRow2, C1 + 1, Excel.BorderStyle.Hair)
                .SetValue(intRow2, intCol3, False, False, "時")
                .HorizontalAlignment(intRow2, intCol3) = Excel.HorizontalAlignment.Center
                .VerticalAlignment(intRow2, intCol3) = Excel.VerticalAlignment.Center
                .BackColor(intRow2, intCol3) = P_月など背景色
                .Box(intRow2, C1, intRow2, C2, Excel.BorderStyle.Thin)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Writes one month's cells between intRow1 and intRow2 from intStartCol, without the box or
    ''' row heights that the first overload draws; plan mode returns quietly when the month has no
    ''' YOTEI entry.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal intMonth As Integer, ByVal blnDotoku As Boolean, ByVal intRow1 As Integer, ByVal intRow2 As Integer, ByVal intStartCol As Integer)
        Dim YO As WK_YOTEI
        If SeqNo1 = 0 Then
            'A1号出力
            If Not YOTEI.ContainsKey(intMonth) Then
                Exit Sub
            End If
            YO = YOTEI(intMonth)

            '時数を出力
            'AtteSuu、FirstGyoについて個別に処理する必要がある
            YO.OutputExcel2(xls, blnDotoku, intRow1, intRow1, intStartCol)

        Else
            'A1号以外出力
            Dim lstTangen As List(Of REP_TANGEN)
            ' PrintJisuu on each unit is set here for intMonth and read by the sum below.
            lstTangen = TangenInMonth(intMonth)

            Dim intRow3 As Integer = intRow1
            Dim TAN As REP_TANGEN

            Dim dcmMonthTangen As Decimal = 0
            For Each TAN In lstTangen
                TAN.OutputExcel(xls, blnDotoku, intRow3, intStartCol)
                dcmMonthTangen += TAN.PrintJisuu
                intRow3 += 1
            Next

            '合計出力
            If P_合計出力 Then
                ' As in the block overload, the title and value are written only when the month
                ' has units, but the total row is merged and aligned either way.
                If lstTangen.Count > 0 Then
                    xls.SetValue(intRow2, intStartCol, intRow2, intStartCol + 1, True, False, P_合計タイトル)
                    Dim strJisuu As New JISUU_STRING(dcmMonthTangen, P_標準時数分数, P_時数表記)
                    xls.SetValue(intRow2, intStartCol + 2, intRow2, intStartCol + 2, False, False, strJisuu.OneLine)
                End If
                xls.CellMerge(intRow2, intStartCol, intRow2, intStartCol + 1)
                xls.HorizontalAlignment(intRow2, intStartCol) = Excel.HorizontalAlignment.Center
                xls.VerticalAlignment(intRow2, intStartCol) = Excel.VerticalAlignment.Center
                xls.HorizontalAlignment(intRow2, intStartCol + 2) = Excel.HorizontalAlignment.Center
                xls.VerticalAlignment(intRow2, intStartCol + 2) = Excel.VerticalAlignment.Center
            End If

            If blnDotoku Then
                xls.Right(intRow1, intStartCol, intRow2, intStartCol, Excel.BorderStyle.Hair)
            End If
            xls.Right(intRow1, intStartCol + 1, intRow2, intStartCol + 1, Excel.BorderStyle.Hair)
            ' Hair lines under every row except intRow2; intRow3 is reused as the loop variable
            ' after the unit rows are done.
            For intRow3 = intRow1 To intRow2 - 1
                xls.Under(intRow3, intStartCol, intRow3, intStartCol + 2, Excel.BorderStyle.Hair)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes one row for the subject in a time-series layout: the name goes in column 1, or in
    ''' columns 1 and 2 together with SeiNm when Junkyo is set and not "99", and then each month
    ''' gets either the plan's own output, placed with pos, or the unit and Dotoku text.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal CL As CL, ByVal intNen As Integer, ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer), ByVal intRow As Integer, ByVal pos As List(Of Integer()))
        Dim S As JD_SYUUAN_JUNKYO = CL.L_JD_SYUUAN_JUNKYO.Pickup(intNen, SubjectCd)

        With xls
            ' Without Junkyo the name is merged across both label columns; otherwise a hair
            ' divider separates the name from SeiNm.
            If String.IsNullOrEmpty(Junkyo) OrElse Junkyo = "99" Then
                .CellMerge(intRow, 1, intRow, 2)
                .SetValue(intRow, 1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, 1) = Excel.HorizontalAlignment.Left
                .VerticalAlignment(intRow, 1) = Excel.VerticalAlignment.Center
                .BackColor(intRow, 1) = P_月など背景色
            Else
                .Right(intRow, 1, Excel.BorderStyle.Hair)
                .SetValue(intRow, 1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, 1) = Excel.HorizontalAlignment.Left
                .VerticalAlignment(intRow, 1) = Excel.VerticalAlignment.Center
                .BackColor(intRow, 1) = P_月など背景色
                .SetValue(intRow, 2, False, False, SeiNm)
                .HorizontalAlignment(intRow, 2) = Excel.HorizontalAlignment.Left
                .VerticalAlignment(intRow, 2) = Excel.VerticalAlignment.Center
                .BackColor(intRow, 2) = P_月など背景色
            End If

            Dim intMonth As Integer
            Dim YO As WK_YOTEI
            Dim RM As REP_MONTH
            If SeqNo1 = 0 Then
                '予定
                For Each intMonth In lstMonth
                    ' YOTEI is indexed directly here, so each month in lstMonth must have an
                    ' entry.
                    YO = YOTEI(intMonth)
                    YO.OutputExcel(xls, prnMonth, intMonth, intRow, pos)
                Next
            Else
                '単元名
                For Each intMonth In lstMonth
                    RM = prnMonth(intMonth)
                    If C_授業日数ゼロ月 OrElse RM.DAYS <> 0 Then
                        ' The Dotoku lookup inside TangenDotokuText uses KMK.Nen as the year, and
                        ' a month with no qualifying units gets an empty cell.
                        .SetValue(intRow, RM.C1, False, False, TangenDotokuText(KMK.Nen, intMonth))
                        .FontSize(intRow, RM.C1) = E_道徳時系列単元フォントサイズ
                        .HorizontalAlignment(intRow, RM.C1) = Excel.HorizontalAlignment.Left
                        .VerticalAlignment(intRow, RM.C1) = Excel.VerticalAlignment.Top
                    End If
                Next
            End If


        End With
    End Sub
    ''' <summary>
    ''' Writes the subject header in column C1 over the three rows from intRow; C1 must already have
    ''' been set by the header overload.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal CL As CL, ByVal intRow As Integer)
        Dim S As JD_SYUUAN_JUNKYO = CL.L_JD_SYUUAN_JUNKYO.Pickup(KMK.Nen, SubjectCd)
        '印字予定の教科を設定
        With xls
            ' Without Junkyo the name is merged over all three rows; otherwise it takes the first
            ' row above a hair line, and SeiNm fills the merged second and third rows.
            If String.IsNullOrEmpty(Junkyo) OrElse Junkyo = "99" Then
                .CellMerge(intRow, C1, intRow + 2, C1)
                .SetValue(intRow, C1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, C1) = Excel.HorizontalAlignment.Center
                .VerticalAlignment(intRow, C1) = Excel.VerticalAlignment.Center
                .BackColor(intRow, C1) = P_月など背景色
            Else
                .CellMerge(intRow + 1, C1, intRow + 2, C1)
                .Under(intRow, C1, Excel.BorderStyle.Hair)
                .SetValue(intRow, C1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, C1) = Excel.HorizontalAlignment.Center
                .VerticalAlignment(intRow, C1) = Excel.VerticalAlignment.Center
                .BackColor(intRow, C1) = P_月など背景色
                .SetValue(intRow + 1, C1, False, False, SeiNm)
                .HorizontalAlignment(intRow + 1, C1) = Excel.HorizontalAlignment.Center
                .VerticalAlignment(intRow + 1, C1) = Excel.VerticalAlignment.Center
                .BackColor(intRow + 1, C1) = P_月など背景色
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns the rows the subject block needs: the largest per-month count of plan entries or of
    ''' units with hours, never less than 3. Counts of 1, 4 and 2 give 4, or 5 when the unit total
    ''' row is added.
    ''' </summary>
    Public Function GetDataCount(ByVal lstMonth As List(Of Integer)) As Integer
        Dim theResult As Integer = 0
        Dim intMonth As Integer
        Dim intTmp As Integer
        Dim YO As WK_YOTEI
        Dim Tan As REP_TANGEN

        For Each intMonth In lstMonth
            intTmp = 0
            If SeqNo1 = 0 Then
                If Not YOTEI.ContainsKey(intMonth) Then
                Else
                    YO = YOTEI(intMonth)
                    intTmp = YO.Count
                End If
            Else
                For Each Tan In TangenInMonth(intMonth)
                    intTmp += 1
                Next
            End If
            If intTmp > theResult Then theResult = intTmp
        Next

        '行数の補正
        If P_合計出力 AndAlso SeqNo1 <> 0 Then
            ' Below 3 the floor already leaves the third row free for the total, so only counts of
            ' 3 or more gain an extra row.
            If theResult < 3 Then
                theResult = 3
            Else
                theResult += 1
            End If
        Else
            If theResult < 3 Then
                theResult = 3
            End If
        End If
        Return theResult
    End Function
    ''' <summary>
    ''' True when any unit with at least one MonthJisuu entry lists intId in Bunrii; units with no
    ''' month entries are ignored even if they carry the id.
    ''' </summary>
    Function HaveBunrui(ByVal intId As Integer) As Boolean
        For Each TAN As REP_TANGEN In TANGEN
            If TAN.MonthJisuu.Count > 0 Then
                If TAN.Bunrii.Contains(intId) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
End Class

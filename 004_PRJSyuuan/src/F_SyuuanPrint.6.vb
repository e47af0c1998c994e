' Sets per-weekday holiday flags on a print data row and reformats date strings for the same form.
' fncSetHoliday walks a seven-entry array of date strings. It tests each date against the term
' boundaries held in C_TC_PERIOD.FindData, choosing the term from the module-level value
' mdlSyuuanPrint.m_intGakki. A day that matches none of those tests takes its flag from the
' schedule lookup C_TC_YOTEI.FindData. Both lookups and m_intGakki must already hold the current
' term's data before fncSetHoliday runs. fncGetDateFormat is independent: it slices an
' eight-character year-month-day string into one of four output layouts.
Imports PRJ_Syuuan.Const.Const_Syuuan_Main


Imports ComSpread.clsSp2
Imports ComDB

Imports ComTeacher.LIST_TC_PERIOD
Imports ComTeacher.LIST_TC_YOTEI

Partial Public Class F_SyuuanPrint
    Inherits ComControl.ComHimaSubForm

#Region "関数"


#Region "休日の設定を行う"
    '********************************************************************************
    '*  処理概要   :休日の設定を行う                                                *
    '*  戻り       :dtSyuuan(DataRow型)                                              *
    '*  引数       :①dtSyuuan   (ByVal DataRow型)                                   *
    '*  備考       :なし                                                    　          *
    '********************************************************************************
    Private Function fncSetHoliday(ByVal dtSyuuan As DataRow, ByVal lastMonth As String, ByVal dateArray() As String) As DataRow
        ' Writes one column per entry of dateArray into dtSyuuan and returns that same DataRow
        ' reference. Callers can chain the result or ignore it, because the row passed in is
        ' modified in place.
        Dim intTargetHoliday As Integer
        Dim strLastMonthEnd As String
        Dim strYoubiDate As String
        Dim strDate As String
        Dim strDate2 As String

        Dim strYoubi As String
        Dim youbiCompare As Boolean = False
        Dim dateCompare As Boolean = False


        strYoubiDate = ""
        strDate = ""
        strDate2 = ""

        Dim blnRtn As Boolean
        Dim holidayCompare As Boolean = False

        ' Gakisei is read once and decides the branch for every day. A value of 0 selects the
        ' rules that also consult the fourth period pair. Any other value uses only the three term
        ' pairs.
        Dim i_GakkiSiteiFlg As Integer = C_TC_PERIOD.FindData.Gakisei

        ' All term bounds are compared to dateArray entries with String.CompareTo rather than as
        ' dates. Character order matches calendar order only when both sides use the same
        ' fixed-width, zero-padded digit layout. For example, an eight-digit value sorts correctly
        ' against another eight-digit value, but not against a slash-separated one.
        Dim strTerm1 As String = C_TC_PERIOD.FindData.Period1F                              '1学期
        Dim strTerm2 As String = C_TC_PERIOD.FindData.Period1T
        Dim strTerm3 As String = C_TC_PERIOD.FindData.Period2F                              '2学期
        Dim strTerm4 As String = C_TC_PERIOD.FindData.Period2T
        Dim strTerm5 As String = C_TC_PERIOD.FindData.Period3F                              '3学期
        Dim strTerm6 As String = C_TC_PERIOD.FindData.Period3T
        ' These stay empty unless Gakisei is 0, and only the Gakisei = 0 branch reads them.
        Dim strSpecialTerm7 As String = ""
        Dim strSpecialTerm8 As String = ""

        If i_GakkiSiteiFlg = 0 Then  'ｺﾝﾎﾞに存在しなかった場合(0)

            strSpecialTerm7 = C_TC_PERIOD.FindData.Period4F                              'それ以外の学期
            strSpecialTerm8 = C_TC_PERIOD.FindData.Period4T

        End If

        ' idx selects both the dateArray element and the destination column: 0 GetuHoliday, 1
        ' KaHoliday, 2 SuiHoliday, 3 MokuHoliday, 4 KinHoliday, 5 DoHoliday, 6 NichiHoliday.
        ' dateArray must hold at least seven entries, or index 6 raises IndexOutOfRangeException.
        For idx As Integer = 0 To 6

            ' The three flags are reset on every pass so a match on one day cannot carry into the
            ' next day's column.
            youbiCompare = False
            dateCompare = False
            holidayCompare = False

            '****************************************************************
            '休日コンボ情報にしたがい休日設定を行う
            '****************************************************************

            Select Case idx

                ' idx 0 fills GetuHoliday. Each of the seven cases below repeats the same tests,
                ' and only the target column changes.
                Case 0

                    If i_GakkiSiteiFlg = 0 Then 'ｺﾝﾎﾞに存在しなかった場合(0)

                        ' With Gakisei 0 and m_intGakki 1, a day is flagged if it lies inside
                        ' Period3F..Period3T, sorts before Period1F, or sorts after Period1T.
                        ' m_intGakki 2 uses the Period4 pair and the Period2 bounds instead. Any
                        ' other value, including 3, sets no flag here, so the day falls through to
                        ' the schedule lookup.
                        Select Case mdlSyuuanPrint.m_intGakki


                            Case 1

                                ' The range test is inclusive at both ends. Because the day is
                                ' checked first, a day equal to Period3F or Period3T is flagged.
                                ' VB's And evaluates both comparisons, which has no side effect
                                ' here.
                                If dateArray(idx).ToString.CompareTo(strTerm5) >= 0 And dateArray(idx).ToString.CompareTo(strTerm6) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    ' Reached only when the day sorts before the current term's
                                    ' start. A day equal to the start gives CompareTo = 0 and sets
                                    ' no flag.
                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    ' Reached when the day sorts after the current term's end. A
                                    ' day equal to the end is not flagged by this test.
                                    dateCompare = True

                                End If


                            Case 2

                                ' Same inclusive range test as the first case, but against the
                                ' fourth period pair, which is populated only in this branch.
                                If dateArray(idx).ToString.CompareTo(strSpecialTerm7) >= 0 And dateArray(idx).ToString.CompareTo(strSpecialTerm8) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    Else

                        ' With Gakisei not 0, a day is flagged only when it falls outside the
                        ' current term's own start and end pair. m_intGakki 1, 2 and 3 map to the
                        ' first, second and third pair. Any other value leaves every flag False.
                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                ' Worked case: with m_intGakki 1, a day that sorts before Period1F
                                ' sets youbiCompare, and the column becomes 1. A day between
                                ' Period1F and Period1T inclusive sets nothing and goes to the
                                ' schedule lookup.
                                If dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If

                            Case 2

                                If dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                            Case 3

                                ' Term 3 is handled only in this branch. The Gakisei = 0 branch
                                ' above has no Case 3.
                                If dateArray(idx).ToString.CompareTo(strTerm5) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm6) > 0 Then

                                    dateCompare = True

                                End If

                        End Select


                    End If


                    '****************************************************************
                    '指定日−指定曜日
                    '****************************************************************
                    If youbiCompare Or dateCompare Or holidayCompare Then
                        ' Convert.ToInt32(True) is 1, so any of the three flags writes 1. The
                        ' flags record which test matched, but the written value is the same for
                        ' all three.
                        dtSyuuan("GetuHoliday") = Convert.ToInt32(True)
                    Else
                        ' With no term match, the value comes from the schedule entry keyed by the
                        ' same date string. A KyujitsuFlg of -1 is written as 0, and any other
                        ' value is copied unchanged. IIf evaluates both result arguments, so
                        ' FindData runs three times per date on this line. Every date reaching
                        ' here must resolve to an entry object, or reading KyujitsuFlg throws
                        ' NullReferenceException.
                        dtSyuuan("GetuHoliday") = IIf(C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg <> -1, C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg, 0)
                    End If

                ' idx 1 fills KaHoliday, applying exactly the term tests used for idx 0 to
                ' dateArray(1).
                Case 1

                    If i_GakkiSiteiFlg = 0 Then 'ｺﾝﾎﾞに存在しなかった場合(0)

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                ' Inclusive Period3 range check for the second day, evaluated
                                ' before the before-start and after-end tests.
                                If dateArray(idx).ToString.CompareTo(strTerm5) >= 0 And dateArray(idx).ToString.CompareTo(strTerm6) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If


                            Case 2

                                If dateArray(idx).ToString.CompareTo(strSpecialTerm7) >= 0 And dateArray(idx).ToString.CompareTo(strSpecialTerm8) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    Else

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If

                            Case 2

                                If dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                            Case 3

                                If dateArray(idx).ToString.CompareTo(strTerm5) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm6) > 0 Then

                                    dateCompare = True

                                End If

                        End Select


                    End If

                    '****************************************************************
                    '指定日−指定曜日
                    '****************************************************************
                    If youbiCompare Or dateCompare Or holidayCompare Then
                        ' Any term match writes 1, so a schedule KyujitsuFlg is never consulted
                        ' for this day.
                        dtSyuuan("KaHoliday") = Convert.ToInt32(True)
                    Else
                        ' Fallback for the second day: -1 from the schedule becomes 0, and other
                        ' values pass through.
                        dtSyuuan("KaHoliday") = IIf(C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg <> -1, C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg, 0)
                    End If

                ' idx 2 fills SuiHoliday from dateArray(2) with the same rules.
                Case 2 '水

                    If i_GakkiSiteiFlg = 0 Then 'ｺﾝﾎﾞに存在しなかった場合(0)

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm5) >= 0 And dateArray(idx).ToString.CompareTo(strTerm6) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If


                            Case 2

                                ' Fourth-period range for term 2. Both bounds are inclusive.
                                If dateArray(idx).ToString.CompareTo(strSpecialTerm7) >= 0 And dateArray(idx).ToString.CompareTo(strSpecialTerm8) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    Else

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If

                            Case 2

                                If dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                            Case 3

                                If dateArray(idx).ToString.CompareTo(strTerm5) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm6) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    End If


                    '****************************************************************
                    '指定日−指定曜日
                    '****************************************************************
                    If youbiCompare Or dateCompare Or holidayCompare Then

                        ' A matched day is stored as 1 regardless of which of the three flags was
                        ' set.
                        dtSyuuan("SuiHoliday") = Convert.ToInt32(True)

                    Else
                        ' Otherwise the schedule's KyujitsuFlg is stored, with -1 normalised to 0.
                        dtSyuuan("SuiHoliday") = IIf(C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg <> -1, C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg, 0)

                    End If

                ' idx 3 fills MokuHoliday from dateArray(3).
                Case 3

                    If i_GakkiSiteiFlg = 0 Then 'ｺﾝﾎﾞに存在しなかった場合(0)

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm5) >= 0 And dateArray(idx).ToString.CompareTo(strTerm6) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If


                            Case 2

                                If dateArray(idx).ToString.CompareTo(strSpecialTerm7) >= 0 And dateArray(idx).ToString.CompareTo(strSpecialTerm8) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    Else

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If

                            Case 2

                                If dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                            Case 3

                                ' Third-term bounds, used only when Gakisei is not 0: before
                                ' Period3F or after Period3T means flagged.
                                If dateArray(idx).ToString.CompareTo(strTerm5) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm6) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    End If


                    '****************************************************************
                    '指定日−指定曜日
                    '****************************************************************
                    If youbiCompare Or dateCompare Or holidayCompare Then

                        ' Same 1-for-any-match rule as the other columns.
                        dtSyuuan("MokuHoliday") = Convert.ToInt32(True)

                    Else

                        ' The schedule value is used only when no term test fired for this date.
                        dtSyuuan("MokuHoliday") = IIf(C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg <> -1, C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg, 0)

                    End If

                ' idx 4 fills KinHoliday from dateArray(4).
                Case 4

                    If i_GakkiSiteiFlg = 0 Then 'ｺﾝﾎﾞに存在しなかった場合(0)

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm5) >= 0 And dateArray(idx).ToString.CompareTo(strTerm6) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If


                            Case 2

                                ' Fourth-period range for term 2. A day inside it is flagged even
                                ' when it also lies within Period2F..Period2T.
                                If dateArray(idx).ToString.CompareTo(strSpecialTerm7) >= 0 And dateArray(idx).ToString.CompareTo(strSpecialTerm8) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    Else

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If

                            Case 2

                                If dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                            Case 3

                                If dateArray(idx).ToString.CompareTo(strTerm5) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm6) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    End If


                    '****************************************************************
                    '指定日−指定曜日
                    '****************************************************************
                    If youbiCompare Or dateCompare Or holidayCompare Then

                        ' Written as 1 on any match.
                        dtSyuuan("KinHoliday") = Convert.ToInt32(True)

                    Else

                        ' Fallback to the schedule flag, with -1 mapped to 0.
                        dtSyuuan("KinHoliday") = IIf(C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg <> -1, C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg, 0)

                    End If

                ' idx 5 fills DoHoliday from dateArray(5).
                Case 5

                    If i_GakkiSiteiFlg = 0 Then 'ｺﾝﾎﾞに存在しなかった場合(0)

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                ' Period3 range test for term 1. A day inside it is flagged even
                                ' when it also lies between Period1F and Period1T.
                                If dateArray(idx).ToString.CompareTo(strTerm5) >= 0 And dateArray(idx).ToString.CompareTo(strTerm6) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If


                            Case 2

                                If dateArray(idx).ToString.CompareTo(strSpecialTerm7) >= 0 And dateArray(idx).ToString.CompareTo(strSpecialTerm8) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    Else

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If

                            Case 2

                                If dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                            Case 3

                                If dateArray(idx).ToString.CompareTo(strTerm5) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm6) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    End If


                    '****************************************************************
                    '指定日−指定曜日
                    '****************************************************************
                    If youbiCompare Or dateCompare Or holidayCompare Then

                        ' Written as 1 on any match.
                        dtSyuuan("DoHoliday") = Convert.ToInt32(True)

                    Else

                        ' Otherwise the schedule flag is used, with -1 mapped to 0.
                        dtSyuuan("DoHoliday") = IIf(C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg <> -1, C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg, 0)

                    End If

                ' idx 6 is the last pass and fills NichiHoliday from dateArray(6).
                Case 6

                    If i_GakkiSiteiFlg = 0 Then 'ｺﾝﾎﾞに存在しなかった場合(0)

                        Select Case mdlSyuuanPrint.m_intGakki

                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm5) >= 0 And dateArray(idx).ToString.CompareTo(strTerm6) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If


                            Case 2

                                If dateArray(idx).ToString.CompareTo(strSpecialTerm7) >= 0 And dateArray(idx).ToString.CompareTo(strSpecialTerm8) <= 0 Then

                                    holidayCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    Else

                        Select Case mdlSyuuanPrint.m_intGakki

                            ' A day outside the first term's pair is flagged, and a day inside it
                            ' falls through to the schedule.
                            Case 1

                                If dateArray(idx).ToString.CompareTo(strTerm1) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm2) > 0 Then

                                    dateCompare = True

                                End If

                            Case 2

                                If dateArray(idx).ToString.CompareTo(strTerm3) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm4) > 0 Then

                                    dateCompare = True

                                End If

                            Case 3

                                If dateArray(idx).ToString.CompareTo(strTerm5) < 0 Then

                                    youbiCompare = True

                                ElseIf dateArray(idx).ToString.CompareTo(strTerm6) > 0 Then

                                    dateCompare = True

                                End If

                        End Select

                    End If


                    '****************************************************************
                    '指定日−指定曜日
                    '****************************************************************
                    If youbiCompare Or dateCompare Or holidayCompare Then

                        ' Written as 1 on any match, as for the other six columns.
                        dtSyuuan("NichiHoliday") = Convert.ToInt32(True)

                    Else

                        ' Last fallback write. After this, all seven columns on dtSyuuan have been
                        ' set.
                        dtSyuuan("NichiHoliday") = IIf(C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg <> -1, C_TC_YOTEI.FindData(dateArray(idx).ToString).KyujitsuFlg, 0)

                    End If

            End Select


        Next

        ' Returns the same row object that was passed in, now carrying all seven columns.
        Return dtSyuuan

    End Function
#End Region

#Region "'---------------------------------------------------------------------------"
    '    '   関数名      : fncGetDateFormat
    '    '   機能説明    : 日付フォーマットを変換する
    '    '   返り値      : 変換後の日付(String)
    '    '   備考        : なし
    '    '---------------------------------------------------------------------------
    Private Function fncGetDateFormat(ByRef strDate As String, Optional ByVal strFormat As String = "MM月DD日") As String

        ' The empty default is returned both for an empty input date and for any strFormat that is
        ' not one of the four handled keys.
        Dim strRet As String = ""
        Dim dteWork1 As Date
        Dim dteWork2 As Date

        ' VB's string = treats Nothing as equal to "", so a Nothing date also returns "" here. The
        ' two tests accept the same values.
        If strDate = "" Or strDate = String.Empty Then
            '日付がない場合は何もしない
            Return strRet
        End If

        ' strFormat is matched against four literal keys, and the default applies when the
        ' argument is omitted. An unrecognised key leaves strRet empty.
        Select Case strFormat
            'MM月DD日の場合
            Case "MM月DD日"
                ' Assumes an eight-character year-month-day input. It takes two characters from
                ' position 5 as the month and the last two as the day. For example, an input whose
                ' month part is 03 and whose last two characters are 15 yields "03月15日".
                strRet = ComShare.clsUtil.MidB(strDate, 5, 2) & "月" & ComShare.clsUtil.RightB(strDate, 2) & "日"
            '"YYYY/MM/DD"の場合
            Case "YYYY/MM/DD"
                ' Re-inserts slashes between the four-character year, the two-character month and
                ' the last two characters. It does not check that those parts form a real date.
                strRet = ComShare.clsUtil.LeftB(strDate, 4) & "/" & ComShare.clsUtil.MidB(strDate, 5, 2) & "/" & ComShare.clsUtil.RightB(strDate, 2)
                'YYYYMM01の場合
            Case "YYYYMM01"
                ' Keeps the year and month and replaces the day with "01", giving the first of
                ' that month in the same eight-character layout.
                strRet = ComShare.clsUtil.LeftB(strDate, 4) & ComShare.clsUtil.MidB(strDate, 5, 2) & "01"
                'YYYYMMLASTの場合
            Case "YYYYMMLAST"
                ' Builds the first day of the input's month and parses it through CType, which
                ' follows the current culture's date parsing. A month or year that does not parse
                ' throws InvalidCastException.
                dteWork1 = CType(ComShare.clsUtil.LeftB(strDate, 4) & "/" & ComShare.clsUtil.MidB(strDate, 5, 2) & "/01", Date)
                ' Moving to the first of the next month and then back one day always lands on the
                ' last day of the input month. For February in a leap year, the 1st plus one month
                ' is March 1st, and one day earlier is the 29th.
                dteWork2 = dteWork1.AddMonths(1)
                dteWork1 = dteWork2.AddDays(-1)
                ' ToShortDateString follows the current culture's short date pattern, and removing
                ' "/" gives eight digits only when that pattern is zero-padded year/month/day.
                strRet = dteWork1.ToShortDateString().Replace("/", "")
        End Select

        ' A single exit returns the formatted text, or the empty default when no case applied.
        Return strRet

    End Function

#End Region


#End Region

End Class

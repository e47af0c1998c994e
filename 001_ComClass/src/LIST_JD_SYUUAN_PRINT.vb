''' <summary>
''' Builds the rows of a subject-hours print table for one class, in the order of the class's
''' subject master, into LIST. Each constructor walks prmCL.L_JD_MSUBJECT.LIST and picks a row for
''' each entry. An entry with KeiHyojiFlg = 1 and no sub-subjects becomes a summary row. Any other
''' entry without sub-subjects becomes a subject row, built by the GetJisuu overload that matches
''' the period the constructor was given. An entry with sub-subjects gets one row per sub-subject
''' and then a subject-total row, and a grand-total row is always appended last. AddSyukeiGyo,
''' AddKyokaGokei and AddAllTotal only add up rows that are already in LIST, so they depend on this
''' order of appends, and the Find functions then look rows up by row kind and converted subject
''' number.
''' </summary>
Public Class LIST_JD_SYUUAN_PRINT

    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2
    End Enum


    ''' <summary>
    ''' Output rows in the order they were appended. The aggregating methods read earlier rows from
    ''' this list, so rows must not be reordered or inserted while a constructor is still running.
    ''' </summary>
    Public Property LIST As New System.Collections.Generic.List(Of JD_SYUUAN_PRINT)
    Dim _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>
    ''' Leaves LIST empty, so FindAllTotal, FindData, FindKyokaGokei and FindSyukei all return
    ''' Nothing until rows are added from outside.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' クラス単位
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmYJ">0:年次計画 1:年間実績</param>
    ''' <param name="prmWeekF">開始週</param>
    ''' <param name="prmWeekT">終了週</param>
    ''' <param name="prmPERIOD"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <param name="prmHyojunMunutes"></param>
    ''' <remarks></remarks>
    Public Sub New(prmCL As CL, prmYJ As Integer, prmWeekF As String, prmWeekT As String, _
                   prmPERIOD As ComTeacher.TC_PERIOD, prmGaki As Integer, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Dispatch is the same in every constructor; only the GetJisuu overload and its period
        ' arguments differ. This one fills the week-range columns plus the month, term and year
        ' running totals (M, G, N, R).
        For Each subject In prmCL.L_JD_MSUBJECT.LIST

            ' With no sub-subjects the entry is either a summary row or a stand-alone subject row,
            ' and neither carries children.
            If subject.GetSubKamokuCount() = 0 Then
                '科目なし
                If subject.KeiHyojiFlg = 1 Then
                    '集計行
                    Call Me.AddSyukeiGyo(subject, prmShowMinus)
                Else
                    '単一科目
                    Call Me.GetJisuu(prmCL, subject, prmYJ, prmWeekF, prmWeekT, prmPERIOD, prmGaki, prmShowMinus, prmHyojunMunutes)
                End If
            Else
                '複数科目
                For Each itm As JD_MSUBJECT In subject.SubKamoku
                    ' Each sub-subject row copies the sub-subject's own ParentSeqNo, which
                    ' AddKyokaGokei then compares with the parent's raw SubjectSeqNo.
                    Call Me.GetJisuu(prmCL, itm, prmYJ, prmWeekF, prmWeekT, prmPERIOD, prmGaki, prmShowMinus, prmHyojunMunutes)
                Next
                ' Must run straight after the sub-subject rows, because AddKyokaGokei scans
                ' backwards and stops at the first row whose ParentSeqNo differs from the
                ' parent's.
                Call Me.AddKyokaGokei(subject, prmShowMinus)
            End If
            
        Next

        ' Runs once, after every subject, total and summary row exists, because it sums the whole
        ' list from the front.
        Call Me.AddAllTotal(prmShowMinus)

    End Sub

    ''' <summary>
    ''' 児童単位
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDate"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Public Sub New(prmCL As CL, prmDate As String, prmShowMinus As Boolean)

        ' Single-date variant: each subject row carries only the actual hours for prmDate, so
        ' every other column of the totals stays as the rows were created.
        For Each subject In prmCL.L_JD_MSUBJECT.LIST

            If subject.GetSubKamokuCount() = 0 Then
                '科目なし
                If subject.KeiHyojiFlg = 1 Then
                    '集計行
                    Call Me.AddSyukeiGyo(subject, prmShowMinus)
                Else
                    '単一科目
                    Call Me.GetJisuu(prmCL, subject, prmDate, prmShowMinus)
                End If
            Else
                '複数科目
                For Each itm As JD_MSUBJECT In subject.SubKamoku
                    Call Me.GetJisuu(prmCL, itm, prmDate, prmShowMinus)
                Next
                Call Me.AddKyokaGokei(subject, prmShowMinus)
            End If

        Next

        Call Me.AddAllTotal(prmShowMinus)

    End Sub

    ''' <summary>
    ''' 月計表 (クラス単位) 年度集計指導計画表
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmYJ">0:年次計画 1:年間実績</param>
    ''' <param name="intMonth"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <param name="prmHyojunMunutes"></param>
    ''' <remarks></remarks>
    Public Sub New(prmCL As CL, prmYJ As Integer, intMonth As Integer, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Single-month variant, with the month resolved to a calendar year through G_Nendo. prmYJ
        ' is accepted but not passed on.
        For Each subject In prmCL.L_JD_MSUBJECT.LIST

            If subject.GetSubKamokuCount() = 0 Then
                '科目なし
                If subject.KeiHyojiFlg = 1 Then
                    '集計行
                    Call Me.AddSyukeiGyo(subject, prmShowMinus)
                Else
                    '単一科目
                    Call Me.GetJisuu(prmCL, subject, intMonth, prmShowMinus, prmHyojunMunutes)
                End If
            Else
                '複数科目
                For Each itm As JD_MSUBJECT In subject.SubKamoku
                    Call Me.GetJisuu(prmCL, itm, intMonth, prmShowMinus, prmHyojunMunutes)
                Next
                Call Me.AddKyokaGokei(subject, prmShowMinus)
            End If

        Next

        Call Me.AddAllTotal(prmShowMinus)

    End Sub

    ''' <summary>
    ''' 累計表 (クラス単位) 年度集計指導計画表
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmYJ">0:年次計画 1:年間実績</param>
    ''' <param name="intMonth1"></param>
    ''' <param name="intMonth2"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <param name="prmHyojunMunutes"></param>
    ''' <remarks></remarks>
    Public Sub New(prmCL As CL, prmYJ As Integer, intMonth1 As Integer, intMonth2 As Integer, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Month-range variant that sums intMonth1 through intMonth2 in school-year order, April
        ' first. prmYJ is accepted but not passed on.
        For Each subject In prmCL.L_JD_MSUBJECT.LIST

            If subject.GetSubKamokuCount() = 0 Then
                '科目なし
                If subject.KeiHyojiFlg = 1 Then
                    '集計行
                    Call Me.AddSyukeiGyo(subject, prmShowMinus)
                Else
                    '単一科目
                    Call Me.GetJisuu(prmCL, subject, intMonth1, intMonth2, prmShowMinus, prmHyojunMunutes)
                End If
            Else
                '複数科目
                For Each itm As JD_MSUBJECT In subject.SubKamoku
                    Call Me.GetJisuu(prmCL, itm, intMonth1, intMonth2, prmShowMinus, prmHyojunMunutes)
                Next
                Call Me.AddKyokaGokei(subject, prmShowMinus)
            End If
        Next

        Call Me.AddAllTotal(prmShowMinus)

    End Sub

    ''' <summary>
    ''' Per-term variant using the first period entry of prmTCN. intGaki is 1 to 3 for one term or 9
    ''' for the whole year. prmYJ is accepted but not passed on.
    ''' </summary>
    Public Sub New(prmTCN As ComTeacher.TCN, prmCL As CL, prmYJ As Integer, intGaki As Integer, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        For Each subject In prmCL.L_JD_MSUBJECT.LIST

            If subject.GetSubKamokuCount() = 0 Then
                '科目なし
                If subject.KeiHyojiFlg = 1 Then
                    '集計行
                    Call Me.AddSyukeiGyo(subject, prmShowMinus)
                Else
                    '単一科目
                    Call Me.GetJisuu(prmTCN, prmCL, subject, intGaki, prmShowMinus, prmHyojunMunutes)
                End If
            Else
                '複数科目
                For Each itm As JD_MSUBJECT In subject.SubKamoku
                    Call Me.GetJisuu(prmTCN, prmCL, itm, intGaki, prmShowMinus, prmHyojunMunutes)
                Next
                Call Me.AddKyokaGokei(subject, prmShowMinus)
            End If
        Next

        Call Me.AddAllTotal(prmShowMinus)

    End Sub

    ''' <summary>
    ''' クラス単位週
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmWeek"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Public Sub New(prmCL As CL, prmWeek As ComTeacher.TC_PERIOD_WEEK, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' One-week variant: subject rows hold only the plan and actual hours between prmWeek.WeekF
        ' and prmWeek.WeekT.
        For Each subject In prmCL.L_JD_MSUBJECT.LIST

            If subject.GetSubKamokuCount() = 0 Then
                '科目なし
                If subject.KeiHyojiFlg = 1 Then
                    '集計行
                    Call Me.AddSyukeiGyo(subject, prmShowMinus)
                Else
                    '単一科目
                    Call Me.GetJisuu(prmCL, subject, prmWeek, prmShowMinus)
                End If
            Else
                '複数科目
                For Each itm As JD_MSUBJECT In subject.SubKamoku
                    Call Me.GetJisuu(prmCL, itm, prmWeek, prmShowMinus)
                Next
                Call Me.AddKyokaGokei(subject, prmShowMinus)
            End If

        Next

        Call Me.AddAllTotal(prmShowMinus)

    End Sub

    ''' <summary>
    ''' クラス単位週
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmWeek1"></param>
    ''' <param name="prmWeek2"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Public Sub New(prmCL As CL, prmWeek1 As ComTeacher.TC_PERIOD_WEEK, prmWeek2 As ComTeacher.TC_PERIOD_WEEK, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Two-week variant: subject rows cover the whole span from the first week's start to the
        ' second week's end, including every week in between.
        For Each subject In prmCL.L_JD_MSUBJECT.LIST

            If subject.GetSubKamokuCount() = 0 Then
                '科目なし
                If subject.KeiHyojiFlg = 1 Then
                    '集計行
                    Call Me.AddSyukeiGyo(subject, prmShowMinus)
                Else
                    '単一科目
                    Call Me.GetJisuu(prmCL, subject, prmWeek1, prmWeek2, prmShowMinus)
                End If
            Else
                '複数科目
                For Each itm As JD_MSUBJECT In subject.SubKamoku
                    Call Me.GetJisuu(prmCL, itm, prmWeek1, prmWeek2, prmShowMinus)
                Next
                Call Me.AddKyokaGokei(subject, prmShowMinus)
            End If

        Next

        Call Me.AddAllTotal(prmShowMinus)

    End Sub


    ''' <summary>
    ''' クラス単位
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDAT"></param>
    ''' <param name="prmYJ">0:年次計画 1:年間実績</param>
    ''' <param name="prmWeekF">開始週</param>
    ''' <param name="prmWeekT">終了週</param>
    ''' <param name="prmPERIOD"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <param name="prmHyojunMunutes"></param>
    ''' <remarks></remarks>
    Private Sub GetJisuu(prmCL As CL, prmDAT As JD_MSUBJECT, prmYJ As Integer, prmWeekF As String, prmWeekT As String, _
                         prmPERIOD As ComTeacher.TC_PERIOD, prmGaki As Integer, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Week-range subject row. Besides the week totals it fills four running blocks: M (month),
        ' R (the week range itself), G (term) and N (year). Each block has Ruikei (hours counted),
        ' Hyojun (standard hours times prmHyojunMunutes) and Zansu (standard minus counted).
        Dim udtJISUU As New JD_SYUUAN_PRINT

        Dim subSeqNo As Integer
        ' Subject, summary and subject-total rows store the number converted by 科目連番変換.
        subSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)

        ' Copied onto every row so the printed row knows whether negative remainders were kept.
        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.SubjectSeqNo = subSeqNo
        udtJISUU.ParentSeqNo = prmDAT.ParentSeqNo
        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        ' The second argument is 0 for the figures stored in SBudget and 1 for the figures stored
        ' in SResult, both limited to prmWeekF..prmWeekT.
        udtJISUU.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, subSeqNo, prmWeekF, prmWeekT)
        udtJISUU.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, prmWeekF, prmWeekT)

        '--------------------------------------------------------------
        'クラス単位
        '--------------------------------------------------------------
        'IN:  0=年次計画
        '     1=年間実績
        '--------------------------------------------------------------
        'OUT: 月累計
        '--------------------------------------------------------------
        'START: 対象月１日
        'END: 開始週の前日
        'RESULT: 前日までの実績
        '--------------------------------------------------------------
        'END: 対象月末
        'RESULT: 対象週(開始～終了)の事前
        '--------------------------------------------------------------
        Dim m_Start As Date
        ' Cursor for the month-by-month walk that builds RHyojun.
        Dim dtWORK As Date

        ' ParseExact throws a FormatException if prmWeekF is not exactly eight yyyyMMdd digits, so
        ' a bad start date stops the whole constructor.
        m_Start = Date.ParseExact(prmWeekF, "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo, System.Globalization.DateTimeStyles.None)

        ' Day before the week starts, e.g. 20240610 gives 20240609. Actual hours up to this date
        ' count as already taught in the M, G and N blocks.
        Dim strDateF As String = m_Start.AddDays(-1).ToString("yyyyMMdd")

        ' Month bounds are built as text with day 31 for every month, e.g. 20240601 and 20240631
        ' for June. They are only passed on as range bounds and are never parsed as dates.
        Dim m_Start1stDay As String = prmWeekF.Substring(0, 6) & "01"
        Dim m_End31stDay As String = prmWeekF.Substring(0, 6) & "31"
        ' Ordinal comparison of yyyyMMdd text matches date order. If the week ends inside the
        ' month (20240614 < 20240631), the month window is cut at the week end; a week running
        ' into July (20240703) keeps 20240631.
        If prmWeekT < m_End31stDay Then
            m_End31stDay = prmWeekT
        End If
        ' Month total = actual hours from the 1st up to the day before the week, plus the week
        ' part up to the month bound. With prmYJ = 0 that week part comes from the kind-0 figures,
        ' otherwise from the actuals.
        udtJISUU.MRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, m_Start1stDay, strDateF)
        If prmYJ = 0 Then
            udtJISUU.MRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, subSeqNo, prmWeekF, m_End31stDay)
        Else
            udtJISUU.MRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, prmWeekF, m_End31stDay)
        End If
        ' The month number is taken from characters 5 and 6 of prmWeekF, e.g. "20240610" gives 6.
        udtJISUU.MHyojun = prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, subSeqNo, CInt(prmWeekF.Substring(4, 2))) * prmHyojunMunutes
        udtJISUU.MZansu = udtJISUU.MHyojun - udtJISUU.MRuikei
        ' Without prmShowMinus, an overrun is printed as 0. For example, 1400 standard minus 1500
        ' counted gives -100, which is shown as 0.
        If prmShowMinus = False Then
            If udtJISUU.MZansu < 0 Then udtJISUU.MZansu = 0
        End If

        ' For the R block the counted hours are just the actuals inside the week range.
        udtJISUU.RRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, prmWeekF, prmWeekT)
        dtWORK = ComShare.clsUtil.StringToDate(prmWeekF, "yyyyMMdd")
        ' Adds one month's standard hours per step while the cursor is before prmWeekT. For
        ' 20240628 to 20240704 only June is added, since 20240728 is not before the end. Equal
        ' start and end dates add nothing.
        Do While dtWORK < ComShare.clsUtil.StringToDate(prmWeekT, "yyyyMMdd")
            udtJISUU.RHyojun += prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, subSeqNo, dtWORK.Month) * prmHyojunMunutes
            dtWORK = dtWORK.AddMonths(1)
        Loop
        udtJISUU.RZansu = udtJISUU.RHyojun - udtJISUU.RRuikei
        If prmShowMinus = False Then
            If udtJISUU.RZansu < 0 Then udtJISUU.RZansu = 0
        End If

        ' Picks the term start. Only 1 and 2 are tested, so every other prmGaki value, including
        ' 0, uses Period3F. The month-start variable is reused because the M block is already
        ' finished.
        Select Case prmGaki
            Case 1
                m_Start1stDay = prmPERIOD.Period1F
            Case 2
                m_Start1stDay = prmPERIOD.Period2F
            Case Else
                m_Start1stDay = prmPERIOD.Period3F
        End Select
        ' Term total = actuals from the term start to the day before the week, plus the whole week
        ' range from the plan or actual figures. Unlike the month block, nothing after prmWeekT is
        ' counted.
        udtJISUU.GRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, m_Start1stDay, strDateF)
        If prmYJ = 0 Then
            udtJISUU.GRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, subSeqNo, prmWeekF, prmWeekT)
        Else
            udtJISUU.GRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, prmWeekF, prmWeekT)
        End If
        ' Term standard hours for the grade (prmDAT.Nen) and term number, scaled by
        ' prmHyojunMunutes.
        udtJISUU.GHyojun = prmCL.L_JD_JISUU.GetGakiJisuu(prmDAT.Nen, subSeqNo, prmGaki) * prmHyojunMunutes
        udtJISUU.GZansu = udtJISUU.GHyojun - udtJISUU.GRuikei
        If prmShowMinus = False Then
            If udtJISUU.GZansu < 0 Then udtJISUU.GZansu = 0
        End If

        ' Year total starts at Period1F, the first term's start, and otherwise follows the same
        ' split as the term total.
        udtJISUU.NRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, prmPERIOD.Period1F, strDateF)
        If prmYJ = 0 Then
            udtJISUU.NRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, subSeqNo, prmWeekF, prmWeekT)
        Else
            udtJISUU.NRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, subSeqNo, prmWeekF, prmWeekT)
        End If
        udtJISUU.NHyojun = prmCL.L_JD_JISUU.GetNenkanJisuu(prmDAT.Nen, subSeqNo) * prmHyojunMunutes
        udtJISUU.NZansu = udtJISUU.NHyojun - udtJISUU.NRuikei
        If prmShowMinus = False Then
            If udtJISUU.NZansu < 0 Then udtJISUU.NZansu = 0
        End If

        ' Appended after whatever rows the constructor has already produced, which the following
        ' summary and total rows rely on.
        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' 児童単位
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDAT"></param>
    ''' <param name="prmDate"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Private Sub GetJisuu(prmCL As CL, prmDAT As JD_MSUBJECT, prmDate As String, prmShowMinus As Boolean)

        ' Single-date row: only SResult is assigned, with prmDate as both start and end of the
        ' range.
        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        udtJISUU.ParentSeqNo = prmDAT.ParentSeqNo
        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        ' Uses the row's converted SubjectSeqNo, set just above, as the lookup key.
        udtJISUU.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, prmDate, prmDate)

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' クラス単位月
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDAT"></param>
    ''' <param name="intMonth"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <param name="prmHyojunMunutes"></param>
    ''' <remarks></remarks>
    Private Sub GetJisuu(prmCL As CL, prmDAT As JD_MSUBJECT, intMonth As Integer, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Single-month row with S, M and N blocks; the G and R blocks are not assigned here.
        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        udtJISUU.ParentSeqNo = prmDAT.ParentSeqNo
        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        Dim m_Start As String = String.Empty
        Dim m_End As String = String.Empty

        ' School-year months 1 to 3 fall in the calendar year after G_Nendo. With G_Nendo 2024,
        ' month 2 gives 20250201..20250231 and month 6 gives 20240601..20240631.
        If intMonth <= 3 Then
            Dim nendoF As Integer
            Dim nendoT As Integer

            '1～3月は翌年の日付
            nendoF = ComShare.GL.clsGlobal.G_Nendo + 1
            m_Start = nendoF.ToString & intMonth.ToString("00") & "01"
            nendoT = ComShare.GL.clsGlobal.G_Nendo + 1
            m_End = nendoT.ToString & intMonth.ToString("00") & "31"
        Else
            m_Start = ComShare.GL.clsGlobal.G_Nendo.ToString & intMonth.ToString("00") & "01"
            m_End = ComShare.GL.clsGlobal.G_Nendo.ToString & intMonth.ToString("00") & "31"
        End If

        ' Plan and actual hours for the whole calendar month.
        udtJISUU.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, udtJISUU.SubjectSeqNo, m_Start, m_End)
        Dim intJisuu As Decimal = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, m_Start, m_End)
        ' Adding to a freshly created row is the same as assigning; the actual hours feed both
        ' SResult and the month total.
        udtJISUU.SResult += intJisuu

        udtJISUU.MRuikei += intJisuu
        ' Month standard for intMonth itself, scaled by prmHyojunMunutes, so the M block compares
        ' one month's actuals with one month's standard.
        udtJISUU.MHyojun = prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, udtJISUU.SubjectSeqNo, intMonth) * prmHyojunMunutes
        udtJISUU.MZansu = udtJISUU.MHyojun - udtJISUU.MRuikei
        If prmShowMinus = False Then
            If udtJISUU.MZansu < 0 Then udtJISUU.MZansu = 0
        End If

        ' The year actual runs from the start of the school year to the end of the month.
        udtJISUU.NRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, ComShare.GL.clsGlobal.G_Nendo.ToString & "0401", m_End)
        ' Year standard for the grade, against actuals from April 1 of G_Nendo up to the end of
        ' the month.
        udtJISUU.NHyojun = prmCL.L_JD_JISUU.GetNenkanJisuu(prmDAT.Nen, udtJISUU.SubjectSeqNo) * prmHyojunMunutes
        udtJISUU.NZansu = udtJISUU.NHyojun - udtJISUU.NRuikei
        If prmShowMinus = False Then
            If udtJISUU.NZansu < 0 Then udtJISUU.NZansu = 0
        End If

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' クラス単位累計
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDAT"></param>
    ''' <param name="intMonth1"></param>
    ''' <param name="intMonth2"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <param name="prmHyojunMunutes"></param>
    ''' <remarks></remarks>
    Private Sub GetJisuu(prmCL As CL, prmDAT As JD_MSUBJECT, intMonth1 As Integer, intMonth2 As Integer, _
                         prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Months in school-year order, so a range such as October to February runs through the
        ' year end.
        Dim intMonth() As Integer = {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
        ' With intMonth1 = 10 and intMonth2 = 2 the indexes are 6 and 10, covering Oct, Nov, Dec,
        ' Jan and Feb. If the start index is greater than the end index, the loop body never runs
        ' and the S and M sums stay as created.
        Dim intStartMonthIndex As Integer = ComShare.clsUtil.IndexOf(intMonth1, intMonth)
        Dim intEndMonthIndex As Integer = ComShare.clsUtil.IndexOf(intMonth2, intMonth)

        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        udtJISUU.ParentSeqNo = prmDAT.ParentSeqNo
        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        For i As Integer = intStartMonthIndex To intEndMonthIndex

            Dim m_Start As String = String.Empty
            Dim m_End As String = String.Empty


            ' Same year rule as the single-month row: months 1 to 3 are dated in G_Nendo + 1.
            If intMonth(i) <= 3 Then
                Dim nendoF As Integer
                Dim nendoT As Integer

                '1～3月は翌年の日付
                nendoF = ComShare.GL.clsGlobal.G_Nendo + 1
                m_Start = nendoF.ToString & intMonth(i).ToString("00") & "01"
                nendoT = ComShare.GL.clsGlobal.G_Nendo + 1
                m_End = nendoT.ToString & intMonth(i).ToString("00") & "31"
            Else
                m_Start = ComShare.GL.clsGlobal.G_Nendo.ToString & intMonth(i).ToString("00") & "01"
                m_End = ComShare.GL.clsGlobal.G_Nendo.ToString & intMonth(i).ToString("00") & "31"
            End If

            ' Every chosen month adds its plan and actual hours to the running sums.
            udtJISUU.SBudget += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, udtJISUU.SubjectSeqNo, m_Start, m_End)
            Dim intJisuu As Decimal = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, m_Start, m_End)
            udtJISUU.SResult += intJisuu

            udtJISUU.MRuikei += intJisuu
            ' Month standards are summed over the chosen months, so the M block covers the whole
            ' range and not one month.
            udtJISUU.MHyojun += prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, udtJISUU.SubjectSeqNo, intMonth(i)) * prmHyojunMunutes

        Next

        ' The floor at 0 is applied once to the range total, not to each month, so a surplus in
        ' one month can offset a shortfall in another.
        udtJISUU.MZansu = udtJISUU.MHyojun - udtJISUU.MRuikei
        If prmShowMinus = False Then
            If udtJISUU.MZansu < 0 Then udtJISUU.MZansu = 0
        End If

        ' Year standard, independent of the chosen months.
        udtJISUU.NHyojun = prmCL.L_JD_JISUU.GetNenkanJisuu(prmDAT.Nen, udtJISUU.SubjectSeqNo) * prmHyojunMunutes
        ' The year actual runs from the start of the school year to the end of the last chosen month.
        udtJISUU.NRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, ComShare.GL.clsGlobal.G_Nendo.ToString & "0401",
                                                      (ComShare.GL.clsGlobal.G_Nendo + If(intMonth2 <= 3, 1, 0)).ToString & intMonth2.ToString("00") & "31")
        ' Same floor rule as the month block, applied to the year remainder.
        udtJISUU.NZansu = udtJISUU.NHyojun - udtJISUU.NRuikei
        If prmShowMinus = False Then
            If udtJISUU.NZansu < 0 Then udtJISUU.NZansu = 0
        End If

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' 先生単位
    ''' </summary>
    ''' <param name="prmTCN"></param>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDAT"></param>
    ''' <param name="intGaki"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <param name="prmHyojunMunutes"></param>
    ''' <remarks></remarks>
    Private Sub GetJisuu(prmTCN As ComTeacher.TCN, prmCL As CL, prmDAT As JD_MSUBJECT, intGaki As Integer, prmShowMinus As Boolean, prmHyojunMunutes As Integer)

        ' Per-term row for a teacher: fills the S totals and the G and N standards only. The
        ' Ruikei and Zansu columns are not assigned here.
        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        udtJISUU.ParentSeqNo = prmDAT.ParentSeqNo
        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        Dim m_Start As String = String.Empty
        Dim m_End As String = String.Empty

        ' Term dates come from the first entry of prmTCN.L_TC_PERIOD.LIST, so that list needs at
        ' least one entry. For 9 the year runs from Period1F to Period3T when Gakisei = 1,
        ' otherwise to Period2T. Any other intGaki leaves both bounds as empty strings.
        Select Case intGaki
            Case 1
                m_Start = prmTCN.L_TC_PERIOD.LIST(0).Period1F
                m_End = prmTCN.L_TC_PERIOD.LIST(0).Period1T
            Case 2
                m_Start = prmTCN.L_TC_PERIOD.LIST(0).Period2F
                m_End = prmTCN.L_TC_PERIOD.LIST(0).Period2T
            Case 3
                m_Start = prmTCN.L_TC_PERIOD.LIST(0).Period3F
                m_End = prmTCN.L_TC_PERIOD.LIST(0).Period3T
            Case 9          ' 通年
                If prmTCN.L_TC_PERIOD.LIST(0).Gakisei = 1 Then      ' ３学期制
                    m_Start = prmTCN.L_TC_PERIOD.LIST(0).Period1F
                    m_End = prmTCN.L_TC_PERIOD.LIST(0).Period3T
                Else
                    m_Start = prmTCN.L_TC_PERIOD.LIST(0).Period1F
                    m_End = prmTCN.L_TC_PERIOD.LIST(0).Period2T
                End If
        End Select
        ' Plan and actual hours inside the chosen term or year span.
        udtJISUU.SBudget += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, udtJISUU.SubjectSeqNo, m_Start, m_End)

        udtJISUU.SResult += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, m_Start, m_End)

        ' intGaki is passed on unchanged, so for 9 the term standard lookup receives 9.
        udtJISUU.GHyojun += prmCL.L_JD_JISUU.GetGakiJisuu(prmDAT.Nen, udtJISUU.SubjectSeqNo, intGaki) * prmHyojunMunutes

        ' Year standard, filled for every intGaki.
        udtJISUU.NHyojun = prmCL.L_JD_JISUU.GetNenkanJisuu(prmDAT.Nen, udtJISUU.SubjectSeqNo) * prmHyojunMunutes

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' クラス単位週
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDAT"></param>
    ''' <param name="prmWeek"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Private Sub GetJisuu(prmCL As CL, prmDAT As JD_MSUBJECT, prmWeek As ComTeacher.TC_PERIOD_WEEK, prmShowMinus As Boolean)

        ' One-week row: only the plan and actual totals for the week's own dates.
        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        udtJISUU.ParentSeqNo = prmDAT.ParentSeqNo
        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        ' Both lookups use the same WeekF..WeekT bounds of the single week.
        udtJISUU.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, udtJISUU.SubjectSeqNo, prmWeek.WeekF, prmWeek.WeekT)
        udtJISUU.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, prmWeek.WeekF, prmWeek.WeekT)

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' クラス単位週
    ''' </summary>
    ''' <param name="prmCL"></param>
    ''' <param name="prmDAT"></param>
    ''' <param name="prmWeek1"></param>
    ''' <param name="prmWeek2"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Private Sub GetJisuu(prmCL As CL, prmDAT As JD_MSUBJECT, prmWeek1 As ComTeacher.TC_PERIOD_WEEK, prmWeek2 As ComTeacher.TC_PERIOD_WEEK, prmShowMinus As Boolean)

        ' Two-week row: the range runs from prmWeek1's start to prmWeek2's end, so prmWeek1 is
        ' expected to come first.
        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        udtJISUU.ParentSeqNo = prmDAT.ParentSeqNo
        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        ' Plan and actual hours over that whole span.
        udtJISUU.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, udtJISUU.SubjectSeqNo, prmWeek1.WeekF, prmWeek2.WeekT)
        udtJISUU.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, udtJISUU.SubjectSeqNo, prmWeek1.WeekF, prmWeek2.WeekT)

        LIST.Add(udtJISUU)
    End Sub

    ''' <summary>
    ''' 集計行を追加する
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Private Sub AddSyukeiGyo(prmDAT As JD_MSUBJECT, prmShowMinus As Boolean)

        ' Summary row: adds up the rows appended since the previous summary row.
        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        ' Stored with the converted subject number, which is the key FindSyukei matches.
        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)

        udtJISUU.SubjectNm = prmDAT.PrintSubNm

        ' The 集計行 kind marks this row as a boundary for later summary rows and makes AddAllTotal
        ' skip it.
        udtJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行

        ' Scans backwards and stops at the previous summary row, so each summary covers only its
        ' own block. Sub-subject rows (科目 with a non-zero ParentSeqNo) are skipped because their
        ' subject-total row already includes them.
        For i As Integer = LIST.Count - 1 To 0 Step -1

            Dim tmpJISUU As JD_SYUUAN_PRINT = LIST.Item(i)

            If tmpJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行 Then Exit For
            If tmpJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.科目 AndAlso
               tmpJISUU.ParentSeqNo <> 0 Then
                Continue For
            End If

            udtJISUU.SBudget += tmpJISUU.SBudget
            udtJISUU.SResult += tmpJISUU.SResult

            udtJISUU.MRuikei += tmpJISUU.MRuikei
            udtJISUU.MHyojun += tmpJISUU.MHyojun
            ' Only positive remainders are added. For remainders 5, -3 and 2 the summary shows 7,
            ' so an overrun in one subject does not reduce another subject's shortfall.
            If tmpJISUU.MZansu > 0 Then
                udtJISUU.MZansu += tmpJISUU.MZansu
            End If

            udtJISUU.GRuikei += tmpJISUU.GRuikei
            udtJISUU.GHyojun += tmpJISUU.GHyojun
            If tmpJISUU.GZansu > 0 Then
                udtJISUU.GZansu += tmpJISUU.GZansu
            End If

            udtJISUU.NRuikei += tmpJISUU.NRuikei
            udtJISUU.NHyojun += tmpJISUU.NHyojun
            If tmpJISUU.NZansu > 0 Then
                udtJISUU.NZansu += tmpJISUU.NZansu
            End If

            udtJISUU.RRuikei += tmpJISUU.RRuikei
            udtJISUU.RHyojun += tmpJISUU.RHyojun
            If tmpJISUU.RZansu > 0 Then
                udtJISUU.RZansu += tmpJISUU.RZansu
            End If

        Next

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' 教科合計を追加する
    ''' </summary>
    ''' <param name="prmParent"></param>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Private Sub AddKyokaGokei(prmParent As JD_MSUBJECT, prmShowMinus As Boolean)

        ' The parent's raw SubjectSeqNo, not the converted one, because it is compared with the
        ' ParentSeqNo copied from the master onto each sub-subject row.
        Dim udtJISUU As New JD_SYUUAN_PRINT
        Dim prmParentSeqNo As Integer = prmParent.SubjectSeqNo

        udtJISUU.MinusMode = prmShowMinus

        ' The stored number is converted, so FindKyokaGokei must be given the converted value.
        udtJISUU.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmParent.SubjectCd, prmParent.SubjectSeqNo, prmParent.BaseFlg)
        udtJISUU.SubjectNm = "合計"

        ' The 教科合計 kind keeps this row in AddSyukeiGyo and AddAllTotal while its sub-subject rows
        ' are skipped, so each hour is counted once.
        udtJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.教科合計

        For i As Integer = LIST.Count - 1 To 0 Step -1

            Dim tmpJISUU As JD_SYUUAN_PRINT = LIST.Item(i)

            ' Walks back only while rows belong to this parent. This works because the constructor
            ' appends the sub-subject rows right before calling this method, and the total row
            ' itself has no ParentSeqNo set.
            If tmpJISUU.ParentSeqNo <> prmParentSeqNo Then Exit For

            udtJISUU.SBudget += tmpJISUU.SBudget
            udtJISUU.SResult += tmpJISUU.SResult

            udtJISUU.MRuikei += tmpJISUU.MRuikei
            udtJISUU.MHyojun += tmpJISUU.MHyojun
            ' Remainders are added as they are, negatives included, unlike the positive-only sums
            ' in the summary and grand-total rows.
            udtJISUU.MZansu += tmpJISUU.MZansu

            udtJISUU.GRuikei += tmpJISUU.GRuikei
            udtJISUU.GHyojun += tmpJISUU.GHyojun
            udtJISUU.GZansu += tmpJISUU.GZansu

            udtJISUU.NRuikei += tmpJISUU.NRuikei
            udtJISUU.NHyojun += tmpJISUU.NHyojun
            udtJISUU.NZansu += tmpJISUU.NZansu

            udtJISUU.RRuikei += tmpJISUU.RRuikei
            udtJISUU.RHyojun += tmpJISUU.RHyojun
            udtJISUU.RZansu += tmpJISUU.RZansu

        Next

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' 総合計を追加
    ''' </summary>
    ''' <param name="prmShowMinus"></param>
    ''' <remarks></remarks>
    Private Sub AddAllTotal(prmShowMinus As Boolean)

        ' Grand total over the whole list. SubjectSeqNo and SubjectNm are not set, so FindAllTotal
        ' finds it by row kind alone.
        Dim udtJISUU As New JD_SYUUAN_PRINT

        udtJISUU.MinusMode = prmShowMinus

        udtJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.総合計

        ' Forward scan over every row built so far. Summary rows are skipped because they only
        ' repeat rows already counted, and sub-subject rows are skipped because their
        ' subject-total row stands in for them.
        For i As Integer = 0 To LIST.Count - 1

            Dim tmpJISUU As JD_SYUUAN_PRINT = LIST.Item(i)

            If tmpJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行 Then
                Continue For
            End If
            If tmpJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.科目 AndAlso
               tmpJISUU.ParentSeqNo <> 0 Then Continue For

            udtJISUU.SBudget += tmpJISUU.SBudget
            udtJISUU.SResult += tmpJISUU.SResult

            udtJISUU.MRuikei += tmpJISUU.MRuikei
            udtJISUU.MHyojun += tmpJISUU.MHyojun
            ' Remainders follow the same positive-only rule as AddSyukeiGyo.
            If tmpJISUU.MZansu > 0 Then
                udtJISUU.MZansu += tmpJISUU.MZansu
            End If

            udtJISUU.GRuikei += tmpJISUU.GRuikei
            udtJISUU.GHyojun += tmpJISUU.GHyojun
            If tmpJISUU.GZansu > 0 Then
                udtJISUU.GZansu += tmpJISUU.GZansu
            End If

            udtJISUU.NRuikei += tmpJISUU.NRuikei
            udtJISUU.NHyojun += tmpJISUU.NHyojun
            If tmpJISUU.NZansu > 0 Then
                udtJISUU.NZansu += tmpJISUU.NZansu
            End If

            udtJISUU.RRuikei += tmpJISUU.RRuikei
            udtJISUU.RHyojun += tmpJISUU.RHyojun
            If tmpJISUU.RZansu > 0 Then
                udtJISUU.RZansu += tmpJISUU.RZansu
            End If

        Next

        LIST.Add(udtJISUU)

    End Sub

    ''' <summary>
    ''' 総合計を検索する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindAllTotal() As JD_SYUUAN_PRINT

        ' Returns the first grand-total row. Each constructor appends exactly one, as its last
        ' row.
        For i As Integer = 0 To LIST.Count - 1
            Dim tmpJISUU = LIST.Item(i)
            If tmpJISUU.行種別 = JD_SYUUAN_PRINT.Enum行種別.総合計 Then Return tmpJISUU
        Next

        ' Nothing when LIST holds no grand-total row, as after the parameterless constructor.
        Return Nothing

    End Function

    ''' <summary>
    ''' Matches only 科目 rows, using the converted number that GetJisuu stored, not the master's raw
    ''' SubjectSeqNo. The first match in list order is returned.
    ''' </summary>
    Public Function FindData(ByVal prmSubjectSeqNo As Integer) As JD_SYUUAN_PRINT

        '科目データを検索する。

        '--------------------------------------------
        'Ⅰ．変数宣言
        '--------------------------------------------
        Dim udtSYU_PRN As JD_SYUUAN_PRINT           '処理対象のオブジェクト

        '--------------------------------------------
        'Ⅱ．メイン処理
        '--------------------------------------------

        'ループ
        For Each udtSYU_PRN In Me.LIST

            '対象判定
            If udtSYU_PRN.行種別 = JD_SYUUAN_PRINT.Enum行種別.科目 AndAlso
               udtSYU_PRN.SubjectSeqNo = prmSubjectSeqNo Then Return udtSYU_PRN

        Next 'データ("udtSYU_PRN")のループ

        ' No matching subject row; callers have to handle Nothing.
        Return Nothing

    End Function

    ''' <summary>
    ''' Matches the converted SubjectSeqNo of the parent subject that was passed to AddKyokaGokei.
    ''' </summary>
    Public Function FindKyokaGokei(ByVal prmSubjectSeqNo As Integer) As JD_SYUUAN_PRINT

        '教科合計を検索する。

        '--------------------------------------------
        'Ⅰ．変数宣言
        '--------------------------------------------
        Dim udtSYU_PRN As JD_SYUUAN_PRINT           '処理対象のオブジェクト

        '--------------------------------------------
        'Ⅱ．メイン処理
        '--------------------------------------------

        'ループ
        For Each udtSYU_PRN In Me.LIST

            '対象判定
            If udtSYU_PRN.行種別 = JD_SYUUAN_PRINT.Enum行種別.教科合計 AndAlso
               udtSYU_PRN.SubjectSeqNo = prmSubjectSeqNo Then Return udtSYU_PRN

        Next 'データ("udtSYU_PRN")のループ

        ' No subject-total row with that converted number; callers have to handle Nothing.
        Return Nothing

    End Function

    ''' <summary>
    ''' Matches the converted SubjectSeqNo stored by AddSyukeiGyo.
    ''' </summary>
    Public Function FindSyukei(ByVal prmSubjectSeqNo As Integer) As JD_SYUUAN_PRINT

        '集計行を検索する。

        '--------------------------------------------
        'Ⅰ．変数宣言
        '--------------------------------------------
        Dim udtSYU_PRN As JD_SYUUAN_PRINT           '処理対象のオブジェクト

        '--------------------------------------------
        'Ⅱ．メイン処理
        '--------------------------------------------

        'ループ
        For Each udtSYU_PRN In Me.LIST

            '対象判定
            If udtSYU_PRN.行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行 AndAlso
               udtSYU_PRN.SubjectSeqNo = prmSubjectSeqNo Then Return udtSYU_PRN

        Next 'データ("udtSYU_PRN")のループ

        ' No summary row with that converted number; callers have to handle Nothing.
        Return Nothing

    End Function

End Class

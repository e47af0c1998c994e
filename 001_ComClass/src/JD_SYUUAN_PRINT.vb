''' <summary>
''' Print row for one subject, subject total, group total or grand total. Rates are recomputed
''' from the stored totals on every read, so they always follow the current MinusMode.
''' </summary>
Public Class JD_SYUUAN_PRINT


#Region "列挙"

    ''' <summary>
    ''' Row kind decides which total groups are meaningful: grade totals only on subject-total
    ''' rows, all-grade totals only on grand-total rows.
    ''' </summary>
    Public Enum Enum行種別
        科目
        教科合計
        集計行
        総合計
    End Enum
#End Region

#Region "定数"

#Region "プロパティ"
    ''' <summary>
    ''' マイナスモードフラグ
    ''' </summary>
    ''' <remarks>Febから E:減点 I:加点</remarks>
    Public Property MinusMode As Boolean = False


    ''' <summary>
    ''' 科目SEQNO
    ''' </summary>
    ''' <remarks>
    ''' MKAMOKuT.SUBJECT_SEQNO
    ''' </remarks>
    Public Property SubjectSeqNo As Integer = -1

    ''' <summary>
    ''' 科目名称
    ''' </summary>
    ''' <remarks>
    ''' MKAMOKuT.SUBJECT_NM
    ''' </remarks>
    Public Property SubjectNm As String = String.Empty

    ''' <summary>
    ''' 教科SEQNO
    ''' </summary>
    ''' <remarks>
    ''' MKAMOKuT.PARENT_SEQNO
    ''' </remarks>
    Public Property ParentSeqNo As Integer = -1

    ''' <summary>
    ''' 行種別
    ''' </summary>
    Public Property 行種別 As Enum行種別 = Enum行種別.科目

    ''' <summary>
    ''' 教科データ
    ''' </summary>
    ''' <remarks>
    ''' N1(1)  N1(2)  N1(3)
    ''' N1(4)  N1(5)  N1(6)
    ''' N1(7)  N1(8)  N1(9)
    ''' N1(10) N1(11) N1(12)
    ''' N2(1)  N2(2)  N2(3)
    ''' N2(4)  N2(5)  N2(6)
    ''' N2(7)  N2(8)  N2(9)
    ''' N2(10) N2(11) N2(12)
    ''' M1
    ''' M2
    ''' M3
    ''' R1(1)  R1(2)  R1(3)
    ''' R1(4)  R1(5)  R1(6)
    ''' R1(7)  R1(8)  R1(9)
    ''' R1(10) R1(11) R1(12)
    ''' R2(1)  R2(2)  R2(3)
    ''' R2(4)  R2(5)  R2(6)
    ''' R2(7)  R2(8)  R2(9)
    ''' R2(10) R2(11) R2(12)
    ''' R1
    ''' R2
    ''' R3
    ''' </remarks>
    Public Property DResult As Decimal() = {0, 0, 0, 0, 0, 0, 0, 0, _
                                            0, 0, 0, 0, 0, 0, 0, 0, _
                                            0, 0, 0, 0, 0, 0, 0, 0, _
                                            0, 0, 0, 0, 0, 0, 0, 0, 0}

    ''' <summary>
    ''' 科目予算配当(年間)
    ''' </summary>
    Public Property SBudget As Decimal = 0D

    ''' <summary>
    ''' 科目実績(年間)
    ''' </summary>
    Public Property SResult As Decimal = 0D

    ''' <summary>
    ''' 生徒累計
    ''' </summary>
    Public Property MRuikei As Decimal = 0D

    ''' <summary>
    ''' 生徒標準
    ''' </summary>
    Public Property MHyojun As Decimal = 0D

    ''' <summary>
    ''' 生徒残数
    ''' </summary>
    Public Property MZansu As Decimal = 0D

    ''' <summary>
    ''' 学級累計
    ''' </summary>
    Public Property RRuikei As Decimal = 0D

    ''' <summary>
    ''' 学級標準
    ''' </summary>
    Public Property RHyojun As Decimal = 0D

    ''' <summary>
    ''' 学級残数
    ''' </summary>
    Public Property RZansu As Decimal = 0D

    ''' <summary>
    ''' 学年累計
    ''' </summary>
    ''' <remarks>教科合計時のみ</remarks>
    Public Property GRuikei As Decimal = 0D

    ''' <summary>
    ''' 学年標準
    ''' </summary>
    ''' <remarks>教科合計時のみ</remarks>
    Public Property GHyojun As Decimal = 0D

    ''' <summary>
    ''' 学年残数
    ''' </summary>
    ''' <remarks>教科合計時のみ</remarks>
    Public Property GZansu As Decimal = 0D

    ''' <summary>
    ''' 全学年累計
    ''' </summary>
    ''' <remarks>総合計時のみ</remarks>
    Public Property NRuikei As Decimal = 0D

    ''' <summary>
    ''' 全学年標準
    ''' </summary>
    ''' <remarks>総合計時のみ</remarks>
    Public Property NHyojun As Decimal = 0D

    ''' <summary>
    ''' 全学年残数
    ''' </summary>
    ''' <remarks>総合計時のみ</remarks>
    Public Property NZansu As Decimal = 0D

#End Region
#End Region


    ''' <summary>
    ''' 達成率計算処理
    ''' </summary>
    Public Function TasseiRitu(ByVal Ruikei As Decimal, ByVal Zansu As Decimal, ByVal Hyojun As Decimal) _
    As Decimal
        '初期化
        TasseiRitu = 0D

        ' Minus mode compares the cumulative against the standard and ignores Zansu. For
        ' example, 30 of a standard 40 gives 75. A cumulative above the standard gives more
        ' than 100, so 50 of 40 gives 125.
        If MinusMode Then
            'マイナスモード(標準ベース)
            If Hyojun = 0 AndAlso Ruikei > 0 Then
                ' With no standard, any positive cumulative counts as fully achieved instead
                ' of dividing by zero.
                Return 100D
            ElseIf Hyojun = 0 Then
                Return 0D
            End If

            TasseiRitu = Ruikei / Hyojun * 100D
        Else
            'プラスモード(累計+残数ベース)
            If Ruikei + Zansu = 0 Then Return 0D

            ' Plus mode compares the cumulative against cumulative plus remaining and ignores
            ' Hyojun. For example, 30 done and 10 left gives 75.
            TasseiRitu = Ruikei / (Ruikei + Zansu) * 100D
        End If
    End Function

    ''' <summary>
    ''' 達成率の表示文字列(末尾に%付加)
    ''' </summary>
    Public Function TasseiString(ByVal decRitu As Decimal, _
                                 ByVal intDecimal As Integer) As String

        ' Exactly 100 gets fixed text in both modes. Here any intDecimal other than 0 shows
        ' "100.0%", while below only 1 keeps a decimal place.
        If MinusMode Then
            If decRitu = 100 Then
                If intDecimal = 0 Then
                    Return "100%"
                Else
                    Return "100.0%"
                End If
            End If
        Else
            If decRitu = 100 Then
                If intDecimal = 0 Then
                    Return "100%"
                Else
                    Return "100.0%"
                End If
            End If

        End If
        ' One decimal place is always shown, so 75 gives "75.0%". The rate passes through
        ' clsUtil.ToRoundDown and becomes a Double before formatting.
        If intDecimal = 1 Then
            Dim value As Double = ComShare.clsUtil.ToRoundDown(decRitu, 1)
            Return value.ToString("0.0") & "%"
        Else
            ' Every intDecimal other than 1 lands here and is shown without a decimal part,
            ' for example "75%".
            Dim value As Double = ComShare.clsUtil.ToRoundDown(decRitu, 0)
            Return value.ToString() & "%"
        End If
    End Function

    ''' <summary>
    ''' All-grade rate with one decimal place. It is only meaningful on grand-total rows.
    ''' </summary>
    Public ReadOnly Property NTassei As String
        Get
            Return TasseiString(TasseiRitu(NRuikei, NZansu, NHyojun), 1)
        End Get
    End Property

    ''' <summary>
    ''' All-grade rate shown as a whole number.
    ''' </summary>
    Public ReadOnly Property NTasseiInteger As String
        Get
            Return TasseiString(TasseiRitu(NRuikei, NZansu, NHyojun), 0)
        End Get
    End Property

    ''' <summary>
    ''' Unformatted all-grade rate, not cut to display places.
    ''' </summary>
    Public ReadOnly Property NTasseiValue As Decimal
        Get
            Return TasseiRitu(NRuikei, NZansu, NHyojun)
        End Get
    End Property

    ''' <summary>
    ''' Grade rate with one decimal place. It is only meaningful on subject-total rows.
    ''' </summary>
    Public ReadOnly Property GTassei As String
        Get
            Return TasseiString(TasseiRitu(GRuikei, GZansu, GHyojun), 1)
        End Get
    End Property

    Public ReadOnly Property GTasseiInteger As String
        Get
            Return TasseiString(TasseiRitu(GRuikei, GZansu, GHyojun), 0)
        End Get
    End Property

    ''' <summary>
    ''' Unformatted grade rate, not cut to display places.
    ''' </summary>
    Public ReadOnly Property GTasseiValue As Decimal
        Get
            Return TasseiRitu(GRuikei, GZansu, GHyojun)
        End Get
    End Property

    ''' <summary>
    ''' Pupil rate from the M totals. The Tassei, Integer and Value forms share one calculation
    ''' and differ only in formatting.
    ''' </summary>
    Public ReadOnly Property MTassei As String
        Get
            Return TasseiString(TasseiRitu(MRuikei, MZansu, MHyojun), 1)
        End Get
    End Property
    Public ReadOnly Property MTasseiInteger As String
        Get
            Return TasseiString(TasseiRitu(MRuikei, MZansu, MHyojun), 0)
        End Get
    End Property
    Public ReadOnly Property MTasseiValue As Decimal
        Get
            Return TasseiRitu(MRuikei, MZansu, MHyojun)
        End Get
    End Property
    ''' <summary>
    ''' Class rate from the R totals, in the same three forms as the pupil rate.
    ''' </summary>
    Public ReadOnly Property RTassei As String
        Get
            Return TasseiString(TasseiRitu(RRuikei, RZansu, RHyojun), 1)
        End Get
    End Property
    Public ReadOnly Property RTasseiInteger As String
        Get
            Return TasseiString(TasseiRitu(RRuikei, RZansu, RHyojun), 0)
        End Get
    End Property
    Public ReadOnly Property RTasseiValue As Decimal
        Get
            Return TasseiRitu(RRuikei, RZansu, RHyojun)
        End Get
    End Property
End Class

Namespace Global.ComSys

    ''' <summary>固定マスタの教科 (SY_SUBJECT)。</summary>
    Public Class SY_SUBJECT
        ''' <summary>
        ''' -1 and an empty name mark an entry that was not read from the master.
        ''' </summary>
        Public Property SubjectCd As Integer = -1
        Public Property SubjectNm As String = String.Empty
    End Class

    ''' <summary>固定マスタの年間標準授業時数 (SY_JISUU)。</summary>
    Public Class SY_JISUU
        Public Property Nen As Integer = -1
        Public Property SubjectCd As Integer = -1
        ''' <summary>
        ''' The constructor of SY sets only Jisuu; Values stays at zero until other code fills it.
        ''' </summary>
        Public Property Jisuu As Decimal = 0D

        ''' <summary>学期1-3、年間、4月から3月の時数 (FindList・FindSenka が Jisuu を振り分けて入れる)</summary>
        Public ReadOnly Property Values As Decimal() = New Decimal(15) {}

        Public Function GetJisuuList() As List(Of Decimal)
            ' ToList returns a new list, so changing it does not change Values.
            Return Values.ToList()
        End Function

        ''' <summary>prmData の時数を足す (合計の行を作る)。</summary>
        Public Sub Add(ByVal prmData As SY_JISUU)
            ' Adds all 16 slots position by position into this row; prmData is unchanged.
            For i As Integer = 0 To Values.Length - 1
                Values(i) += prmData.Values(i)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' 固定マスタ (GL.Path.P_FixPass) の共通情報。
    ''' </summary>
    Public Class SY
        Public Property L_SY_SUBJECT As New List(Of SY_SUBJECT)
        Public Property L_SY_JISUU As New List(Of SY_JISUU)
        ''' <summary>時数表の科目 (固定マスタでは教科と同じ)</summary>
        Public Property L_SY_KAMOKU As New List(Of SY_KAMOKU)
        ''' <summary>学期制ごとの学期の名前</summary>
        Public Property L_SY_GAKI As New List(Of SY_GAKI)

        ''' <summary>prmDB は固定マスタに接続済みのもの。</summary>
        Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
            ' Subjects follow the Sort column, and L_SY_KAMOKU takes that same order below.
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM SY_SUBJECT ORDER BY Sort").Rows
                L_SY_SUBJECT.Add(New SY_SUBJECT With {.SubjectCd = CInt(dr("SubjectCd")), .SubjectNm = CStr(dr("SubjectNm"))})
            Next
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM SY_JISUU").Rows
                ' Only the single Jisuu figure is read here; the per-term and per-month slots are
                ' not.
                L_SY_JISUU.Add(New SY_JISUU With {.Nen = CInt(dr("Nen")), .SubjectCd = CInt(dr("SubjectCd")), .Jisuu = CDec(dr("Jisuu"))})
            Next
            ' Built after the subject loop, from the subjects already loaded.
            L_SY_KAMOKU.AddRange(L_SY_SUBJECT.Select(Function(s) New SY_KAMOKU With {.SubjectCd = s.SubjectCd, .SubjectNm = s.SubjectNm}))
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM SY_GAKI").Rows
                ' Term names are kept per term system (Gakisei) and term number.
                L_SY_GAKI.Add(New SY_GAKI With {.Gakisei = CInt(dr("Gakisei")), .Gaki = CInt(dr("Gaki")), .NmGaki = CStr(dr("NmGaki"))})
            Next
        End Sub
    End Class

End Namespace

Namespace Global.ComSys

    ''' <summary>固定マスタの教科 (SY_SUBJECT) の一覧。FindData (SY_Find) で引く。</summary>
    Public Class LIST_SY_SUBJECT
        Inherits List(Of SY_SUBJECT)

        Public Sub New(ByVal prmSY As SY)
            ' The List constructor copies the items, so later additions to prmSY.L_SY_SUBJECT do
            ' not appear here.
            MyBase.New(prmSY.L_SY_SUBJECT)
        End Sub
    End Class

    ''' <summary>教科の標準時数を学期と月に振り分けたもの (固定マスタ SY_JISUU から)。</summary>
    Public Class SY_DEFAULT_JISUU
        Public Property Nen As Integer
        Public Property SubjectCd As Integer
        ''' <summary>
        ''' Default1 to Default3 hold the terms, and Tuki1 to Tuki12 hold the months in Values
        ''' order; FindList fills them by property name.
        ''' </summary>
        Public Property Default1 As Integer
        Public Property Default2 As Integer
        Public Property Default3 As Integer
        Public Property Tuki1 As Integer
        Public Property Tuki2 As Integer
        Public Property Tuki3 As Integer
        Public Property Tuki4 As Integer
        Public Property Tuki5 As Integer
        Public Property Tuki6 As Integer
        Public Property Tuki7 As Integer
        Public Property Tuki8 As Integer
        Public Property Tuki9 As Integer
        Public Property Tuki10 As Integer
        Public Property Tuki11 As Integer
        Public Property Tuki12 As Integer
    End Class

    Public Class LIST_SY_DEFAULT_JISUU
        Private ReadOnly _SY As SY

        Public Sub New(ByVal prmSY As SY)
            _SY = prmSY
        End Sub

        ''' <summary>
        ''' 学年 prmNen (-1 はすべて) の教科 prmSubjectCd (-1 はすべて) の標準時数。prmKbnGakki が 1 なら三学期制、
        ''' 0 なら二学期制に振り分ける (SY_Find.FindList と同じ)。年度 prmNendo の違いは固定マスタに無い。
        ''' </summary>
        Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKbnGakki As Integer, ByVal prmSubjectCd As Integer) As List(Of SY_DEFAULT_JISUU)
            Dim ls As New List(Of SY_DEFAULT_JISUU)
            ' Only grades 1 to 6 are produced; -1 in prmNen means every one of them.
            For nen As Integer = 1 To 6
                If prmNen <> -1 AndAlso nen <> prmNen Then Continue For
                ' prmKbnGakki 1 passes 1 to FindList, and any other value passes 2.
                For Each j As SY_JISUU In _SY.L_SY_JISUU.FindList(nen, If(prmKbnGakki = 1, 1, 2))
                    If prmSubjectCd <> -1 AndAlso j.SubjectCd <> prmSubjectCd Then Continue For
                    Dim d As New SY_DEFAULT_JISUU With {.Nen = nen, .SubjectCd = j.SubjectCd}
                    ' Slots 0 to 2 go to Default1 to Default3. Slot 3, the year total, is skipped.
                    ' Slots 4 to 15 go to Tuki1 to Tuki12 (i - 3); for example, i = 4 gives Tuki1
                    ' and i = 15 gives Tuki12.
                    For i As Integer = 0 To 15
                        If i = 3 Then Continue For
                        ' Properties are found by name, so renaming one breaks this only at run
                        ' time. CInt rounds half to even, so 2.5 gives 2 and 3.5 gives 4.
                        GetType(SY_DEFAULT_JISUU).GetProperty(If(i < 3, "Default" & (i + 1), "Tuki" & (i - 3))).SetValue(d, CInt(j.Values(i)))
                    Next
                    ' Entries come grade by grade, in the order FindList returns them.
                    ls.Add(d)
                Next
            Next
            Return ls
        End Function
    End Class

End Namespace

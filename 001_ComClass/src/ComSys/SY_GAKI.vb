Imports System.Runtime.CompilerServices

Namespace Global.ComSys

    ''' <summary>時数表の科目。固定マスタでは教科 (SY_SUBJECT) と同じ。</summary>
    Public Class SY_KAMOKU
        Inherits SY_SUBJECT
    End Class

    ''' <summary>学期制 (clsCst.学期制) ごとの学期の名前 (固定マスタ SY_GAKI)。</summary>
    Public Class SY_GAKI
        ''' <summary>
        ''' Gakisei and Gaki together form the key that the SY_GAKI overload of FindData matches on;
        ''' NmGaki starts empty so a row built without a name still holds a non-null string.
        ''' </summary>
        Public Property Gakisei As Integer
        Public Property Gaki As Integer
        Public Property NmGaki As String = String.Empty
    End Class

    ''' <summary>週案の教科書 (準拠) の選択肢。JunkyoCd "XX" は混在、空は未選択。</summary>
    Public Class SY_SYUUAN_JUNKYO
        Public Property JunkyoCd As String = String.Empty
        Public Property JunkyoNm As String = String.Empty

        ''' <summary>
        ''' Returning the name makes the object show its name when it is bound directly to a list or
        ''' combo box.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return JunkyoNm
        End Function
    End Class

    ''' <summary>固定マスタの一覧から引く。</summary>
    Public Module SY_Find

        ''' <summary>教科 (科目) prmSubjectCd。無ければ SubjectCd が -1 の空の行。</summary>
        <Extension()>
        Public Function FindData(Of T As {SY_SUBJECT, New})(ByVal prmList As List(Of T), ByVal prmSubjectCd As Integer) As T
            ' List.Find gives Nothing on a miss, and the New constraint lets If(..., New T) hand
            ' back a fresh T instead, so callers can read its members without a Nothing check and
            ' tell a miss only by its default values.
            Return If(prmList.Find(Function(s) s.SubjectCd = prmSubjectCd), New T)
        End Function

        ''' <summary>学期制 prmGakisei の第 prmGaki 学期。</summary>
        <Extension()>
        Public Function FindData(ByVal prmList As List(Of SY_GAKI), ByVal prmGakisei As Integer, ByVal prmGaki As Integer) As SY_GAKI
            ' Unlike the subject lookup, this overload returns Nothing on a miss, so callers must
            ' check for it; with duplicate keys the first row in list order wins.
            Return prmList.Find(Function(g) g.Gakisei = prmGakisei AndAlso g.Gaki = prmGaki)
        End Function

        ''' <summary>学年 prmNen の教科の標準時数を、学期制 prmGakisei の学期と月に振り分けたもの。</summary>
        <Extension()>
        Public Function FindList(ByVal prmList As List(Of SY_JISUU), ByVal prmNen As Integer, ByVal prmGakisei As Integer) As List(Of SY_JISUU)
            ' Only the year is filtered, so rows come out in the order they have in prmList.
            Return Spread(prmList.Where(Function(j) j.Nen = prmNen), prmGakisei)
        End Function

        ''' <summary>教科 prmSubjectCd の各学年の標準時数を、同じく振り分けたもの (学年の順)。</summary>
        <Extension()>
        Public Function FindSenka(ByVal prmList As List(Of SY_JISUU), ByVal prmSubjectCd As Integer, ByVal prmGakisei As Integer) As List(Of SY_JISUU)
            ' OrderBy is a stable sort, so rows for the same year keep their list order.
            Return Spread(prmList.Where(Function(j) j.SubjectCd = prmSubjectCd).OrderBy(Function(j) j.Nen), prmGakisei)
        End Function

        ''' <summary>
        ''' 年間の時数を月と学期に振り分ける。授業のある週を 4月から順に 3, 4, 4, 3, 0, 3, 4, 4, 2, 3, 3, 2 週
        ''' (計 35 週) とし、各月の時数は「その月までの週の割合で按分した年間の時数 (四捨五入)」の前の月からの増分
        ''' (だから月の合計は年間と同じ)。学期の時数はその学期の月の合計で、三学期制 (prmGakisei = 1) は
        ''' 4-7月・8-12月・1-3月、二学期制は 4-9月・10-3月 (3学期は 0)。
        ''' 例: 年間 35 時間は 4月 3、5月 4 … 3月 2、学期は 14・13・8。
        ''' </summary>
        Private Function Spread(ByVal prmList As IEnumerable(Of SY_JISUU), ByVal prmGakisei As Integer) As List(Of SY_JISUU)
            Dim weeks As Integer() = {3, 4, 4, 3, 0, 3, 4, 4, 2, 3, 3, 2}
            ' FindIndex turns a month index into a term slot. In two-term mode both later ends are
            ' 12, so index 2 is never chosen and the third term stays 0.
            Dim termEnd As Integer() = If(prmGakisei = 1, {4, 9, 12}, {6, 12, 12})  ' 各学期の最後の月 (4月が 1)
            Dim ls As New List(Of SY_JISUU)
            For Each j As SY_JISUU In prmList
                ' Works on a copy, so the source rows keep their values. Values slots 0-2 hold the
                ' term totals, 3 holds the year and 4-15 hold April to March; the term slots are
                ' accumulated with +=, so they must start at zero.
                Dim s As New SY_JISUU With {.Nen = j.Nen, .SubjectCd = j.SubjectCd, .Jisuu = j.Jisuu}
                Dim w As Integer = 0
                Dim done As Decimal = 0
                For m As Integer = 1 To 12
                    w += weeks(m - 1)
                    ' Rounding the running total, not each month, keeps the months summing to the
                    ' year. Example: for 45 hours, April gives 45*3/35 = 3.86, rounded to 4; May
                    ' has w = 7, giving 9, so May gets 5; August has 0 weeks and gets 0.
                    Dim upto As Decimal = Math.Round(j.Jisuu * w / 35D, MidpointRounding.AwayFromZero)
                    s.Values(3 + m) = upto - done
                    done = upto
                    ' Example: August is m = 5; in three-term mode the first end with 5 <= e is 9
                    ' at index 1, so August's hours go to the second term.
                    s.Values(Array.FindIndex(termEnd, Function(e) m <= e)) += s.Values(3 + m)
                Next
                ' The annual total is set after the loop, and as the input value rather than the
                ' sum of the months, though the two are equal.
                s.Values(3) = j.Jisuu
                ls.Add(s)
            Next
            Return ls
        End Function

    End Module

End Namespace

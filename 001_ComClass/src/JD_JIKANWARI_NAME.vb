''' <summary>
''' 時間割の見出し (M_JIKANWARI_NAME)。番号 RenNo は学年ごとに、全校は 1-25、先生は 26-50。
''' 曜日・時限の教科は LIST_JD_JIKANWARI、時限の授業時間は LIST_JD_JIKANWARI_KOMA、朝の時間は LIST_JD_JIKANWARI_ASA。
''' </summary>
Public Class JD_JIKANWARI_NAME
    ''' <summary>時間割の番号</summary>
    Public Property RenNo As Integer = -1
    ''' <summary>学年</summary>
    Public Property Nen As Integer = -1
    Public Property Name As String = String.Empty
    ''' <summary>使用期間の初日・最終日 (yyyyMMdd)</summary>
    Public Property RangeF As String = String.Empty
    Public Property RangeT As String = String.Empty
    ''' <summary>0:クラス週案の時間割 1:児童週案の時間割</summary>
    Public Property SyuuanType As Integer = 0
End Class

''' <summary>
''' 先生の今年度の時間割の見出し。学年・番号の順に並ぶ。
''' </summary>
Public Class LIST_JD_JIKANWARI_NAME
    Implements IEnumerable(Of JD_JIKANWARI_NAME)

    Public Property LIST As New List(Of JD_JIKANWARI_NAME)
    ''' <summary>この一覧の週案種別 (0:クラス週案 1:児童週案)</summary>
    Public _SyuuanType As Integer = 0
    ''' <summary>番号の初め: 全校管理アカウント ("ZENKO") は 1、先生は 26 (どちらも 25 件まで)</summary>
    Private ReadOnly _FirstRenNo As Integer

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmType As LIST_JD_SYUUAN.Enum週案種別)
        _SyuuanType = prmType
        _FirstRenNo = If(prmTeacherId = "ZENKO", 1, 26)
        For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_JIKANWARI_NAME WHERE TeacherId = ? AND Nendo = ? ORDER BY Nen, RenNo", prmTeacherId, ComShare.GL.G_Nendo).Rows
            LIST.Add(New JD_JIKANWARI_NAME With {.Nen = CInt(dr("Nen")), .RenNo = CInt(dr("RenNo")), .Name = CStr(dr("Name")),
                                                 .RangeF = CStr(dr("RangeF")), .RangeT = CStr(dr("RangeT")), .SyuuanType = prmType})
        Next
    End Sub

    ''' <summary>学年 prmNen の番号 prmRenNo の時間割。無ければ Nothing。</summary>
    Public Function FindData(ByVal prmNen As Integer, ByVal prmRenNo As Integer) As JD_JIKANWARI_NAME
        Return LIST.Find(Function(x) x.Nen = prmNen AndAlso x.RenNo = prmRenNo)
    End Function

    ''' <summary>番号 prmRenNo の時間割 (学年を問わず最初のもの)</summary>
    Public Function FindData(ByVal prmRenNo As Integer) As JD_JIKANWARI_NAME
        Return LIST.Find(Function(x) x.RenNo = prmRenNo)
    End Function

    ''' <summary>学年 prmNen の空いている最初の番号に時間割を足して返す。25 件あれば Nothing。</summary>
    Public Function AddNew(ByVal prmName As String, ByVal prmNen As Integer, ByVal prmRangeF As String, ByVal prmRangeT As String) As JD_JIKANWARI_NAME
        For no As Integer = _FirstRenNo To _FirstRenNo + 24
            If FindData(prmNen, no) IsNot Nothing Then Continue For
            Dim nm As New JD_JIKANWARI_NAME With {.RenNo = no, .Nen = prmNen, .Name = prmName, .RangeF = prmRangeF, .RangeT = prmRangeT, .SyuuanType = _SyuuanType}
            LIST.Add(nm)
            LIST.Sort(Function(a, b) If(a.Nen <> b.Nen, a.Nen - b.Nen, a.RenNo - b.RenNo))
            Return nm
        Next
        Return Nothing
    End Function

    ''' <summary>prmTeacherId の今年度の時間割の見出しを G_DB (接続済み) に書き直す。</summary>
    Public Sub Save(ByVal prmTeacherId As String)
        ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_JIKANWARI_NAME WHERE TeacherId = ? AND Nendo = ?", False, prmTeacherId, ComShare.GL.G_Nendo)
        For Each n As JD_JIKANWARI_NAME In LIST
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_JIKANWARI_NAME (TeacherId, Nendo, Nen, RenNo, Name, RangeF, RangeT) VALUES (?, ?, ?, ?, ?, ?, ?)", False,
                                        prmTeacherId, ComShare.GL.G_Nendo, n.Nen, n.RenNo, n.Name, n.RangeF, n.RangeT)
        Next
    End Sub

    Public Function GetEnumerator() As IEnumerator(Of JD_JIKANWARI_NAME) Implements IEnumerable(Of JD_JIKANWARI_NAME).GetEnumerator
        Return LIST.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return LIST.GetEnumerator()
    End Function
End Class

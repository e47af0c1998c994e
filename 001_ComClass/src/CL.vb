''' <summary>
''' 一人の先生 (と学級) の週案データ一式。LoadData で G_DB (接続済み) から読む。
''' </summary>
Public Class CL

    ''' <summary>
    ''' Subjects of this teacher; LoadAnotherData and CheckAnotherData match subjects to these by
    ''' name within one grade (FindAllByNen).
    ''' </summary>
    Public Property L_JD_MSUBJECT As LIST_JD_MSUBJECT
    ''' <summary>
    ''' Read with the week-plan kind chosen in LoadData, so it holds either the class plan or a
    ''' child's plan for prmClassId.
    ''' </summary>
    Public Property L_JD_SYUUAN As LIST_JD_SYUUAN
    Public Property L_JD_JISUU As LIST_JD_JISUU
    Public Property L_JD_SYUUAN_SAVE As LIST_JD_SYUUAN_SAVE
    Public Property L_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO
    ''' <summary>学級の児童</summary>
    Public Property L_JD_BASE As LIST_JD_BASE
    ''' <summary>時間割: 見出し、曜日・時限の科目、朝の時間</summary>
    Public Property L_JD_JIKANWARI_NAME As LIST_JD_JIKANWARI_NAME
    ''' <summary>
    ''' Timetable cells, keyed by Nen and RenNo; CopyJikanwari and RemoveKoma add and remove rows
    ''' directly through LIST.
    ''' </summary>
    Public Property L_JD_JIKANWARI As LIST_JD_JIKANWARI
    Public Property L_JD_JIKANWARI_ASA As LIST_JD_JIKANWARI_ASA
    ''' <summary>時間割の時限の授業時間: 自分の (L_)、学級の (C_: 児童週案でも学級の時間割を使うので L_ と同じ)、全校の (Z_)</summary>
    Public Property L_JD_JIKANWARI_KOMA As LIST_JD_JIKANWARI_KOMA
    ''' <summary>
    ''' LoadData assigns this from L_JD_JIKANWARI_KOMA instead of reading it separately.
    ''' </summary>
    Public Property C_JD_JIKANWARI_KOMA As LIST_JD_JIKANWARI_KOMA
    ''' <summary>
    ''' Read with the teacher id "ZENKO" in LoadData.
    ''' </summary>
    Public Property Z_JD_JIKANWARI_KOMA As LIST_JD_JIKANWARI_KOMA
    ''' <summary>時間割の見出し: 学級の (C_: L_ と同じ)、全校の (Z_)</summary>
    Public Property C_JD_JIKANWARI_NAME As LIST_JD_JIKANWARI_NAME
    Public Property Z_JD_JIKANWARI_NAME As LIST_JD_JIKANWARI_NAME
    ''' <summary>全校週案の設定の公開</summary>
    Public Property Z_JD_SYUUAN_OPEN As LIST_JD_SYUUAN_OPEN
    ''' <summary>読み込む全校の標準時数 (CLS_Syuuan.ReadZenko が読む)</summary>
    Public Property Z_JD_JISUU As LIST_JD_JISUU
    ''' <summary>週案の週ごとの時限の授業時間</summary>
    Public Property L_JD_SYUUAN_KOMA As LIST_JD_SYUUAN_KOMA
    ''' <summary>学級の印刷の組名 (週案の印刷)</summary>
    Public Property D_CL_INFO As CL_INFO
    ''' <summary>
    ''' Instance through which updateM_CLASS is called; LoadData fills D_CL_INFO through the shared
    ''' LIST_CL_INFO.Load, not through this.
    ''' </summary>
    Public Property L_CL_INFO As New LIST_CL_INFO

    ''' <summary>
    ''' 先生 prmTeacherId、学級 prmClassId の今年度 (G_Nendo) のデータを読む。G_JidoId があれば児童週案。
    ''' </summary>
    Public Sub LoadData(ByVal prmTeacherId As String, ByVal prmClassId As String, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
        ' Every list below reads through this global connection, so it must already be connected
        ' before LoadData runs.
        Dim db As ComLib.DB.clsDB = ComDB.DBGlobal.G_DB
        ' An empty G_JidoId gives the class plan and any other value gives the child plan. Only
        ' the week-plan lists, the timetable names and the week koma take this kind.
        Dim kind As LIST_JD_SYUUAN.Enum週案種別 = If(String.IsNullOrEmpty(ComShare.GL.G_JidoId), LIST_JD_SYUUAN.Enum週案種別.クラス週案, LIST_JD_SYUUAN.Enum週案種別.児童週案)
        L_JD_MSUBJECT = New LIST_JD_MSUBJECT(db, prmTeacherId)
        L_JD_JISUU = New LIST_JD_JISUU(db, prmTeacherId)
        L_JD_SYUUAN = New LIST_JD_SYUUAN(db, prmTeacherId, kind, prmClassId)
        L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(db, prmTeacherId, kind, prmClassId)
        L_JD_SYUUAN_JUNKYO = New LIST_JD_SYUUAN_JUNKYO(db, prmTeacherId)
        ' The children list is read with the global G_TC, not with prmTeacherId.
        L_JD_BASE = New LIST_JD_BASE(db, ComDB.DBGlobal.G_TC, prmClassId, True)
        L_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(db, prmTeacherId, kind)
        L_JD_JIKANWARI = New LIST_JD_JIKANWARI(db, prmTeacherId)
        L_JD_JIKANWARI_ASA = New LIST_JD_JIKANWARI_ASA(db, prmTeacherId)
        L_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(db, prmTeacherId)
        ' The class timing is the teacher's own timing; see the summary above.
        C_JD_JIKANWARI_KOMA = L_JD_JIKANWARI_KOMA
        ' The school-wide timing is stored under the teacher id "ZENKO".
        Z_JD_JIKANWARI_KOMA = New LIST_JD_JIKANWARI_KOMA(db, "ZENKO")
        C_JD_JIKANWARI_NAME = L_JD_JIKANWARI_NAME
        ' School-wide names are always read as the class kind, even when kind is the child kind.
        Z_JD_JIKANWARI_NAME = New LIST_JD_JIKANWARI_NAME(db, "ZENKO", LIST_JD_SYUUAN.Enum週案種別.クラス週案)
        Z_JD_SYUUAN_OPEN = New LIST_JD_SYUUAN_OPEN(db)
        L_JD_SYUUAN_KOMA = New LIST_JD_SYUUAN_KOMA(db, prmTeacherId, kind, prmClassId)
        ' If M_CLASS has no row for this class and year, this holds only ClassId and the defaults.
        D_CL_INFO = LIST_CL_INFO.Load(db, prmClassId)
    End Sub

#Region "時間割"
    ''' <summary>
    ''' 時間割 prmName を写す。写し先は prmTo、Nothing なら学年 prmNen の空いている番号の新しい時間割 (名前と使用期間も写す)。
    ''' prmKoma が True なら曜日・時限の科目、授業時間、朝の時間も写す。写し先を返す。
    ''' </summary>
    Public Function CopyJikanwari(ByVal prmName As JD_JIKANWARI_NAME, ByVal prmTo As JD_JIKANWARI_NAME, ByVal prmNen As Integer, ByVal prmKoma As Boolean) As JD_JIKANWARI_NAME
        ' AddNew runs only when prmTo is Nothing, so prmNen is ignored when a target is given. A
        ' new target takes the source's name and RangeF/RangeT.
        Dim dst As JD_JIKANWARI_NAME = If(prmTo, L_JD_JIKANWARI_NAME.AddNew(prmName.Name, prmNen, prmName.RangeF, prmName.RangeT))
        If prmKoma Then
            ' Clears the target's cells, timing and morning rows first, so that copying twice does
            ' not leave duplicates. If prmTo is the source itself, this empties it before the copy
            ' reads it.
            RemoveKoma(dst.Nen, dst.RenNo)
            ' Selects rows of the source timetable by both its Nen and its RenNo.
            Dim src As Func(Of Integer, Integer, Boolean) = Function(n, r) n = prmName.Nen AndAlso r = prmName.RenNo
            ' ToList takes the copies before AddRange appends to the same list, so the list is not
            ' changed while it is being enumerated.
            L_JD_JIKANWARI.LIST.AddRange(L_JD_JIKANWARI.LIST.Where(Function(x) src(x.Nen, x.RenNo)).Select(Function(x) x.CopyTo(dst.Nen, dst.RenNo)).ToList())
            L_JD_JIKANWARI_KOMA.LIST.AddRange(L_JD_JIKANWARI_KOMA.LIST.Where(Function(x) src(x.Nen, x.RenNo)).Select(Function(x) x.CopyTo(dst.Nen, dst.RenNo)).ToList())
            L_JD_JIKANWARI_ASA.LIST.AddRange(L_JD_JIKANWARI_ASA.LIST.Where(Function(x) src(x.Nen, x.RenNo)).Select(Function(x) x.CopyTo(dst.Nen, dst.RenNo)).ToList())
        End If
        Return dst
    End Function

    ''' <summary>番号 prmRenNo の時間割 (科目と朝の時間) の科目連番を、prmKeys (元 → 新) で付け替える。</summary>
    Public Sub ExchangeJikanwariSeqNo(ByVal prmKeys As Dictionary(Of Integer, Integer), ByVal prmRenNo As Integer)
        ' Rows are matched by RenNo here, not by Nen and RenNo together as RemoveKoma does.
        For Each j As JD_JIKANWARI In L_JD_JIKANWARI.FindList(prmRenNo, -1, -1)
            ' Each slot is mapped once from its original value, so chains do not cascade. With
            ' {1→2, 2→3}, a 1 becomes 2 (not 3) and a 2 becomes 3. Numbers that are not keys stay
            ' unchanged.
            If prmKeys.ContainsKey(j.SubjectSeqNo) Then j.SubjectSeqNo = prmKeys(j.SubjectSeqNo)
        Next
        ' Morning rows are also selected by RenNo alone, across every grade.
        For Each a As JD_JIKANWARI_ASA In L_JD_JIKANWARI_ASA.LIST.FindAll(Function(x) x.RenNo = prmRenNo)
            For Each d As WeekDayKbn In [Enum].GetValues(GetType(WeekDayKbn))
                ' Each weekday has three morning slots, numbered 1 to 3.
                For no As Integer = 1 To 3
                    If prmKeys.ContainsKey(a.GetSeqNo(d, no)) Then a.SetSeqNo(d, no, prmKeys(a.GetSeqNo(d, no)))
                Next
            Next
        Next
    End Sub

    ''' <summary>学年 prmNen の番号 prmRenNo の時間割を、見出しごと除く (保存は呼び出し元)。</summary>
    Public Sub RemoveJikanwari(ByVal prmNen As Integer, ByVal prmRenNo As Integer)
        ' Cells, timing and morning rows go first, then the name entry. Nothing is written to the
        ' database here.
        RemoveKoma(prmNen, prmRenNo)
        L_JD_JIKANWARI_NAME.LIST.RemoveAll(Function(x) x.Nen = prmNen AndAlso x.RenNo = prmRenNo)
    End Sub

    ''' <summary>学年 prmNen の番号 prmRenNo の時間割の科目、授業時間、朝の時間を除く。</summary>
    Private Sub RemoveKoma(ByVal prmNen As Integer, ByVal prmRenNo As Integer)
        ' All three lists are filtered by the same Nen and RenNo pair.
        L_JD_JIKANWARI.LIST.RemoveAll(Function(x) x.Nen = prmNen AndAlso x.RenNo = prmRenNo)
        L_JD_JIKANWARI_KOMA.LIST.RemoveAll(Function(x) x.Nen = prmNen AndAlso x.RenNo = prmRenNo)
        L_JD_JIKANWARI_ASA.LIST.RemoveAll(Function(x) x.Nen = prmNen AndAlso x.RenNo = prmRenNo)
    End Sub
#End Region

#Region "別の設定の読込"
    ''' <summary>
    ''' Load kind that callers pass to LoadAnotherData as prmType.
    ''' </summary>
    Public Enum Enmロードタイプ
        教科別
        学年
    End Enum

    ''' <summary>
    ''' 読み込む科目 prmSrc と同じ名前の科目が prmDst の学年 prmNen に二つ以上あれば (どちらへ読むか決まらない)、
    ''' その一つを (0) に入れて返す。無ければ (0) は Nothing。
    ''' </summary>
    Public Shared Function CheckAnotherData(ByVal prmSrc As LIST_JD_MSUBJECT, ByVal prmDst As LIST_JD_MSUBJECT, ByVal prmNen As Integer) As JD_MSUBJECT()
        ' Names of the incoming subjects in this grade; only these names can make a target
        ' ambiguous.
        Dim names As List(Of String) = prmSrc.FindAllByNen(prmNen).Select(Function(s) s.SubjectNm).ToList()
        ' Groups the target subjects by name and takes the first group that has more than one
        ' member and whose name also comes in. Example: two target subjects named 国語, and 国語 in
        ' the source, gives that group.
        Dim dup = prmDst.FindAllByNen(prmNen).GroupBy(Function(s) s.SubjectNm).FirstOrDefault(Function(g) g.Count() > 1 AndAlso names.Contains(g.Key))
        ' Always returns a one-element array; element 0 is the first subject of the duplicate
        ' group, or Nothing.
        Return {If(dup Is Nothing, Nothing, dup.First())}
    End Function

    ''' <summary>
    ''' 読み込む科目 prmSrc (学年 prmNen) の時数を、この先生の同じ名前の科目へ読むための表 (読込元の科目連番 → この先生の科目連番、
    ''' どちらも科目連番変換の番号) を返す。時数 (prmJisuu) は呼び出し元が読んである。同じ名前の科目が無い科目は読まない。
    ''' </summary>
    Public Function LoadAnotherData(ByVal prmType As Enmロードタイプ, ByVal prmTCN1 As ComTeacher.TCN, ByVal prmTCN2 As ComTeacher.TCN,
                                    ByVal prmSrc As LIST_JD_MSUBJECT, ByVal prmJisuu As LIST_JD_JISUU,
                                    ByVal prmJikanwari As LIST_JD_JIKANWARI, ByVal prmJikanwariFlg As Boolean,
                                    ByVal prmNen As Integer, ByVal prmTeacherId As String, ByVal prmClassId As String) As Dictionary(Of Integer, Integer)
        Dim dic As New Dictionary(Of Integer, Integer)
        ' Find returns the first subject with a given name, so callers check CheckAnotherData
        ' first to rule out duplicate names.
        Dim mine As List(Of JD_MSUBJECT) = L_JD_MSUBJECT.FindAllByNen(prmNen)
        For Each s As JD_MSUBJECT In prmSrc.FindAllByNen(prmNen)
            Dim d As JD_MSUBJECT = mine.Find(Function(x) x.SubjectNm = s.SubjectNm)
            ' Both sides go through 科目連番変換. Example: a base source subject (BaseFlg 1, code 2, seq
            ' 15) mapping to a non-base subject with seq 31 gives the entry 2→31. A later source
            ' subject with the same key overwrites the earlier entry.
            If d IsNot Nothing Then dic(ComShare.clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg)) = ComShare.clsUtil.科目連番変換(d.SubjectCd, d.SubjectSeqNo, d.BaseFlg)
        Next
        ' The result is empty when no names match.
        Return dic
    End Function
#End Region

End Class

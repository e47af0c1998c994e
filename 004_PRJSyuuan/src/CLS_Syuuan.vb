''' <summary>
''' 週案の画面が共通で使う処理。
''' </summary>
Public Class CLS_Syuuan

    ''' <summary>全校の設定から読み込むもの</summary>
    Public Enum Enum全校読込
        標準時数
    End Enum

    ''' <summary>
    ''' 科目の初期設定: 科目の無い学年 (全校管理は 1-6 年、先生は G_Nen) に、固定マスタで標準時数のある教科を
    ''' 基本科目として足す (LIST_JD_MSUBJECT.FindListByNen の既定と同じ。保存は呼び出し元)。
    ''' prmAsk が True なら足す前に尋ね、「いいえ」なら prmCancel を True にする。
    ''' 科目連番の付け替えは起きないので、付け替え表 (元 → 新) は Nothing を返す。
    ''' </summary>
    Public Shared Function KamokuDefaultSetting(ByVal prmOwner As IWin32Window, ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As ComClass.CL,
                                                ByVal prmZenko As Boolean, ByVal prmAsk As Boolean, ByRef prmCancel As Boolean) As Dictionary(Of Integer, Integer)
        ' prmCancel is reset first, so it is True only when the user answers No.
        prmCancel = False
        ' The whole-school case is decided from G_TeacherKbn, not from prmZenko.
        Dim zenko As Boolean = ComShare.GL.G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.全校)
        ' Only grades above 0 with no subjects yet are kept. A whole-school user with grades 1 and
        ' 2 set gets 3-6. A teacher whose G_Nen is 0 gets an empty list.
        Dim nens As List(Of Integer) = If(zenko, {1, 2, 3, 4, 5, 6}, {ComShare.GL.G_Nen}) _
            .Where(Function(n) n > 0 AndAlso Not prmCL.L_JD_MSUBJECT.LIST.Exists(Function(s) s.Nen = n)).ToList()
        ' With no grade to fill, nothing is asked and nothing is added.
        If nens.Count = 0 Then Return Nothing
        If prmAsk AndAlso ComShare.MS.clsMsg.ShowMessage(prmOwner, ComShare.MS.clsMsg.メッセージID.科目の初期設定_Q) = DialogResult.No Then
            prmCancel = True
            Return Nothing
        End If
        For Each n As Integer In nens
            ' Each grade here has no subjects, so the loop takes the list FindListByNen gives,
            ' stamps teacher and year, and appends. Sort takes the subject code, so these sort by
            ' code.
            For Each s As ComClass.JD_MSUBJECT In prmCL.L_JD_MSUBJECT.FindListByNen(n)
                s.TeacherId = ComShare.GL.G_TeacherId
                s.Nendo = ComShare.GL.G_Nendo
                s.PrintSubNm = s.SubjectNm
                s.Sort = s.SubjectCd
                prmCL.L_JD_MSUBJECT.LIST.Add(s)
            Next
        Next
        ' Nothing is returned on every path. Callers get the result only through prmCL and
        ' prmCancel.
        Return Nothing
    End Function

    ''' <summary>全校の科目から先生の科目への読込先 (科目連番変換の番号。Nothing は同じ番号へ)。ReadZenko が決め、ReadZenkoEx が使う。</summary>
    Private Shared _Match As Dictionary(Of Integer, Integer)

    ''' <summary>
    ''' 全校の設定を読み込む前に確かめる (Misc0901)。prmNoAsk が True なら聞かない。prmMatch は使わない (Nothing)。
    ''' 学級担任の学年 (G_Nen) の科目が全校管理アカウントのものと違えば、科目のマッチング (F_KamokuMatching) で読込先を決める。
    ''' </summary>
    Public Shared Function ReadZenko(ByVal prmOwner As Form, ByVal prmKind As Enum全校読込, ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As ComClass.CL,
                                     ByVal prmMatch As Object, ByVal prmNoAsk As Boolean) As Boolean
        ' The match from an earlier call is cleared. Nothing tells ReadZenkoEx to keep the same
        ' sequence numbers.
        _Match = Nothing
        ' With prmNoAsk False, only a Yes answer goes on. Any other answer returns False before
        ' the database is touched.
        If Not (prmNoAsk OrElse ComShare.MS.clsMsg.ShowMessage(prmOwner, ComShare.MS.clsMsg.メッセージID.Misc0901) = DialogResult.Yes) Then Return False
        Dim db As ComLib.DB.clsDB = ComDB.DBGlobal.G_DB
        Dim zenko As ComClass.LIST_JD_MSUBJECT
        Dim zenkoTCN As ComTeacher.TCN
        db.Connect()
        ' The ZENKO subjects, the ZENKO teacher and the ZENKO standard hours are read in one
        ' connection. Finally closes it even if a read throws.
        Try
            zenko = New ComClass.LIST_JD_MSUBJECT(db, "ZENKO")
            zenkoTCN = New ComTeacher.TCN(db, "ZENKO")
            prmCL.Z_JD_JISUU = New ComClass.LIST_JD_JISUU(db, "ZENKO")
        Finally
            db.DisConnect(True)
        End Try
        ' The key lists the G_Nen subjects as converted number plus name, joined by commas. The
        ' same order and names on both sides means no matching is needed, and _Match stays
        ' Nothing.
        Dim key As Func(Of ComClass.LIST_JD_MSUBJECT, String) =
            Function(l) String.Join(",", l.FindAllByNen(ComShare.GL.G_Nen).Select(Function(s) ComShare.clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg) & s.SubjectNm))
        If key(zenko) = key(prmCL.L_JD_MSUBJECT) Then Return True
        Using f As New F_KamokuMatching With {.P_起動元 = F_KamokuMatching.Enum起動元.全校読込, .L_JD_MSUBJECT1 = zenko, .L_JD_MSUBJECT2 = prmCL.L_JD_MSUBJECT,
                                              .P_CL = prmCL, .P_TCN = {zenkoTCN}}
            ' If the matching dialog is cancelled, False is returned and _Match stays Nothing.
            If f.ShowDialog(prmOwner) <> DialogResult.OK Then Return False
            _Match = f.P_DIC
        End Using
        ' 直した科目名を書いておく (次からはマッチングが要らない)
        db.Connect()
        Try
            prmCL.L_JD_MSUBJECT.Save(ComShare.GL.G_TeacherId)
        Finally
            db.DisConnect(True)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 標準時数を読み込んで prmCL.L_JD_JISUU に入れる。学級担任には、全校管理アカウント ("ZENKO") の担任の学年
    ''' (G_Nen) の標準時数を写す。全校管理アカウントには、1-6年の各学年に固定マスタの年間標準授業時数を学期と月に
    ''' 振り分けて入れる (振り分け方は ComSys.SY_Find.FindList、科目は教科コードの基本科目)。
    ''' </summary>
    Public Shared Function ReadZenkoEx(ByVal prmOwner As Form, ByVal prmKind As Enum全校読込, ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As ComClass.CL) As Boolean
        Dim db As ComLib.DB.clsDB = ComDB.DBGlobal.G_DB
        ' The whole-school account builds grades 1-6 from the fixed master, using the school's
        ' first period's Gakisei to split the hours.
        If ComDB.DBGlobal.G_TC.全校管理アカウント Then
            For nen As Integer = 1 To 6
                For Each s As ComSys.SY_JISUU In ComSys.SY_Find.FindList(ComDB.DBGlobal.G_SY.L_SY_JISUU, nen, prmTCN.L_TC_PERIOD.LIST(0).Gakisei)
                    SetJisuu(prmCL, nen, s.SubjectCd, s.GetJisuuList())
                Next
            Next
        Else
            db.Connect()
            Try
                ' Only ZENKO rows for the teacher's grade are copied. With a match, ZENKO subjects
                ' missing from the dictionary are skipped.
                For Each z As ComClass.JD_JISUU In New ComClass.LIST_JD_JISUU(db, "ZENKO").LIST.FindAll(Function(x) x.Nen = ComShare.GL.G_Nen)
                    If _Match Is Nothing Then
                        SetJisuu(prmCL, z.Nen, z.SubjectSeqNo, z.GetJisuuList())
                    ElseIf _Match.ContainsKey(z.SubjectSeqNo) Then
                        SetJisuu(prmCL, z.Nen, _Match(z.SubjectSeqNo), z.GetJisuuList())
                    End If
                Next
            Finally
                db.DisConnect(True)
            End Try
        End If
        Return True
    End Function

    ''' <summary>学年・科目の標準時数を prmValues (JD_JISUU.GetJisuuList の並び) にする。</summary>
    Private Shared Sub SetJisuu(ByVal prmCL As ComClass.CL, ByVal prmNen As Integer, ByVal prmSeqNo As Integer, ByVal prmValues As List(Of Decimal))
        ' The record is fetched, changed and stored back with SetData. The values must hold at
        ' least 16 entries.
        Dim j As ComClass.JD_JISUU = prmCL.L_JD_JISUU.FindData(prmNen, prmSeqNo)
        j.Default1 = prmValues(0)
        j.Default2 = prmValues(1)
        j.Default3 = prmValues(2)
        ' Months come from values 4-15, so Tuki1 is prmValues(4) and Tuki12 is prmValues(15).
        ' Value 3 is not used here. CallByName sets Tuki1-Tuki12 by name at run time, so renaming
        ' those properties fails only when this runs.
        For m As Integer = 1 To 12
            CallByName(j, "Tuki" & m.ToString, CallType.Set, prmValues(3 + m))
        Next
        prmCL.L_JD_JISUU.SetData(j)
    End Sub

End Class

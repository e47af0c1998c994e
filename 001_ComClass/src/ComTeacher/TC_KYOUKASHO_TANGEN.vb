Namespace Global.ComTeacher

    ''' <summary>教科書の単元一つ (M_KYOUKASHO_TANGEN)。Gaki はその単元を教える学期。</summary>
    Public Class TC_KYOUKASHO_TANGEN
        Public Property Nen As Integer
        Public Property SubjectCd As Integer
        Public Property TangenNo As Integer
        Public Property TangenNm As String = String.Empty
        Public Property Jisuu As Decimal
        Public Property Gaki As Integer = 1
        ''' <summary>教科名、単元のコード (先生の単元は単元番号、固定マスタの単元はそのコード)、1:自作の単元</summary>
        Public Property SubjectNm As String = String.Empty
        Public Property KyoukashoTangenCd As String = String.Empty
        Public Property JisakuFlg As Integer = 0
    End Class

    ''' <summary>
    ''' 先生の今年度の教科書の単元 (学年・教科・単元番号の順)。単元は年間指導計画の読込などで入る。
    ''' </summary>
    Public Class LIST_TC_KYOUKASHO_TANGEN

        ''' <summary>
        ''' Reload and LoadKyokasho replace this list wholesale, so references to the old list stop
        ''' seeing updates.
        ''' </summary>
        Public Property LIST As New List(Of TC_KYOUKASHO_TANGEN)

        ''' <summary>先生 prmTeacherId の単元を prmDB (接続済み) から読み直す (prmClassId は使わない)。</summary>
        Public Sub Reload(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmClassId As String)
            LIST = Read(prmDB, prmTeacherId)
        End Sub

        ''' <summary>
        ''' 先生の単元を読み、学期・教科書の設定で選んだ教科書 (M_SYUUAN_JUNKYO) のうち先生の単元が無い学年・教科は、
        ''' その教科書の単元 (学期は固定マスタのもの) を固定マスタ (GL.Path.P_FixPass) から足す。
        ''' </summary>
        Public Sub LoadKyokasho(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            ' The teacher's own units are read first so the Exists check below can skip those
            ' year/subject pairs.
            LIST = Read(prmDB, prmTeacherId)
            Dim fix As New ComLib.DB.clsDB
            ' The fixed master is opened on a separate connection; the Finally block disconnects
            ' it even if a query throws.
            fix.Connect(ComShare.GL.Path.P_FixPass, False)
            Try
                For Each j As DataRow In prmDB.Fill("SELECT * FROM M_SYUUAN_JUNKYO WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo).Rows
                    ' The check runs against the growing LIST, so once one selection has added
                    ' units for a year/subject, later selections for the same pair are skipped.
                    If LIST.Exists(Function(t) t.Nen = CInt(j("Nen")) AndAlso t.SubjectCd = CInt(j("SubjectCd"))) Then Continue For
                    ' JunkyoCd selects the publisher's units, and the join supplies the subject
                    ' name.
                    For Each dr As DataRow In fix.Fill("SELECT t.*, s.SubjectNm FROM FX_KYOKASHO_TANGEN t JOIN SY_SUBJECT s ON s.SubjectCd = t.SubjectCd" &
                                                       " WHERE t.Nen = ? AND t.SubjectCd = ? AND t.JunkyoCd = ? ORDER BY t.TangenCd", j("Nen"), j("SubjectCd"), j("JunkyoCd")).Rows
                        ' TangenNo stays 0 for these rows, and the fixed master code goes into
                        ' KyoukashoTangenCd.
                        LIST.Add(New TC_KYOUKASHO_TANGEN With {.Nen = CInt(dr("Nen")), .SubjectCd = CInt(dr("SubjectCd")), .SubjectNm = CStr(dr("SubjectNm")),
                                                               .KyoukashoTangenCd = CStr(dr("TangenCd")), .TangenNm = CStr(dr("TangenNm")), .Jisuu = CDec(dr("Jisuu")), .Gaki = CInt(dr("Gaki"))})
                    Next
                Next
            Finally
                fix.DisConnect(True)
            End Try
        End Sub

        ''' <summary>学年 prmNen (-1 は全学年) の学期 prmGaki の単元。</summary>
        Public Function FindList(ByVal prmNen As Integer, ByVal prmGaki As Integer) As List(Of TC_KYOUKASHO_TANGEN)
            ' Gaki must match exactly; only the year accepts -1 as "all".
            Return LIST.FindAll(Function(t) (prmNen = -1 OrElse t.Nen = prmNen) AndAlso t.Gaki = prmGaki)
        End Function

        ''' <summary>学級担任 (G_TeacherId) の単元を学期に振り分ける。</summary>
        Public Sub 学期振り分け学担(ByVal prmTCN As TCN, ByVal prmCL As ComClass.CL)
            Furiwake(prmTCN, prmCL, ComShare.GL.G_TeacherId)
        End Sub

        ''' <summary>全校 ("ZENKO") の単元を学期に振り分ける。</summary>
        Public Sub 学期振り分け全校(ByVal prmTCN As TCN, ByVal prmCL As ComClass.CL)
            Furiwake(prmTCN, prmCL, "ZENKO")
        End Sub

        ''' <summary>
        ''' 学年・教科ごとに単元を番号順に並べ、単元の始まり (前の単元までの時数の合計) が、prmCL の標準時数の
        ''' 学期の時数を1学期から足した合計より小さくなる最初の学期に入れる (どこにも入らなければ最後の学期)。
        ''' 例: 1学期 30・2学期 40 時間で単元が 12, 20, 15 時間なら、始まりは 0, 12, 32 なので 1, 1, 2 学期。
        ''' 学期は G_DB (接続済み) に書く。
        ''' </summary>
        Private Shared Sub Furiwake(ByVal prmTCN As TCN, ByVal prmCL As ComClass.CL, ByVal prmTeacherId As String)
            ' The last term is 3 for three-term (Gakisei 1) and 2 otherwise; the loop below never
            ' goes past it.
            Dim last As Integer = If(prmTCN.L_TC_PERIOD.LIST(0).Gakisei = 1, 3, 2)
            Dim start As Decimal = 0
            Dim prev As TC_KYOUKASHO_TANGEN = Nothing
            ' The units are read fresh from G_DB rather than taken from LIST. Read's ordering by
            ' year, subject and number is what the group reset on the next line relies on.
            For Each t As TC_KYOUKASHO_TANGEN In Read(ComDB.DBGlobal.G_DB, prmTeacherId)
                ' The start position goes back to zero at each new year/subject group.
                If prev Is Nothing OrElse prev.Nen <> t.Nen OrElse prev.SubjectCd <> t.SubjectCd Then start = 0
                Dim gaki As Integer = 1
                Dim limit As Decimal = prmCL.L_JD_JISUU.GetGakiJisuu(t.Nen, t.SubjectCd, 1)
                ' Example with terms of 30, 40 and 35 hours in three-term mode and a unit starting
                ' at 75: 75 >= 30 moves to term 2 with limit 70; 75 >= 70 moves to term 3; the
                ' loop then stops because gaki equals last.
                Do While gaki < last AndAlso start >= limit
                    gaki += 1
                    limit += prmCL.L_JD_JISUU.GetGakiJisuu(t.Nen, t.SubjectCd, gaki)
                Loop
                ' Each unit's term is written straight to the table; LIST is not updated, so
                ' Reload is needed to see the new terms.
                ComDB.DBGlobal.G_DB.Execute("UPDATE M_KYOUKASHO_TANGEN SET Gaki = ? WHERE TeacherId = ? AND Nendo = ? AND Nen = ? AND SubjectCd = ? AND TangenNo = ?", False,
                                            gaki, prmTeacherId, ComShare.GL.G_Nendo, t.Nen, t.SubjectCd, t.TangenNo)
                ' The start is advanced after the term is chosen, so a unit is placed by where it
                ' starts, not where it ends.
                start += t.Jisuu
                prev = t
            Next
        End Sub

        Private Shared Function Read(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String) As List(Of TC_KYOUKASHO_TANGEN)
            Dim ls As New List(Of TC_KYOUKASHO_TANGEN)
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_KYOUKASHO_TANGEN WHERE TeacherId = ? AND Nendo = ? ORDER BY Nen, SubjectCd, TangenNo",
                                                 prmTeacherId, ComShare.GL.G_Nendo).Rows
                ' TangenNo fills both the number and the code. The subject name comes from
                ' FindData, so an unknown code gets its fallback row's name instead of failing.
                ls.Add(New TC_KYOUKASHO_TANGEN With {.Nen = CInt(dr("Nen")), .SubjectCd = CInt(dr("SubjectCd")), .TangenNo = CInt(dr("TangenNo")),
                                                     .KyoukashoTangenCd = CStr(dr("TangenNo")), .SubjectNm = ComSys.SY_Find.FindData(ComDB.DBGlobal.G_SY.L_SY_SUBJECT, CInt(dr("SubjectCd"))).SubjectNm,
                                                     .TangenNm = CStr(dr("TangenNm")), .Jisuu = CDec(dr("Jisuu")), .Gaki = CInt(dr("Gaki"))})
            Next
            Return ls
        End Function

    End Class

End Namespace

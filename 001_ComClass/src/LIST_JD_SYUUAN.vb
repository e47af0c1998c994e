''' <summary>
''' 先生 (と学級・児童) の一年分の週案 (D_SYUUAN)。
''' </summary>
Public Class LIST_JD_SYUUAN

    Public Enum Enum週案種別
        クラス週案 = 0
        児童週案 = 1
    End Enum

    Public Property LIST As New List(Of JD_SYUUAN)
    Private ReadOnly _TeacherId, _ClassId, _JidoId As String

    ''' <summary>
    ''' クラス週案は JidoId が空の行、児童週案は G_JidoId の行を読む。
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmClassId As String)
        Dim jido As String = If(prmType = Enum週案種別.児童週案, ComShare.GL.G_JidoId, String.Empty)
        _TeacherId = prmTeacherId : _ClassId = prmClassId : _JidoId = jido
        Dim cur As JD_SYUUAN = Nothing
        Using dt As DataTable = prmDB.Fill("SELECT * FROM D_SYUUAN WHERE TeacherId = ? AND Nendo = ? AND ClassId = ? AND JidoId = ?" &
                                           " ORDER BY YmdDate, Time, YojitsuKbn, ModuleNo",
                                           prmTeacherId, ComShare.GL.G_Nendo, prmClassId, jido)
            For Each dr As DataRow In dt.Rows
                If cur Is Nothing OrElse cur.datDate <> CStr(dr("YmdDate")) OrElse cur.intTime <> CInt(dr("Time")) OrElse cur.YojitsuKbn <> CInt(dr("YojitsuKbn")) Then
                    cur = New JD_SYUUAN With {.TeacherId = prmTeacherId, .Nendo = CInt(dr("Nendo")), .ClassId = prmClassId, .JidoId = jido,
                                              .datDate = CStr(dr("YmdDate")), .intTime = CInt(dr("Time")), .YojitsuKbn = CInt(dr("YojitsuKbn")),
                                              .DummyFlag = CInt(dr("DummyFlag")), .Comment = CStr(dr("Comment"))}
                    LIST.Add(cur)
                End If
                If CInt(dr("SubjectSeqNo")) <> -1 Then cur.Modules.Add(New JD_MODULE With {.SubjectCd = CInt(dr("SubjectCd")), .SubjectSeqNo = CInt(dr("SubjectSeqNo")), .Minutes = CDec(dr("Minutes"))})
            Next
        End Using
    End Sub

    ''' <summary>予定 (0) か実施 (1) prmYJ の日付 prmDate (yyyyMMdd)・時限 prmTime のコマ。無ければ空の新しいコマ (一覧には入れない)。</summary>
    Public Function FindData(ByVal prmYJ As Integer, ByVal prmDate As String, ByVal prmTime As Integer) As JD_SYUUAN
        Dim s As JD_SYUUAN = LIST.Find(Function(x) x.YojitsuKbn = prmYJ AndAlso x.datDate = prmDate AndAlso x.intTime = prmTime)
        Return If(s, New JD_SYUUAN)
    End Function

    ''' <summary>コマ prmData を一覧に入れる (同じ日付・時限・予定/実施のコマと入れ替える)。</summary>
    Public Sub SetData(ByVal prmData As JD_SYUUAN)
        LIST.RemoveAll(Function(x) x.YojitsuKbn = prmData.YojitsuKbn AndAlso x.datDate = prmData.datDate AndAlso x.intTime = prmData.intTime)
        LIST.Add(prmData)
    End Sub

    ''' <summary>
    ''' この一覧の先生・学級・児童の今年度の週案を G_DB (接続済み) に書き直す。科目の無いコマは SubjectSeqNo -1 の一行で文だけを持つ。
    ''' </summary>
    Public Sub Save()
        Dim db As ComLib.DB.clsDB = ComDB.DBGlobal.G_DB
        db.Execute("DELETE FROM D_SYUUAN WHERE TeacherId = ? AND Nendo = ? AND ClassId = ? AND JidoId = ?", False, _TeacherId, ComShare.GL.G_Nendo, _ClassId, _JidoId)
        For Each s As JD_SYUUAN In LIST
            Dim mods As List(Of JD_MODULE) = If(s.Modules.Count = 0, New List(Of JD_MODULE) From {New JD_MODULE}, s.Modules)
            If s.Modules.Count = 0 AndAlso s.Comment = String.Empty Then Continue For
            For no As Integer = 0 To mods.Count - 1
                db.Execute("INSERT INTO D_SYUUAN (TeacherId, Nendo, ClassId, JidoId, YmdDate, Time, YojitsuKbn, ModuleNo, SubjectCd, SubjectSeqNo, Minutes, DummyFlag, Comment)" &
                           " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False, _TeacherId, ComShare.GL.G_Nendo, _ClassId, _JidoId, s.datDate, s.intTime, s.YojitsuKbn,
                           no, mods(no).SubjectCd, mods(no).SubjectSeqNo, mods(no).Minutes, s.DummyFlag, s.Comment)
            Next
        Next
    End Sub

    ''' <summary>
    ''' prmFrom から prmTo (yyyyMMdd、両端を含む) までの、科目 prmSeqNo の予定 (0) か実施 (1) の分数の合計。
    ''' </summary>
    Public Function GetJisuu(ByVal prmCL As CL, ByVal prmYJ As Integer, ByVal prmSeqNo As Integer, ByVal prmFrom As String, ByVal prmTo As String) As Decimal
        Dim total As Decimal = 0D
        For Each syu As JD_SYUUAN In LIST
            If syu.YojitsuKbn <> prmYJ OrElse syu.datDate < prmFrom OrElse syu.datDate > prmTo Then Continue For
            For Each mdl As JD_MODULE In syu.Modules
                If mdl.SubjectSeqNo = prmSeqNo Then total += mdl.Minutes
            Next
        Next
        Return total
    End Function

End Class

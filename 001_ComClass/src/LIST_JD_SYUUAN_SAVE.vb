''' <summary>
''' 週ごとの保存情報 (M_SYUUAN_SAVE)。週の月曜日 (yyyyMMdd) で引く。
''' </summary>
Public Class LIST_JD_SYUUAN_SAVE

    Public Property LIST As New List(Of JD_SYUUAN_SAVE)

    ''' <summary>LIST_JD_SYUUAN.Enum週案種別 と同じ</summary>
    Public Enum Enum週案種別
        クラス週案 = 0
        児童週案 = 1
    End Enum
    ''' <summary>
    ''' Kept from the constructor; insertUpdateM_SYUUAN_SAVE writes through it, so it must still be
    ''' connected at that point.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB

    ''' <summary>
    ''' クラス週案は JidoId が空の行、児童週案は G_JidoId の行を読む。
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmType As LIST_JD_SYUUAN.Enum週案種別, ByVal prmClassId As String)
        _DB = prmDB
        ' The child's ID comes from G_JidoId, not from a parameter, so it must be set before a
        ' child's plan is loaded.
        Dim jido As String = If(prmType = LIST_JD_SYUUAN.Enum週案種別.児童週案, ComShare.GL.G_JidoId, String.Empty)
        Using dt As DataTable = prmDB.Fill("SELECT * FROM M_SYUUAN_SAVE WHERE TeacherId = ? AND Nendo = ? AND ClassId = ? AND JidoId = ?",
                                           prmTeacherId, ComShare.GL.G_Nendo, prmClassId, jido)
            For Each dr As DataRow In dt.Rows
                LIST.Add(New JD_SYUUAN_SAVE With {
                    .TeacherId = CStr(dr("TeacherId")), .Nendo = CInt(dr("Nendo")), .ClassId = CStr(dr("ClassId")), .JidoId = CStr(dr("JidoId")),
                    .Monday = CStr(dr("Monday")), .YojitsuKbn = CInt(dr("YojitsuKbn")), .YMemo = CStr(dr("YMemo")), .JMemo = CStr(dr("JMemo")),
                    .YobiNm = CStr(dr("YobiNm")), .MemoKbn = CInt(dr("MemoKbn")), .KakuninFlg = CInt(dr("KakuninFlg")), .OptionFlg = CInt(dr("OptionFlg"))})
            Next
        End Using
    End Sub

    ''' <summary>その週の保存情報。無ければ空の新しい行 (一覧には入れない。SetData で入れる)。</summary>
    Public Function FindData(ByVal prmMonday As String) As JD_SYUUAN_SAVE
        ' Matches on Monday alone, not on YojitsuKbn, so the first entry for that week is returned
        ' whatever its YojitsuKbn.
        Dim s As JD_SYUUAN_SAVE = LIST.Find(Function(x) x.Monday = prmMonday)
        Return If(s, New JD_SYUUAN_SAVE)
    End Function

    Public Sub SetData(ByVal prmData As JD_SYUUAN_SAVE)
        ' Replacing by Monday keeps one entry per week in LIST, whatever its YojitsuKbn.
        LIST.RemoveAll(Function(x) x.Monday = prmData.Monday)
        LIST.Add(prmData)
    End Sub

    ''' <summary>一週分をデータベースへ書く (有れば更新、無ければ追加)。</summary>
    Public Sub insertUpdateM_SYUUAN_SAVE(ByVal prmData As JD_SYUUAN_SAVE)
        With prmData
            ' Writes to the database only and leaves LIST untouched, so callers also use SetData
            ' to keep the two in step. INSERT OR REPLACE overwrites a row that conflicts on the
            ' table's key and inserts otherwise.
            _DB.Execute("INSERT OR REPLACE INTO M_SYUUAN_SAVE (TeacherId, Nendo, ClassId, JidoId, Monday, YojitsuKbn, YMemo, JMemo, YobiNm, MemoKbn, KakuninFlg, OptionFlg)" &
                        " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False,
                        .TeacherId, .Nendo, .ClassId, .JidoId, .Monday, .YojitsuKbn, .YMemo, .JMemo, .YobiNm, .MemoKbn, .KakuninFlg, .OptionFlg)
        End With
    End Sub

End Class

Namespace Global.ComTeacher

    ''' <summary>
    ''' 一日の行事予定 (M_YOTEI): 行事の文字と休日か (1:休日)。datDate は yyyyMMdd。
    ''' </summary>
    Public Class TC_YOTEI
        Public Property TeacherId As String = String.Empty
        Public Property ClassId As String = String.Empty
        Public Property Nendo As Integer = -1
        Public Property datDate As String = String.Empty
        Public Property Yotei As String = String.Empty
        Public Property KyujitsuFlg As Integer = 0
        ''' <summary>
        ''' AddFlg and ModFlg are never read from the table. Loaded rows start at 0, and a caller
        ''' sets one of them to 1 so that updateM_YOTEI writes the row.
        ''' </summary>
        Public Property AddFlg As Integer = 0
        Public Property ModFlg As Integer = 0
    End Class

    Public Class LIST_TC_YOTEI
        Public Property LIST As New List(Of TC_YOTEI)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_YOTEI WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo).Rows
                ' The yyyyMMdd text of the YmdDate column becomes datDate, which is the key used
                ' by FindData and SetData.
                LIST.Add(New TC_YOTEI With {.TeacherId = prmTeacherId, .ClassId = CStr(dr("ClassId")), .Nendo = CInt(dr("Nendo")), .datDate = CStr(dr("YmdDate")),
                                            .Yotei = CStr(dr("Yotei")), .KyujitsuFlg = CInt(dr("KyujitsuFlg"))})
            Next
        End Sub

        ''' <summary>日付 prmDate (yyyyMMdd) の予定。無ければ空の新しい行 (一覧には入れない。SetData で入れる)。</summary>
        Public Function FindData(ByVal prmDate As String) As TC_YOTEI
            ' The fresh row has an empty date, Nendo -1 and no teacher or class. The caller must
            ' fill these in before SetData and updateM_YOTEI, because the write uses them as they
            ' stand.
            Return If(LIST.Find(Function(y) y.datDate = prmDate), New TC_YOTEI)
        End Function

        Public Sub SetData(ByVal prmData As TC_YOTEI)
            ' Removing by date keeps one entry per day in the list.
            LIST.RemoveAll(Function(y) y.datDate = prmData.datDate)
            LIST.Add(prmData)
        End Sub

        ''' <summary>足したか変えた (AddFlg・ModFlg が 1 の) 予定を G_DB (接続済み) に書く。</summary>
        Public Sub updateM_YOTEI()
            ' FindAll takes a snapshot, so clearing the flags inside the loop does not disturb the
            ' iteration.
            For Each y As TC_YOTEI In LIST.FindAll(Function(x) x.AddFlg = 1 OrElse x.ModFlg = 1)
                ComDB.DBGlobal.G_DB.Execute("INSERT OR REPLACE INTO M_YOTEI (TeacherId, Nendo, ClassId, YmdDate, Yotei, KyujitsuFlg) VALUES (?, ?, ?, ?, ?, ?)", False,
                                            y.TeacherId, y.Nendo, y.ClassId, y.datDate, y.Yotei, y.KyujitsuFlg)
                ' Flags are cleared only after that row's write returns. A second call writes
                ' nothing new, and rows after a failing write stay flagged.
                y.AddFlg = 0
                y.ModFlg = 0
            Next
        End Sub
    End Class

End Namespace

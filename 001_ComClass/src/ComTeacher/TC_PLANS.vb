Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の行の設定 (M_PLANS): 行事の行と朝の時間の行の名前と表示 (1:表示 0:非表示)、メモの名前。
    ''' </summary>
    Public Class TC_PLANS
        Public Property TeacherId As String = String.Empty
        ''' <summary>
        ''' These defaults are what a teacher with no M_PLANS row for the year sees.
        ''' </summary>
        Public Property GyoujiNm As String = "行事"
        Public Property GyoujiFlg As Integer = 1
        Public Property AsaKatudouNm As String = "朝の時間"
        Public Property AsaKatudouFlg As Integer = 1
        Public Property Memo As String = "メモ"
        ''' <summary>週案の印刷: 検印の数と名前、印刷する担任名、Jisu (週の範囲を印刷するときに読む時数の設定)</summary>
        Public Property Kenin As Integer = 0
        Public Property Kenin1 As String = String.Empty
        Public Property Kenin2 As String = String.Empty
        Public Property Kenin3 As String = String.Empty
        Public Property Kenin4 As String = String.Empty
        Public Property Kenin5 As String = String.Empty
        Public Property TeacherNm As String = String.Empty
        Public Property Jisu As Integer = 0
    End Class

    Public Class LIST_TC_PLANS
        Public Property LIST As New List(Of TC_PLANS)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            ' Only the current school year's row is read.
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_PLANS WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo).Rows
                LIST.Add(New TC_PLANS With {.TeacherId = prmTeacherId, .GyoujiNm = CStr(dr("GyoujiNm")), .GyoujiFlg = CInt(dr("GyoujiFlg")),
                                            .AsaKatudouNm = CStr(dr("AsaKatudouNm")), .AsaKatudouFlg = CInt(dr("AsaKatudouFlg")), .Memo = CStr(dr("Memo")),
                                            .Kenin = CInt(dr("Kenin")), .Kenin1 = CStr(dr("Kenin1")), .Kenin2 = CStr(dr("Kenin2")), .Kenin3 = CStr(dr("Kenin3")),
                                            .Kenin4 = CStr(dr("Kenin4")), .Kenin5 = CStr(dr("Kenin5")), .TeacherNm = CStr(dr("TeacherNm")), .Jisu = CInt(dr("Jisu"))})
            Next
        End Sub

        ''' <summary>この先生の設定 (無ければ作って一覧に入れる)。</summary>
        Public Function FindData() As TC_PLANS
            ' The default row uses G_TeacherId and is added only to LIST; it reaches the table
            ' only through insertUpdateM_PLANS.
            If LIST.Count = 0 Then LIST.Add(New TC_PLANS With {.TeacherId = ComShare.GL.G_TeacherId})
            Return LIST(0)
        End Function

        Public Sub SetData(ByVal prmData As TC_PLANS)
            ' Rows with the same TeacherId are removed and the new one goes to the front, so
            ' FindData returns it.
            LIST.RemoveAll(Function(p) p.TeacherId = prmData.TeacherId)
            LIST.Insert(0, prmData)
        End Sub

        ''' <summary>G_DB (接続済み) に書く (有れば更新、無ければ追加)。</summary>
        Public Sub insertUpdateM_PLANS(ByVal prmData As TC_PLANS)
            With prmData
                ' Nendo comes from G_Nendo at write time, because TC_PLANS does not hold a year.
                ComDB.DBGlobal.G_DB.Execute("INSERT OR REPLACE INTO M_PLANS (TeacherId, Nendo, GyoujiNm, GyoujiFlg, AsaKatudouNm, AsaKatudouFlg, Memo," &
                                            " Kenin, Kenin1, Kenin2, Kenin3, Kenin4, Kenin5, TeacherNm, Jisu) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                            False, .TeacherId, ComShare.GL.G_Nendo, .GyoujiNm, .GyoujiFlg, .AsaKatudouNm, .AsaKatudouFlg, .Memo,
                                            .Kenin, .Kenin1, .Kenin2, .Kenin3, .Kenin4, .Kenin5, .TeacherNm, .Jisu)
            End With
        End Sub
    End Class

End Namespace

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の行の設定 (M_PLANS): 行事の行と朝の時間の行の名前と表示 (1:表示 0:非表示)、メモの名前。
    ''' </summary>
    Public Class TC_PLANS
        Public Property TeacherId As String = String.Empty
        Public Property GyoujiNm As String = "行事"
        Public Property GyoujiFlg As Integer = 1
        Public Property AsaKatudouNm As String = "朝の時間"
        Public Property AsaKatudouFlg As Integer = 1
        Public Property Memo As String = "メモ"
    End Class

    Public Class LIST_TC_PLANS
        Public Property LIST As New List(Of TC_PLANS)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_PLANS WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo).Rows
                LIST.Add(New TC_PLANS With {.TeacherId = prmTeacherId, .GyoujiNm = CStr(dr("GyoujiNm")), .GyoujiFlg = CInt(dr("GyoujiFlg")),
                                            .AsaKatudouNm = CStr(dr("AsaKatudouNm")), .AsaKatudouFlg = CInt(dr("AsaKatudouFlg")), .Memo = CStr(dr("Memo"))})
            Next
        End Sub

        ''' <summary>G_DB (接続済み) に書く (有れば更新、無ければ追加)。</summary>
        Public Sub insertUpdateM_PLANS(ByVal prmData As TC_PLANS)
            With prmData
                ComDB.DBGlobal.G_DB.Execute("INSERT OR REPLACE INTO M_PLANS (TeacherId, Nendo, GyoujiNm, GyoujiFlg, AsaKatudouNm, AsaKatudouFlg, Memo) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                            False, .TeacherId, ComShare.GL.G_Nendo, .GyoujiNm, .GyoujiFlg, .AsaKatudouNm, .AsaKatudouFlg, .Memo)
            End With
        End Sub
    End Class

End Namespace

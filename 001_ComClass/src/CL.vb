''' <summary>
''' 一人の先生 (と学級) の週案データ一式。LoadData で G_DB (接続済み) から読む。
''' </summary>
Public Class CL

    Public Property L_JD_MSUBJECT As LIST_JD_MSUBJECT
    Public Property L_JD_SYUUAN As LIST_JD_SYUUAN
    Public Property L_JD_JISUU As LIST_JD_JISUU
    Public Property L_JD_SYUUAN_SAVE As LIST_JD_SYUUAN_SAVE
    Public Property L_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO

    ''' <summary>
    ''' 先生 prmTeacherId、学級 prmClassId の今年度 (G_Nendo) のデータを読む。G_JidoId があれば児童週案。
    ''' </summary>
    Public Sub LoadData(ByVal prmTeacherId As String, ByVal prmClassId As String, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
        Dim db As ComLib.DB.clsDB = ComDB.DBGlobal.G_DB
        Dim kind As LIST_JD_SYUUAN.Enum週案種別 = If(String.IsNullOrEmpty(ComShare.GL.G_JidoId), LIST_JD_SYUUAN.Enum週案種別.クラス週案, LIST_JD_SYUUAN.Enum週案種別.児童週案)
        L_JD_MSUBJECT = New LIST_JD_MSUBJECT(db, prmTeacherId)
        L_JD_JISUU = New LIST_JD_JISUU(db, prmTeacherId)
        L_JD_SYUUAN = New LIST_JD_SYUUAN(db, prmTeacherId, kind, prmClassId)
        L_JD_SYUUAN_SAVE = New LIST_JD_SYUUAN_SAVE(db, prmTeacherId, kind, prmClassId)
        L_JD_SYUUAN_JUNKYO = New LIST_JD_SYUUAN_JUNKYO(db, prmTeacherId)
    End Sub

End Class

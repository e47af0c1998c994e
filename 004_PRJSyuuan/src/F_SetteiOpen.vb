''' <summary>
''' Loads the school-wide processing period and the open settings in one database session when the
''' form is shown, binds the settings to the sprOpen grid, and closes the form with an error unless
''' the period is marked complete. On OK the grid writes back into that same list, which is saved in
''' a transaction.
''' </summary>
Public Class F_SetteiOpen
    Inherits ComControl.ComHimaSubFormA

    Dim L_JD_SYUUAN_OPEN As ComClass.LIST_JD_SYUUAN_OPEN = Nothing
    Dim L_TC_PERIOD As ComTeacher.LIST_TC_PERIOD = Nothing

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        '全校の処理期間の完了フラグを確認
        'DBオープン
        ComDB.DBGlobal.G_DB.Connect()
        Try
            L_TC_PERIOD = New ComTeacher.LIST_TC_PERIOD(ComDB.DBGlobal.G_DB, "ZENKO")
            L_JD_SYUUAN_OPEN = New ComClass.LIST_JD_SYUUAN_OPEN(ComDB.DBGlobal.G_DB)
        Finally
            'DBクローズ
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try
        sprOpen.P_JD_SYUUAN_OPEN = L_JD_SYUUAN_OPEN
        sprOpen.Initialize()
        ' OrElse short-circuits, so LIST(0) is read only when at least one period row exists.
        If L_TC_PERIOD.LIST.Count = 0 OrElse L_TC_PERIOD.LIST(0).KanryoFlg = 0 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.エラー554)
            'フォームクローズ処理
            Me.Close()
        Else
        End If
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        sprOpen.SaveToClass()

        ComDB.DBGlobal.G_DB.Connect()
        Try
            ComDB.DBGlobal.G_DB.BeginTransaction()

            'Saveする
            L_JD_SYUUAN_OPEN.Save()

            ComDB.DBGlobal.G_DB.Commit()
        Catch ex As Exception
            ComDB.DBGlobal.G_DB.RollBack()
            ' The rethrow after rollback keeps Return True from being reached when the save fails.
            Throw
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try
        Return True
    End Function
End Class

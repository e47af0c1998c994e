Imports ComDB.DBGlobal
Imports ComShare.GL

''' <summary>
''' 起動: PRJ_Syuuan.exe 先生ID [年度]
''' 全校管理アカウントは全校週案の設定 (F_ZenkoSyuuan)、先生は自分の学級の週案の作成 (F_Syuuan)、
''' 管理職は学校のどの学級の週案も見る週案の作成 (F_Syuuan の 全校) を開く。
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        If args.Length = 0 Then
            MessageBox.Show("使い方: PRJ_Syuuan.exe 先生ID [年度]", "週案")
            Return
        End If
        clsGlobal.G_TeacherId = args(0)
        clsGlobal.G_Nendo = If(args.Length > 1, CInt(args(1)), If(Today.Month >= 4, Today.Year, Today.Year - 1))

        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Path.P_ORIGINALDB = IO.Path.Combine(dir, My.Settings.DataFile)
        Path.P_FixPass = IO.Path.Combine(dir, My.Settings.FixFile)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Path.P_ORIGINALDB))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Path.P_FixPass))
        ComLib.DB.clsDB.CreateIfMissing(Path.P_ORIGINALDB, "Schema", "Seed")
        ComLib.DB.clsDB.CreateIfMissing(Path.P_FixPass, "FixData")

        Dim fix As New ComLib.DB.clsDB
        fix.Connect(Path.P_FixPass, False)
        G_SY = New ComSys.SY(fix)
        fix.DisConnect(True)

        G_DB = New ComLib.DB.clsDB
        G_DB.Connect()
        G_TC = New ComTeacher.TC(G_DB, G_SY, clsGlobal.G_TeacherId)
        clsGlobal.G_TeacherKbn = G_TC.D_TC_INFO.TeacherKbn
        If Not G_TC.全校管理アカウント Then
            Dim cls As ComTeacher.TC_CLASS = G_TC.L_TC_CLASS.LIST.FirstOrDefault()
            If cls IsNot Nothing Then
                clsGlobal.G_ClassId = cls.ClassId
                clsGlobal.G_Nen = cls.Nen
            End If
            Dim kanri As Boolean = G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理職)
            Dim syu As New F_Syuuan With {.SyuuanMode = If(kanri, F_Syuuan.起動モード.全校, F_Syuuan.起動モード.通常), .ExecDate = Today}
            syu.C_TCN = New ComTeacher.TCN(syu.MenuNo, G_DB, G_SY, G_TC, clsGlobal.G_TeacherId, clsGlobal.G_Nen, False, True)
            syu.C_CL = New ComClass.CL
            syu.C_CL.LoadData(clsGlobal.G_TeacherId, clsGlobal.G_ClassId, syu.MenuNo)
            G_DB.DisConnect(True)
            Application.Run(syu)
            Return
        End If

        Dim frm As New F_ZenkoSyuuan
        frm.C_TCN = New ComTeacher.TCN(G_DB, clsGlobal.G_TeacherId)
        frm.C_CL = New ComClass.CL
        frm.C_CL.LoadData(clsGlobal.G_TeacherId, clsGlobal.G_ClassId, ComShare.CS.clsCst.メニューNO.全校学習活動)
        G_DB.DisConnect(True)
        Application.Run(frm)
    End Sub

End Module

Imports ComDB.DBGlobal
Imports ComShare.GL

''' <summary>
''' 起動: PRJ_Syuuan.exe 先生ID [年度]
''' 全校管理アカウントは全校週案の設定 (F_ZenkoSyuuan) を開く。初期設定が済んでいなければその手順を先に開く。
''' 先生は自分の学級の週案の作成 (F_Syuuan)、管理職は学校のどの学級の週案も見る週案の作成 (F_Syuuan の 全校) を開く。
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        ' Sets the thread culture, so later date and number formatting on this thread uses
        ' Japanese rules.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        ' Without a teacher ID the program shows the usage text and stops before touching any data
        ' file.
        If args.Length = 0 Then
            MessageBox.Show("使い方: PRJ_Syuuan.exe 先生ID [年度]", "週案")
            Return
        End If
        clsGlobal.G_TeacherId = args(0)
        ' When no year is given, the school year starts in April. For example, 2024-03-15 gives
        ' 2023 and 2024-04-01 gives 2024. A non-numeric second argument makes CInt throw.
        clsGlobal.G_Nendo = If(args.Length > 1, CInt(args(1)), If(Today.Month >= 4, Today.Year, Today.Year - 1))

        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Path.P_ORIGINALDB = IO.Path.Combine(dir, My.Settings.DataFile)
        Path.P_FixPass = IO.Path.Combine(dir, My.Settings.FixFile)
        ' The folders are created first so that CreateIfMissing works on a fresh install;
        ' CreateDirectory does nothing when the folder already exists.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Path.P_ORIGINALDB))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Path.P_FixPass))
        ' Both files must exist before any Connect call below.
        ComLib.DB.clsDB.CreateIfMissing(Path.P_ORIGINALDB, "Schema", "Seed")
        ComLib.DB.clsDB.CreateIfMissing(Path.P_FixPass, "FixData")

        ' The fixed master file stays open only while G_SY is built, then it is closed again.
        Dim fix As New ComLib.DB.clsDB
        fix.Connect(Path.P_FixPass, False)
        G_SY = New ComSys.SY(fix)
        fix.DisConnect(True)

        G_DB = New ComLib.DB.clsDB
        G_DB.Connect()
        G_TC = New ComTeacher.TC(G_DB, G_SY, clsGlobal.G_TeacherId)
        clsGlobal.G_TeacherKbn = G_TC.D_TC_INFO.TeacherKbn
        ' Every account that is not the whole-school account goes straight to the weekly plan
        ' screen, managers included.
        If Not G_TC.全校管理アカウント Then
            Application.Run(NewSyuuan(Today))
            Return
        End If

        Dim frm As New F_ZenkoSyuuan
        frm.C_TCN = New ComTeacher.TCN(G_DB, clsGlobal.G_TeacherId)
        frm.C_CL = New ComClass.CL
        frm.C_CL.LoadData(clsGlobal.G_TeacherId, clsGlobal.G_ClassId, ComShare.CS.clsCst.メニューNO.全校学習活動)
        G_DB.DisConnect(True)
        ' 学期制の設定が済んでいなければ (新しいデータ)、先に全校週案の初期設定の手順を踏む
        If frm.C_TCN.L_TC_PERIOD.LIST(0).KanryoFlg = 0 AndAlso Not RunZenkoSetup(frm.C_TCN, frm.C_CL) Then Return
        Application.Run(frm)
    End Sub

    ''' <summary>
    ''' 読み込んだ先生 (G_TC) の週案の作成を、先生の (最初の) 学級で prmDate の週に開くように作る。管理職は全校 (クラス別の参照)。
    ''' 開いている G_DB は閉じる。
    ''' </summary>
    Function NewSyuuan(ByVal prmDate As Date) As F_Syuuan
        ' A teacher with no class leaves G_ClassId and G_Nen unchanged.
        Dim cls As ComTeacher.TC_CLASS = G_TC.L_TC_CLASS.LIST.FirstOrDefault()
        If cls IsNot Nothing Then
            clsGlobal.G_ClassId = cls.ClassId
            clsGlobal.G_Nen = cls.Nen
        End If
        Dim kanri As Boolean = G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理職)
        Dim syu As New F_Syuuan With {.SyuuanMode = If(kanri, F_Syuuan.起動モード.全校, F_Syuuan.起動モード.通常), .ExecDate = prmDate}
        ' syu.MenuNo is read after the With initializer has already set SyuuanMode and ExecDate.
        syu.C_TCN = New ComTeacher.TCN(syu.MenuNo, G_DB, G_SY, G_TC, clsGlobal.G_TeacherId, clsGlobal.G_Nen, False, True)
        syu.C_CL = New ComClass.CL
        syu.C_CL.LoadData(clsGlobal.G_TeacherId, clsGlobal.G_ClassId, syu.MenuNo)
        G_DB.DisConnect(True)
        Return syu
    End Function

    ''' <summary>
    ''' 全校週案の初期設定: 学期 (F_Gakki) → 時間割 (F_WeekPlan) → 標準時数 (F_TukiJisu、次へで完了を保存)。
    ''' 次へ (OK) は次の手順へ、前へ (Retry) は前の手順へ。メニューに戻る (Cancel) は False (終了)。
    ''' </summary>
    Function RunZenkoSetup(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As ComClass.CL) As Boolean
        ' The fixed master file is opened only to build fx, which all three setup steps share.
        Dim db As New ComLib.DB.clsDB
        db.Connect(Path.P_FixPass, False)
        Dim fx As New ComTangen.FX(db, ComShare.CS.clsCst.メニューNO.週案)
        db.DisConnect(True)
        Dim stepNo As Integer = 0
        ' Walkthrough: OK moves 0→1→2→3 and the loop ends. Retry on step 2 returns to step 1, and
        ' Retry on step 0 stays at 0 because of Math.Max.
        Do While stepNo < 3
            Dim frm As F_SyuuanMain
            Select Case stepNo
                Case 0 : frm = New F_Gakki With {.起動モード = F_Gakki.Enum起動モード.全校初期設定, .P_FX = fx}
                Case 1 : frm = New F_WeekPlan With {.起動モード = F_WeekPlan.Enum起動モード.全校初期設定, .P_FX = fx}
                Case Else : frm = New F_TukiJisu With {.起動モード = F_TukiJisu.Enum起動モード.全校初期設定, .P_FX = fx}
            End Select
            frm.C_TCN = prmTCN
            frm.C_CL = prmCL
            ' Every step gets the same MenuNo, whichever form it is.
            frm.MenuNo = ComShare.CS.clsCst.メニューNO.勤務校設定
            ' Using disposes each dialog once its result is read, so going back to a step builds a
            ' new form.
            Using frm
                Select Case frm.ShowDialog()
                    Case DialogResult.OK : stepNo += 1
                    Case DialogResult.Retry : stepNo = Math.Max(0, stepNo - 1)
                    ' Cancel, including closing the window, and any other result stop the setup.
                    Case Else : Return False
                End Select
            End Using
        Loop
        Return True
    End Function

End Module

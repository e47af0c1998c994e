Imports ComDB.DBGlobal
Imports ComShare.GL

''' <summary>
''' 週案の設定のダイアログを一つ開く例: SyuuanExample.exe F_Kamoku|F_Kamoku2Edit|F_BunruiKomoku|F_SetteiOpen|F_AutoInsert|F_InsertTabgen|F_JisuViewer
''' データは example.db (無ければスキーマと初期データから作り、先生 T001 の 1年の科目三つ・国語の子科目・カテゴリー二つと、
''' 全校の設定の完了を入れる) と fix.db (固定マスタ)。OK の後、画面が入れたものを表示する。
''' </summary>
Module Program

    ''' <summary>
    ''' The order matters. The globals are set first. Then the databases are made. The fixed master
    ''' is read into G_SY. A new example.db gets its rows. Teacher and class data are loaded into
    ''' memory, and only then is the dialog opened.
    ''' </summary>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        ' The school year starts in April. Month 3 of year Y gives year Y-1, and month 4 of year Y
        ' gives Y.
        clsGlobal.G_Nendo = If(Today.Month >= 4, Today.Year, Today.Year - 1)
        clsGlobal.G_TeacherId = "T001"
        clsGlobal.G_ClassId = "C0101"
        clsGlobal.G_Nen = 1
        Path.P_ORIGINALDB = IO.Path.GetFullPath("example.db")
        Path.P_FixPass = IO.Path.GetFullPath("fix.db")
        ' This is checked before CreateIfMissing, because the file exists afterwards. isNew alone
        ' decides whether the rows below are inserted.
        Dim isNew As Boolean = Not IO.File.Exists(Path.P_ORIGINALDB)
        ComLib.DB.clsDB.CreateIfMissing(Path.P_ORIGINALDB, "Schema", "Seed")
        ComLib.DB.clsDB.CreateIfMissing(Path.P_FixPass, "FixData")
        Dim fix As New ComLib.DB.clsDB
        fix.Connect(Path.P_FixPass, False)
        ' G_SY is built while fix.db is connected, and the connection is closed right after.
        G_SY = New ComSys.SY(fix)
        fix.DisConnect(True)
        G_DB = New ComLib.DB.clsDB
        G_DB.Connect()
        If isNew Then
            ' Each row holds the sequence number, subject code, name and parent sequence number.
            ' 書写 has parent 1, so it becomes a child of 国語. Sort is set equal to the sequence
            ' number, and PrintSubNm repeats the name.
            For Each s In {({1, 1, "国語", 0}), ({2, 3, "算数", 0}), ({3, 5, "生活", 0}), ({4, 1, "書写", 1})}
                G_DB.Execute("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, PrintSubNm, BaseFlg, ParentSeqNo, Sort, Kumi) VALUES ('T001', ?, 1, ?, ?, ?, ?, 1, ?, ?, '1')",
                             False, clsGlobal.G_Nendo, s(0), s(1), s(2), s(2), s(3), s(0))
            Next
            G_DB.Execute("INSERT INTO M_BUNRUI_KOMOKU (TeacherId, Nendo, Nen, ID, NAME) VALUES ('T001', ?, 1, 1, '読む'), ('T001', ?, 1, 2, '書く')", False, clsGlobal.G_Nendo, clsGlobal.G_Nendo)
            ' The ZENKO row is the whole-school account's period, with its completion flag set to
            ' 1.
            G_DB.Execute("INSERT INTO M_PERIOD (TeacherId, Nendo, KanryoFlg) VALUES ('ZENKO', ?, 1)", False, clsGlobal.G_Nendo)
        End If
        ' G_TC is built after the inserts, so the teacher data includes them.
        G_TC = New ComTeacher.TC(G_DB, G_SY, "T001")
        clsGlobal.G_TeacherKbn = G_TC.D_TC_INFO.TeacherKbn
        Dim cl As New ComClass.CL
        cl.LoadData("T001", "C0101", ComShare.CS.clsCst.メニューNO.週案)
        Dim tcn As New ComTeacher.TCN(G_DB, "T001")
        ' Everything the dialogs need is in memory by now. Only F_SetteiOpen's result reading
        ' reconnects.
        G_DB.DisConnect(True)

        ' With no argument the empty string falls to Case Else and the usage line is printed.
        Select Case If(args.Length > 0, args(0), "")
            Case "F_Kamoku"
                Using f As New PRJ_Syuuan.F_Kamoku With {.P_CL = cl}
                    If f.ShowDialog() = DialogResult.OK Then
                        For Each s In cl.L_JD_MSUBJECT.LIST
                            Console.WriteLine("{0} {1}年 {2}組 教科{3} {4}", s.Sort, s.Nen, s.Kumi, s.SubjectCd, s.SubjectNm)
                        Next
                    End If
                End Using
            Case "F_Kamoku2Edit"
                ' The first subject in the list is the parent whose child subjects are edited. The
                ' list must hold at least one subject.
                Dim parent = cl.L_JD_MSUBJECT.LIST(0)
                Using f As New PRJ_Syuuan.F_Kamoku2Edit With {.PARENT_KAMOKU = parent, .P_CL = cl, .P_NEN = 1}
                    If f.ShowDialog() = DialogResult.OK Then
                        For Each s In parent.SubKamoku
                            Console.WriteLine("{0} の子科目 {1} {2}", parent.SubjectNm, s.Sort, s.SubjectNm)
                        Next
                    End If
                End Using
            Case "F_BunruiKomoku"
                Using f As New PRJ_Syuuan.F_BunruiKomoku With {.P_TCN = tcn, .P_Nen = 1}
                    If f.ShowDialog() = DialogResult.OK Then
                        ' Only grade 1 is printed, and entries with an empty name are skipped.
                        For Each b In tcn.L_TC_BUNRUI_KOMOKU.Where(Function(x) x.NEN = 1 AndAlso x.NAME <> "")
                            Console.WriteLine("カテゴリー {0} {1}", b.ID, b.NAME)
                        Next
                    End If
                End Using
            Case "F_SetteiOpen"
                Using f As New PRJ_Syuuan.F_SetteiOpen
                    If f.ShowDialog() = DialogResult.OK Then
                        G_DB.Connect()
                        ' The open settings are read fresh from the database after OK, so a
                        ' connection is opened just for this loop.
                        For Each o In New ComClass.LIST_JD_SYUUAN_OPEN(G_DB).LIST
                            Console.WriteLine("{0}年 公開 {1}", o.Nen, o.OpenFlg)
                        Next
                        G_DB.DisConnect(True)
                    End If
                End Using
            Case "F_AutoInsert"
                Using f As New PRJ_Syuuan.F_AutoInsert
                    If f.ShowDialog() = DialogResult.OK Then Console.WriteLine("めあても挿入 {0} (S01 = {1})", f.P_MEATE, G_TC.L_TC_PRINT_DEFAULT.週案貼付け情報.S01)
                End Using
            Case "F_InsertTabgen"
                Using f As New PRJ_Syuuan.F_InsertTabgen
                    If f.ShowDialog() = DialogResult.OK Then Console.WriteLine("単元 {0} 個、時数 {1}", f.P_TangenCount, f.P_Jisuu)
                End Using
            Case "F_JisuViewer"
                ShowJisuViewer(cl)
            Case Else
                Console.WriteLine("usage: SyuuanExample.exe F_Kamoku|F_Kamoku2Edit|F_BunruiKomoku|F_SetteiOpen|F_AutoInsert|F_InsertTabgen|F_JisuViewer")
        End Select
    End Sub

    ''' <summary>1年の標準時数 (固定マスタ) を、標準時数の設定の画面と同じ列の表にして見せる。</summary>
    Private Sub ShowJisuViewer(ByVal cl As ComClass.CL)
        ' The two grids take the subject's sixteen values. Values 0-3 go to gj columns 2-5. Values
        ' 4-15 go to mj columns 2-13, so i=4 lands in column 2 and i=15 in column 13. mj column 15
        ' is set to 0.
        Dim ls = cl.L_JD_MSUBJECT.FindListByNen(1)
        Dim gj As New ComSpread.ComSpread, mj As New ComSpread.ComSpread
        gj.Sheets.Add(New FarPoint.Win.Spread.SheetView With {.RowCount = ls.Count, .ColumnCount = 6})
        mj.Sheets.Add(New FarPoint.Win.Spread.SheetView With {.RowCount = ls.Count, .ColumnCount = 16})
        ' gt shows the totals of values 0-3. mt(0)-mt(11) show the totals of values 4-15, and
        ' mt(12) shows "0".
        Dim gt = Enumerable.Range(0, 4).Select(Function(i) New Label).ToArray(), mt = Enumerable.Range(0, 13).Select(Function(i) New Label).ToArray()
        Dim total(16) As Decimal
        For r As Integer = 0 To ls.Count - 1
            Dim cd As Integer = ls(r).SubjectCd
            ' A subject with no standard-hours row gives Nothing here, and all its values become
            ' 0.
            Dim j = G_SY.L_SY_JISUU.FindList(1, 1).Find(Function(x) x.SubjectCd = cd)
            gj.ActiveSheet.Cells(r, 0).Value = ls(r).SubjectNm
            ' The subject object rides in the name cell's Tag so the viewer can reach it from the
            ' row.
            gj.ActiveSheet.Cells(r, 0).Tag = ls(r)
            For i As Integer = 0 To 15
                Dim v As Decimal = If(j Is Nothing, 0D, j.Values(i))
                If i <= 3 Then gj.ActiveSheet.Cells(r, 2 + i).Text = v.ToString() Else mj.ActiveSheet.Cells(r, i - 2).Text = v.ToString()
                total(i) += v
            Next
            mj.ActiveSheet.Cells(r, 15).Value = 0
        Next
        For i As Integer = 0 To 3 : gt(i).Text = total(i).ToString() : Next
        For i As Integer = 0 To 11 : mt(i).Text = total(i + 4).ToString() : Next
        mt(12).Text = "0"
        ' The grids and total labels are built beforehand and handed in along with the master
        ' lists and the class.
        Using f As New PRJ_Syuuan.F_JisuViewer With {.strTitle = "1年1組", .intNen = 1, .P_GJisuu = gj, .P_MJisuu = mj, .P_GTotal = gt, .P_MTotal = mt,
                                                     .C_SY_DEFAULT_JISUU = New ComSys.LIST_SY_DEFAULT_JISUU(G_SY), .C_SY_SUBJECT = New ComSys.LIST_SY_SUBJECT(G_SY),
                                                     .C_TC_SENKA = G_TC.L_TC_SENKA, .C_JD_MSUBJECT = cl.L_JD_MSUBJECT, .C_CL = cl}
            f.ShowDialog()
        End Using
    End Sub

End Module

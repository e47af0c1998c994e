''' <summary>
''' ComControl の画面を一つ開く例: ComControlExample.exe ComPrintSettei|F_Help|F_ToiawaseSub|ComHimaSyuuanClassCombo
''' データは example.db (無ければスキーマと初期データから作り、学級 C0101 に児童二人を入れる)。
''' </summary>
Module Program

    Sub Main(args As String())
        Application.EnableVisualStyles()
        ' The school year starts in April: from January to March the previous year is used, and
        ' from April on the current year.
        ComShare.GL.G_Nendo = If(Today.Month >= 4, Today.Year, Today.Year - 1)
        ComShare.GL.G_TeacherId = "T001"
        ComShare.GL.G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.学級担任)
        ComShare.GL.G_ClassId = "C0101"
        ComShare.GL.Path.P_ORIGINALDB = IO.Path.GetFullPath("example.db")
        ComShare.GL.Path.P_FAQ = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "help", "qa.html")
        ' ヘルプのボタンが開くページ: この例では同梱の FAQ
        ComShare.GL.G_MovieUrl = ComShare.GL.Path.P_FAQ
        ComShare.GL.G_GuideUrl = ComShare.GL.Path.P_FAQ
        ComShare.GL.G_ToiawaseUrl = ComShare.GL.Path.P_FAQ
        ' Checked before CreateIfMissing runs, so the sample children below are inserted only on
        ' the first run.
        Dim isNew As Boolean = Not IO.File.Exists(ComShare.GL.Path.P_ORIGINALDB)
        ComLib.DB.clsDB.CreateIfMissing(ComShare.GL.Path.P_ORIGINALDB, "Schema", "Seed")
        ComDB.DBGlobal.G_DB = New ComLib.DB.clsDB
        ComDB.DBGlobal.G_DB.Connect()
        If isNew Then
            ' Each array holds JidoId, name and MeiboNo; both children go into class C0101 for the
            ' current year.
            For Each j In {({"J01", "青木 太郎", "1"}), ({"J02", "井上 花", "2"})}
                ComDB.DBGlobal.G_DB.Execute("INSERT INTO D_JIDO (ClassId, Nendo, JidoId, Name, MeiboNo) VALUES ('C0101', ?, ?, ?, ?)", False, ComShare.GL.G_Nendo, j(0), j(1), j(2))
            Next
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_PERIOD (TeacherId, Nendo, JidoSyuuan) VALUES ('T001', ?, 1)", False, ComShare.GL.G_Nendo)
        End If
        ' Created only after the connection is open and the seed rows have been inserted.
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, Nothing, "T001")

        ' Running without an argument selects the usage message.
        Select Case If(args.Length > 0, args(0), "")
            Case "ComPrintSettei"
                ' This case and ComHimaSyuuanClassCombo disconnect before their forms are shown;
                ' F_Help and F_ToiawaseSub run with G_DB still connected.
                ComDB.DBGlobal.G_DB.DisConnect(True)
                Using f As New ComControl.ComPrintSettei With {.FormName = "ComControlExample", .Title = "時数表", .FpSpread = SampleSheet()}
                    f.ShowDialog()
                End Using
            Case "F_Help"
                Using f As New ComControl.F_Help
                    f.ShowDialog()
                End Using
            Case "F_ToiawaseSub"
                Using f As New ComControl.F_ToiawaseSub
                    f.ShowDialog()
                End Using
            Case "ComHimaSyuuanClassCombo"
                Dim cmb As New ComControl.ComHimaSyuuanClassCombo With {.Location = New Point(20, 20), .Width = 240}
                cmb.Initialize(ComDB.DBGlobal.G_TC, ComDB.DBGlobal.G_DB)
                ' Initialize runs while G_DB is connected, and the connection is closed only
                ' afterwards.
                ComDB.DBGlobal.G_DB.DisConnect(True)
                Using f As New Form With {.Text = "学級・児童", .ClientSize = New Size(300, 220)}
                    f.Controls.Add(cmb)
                    AddHandler f.Shown, Sub() cmb.DroppedDown = True
                    ' Application.Run makes this plain form the main window and returns when it
                    ' closes.
                    Application.Run(f)
                End Using
            Case Else
                Console.WriteLine("usage: ComControlExample.exe ComPrintSettei|F_Help|F_ToiawaseSub|ComHimaSyuuanClassCombo")
        End Select
    End Sub

    ''' <summary>印刷する表: 月ごとの時数の例。</summary>
    Private Function SampleSheet() As FarPoint.Win.Spread.FpSpread
        Dim spr As New FarPoint.Win.Spread.FpSpread
        spr.Sheets.Add(New FarPoint.Win.Spread.SheetView)
        With spr.ActiveSheet
            ' Column 0 holds the row name and columns 1 to 13 hold the numbers.
            .RowCount = 40
            .ColumnCount = 14
            For r As Integer = 0 To .RowCount - 1
                .Cells(r, 0).Value = "科目" & (r + 1).ToString()
                For c As Integer = 1 To .ColumnCount - 1
                    ' Values run from 0 to 8; for example, row 0 and column 1 give 1, and row 3
                    ' and column 6 give 0.
                    .Cells(r, c).Value = (r + c) Mod 9
                    .Cells(r, c).Border = New FarPoint.Win.LineBorder(Color.Black, 1, True, True, True, True)
                Next
            Next
        End With
        Return spr
    End Function

End Module

' Shows standard lesson-hour figures either as a report preview or as an Excel workbook. Both
' paths first copy the caller's term grid, month grid and total labels into the shared table
' dtPrint, one row per grid row plus a total row, and keep a snapshot of it in dtPrintSet. The
' Excel path then rebuilds dtPrint from default-hour lists, once for the grade or once per
' distinct subject code. Each list is padded to 30 rows, closed with a total row, and stored as
' its own copy in dsPrintDft. fncPrint either binds dtPrint to the report viewer, or asks for a
' save path and lets CreateXlsFromXlsCreator write the snapshot sheet and one sheet per stored
' table. The grid, label and list properties must be set before Load or subExcelExport runs,
' because every step reads them directly.
Imports ComClass
Imports ComSys
Imports ComTeacher
Imports GrapeCity.ActiveReports.Viewer.Win
Imports AdvanceSoftware.ExcelCreator.Xls
Imports ComShare
Imports ComDB

''' <summary>
''' A dialog form that is opened for preview through ShowDialog, or driven without display through
''' subExcelExport; all data arrives through its public properties.
''' </summary>
Public Class F_JisuViewer
    ''' <summary>エクセルテンプレート：標準時数1 設定したもの</summary>
    Const EXCEL_TEMP_HYOUJUNJISUU As String = "標準時数"

    ''' <summary>
    ''' 月ごとの時数計
    ''' </summary>
    ''' <remarks></remarks>
    Enum total
        ''' <summary>
        ''' The values 0 to 16 follow the same order as the keys of dicTotalSuu in
        ''' subDefJisuuDataSet: three terms, twelve months, then annual hours and the difference.
        ''' </summary>
        Gakki1
        Gakki2
        Gakki3

        Tuki1
        Tuki2
        Tuki3
        Tuki4
        Tuki5
        Tuki6
        Tuki7
        Tuki8
        Tuki9
        Tuki10
        Tuki11
        Tuki12

        NenJisuu
        Sabun
    End Enum

    ''' <summary>
    ''' 標準時数設定Excelテンプレート
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly EXL_TMP_FILE As String = EXCEL_TEMP_HYOUJUNJISUU & ".xlsx"
    ''' <summary>
    ''' The working table shared by every method. subCreateTablePrint replaces it, and both fill
    ''' routines clear and refill it, so its contents depend on which routine ran last.
    ''' </summary>
    Private dtPrint As DataTable = New DataTable
    ''' <summary>
    ''' Snapshot of the grid-based table, taken at the end of subJisuuDataSet so that the later
    ''' clearing of dtPrint by subDefJisuuDataSet does not lose it; the first Excel sheet and all
    ''' header cells are read from it.
    ''' </summary>
    Private dtPrintSet As DataTable = Nothing
    ''' <summary>
    ''' One table per default-hour list, added in call order; the table count decides how many
    ''' default sheets the workbook gets.
    ''' </summary>
    Private dsPrintDft As DataSet = Nothing

    ''' <summary>
    ''' Path returned by the save dialog in fncPrint; CreateXlsFromXlsCreator opens the book at this
    ''' path.
    ''' </summary>
    Private strExcelFile As String = Nothing

    ''' <summary>
    ''' Recreated at the start of each Excel write; if it holds any message after the book is
    ''' closed, the export ends with an exception that joins the messages.
    ''' </summary>
    Private mlstXlsCreateError As List(Of String)  'XlsCreate時のエラー時メッセージ

    Public C_TCN As TCN = Nothing
    Public C_CL As CL = Nothing
    ''' <summary>
    ''' Shadows the base overloads, so callers get a Sub and the dialog result is discarded.
    ''' </summary>
    Public Shadows Sub ShowDialog()
        MyBase.ShowDialog()
    End Sub

    '標準時数
    Public Property C_SY_DEFAULT_JISUU As LIST_SY_DEFAULT_JISUU = Nothing
    ''' <summary>
    ''' Used to turn a subject code into its display name for row labels and the sheet title.
    ''' </summary>
    Public Property C_SY_SUBJECT As LIST_SY_SUBJECT = Nothing
    ''' <summary>
    ''' In subject mode, its subject codes decide which default-hour lists are exported.
    ''' </summary>
    Public Property C_TC_SENKA As LIST_TC_SENKA = Nothing
    ''' <summary>
    ''' A subject code with no match here is left out of the default tables, and the first match's
    ''' KeiHyojiFlg decides whether it counts toward the totals.
    ''' </summary>
    Public Property C_JD_MSUBJECT As LIST_JD_MSUBJECT = Nothing
    Public Property C_JD_SUBJECT_JISUU As LIST_JD_JISUU = Nothing

    ''' <summary>
    ''' Written to the Kumi header cell of the first data row.
    ''' </summary>
    Public Property strTitle As String = String.Empty
    Public Property intNen As Integer = 0
    Public Property strClassNm As String = String.Empty
    ''' <summary>
    ''' 0 means three terms (Case 0); 1 and 2 use two-term labels, leave the third term empty and
    ''' drop it from the annual sum.
    ''' </summary>
    Public Property intGakkisei As Integer = 0
    ''' <summary>
    ''' Switches between grade mode (one list for intNen) and subject mode (one list per subject
    ''' code in C_TC_SENKA).
    ''' </summary>
    Public Property blnSenka As Boolean = False
    ''' <summary>
    ''' Term grid: column 0 holds the subject (its Tag marks a real row), column 1 the sub-subject,
    ''' columns 2 to 4 the terms and column 5 the annual hours.
    ''' </summary>
    Public Property P_GJisuu As ComSpread.ComSpread = Nothing
    ''' <summary>
    ''' Month grid: columns 2 to 13 hold months 1 to 12, and column 15 holds the difference.
    ''' </summary>
    Public Property P_MJisuu As ComSpread.ComSpread = Nothing
    ''' <summary>
    ''' Term total labels; indexes 0 to 2 are the terms and index 3 is the annual total.
    ''' </summary>
    Public Property P_GTotal As Label() = Nothing
    ''' <summary>
    ''' Month total labels; indexes 0 to 11 are the months and index 12 is the difference total.
    ''' </summary>
    Public Property P_MTotal As Label() = Nothing
    ''' <summary>
    ''' The table must be created before subJisuuDataSet runs, since that routine clears dtPrint and
    ''' adds rows shaped by these columns; the preview then binds the result.
    ''' </summary>
    Private Sub F_Viewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            subCreateTablePrint(dtPrint)

            'DBデータセット作成
            subJisuuDataSet()

            fncPrint(0)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Public entry for the Excel output. The grid snapshot is rebuilt first, because the
    ''' default-hour pass below clears dtPrint and only dtPrintSet keeps the grid data.
    ''' </summary>
    Public Sub subExcelExport()
        Try

            subCreateTablePrint(dtPrint)

            'DBデータセット作成
            subJisuuDataSet()

            ' A fresh DataSet is required before any subDefJisuuDataSet call, which appends to it;
            ' repeated exports therefore do not pile up sheets.
            dsPrintDft = New DataSet()

            ' Term-kind flag passed to FindList: 1 when the three-term setting (0) is active,
            ' otherwise 0.
            Dim intKihonKbnGakki As Integer = 0

            If intGakkisei = 0 Then
                intKihonKbnGakki = 1

            Else
                intKihonKbnGakki = 0
            End If


            ' Grade mode gives exactly one list and so one default table and one default sheet.
            If Not blnSenka Then

                Dim LstJd As List(Of SY_DEFAULT_JISUU) = Nothing
                LstJd = Me.C_SY_DEFAULT_JISUU.FindList(GL.clsGlobal.G_Nendo, intNen, intKihonKbnGakki, -1)
                Call subDefJisuuDataSet(LstJd)

            Else

                '先科目の場合、教科区分コードを設定

                If blnSenka = True Then

                    ' Keeps each subject code to a single query, even if several C_TC_SENKA
                    ' entries share it; for codes 10, 10, 20 only two tables are built.
                    Dim lstKamoku As List(Of Integer) = New List(Of Integer)()

                    For Each senka As TC_SENKA In Me.C_TC_SENKA.LIST

                        If Not lstKamoku.Contains(senka.SubjectCd) Then

                            Dim LstJd As List(Of SY_DEFAULT_JISUU) = Nothing

                            LstJd = Me.C_SY_DEFAULT_JISUU.FindList(GL.clsGlobal.G_Nendo, -1, intKihonKbnGakki, senka.SubjectCd)

                            Call subDefJisuuDataSet(LstJd)
                            lstKamoku.Add(senka.SubjectCd)
                        End If

                    Next
                End If

            End If

            If Not fncPrint(1) Then

                Return

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' DataTableの項目セット
    ''' </summary>
    ''' <param name="dtLocal">帳票のデータソース</param>
    ''' <remarks></remarks>
    Private Sub subCreateTablePrint(ByRef dtLocal As DataTable)

        ' dtLocal is ByRef, so the new table replaces the field passed in; the column names here
        ' must match those read by the report and by both Excel loops.
        Try

            dtLocal = New DataTable()

            With dtLocal.Columns
                .Add(New DataColumn("Index", GetType(String)))

                ' OutDay, Kumi and the Nmgakki columns are filled only on the first data row and
                ' serve as page headers.
                .Add(New DataColumn("OutDay", GetType(String)))
                .Add(New DataColumn("Kumi", GetType(String)))
                .Add(New DataColumn("Nmgakki1", GetType(String)))
                .Add(New DataColumn("Nmgakki2", GetType(String)))
                .Add(New DataColumn("Nmgakki3", GetType(String)))
                .Add(New DataColumn("strSubject", GetType(String)))
                .Add(New DataColumn("Gakki1", GetType(Decimal)))
                .Add(New DataColumn("Gakki2", GetType(Decimal)))
                .Add(New DataColumn("Gakki3", GetType(Decimal)))
                .Add(New DataColumn("Tuki1", GetType(Decimal)))
                .Add(New DataColumn("Tuki2", GetType(Decimal)))
                .Add(New DataColumn("Tuki3", GetType(Decimal)))
                .Add(New DataColumn("Tuki4", GetType(Decimal)))
                .Add(New DataColumn("Tuki5", GetType(Decimal)))
                .Add(New DataColumn("Tuki6", GetType(Decimal)))
                .Add(New DataColumn("Tuki7", GetType(Decimal)))
                .Add(New DataColumn("Tuki8", GetType(Decimal)))
                .Add(New DataColumn("Tuki9", GetType(Decimal)))
                .Add(New DataColumn("Tuki10", GetType(Decimal)))
                .Add(New DataColumn("Tuki11", GetType(Decimal)))
                .Add(New DataColumn("Tuki12", GetType(Decimal)))
                .Add(New DataColumn("NenJisuu", GetType(Decimal)))
                .Add(New DataColumn("Sabun", GetType(Decimal)))
                .Add(New DataColumn("strSubKamoku", GetType(String)))

                ' Number of grid rows the subject cell spans; the Excel writer merges column B
                ' over that many rows.
                .Add(New DataColumn("RowSpan", GetType(Decimal)))
            End With

        Catch ex As Exception

            ' Records this method's name only when no inner handler has set one, so the innermost
            ' name survives the rethrow.
            If ex.Data("NM") Is Nothing Then
                ex.Data.Add("NM", "subCreateTableJisu")
            End If

            Throw ex

        End Try

    End Sub


    ''' <summary>
    ''' DataSet設定(標準時数)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subJisuuDataSet()

        Try

            Dim dr As DataRow = Nothing

            dtPrint.Clear()

            ' Both grids are read with the same row index, so they must have the same row order
            ' and a count at least as large as the term grid's.
            For i As Integer = 0 To P_GJisuu.ActiveSheet.RowCount - 1

                ' A row whose Tag is Nothing is treated as blank. DirectCast throws if the Tag
                ' holds any type other than JD_MSUBJECT.
                Dim JdJsYMd As ComClass.JD_MSUBJECT = DirectCast(Me.P_GJisuu.ActiveSheet.Cells(i, 0).Tag, ComClass.JD_MSUBJECT)
                If JdJsYMd Is Nothing Then

                    ' A blank row gets empty subject text, so CreateXlsFromXlsCreator treats it as
                    ' a spacer and only merges its B:C cells.
                    dr = dtPrint.NewRow()
                    dr("strSubject") = ""
                    dr("strSubKamoku") = ""
                    dr("RowSpan") = 1
                    dr("Index") = i + 1
                    dr("Gakki1") = DBNull.Value
                    dr("Gakki2") = DBNull.Value
                    dr("Gakki3") = DBNull.Value
                    dr("Tuki1") = DBNull.Value
                    dr("Tuki2") = DBNull.Value
                    dr("Tuki3") = DBNull.Value
                    dr("Tuki4") = DBNull.Value
                    dr("Tuki5") = DBNull.Value
                    dr("Tuki6") = DBNull.Value
                    dr("Tuki7") = DBNull.Value
                    dr("Tuki8") = DBNull.Value
                    dr("Tuki9") = DBNull.Value
                    dr("Tuki10") = DBNull.Value
                    dr("Tuki11") = DBNull.Value
                    dr("Tuki12") = DBNull.Value
                    dr("NenJisuu") = DBNull.Value
                    dr("Sabun") = DBNull.Value

                    dtPrint.Rows.Add(dr)
                Else
                    dr = dtPrint.NewRow()

                    ' Headers are written only when grid row 0 is a real row; if it is blank, they
                    ' stay DBNull and the Excel header cells come out empty.
                    If i = 0 Then
                        dr("OutDay") = "出力日 : " & DateAndTime.Now.ToString("yyyy/MM/dd")
                        dr("Kumi") = Me.strTitle
                        Select Case Me.intGakkisei

                            Case 0 '学期
                                dr("Nmgakki1") = "１学期"
                                dr("Nmgakki2") = "２学期"
                                dr("Nmgakki3") = "３学期"

                            Case 1 '通年(前期、後期)
                                dr("Nmgakki1") = "前　期"
                                dr("Nmgakki2") = "後　期"
                                dr("Nmgakki3") = ""

                            Case 2 '通年(1学期、2期)
                                dr("Nmgakki1") = "１学期"
                                dr("Nmgakki2") = "２学期"
                                dr("Nmgakki3") = ""

                        End Select
                    End If

                    dr("strSubject") = Me.P_GJisuu.ActiveSheet.Cells(i, 0).Value
                    dr("strSubKamoku") = Me.P_GJisuu.ActiveSheet.Cells(i, 1).Value
                    dr("RowSpan") = Me.P_GJisuu.ActiveSheet.Cells(i, 0).RowSpan

                    dr("Index") = i + 1
                    dr("Gakki1") = Me.P_GJisuu.ActiveSheet.Cells(i, 2).Text
                    dr("Gakki2") = Me.P_GJisuu.ActiveSheet.Cells(i, 3).Text


                    ' Only the three-term setting has a third-term column in the grid; two-term
                    ' rows store DBNull instead.
                    If Me.intGakkisei = 0 Then
                        dr("Gakki3") = Me.P_GJisuu.ActiveSheet.Cells(i, 4).Text
                    Else
                        dr("Gakki3") = DBNull.Value
                    End If

                    For intIdx As Integer = 1 To 12
                        dr("Tuki" & intIdx.ToString()) = Me.P_MJisuu.ActiveSheet.Cells(i, intIdx + 1).Text  '+1はラベル(年間)でインデックスがずれるため
                    Next

                    ' Annual hours come from the term grid, but the difference comes from the
                    ' month grid below.
                    dr("NenJisuu") = Me.P_GJisuu.ActiveSheet.Cells(i, 5).Text

                    '2014.11.19　初期値の変更判定に定時時数は、充当か教科系の時は対象外。判定項目が違うのはおかしいので、初期値設定ルーチンも同じカラムにする
                    dr("Sabun") = Me.P_MJisuu.ActiveSheet.Cells(i, 15).Value

                    dtPrint.Rows.Add(dr)
                End If

            Next

            ' The total row always goes after all grid rows, with a fixed Index of 31 whatever the
            ' grid's row count.
            dr = dtPrint.NewRow()

            dr("Index") = 31
            dr("strSubject") = "総時数"
            dr("strSubKamoku") = String.Empty
            dr("RowSpan") = 1

            dr("Gakki1") = Me.P_GTotal(0).Text
            dr("Gakki2") = Me.P_GTotal(1).Text

            If Me.intGakkisei = 0 Then
                dr("Gakki3") = Me.P_GTotal(2).Text
            Else
                dr("Gakki3") = DBNull.Value
            End If

            '1学期だと２つめがラベルなので後期の時数は＋１ずれる→不要  --->仕様変更２年の期間明けが33で総時数表示(現行は34)のために不要となった

            dr("Tuki1") = Me.P_MTotal(0).Text
            dr("Tuki2") = Me.P_MTotal(1).Text
            dr("Tuki3") = Me.P_MTotal(2).Text
            dr("Tuki4") = Me.P_MTotal(3).Text
            dr("Tuki5") = Me.P_MTotal(4).Text
            dr("Tuki6") = Me.P_MTotal(5).Text
            dr("Tuki7") = Me.P_MTotal(6).Text
            dr("Tuki8") = Me.P_MTotal(7).Text
            dr("Tuki9") = Me.P_MTotal(8).Text
            dr("Tuki10") = Me.P_MTotal(9).Text
            dr("Tuki11") = Me.P_MTotal(10).Text
            dr("Tuki12") = Me.P_MTotal(11).Text

            dr("NenJisuu") = Me.P_GTotal(3).Text
            dr("Sabun") = Me.P_MTotal(12).Text
            dtPrint.Rows.Add(dr)

            'ワーキングテーブル保持
            dtPrintSet = dtPrint.Copy()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' DataSet設定(デフォルト時数)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subDefJisuuDataSet(Lst As List(Of SY_DEFAULT_JISUU))

        Try

            Dim dr As DataRow = Nothing
            Dim CntPage As Integer = 0
            ' Running totals keyed 0 to 16: the three terms, the twelve months, then the annual
            ' hours and the difference.
            Dim dicTotalSuu As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()

            dicTotalSuu.Clear()

            For idx As Integer = 0 To 16
                dicTotalSuu.Add(idx, 0)
            Next

            '初期化
            dtPrint.Clear()

            ' An empty list still produces a page, made of 30 blank rows and an all-zero total
            ' row.
            For Each LstJsu As SY_DEFAULT_JISUU In Lst

                '教科系でないのは対象外
                If Not Me.C_JD_MSUBJECT.FindList(LstJsu.SubjectCd, "").Count = 0 Then

                    dr = dtPrint.NewRow()

                    ' Counts only the kept entries; the count sets the Index, marks the first row
                    ' for headers and sets where padding starts.
                    CntPage += 1

                    If CntPage = 1 Then
                        dr("OutDay") = "出力日 : " & DateAndTime.Now.ToString("yyyy/MM/dd")

                        ' Grade mode titles the page with strTitle; subject mode uses the entry's
                        ' subject name in brackets, which later becomes that sheet's name.
                        If Me.blnSenka = False Then
                            dr("Kumi") = Me.strTitle
                        Else
                            If Me.blnSenka = True Then
                                dr("Kumi") = "【" & C_SY_SUBJECT.FindData(LstJsu.SubjectCd).SubjectNm & "】"
                            End If
                        End If

                        Select Case Me.intGakkisei

                            Case 0 '学期
                                dr("Nmgakki1") = "１学期"
                                dr("Nmgakki2") = "２学期"
                                dr("Nmgakki3") = "３学期"

                            Case 1 '通年(前期、後期)
                                dr("Nmgakki1") = "前　期"
                                dr("Nmgakki2") = "後　期"
                                dr("Nmgakki3") = ""

                            Case 2 '通年(1学期、2期)
                                dr("Nmgakki1") = "１学期"
                                dr("Nmgakki2") = "２学期"
                                dr("Nmgakki3") = ""

                        End Select

                    End If

                    ' Grade mode lists subjects down the page; subject mode lists one subject per
                    ' grade, labelled by grade number.
                    If Me.blnSenka = False Then
                        dr("strSubject") = C_SY_SUBJECT.FindData(LstJsu.SubjectCd).SubjectNm
                    Else
                        If Me.blnSenka = True Then
                            dr("strSubject") = LstJsu.Nen.ToString & "年生"
                        End If
                    End If

                    dr("Index") = CntPage
                    dr("Gakki1") = LstJsu.Default1
                    dr("Gakki2") = LstJsu.Default2

                    ' Unlike the grid table, a two-term setting stores 0 rather than DBNull here.
                    If Me.intGakkisei = 0 Then
                        dr("Gakki3") = LstJsu.Default3
                    Else
                        dr("Gakki3") = 0
                    End If

                    '月の区分に分けて設定
                    Dim totalGakki As Integer = 0

                    dr("Tuki1") = LstJsu.Tuki1
                    totalGakki += LstJsu.Tuki1

                    dr("Tuki2") = LstJsu.Tuki2
                    totalGakki += LstJsu.Tuki2

                    dr("Tuki3") = LstJsu.Tuki3
                    totalGakki += LstJsu.Tuki3

                    dr("Tuki4") = LstJsu.Tuki4
                    totalGakki += LstJsu.Tuki4

                    dr("Tuki5") = LstJsu.Tuki5
                    totalGakki += LstJsu.Tuki5

                    dr("Tuki6") = LstJsu.Tuki6
                    totalGakki += LstJsu.Tuki6

                    dr("Tuki7") = LstJsu.Tuki7
                    totalGakki += LstJsu.Tuki7

                    dr("Tuki8") = LstJsu.Tuki8
                    totalGakki += LstJsu.Tuki8

                    dr("Tuki9") = LstJsu.Tuki9
                    totalGakki += LstJsu.Tuki9

                    dr("Tuki10") = LstJsu.Tuki10
                    totalGakki += LstJsu.Tuki10

                    dr("Tuki11") = LstJsu.Tuki11
                    totalGakki += LstJsu.Tuki11

                    dr("Tuki12") = LstJsu.Tuki12
                    totalGakki += LstJsu.Tuki12

                    Dim totalNen As Integer = 0

                    ' With Default 35, 35 and 35 in the three-term setting, the annual total is
                    ' 105; if the months add up to 100, the difference is 100 - 105 = -5.
                    If Me.intGakkisei = 0 Then
                        totalNen = LstJsu.Default1 + LstJsu.Default2 + LstJsu.Default3
                    Else
                        totalNen = LstJsu.Default1 + LstJsu.Default2
                    End If

                    dr("NenJisuu") = totalNen

                    Dim intSabun As Integer = totalGakki - totalNen

                    dr("Sabun") = intSabun

                    '総時数
                    dtPrint.Rows.Add(dr)
                    ' Cleared so the NewRow further down cannot reuse the row just added.
                    dr = Nothing

                    ' Only in grade mode can a subject be left out of the totals, when its first
                    ' C_JD_MSUBJECT match has KeiHyojiFlg = 1; it is still shown as its own row.
                    ' In subject mode every kept row counts.
                    Dim blnKeiHyouJi As Boolean = False
                    '2014.06.02 blnSenkaに応じて総時数表示制御。休題科目立になった場合に対応。（仕様書修正済み）
                    If Me.blnSenka = False Then
                        If Me.C_JD_MSUBJECT.FindList(LstJsu.SubjectCd, "").Count > 0 Then
                            If Me.C_JD_MSUBJECT.FindList(LstJsu.SubjectCd, "")(0).KeiHyojiFlg = 1 Then
                                blnKeiHyouJi = True
                            End If
                        End If

                    End If


                    If Not blnKeiHyouJi Then

                        dicTotalSuu(0) = dicTotalSuu(0) + LstJsu.Default1

                        dicTotalSuu(1) = dicTotalSuu(1) + LstJsu.Default2

                        dicTotalSuu(2) = dicTotalSuu(2) + LstJsu.Default3

                        dicTotalSuu(3) = dicTotalSuu(3) + LstJsu.Tuki1

                        dicTotalSuu(4) = dicTotalSuu(4) + LstJsu.Tuki2

                        dicTotalSuu(5) = dicTotalSuu(5) + LstJsu.Tuki3

                        dicTotalSuu(6) = dicTotalSuu(6) + LstJsu.Tuki4

                        dicTotalSuu(7) = dicTotalSuu(7) + LstJsu.Tuki5

                        dicTotalSuu(8) = dicTotalSuu(8) + LstJsu.Tuki6

                        dicTotalSuu(9) = dicTotalSuu(9) + LstJsu.Tuki7

                        dicTotalSuu(10) = dicTotalSuu(10) + LstJsu.Tuki8

                        dicTotalSuu(11) = dicTotalSuu(11) + LstJsu.Tuki9

                        dicTotalSuu(12) = dicTotalSuu(12) + LstJsu.Tuki10

                        dicTotalSuu(13) = dicTotalSuu(13) + LstJsu.Tuki11

                        dicTotalSuu(14) = dicTotalSuu(14) + LstJsu.Tuki12

                        dicTotalSuu(15) = dicTotalSuu(15) + totalNen

                        dicTotalSuu(16) = dicTotalSuu(16) + intSabun
                    End If

                End If

            Next

            ' Pads the body to 30 rows. With 8 kept entries, blank rows get Index 9 to 30; with 30
            ' or more entries, no padding is added.
            For idx As Integer = CntPage + 1 To 30

                '空白行
                dr = dtPrint.NewRow()

                ' A DBNull subject marks a spacer for the default-sheet writer, which then only
                ' advances its row counter.
                dr("strSubject") = DBNull.Value
                dr("Index") = idx
                dr("Gakki1") = DBNull.Value
                dr("Tuki1") = DBNull.Value
                dr("Tuki2") = DBNull.Value
                dr("Tuki3") = DBNull.Value
                dr("Tuki4") = DBNull.Value
                dr("Tuki5") = DBNull.Value
                dr("Tuki6") = DBNull.Value
                dr("Tuki7") = DBNull.Value
                dr("Tuki8") = DBNull.Value
                dr("Tuki9") = DBNull.Value
                dr("Tuki10") = DBNull.Value
                dr("Tuki11") = DBNull.Value
                dr("Tuki12") = DBNull.Value
                dr("NenJisuu") = DBNull.Value
                dr("Sabun") = DBNull.Value
                dtPrint.Rows.Add(dr)
                dr = Nothing

            Next

            dr = dtPrint.NewRow()
            ' The total row's Index is CntPage + 1, for example 9 when 8 entries were kept.
            dr("Index") = CntPage + 1
            dr("strSubject") = "総時数"
            dr("Gakki1") = dicTotalSuu(0)
            dr("Gakki2") = dicTotalSuu(1)
            dr("Gakki3") = dicTotalSuu(2)
            dr("Tuki1") = dicTotalSuu(3)
            dr("Tuki2") = dicTotalSuu(4)
            dr("Tuki3") = dicTotalSuu(5)
            dr("Tuki4") = dicTotalSuu(6)
            dr("Tuki5") = dicTotalSuu(7)
            dr("Tuki6") = dicTotalSuu(8)
            dr("Tuki7") = dicTotalSuu(9)
            dr("Tuki8") = dicTotalSuu(10)
            dr("Tuki9") = dicTotalSuu(11)
            dr("Tuki10") = dicTotalSuu(12)
            dr("Tuki11") = dicTotalSuu(13)
            dr("Tuki12") = dicTotalSuu(14)
            dr("NenJisuu") = dicTotalSuu(15)
            dr("Sabun") = dicTotalSuu(16)
            dtPrint.Rows.Add(dr)

            ' A copy is stored because the next call clears dtPrint; without it, every table in
            ' the set would end up the same.
            dsPrintDft.Tables.Add(dtPrint.Copy())

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 帳票出力処理(引数区分「0:ビュアー出力」「1:Excel出力」)
    ''' </summary>
    ''' <param name="intKbn">出力処理区分「0:ビュアー出力」「1:Excel出力」</param>
    ''' <returns>TrueまたはFalse（True：正常出力、Flase:エラー）</returns>
    ''' <remarks></remarks>
    Private Function fncPrint(ByVal intKbn As Integer) As Boolean
        Try

            Dim Report As New R_TukiJisuu

            ' The viewer is hidden while it is set up and shown again once either path finishes.
            rvwJisuu.Visible = False

            ' The preview binds dtPrint, which at this point holds the grid-based rows built
            ' during Load.
            If intKbn = 0 Then

                rvwJisuu.Document = Report.Document
                Report.DataSource = dtPrint
                Report.Run()

                rvwJisuu.ReportViewer.Zoom = -2  'ページ幅
                ' The cast assumes that toolbar item 10 is a combo box; index 9 there is the one
                ' the existing comment ties to 100%.
                CType(rvwJisuu.Toolbar.ToolStrip.Items(10), ToolStripComboBox).SelectedIndex = 9 '倍率を100%に


                '印刷を抑止する。pdf出力のみ許可
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(37)
                ' Items are removed from the highest index downward, so each removal leaves the
                ' lower indexes still pointing at the intended items.
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(36)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(35)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(34)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(33)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(32)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(31)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(30)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(29)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(28)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(27)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(26)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(25)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(24)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(23)
                ' Item 21 is kept in a variable before removal so that it can be put back at a new
                ' position.
                Dim btnExcel = rvwJisuu.Toolbar.ToolStrip.Items(21)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(21)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(19)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(18)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(17)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(16)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(15)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(14)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(13)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(12)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(11)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(7)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(6)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(5)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(4)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(1)
                rvwJisuu.Toolbar.ToolStrip.Items.RemoveAt(0)
                Dim separator = New ToolStripSeparator
                ' The items left from the first 23 are the original 2, 3, 8, 9, 10, 20 and 22,
                ' which take positions 0 to 6. The saved button therefore goes right after them,
                ' followed by a separator.
                rvwJisuu.Toolbar.ToolStrip.Items.Insert(7, btnExcel)
                rvwJisuu.Toolbar.ToolStrip.Items.Insert(8, separator)

                rvwJisuu.TouchModeButtonVisibility = GrapeCity.Viewer.Common.Model.TouchModeButtonVisibility.Hidden
            Else

                Dim tempfile As String = String.Empty

                Dim exportfile As String = String.Empty

                tempfile = EXL_TMP_FILE
                ' The default file name is the template name without its extension; for grade 2,
                ' class 3 it becomes "2年3組_標準時数".
                exportfile = System.IO.Path.GetFileNameWithoutExtension(tempfile)

                Dim fn As String = String.Empty

                ' The class prefix is added only when the signed-in teacher's kind differs from
                ' subject teacher, and it looks up the current teacher's own class.
                If Not DBGlobal.G_TC.D_TC_INFO.TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.科目担任) Then

                    Dim classInfo As TC_CLASS = Nothing

                    classInfo = DBGlobal.G_TC.L_TC_CLASS.FindData(GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_ClassId)
                    fn = classInfo.Nen & "年" & classInfo.Kumi & "組_"
                End If

                exportfile = fn & exportfile

                Dim Filename As String = clsUtil.ExcelSaveFileDialog(Me, tempfile, exportfile)

                ' An empty result, such as a cancelled dialog, skips writing and still returns
                ' True.
                If Not String.IsNullOrEmpty(Filename) Then

                    strExcelFile = Filename
                    CreateXlsFromXlsCreator()
                End If
            End If

            rvwJisuu.Visible = True


            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes the workbook at strExcelFile: sheet 0 takes the grid snapshot in dtPrintSet, and
    ''' sheets 1 onward take one default table each from dsPrintDft.
    ''' </summary>
    Private Sub CreateXlsFromXlsCreator()
        Try
            Dim bytes As Byte()
            Const EXCEL_TEMP_SET_SHEET_NM As String = "標準時数(設定)"
            Const EXCEL_TEMP_DEF_SHEET_NM As String = "標準時数(初期値)"
            Dim sheet_no As Integer = 0
            Dim sheet_nm As String = ""
            Dim sheet_nm_tmp As String = Nothing
            ' Round-tripping sheet names through code page 932 turns characters it cannot
            ' represent into "?", which are then replaced so the sheet name stays valid.
            Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            '初期化
            Dim intRow As Integer = 0

            mlstXlsCreateError = New List(Of String)

            With Me.XlsCreator1
                .OpenBook(strExcelFile, String.Empty)

                .SheetNo = sheet_no

                ' In subject mode the first sheet has no name prefix, and strClassNm is cleared.
                If Me.blnSenka = False Then
                    sheet_nm = GL.clsGlobal.G_Nen & " 年 " & strClassNm & " 組 "
                Else
                    If Me.blnSenka = True Then
                        strClassNm = ""

                    End If

                End If

                sheet_nm_tmp = sheet_nm

                bytes = encode.GetBytes(sheet_nm_tmp)

                sheet_nm_tmp = System.Text.Encoding.GetEncoding(932).GetString(bytes)

                '"?"記号文字を"・"に置き換える
                If sheet_nm_tmp.Contains("?") Or sheet_nm_tmp.Contains("？") Then
                    sheet_nm = sheet_nm_tmp.Replace("?", "・").Replace("？", "・")
                Else
                    sheet_nm = sheet_nm_tmp
                End If

                .SheetName = sheet_nm & EXCEL_TEMP_SET_SHEET_NM

                ' All header cells come from the first snapshot row, where subJisuuDataSet writes
                ' them.
                .Cell("T1").Value = dtPrintSet.Rows(0).Item("OutDay").ToString()
                .Cell("E1").Value = dtPrintSet.Rows(0).Item("Kumi").ToString()
                .Cell("D2").Value = dtPrintSet.Rows(0).Item("Nmgakki1").ToString()
                .Cell("E2").Value = dtPrintSet.Rows(0).Item("Nmgakki2").ToString()
                .Cell("F2").Value = dtPrintSet.Rows(0).Item("Nmgakki3").ToString()

                '標準時数セット
                intRow = 0

                ' Each table row maps to the Excel row intRow + 3, so the first data row lands on
                ' row 3.
                For Each dr As System.Data.DataRow In dtPrintSet.Rows

                    'subject,subkamokuがNullであれば空白行なのでﾊﾟｽ
                    If Not (Not String.IsNullOrEmpty(dr.Item("strSubject").ToString()) OrElse Not String.IsNullOrEmpty(dr.Item("strSubKamoku").ToString())) Then

                        .Cell("B" & (intRow + 3).ToString() & ":C" & (intRow + 3).ToString()).Attr.MergeCells = True
                        intRow = intRow + 1

                    Else

                        .Cell("B" & (intRow + 3).ToString()).Value = dr.Item("strSubject").ToString()

                        .Cell("C" & (intRow + 3).ToString()).Value = dr.Item("strSubKamoku").ToString()

                        ' With RowSpan 3 at intRow 0, cells B3:B5 are merged and the subject text
                        ' sits top-aligned in B3.
                        If CInt(dr.Item("RowSpan").ToString()) > 1 Then
                            .Cell("B" & (intRow + 3).ToString() & ":B" & (intRow + 3 + CInt(dr.Item("RowSpan").ToString()) - 1).ToString()).Attr.MergeCells = True
                            .Cell("B" & (intRow + 3).ToString()).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
                            .Cell("B" & (intRow + 3).ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left Or AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center

                            .Cell("B" & (intRow + 3).ToString()).Attr.WrapText = True
                        End If

                        ' Without a sub-subject, the subject spreads across B:C.
                        If String.IsNullOrEmpty(dr.Item("strSubKamoku").ToString()) Then
                            .Cell("B" & (intRow + 3).ToString() & ":C" & (intRow + 3).ToString()).Attr.MergeCells = True
                        End If

                        'セット
                        .Cell("D" & (intRow + 3).ToString()).Value = dr.Item("Gakki1")
                        .Cell("E" & (intRow + 3).ToString()).Value = dr.Item("Gakki2")

                        .Cell("F" & (intRow + 3).ToString()).Value = dr.Item("Gakki3")


                        .Cell("G" & (intRow + 3).ToString()).Value = dr.Item("Tuki1")
                        .Cell("H" & (intRow + 3).ToString()).Value = dr.Item("Tuki2")
                        .Cell("I" & (intRow + 3).ToString()).Value = dr.Item("Tuki3")
                        .Cell("J" & (intRow + 3).ToString()).Value = dr.Item("Tuki4")
                        .Cell("K" & (intRow + 3).ToString()).Value = dr.Item("Tuki5")
                        .Cell("L" & (intRow + 3).ToString()).Value = dr.Item("Tuki6")
                        .Cell("M" & (intRow + 3).ToString()).Value = dr.Item("Tuki7")
                        .Cell("N" & (intRow + 3).ToString()).Value = dr.Item("Tuki8")
                        .Cell("O" & (intRow + 3).ToString()).Value = dr.Item("Tuki9")

                        .Cell("P" & (intRow + 3).ToString()).Value = dr.Item("Tuki10")
                        .Cell("Q" & (intRow + 3).ToString()).Value = dr.Item("Tuki11")
                        .Cell("R" & (intRow + 3).ToString()).Value = dr.Item("Tuki12")
                        .Cell("S" & (intRow + 3).ToString()).Value = dr.Item("NenJisuu")
                        .Cell("T" & (intRow + 3).ToString()).Value = dr.Item("Sabun")
                        intRow = intRow + 1
                    End If
                Next

                '選択された先を判定。１画面複数ブックなら、シートコピーしておく
                If dsPrintDft.Tables.Count > 1 Then
                    For intpage As Integer = 2 To dsPrintDft.Tables.Count
                        .CopySheet(1, intpage, CStr(intpage))
                    Next
                End If

                ' sheet_no starts at 1 here, so table idx goes to sheet idx + 1.
                For idx As Integer = 0 To dsPrintDft.Tables.Count - 1

                    sheet_no = sheet_no + 1
                    .SheetNo = sheet_no


                    If Me.blnSenka = False Then
                        sheet_nm = GL.clsGlobal.G_Nen & " 年"
                    Else
                        If Me.blnSenka = True Then
                            ' In subject mode each sheet is named from its table's Kumi header,
                            ' which holds the bracketed subject name.
                            sheet_nm = dsPrintDft.Tables(idx).Rows(0).Item("Kumi").ToString()
                        End If
                    End If

                    sheet_nm_tmp = sheet_nm

                    bytes = encode.GetBytes(sheet_nm_tmp)

                    sheet_nm_tmp = System.Text.Encoding.GetEncoding(932).GetString(bytes)

                    '"?"記号文字を"・"に置き換える
                    If sheet_nm_tmp.Contains("?") Or sheet_nm_tmp.Contains("？") Then
                        sheet_nm = sheet_nm_tmp.Replace("?", "・").Replace("？", "・")
                    Else
                        sheet_nm = sheet_nm_tmp
                    End If


                    .SheetName = sheet_nm & EXCEL_TEMP_DEF_SHEET_NM

                    '先科目の時と区別
                    If Me.blnSenka = False Then
                        .Cell("H1").Value = CType(GL.clsGlobal.G_Nen.ToString() & " 年", String)
                    End If


                    ' Term labels come from the grid snapshot, so every default sheet shares them.
                    .Cell("C2").Value = dtPrintSet.Rows(0).Item("Nmgakki1").ToString()
                    .Cell("D2").Value = dtPrintSet.Rows(0).Item("Nmgakki2").ToString()
                    .Cell("E2").Value = dtPrintSet.Rows(0).Item("Nmgakki3").ToString()


                    intRow = 0

                    For Each dr As System.Data.DataRow In dsPrintDft.Tables(idx).Rows

                        '空白ならば１行進める
                        If IsDBNull(dr("strSubject")) Then
                            intRow = intRow + 1
                        Else

                            If dr("strSubject").ToString() = "総時数" Then
                                ' In subject mode the totals row is written as zeros instead of
                                ' the summed values.
                                If blnSenka = True Then
                                    .Cell("C33").Value = 0
                                    .Cell("D33").Value = 0
                                    .Cell("E33").Value = 0
                                    .Cell("F33").Value = 0
                                    .Cell("G33").Value = 0
                                    .Cell("H33").Value = 0
                                    .Cell("I33").Value = 0
                                    .Cell("J33").Value = 0
                                    .Cell("K33").Value = 0
                                    .Cell("L33").Value = 0
                                    .Cell("M33").Value = 0
                                    .Cell("N33").Value = 0
                                    .Cell("O33").Value = 0
                                    .Cell("P33").Value = 0
                                    .Cell("Q33").Value = 0
                                    .Cell("R33").Value = 0
                                    .Cell("S33").Value = 0
                                Else
                                    .Cell("C33").Value = dr("Gakki1")
                                    .Cell("D33").Value = dr("Gakki2")
                                    .Cell("E33").Value = dr("Gakki3")
                                    .Cell("F33").Value = dr("Tuki1")
                                    .Cell("G33").Value = dr("Tuki2")
                                    .Cell("H33").Value = dr("Tuki3")
                                    .Cell("I33").Value = dr("Tuki4")
                                    .Cell("J33").Value = dr("Tuki5")
                                    .Cell("K33").Value = dr("Tuki6")
                                    .Cell("L33").Value = dr("Tuki7")
                                    .Cell("M33").Value = dr("Tuki8")
                                    .Cell("N33").Value = dr("Tuki9")
                                    .Cell("O33").Value = dr("Tuki10")
                                    .Cell("P33").Value = dr("Tuki11")
                                    .Cell("Q33").Value = dr("Tuki12")
                                    .Cell("R33").Value = dr("NenJisuu")
                                    .Cell("S33").Value = dr("Sabun")
                                End If
                                intRow = intRow + 1
                            Else
                                .Cell("B" & (intRow + 3).ToString()).Value = CType(dr("strSubject").ToString(), String)
                                .Cell("C" & (intRow + 3).ToString()).Value = dr("Gakki1")
                                .Cell("D" & (intRow + 3).ToString()).Value = dr("Gakki2")
                                .Cell("E" & (intRow + 3).ToString()).Value = dr("Gakki3")
                                .Cell("F" & (intRow + 3).ToString()).Value = dr("Tuki1")
                                .Cell("G" & (intRow + 3).ToString()).Value = dr("Tuki2")
                                .Cell("H" & (intRow + 3).ToString()).Value = dr("Tuki3")
                                .Cell("I" & (intRow + 3).ToString()).Value = dr("Tuki4")
                                .Cell("J" & (intRow + 3).ToString()).Value = dr("Tuki5")
                                .Cell("K" & (intRow + 3).ToString()).Value = dr("Tuki6")
                                .Cell("L" & (intRow + 3).ToString()).Value = dr("Tuki7")
                                .Cell("M" & (intRow + 3).ToString()).Value = dr("Tuki8")
                                .Cell("N" & (intRow + 3).ToString()).Value = dr("Tuki9")
                                .Cell("O" & (intRow + 3).ToString()).Value = dr("Tuki10")
                                .Cell("P" & (intRow + 3).ToString()).Value = dr("Tuki11")
                                .Cell("Q" & (intRow + 3).ToString()).Value = dr("Tuki12")
                                .Cell("R" & (intRow + 3).ToString()).Value = dr("NenJisuu")
                                .Cell("S" & (intRow + 3).ToString()).Value = dr("Sabun")
                                intRow = intRow + 1
                            End If

                        End If

                    Next
                Next

                ' CloseBook(True) saves the book; the error list is checked only afterwards.
                .CloseBook(True)

            End With


            If mlstXlsCreateError.Count > 0 Then

                Throw New ApplicationException("ExcelCreatorエラー/ " + String.Join(vbCrLf, mlstXlsCreateError.ToArray()))
            End If

            ' The completion message appears only when no error was collected and nothing threw.
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.メッセージ16)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class

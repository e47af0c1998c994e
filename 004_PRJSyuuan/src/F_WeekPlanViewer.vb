' Shows one class's weekly timetable as a report in a viewer, or writes it into an Excel workbook,
' from timetable lists the caller assigns to the public properties. The load handler and
' subExcelExport both rebuild the one-row table dtPrint first and then call fncPrint, which fills
' that row from C_JD_JIKANWARI, C_JD_JIKANWARI_ASA and C_JD_MSUBJECT. With flag 0, fncPrint binds
' the row to a report and trims the viewer toolbar; otherwise it asks for a save path and hands
' the row to CreateXlsFromXlsCreator. PrintKbn must be set before either entry point, because it
' decides both the table's columns and which report or template is used.
Imports ComClass
Imports ComShare
Imports ComShare.MS
Imports ComShare.TM.clsCstTeacher
Imports ComShare.GL.clsGlobal
Imports ComClass.D_SubjectEnum
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComDB.DBGlobal

''' <summary>
''' The caller sets intRenNo, the titles, the dates, the three lists and PrintKbn, then calls
''' ShowDialog for the report or subExcelExport for Excel.
''' </summary>
Public Class F_WeekPlanViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintKbn takes one of these values; for any other value neither the morning columns nor a
    ''' report object is created.
    ''' </summary>
    Public Enum PrintJikanwariKbn
        ''' <summary>朝の時間なし</summary>
        AsaOff = 1
        ''' <summary>朝の時間あり</summary>
        AsaOn = 2
    End Enum

#Region "定数"
    Private Const EXCEL_TEMP_JIKANWARI As String = "時間割"
    Private Const EXCEL_TEMP_HYOUJUNJISUU As String = "標準時数"
    Private Const EXCEL_TEMP_JIKANWARI_ASA As String = "時間割_朝の時間"

    '*********************************************
    '// 朝の時間はデフォルトCmbRenBoxは0で設定
    '*********************************************
    Private Const intAsaDefSubjectSeqNo As Integer = 0

#End Region

#Region "ReadOnly"
    '
    Private ReadOnly EXL_TMP_FILE As String = "時間割.xlsx"
    Private ReadOnly EXL_TMP_FILE_ASA As String = "時間割_朝の時間.xlsx"
#End Region

#Region "Member"

    ''' <summary>
    ''' This holds a single row after each fncPrint, because subCreateTablePrint replaces the table
    ''' through its ByRef parameter before every print.
    ''' </summary>
    Private dtPrint As New DataTable
    ''' <summary>
    ''' This is set only after the save dialog returns a non-empty path, and CreateXlsFromXlsCreator
    ''' then opens the book at this path.
    ''' </summary>
    Private strExcelFile As String = Nothing
    '2020/04/16
    Private mlstXlsCreateError As List(Of String)

#End Region

#Region "Property"
    ''' <summary>
    ''' This is the key passed to C_JD_JIKANWARI_ASA.FindData and C_JD_JIKANWARI.FindList, so it
    ''' selects the timetable that is printed.
    ''' </summary>
    Public Property intRenNo As Integer = -1
    Public Property strTitle1 As String = String.Empty
    Public Property strTitle2 As String = String.Empty

    ''' <summary>
    ''' These are joined with "～" into the Kikan field; no date parsing is done.
    ''' </summary>
    Public Property strStartDate As String = String.Empty
    Public Property strEndDate As String = String.Empty

    ''' <summary>
    ''' This is copied into lblMorning only when PrintKbn is AsaOn.
    ''' </summary>
    Public Property strLabelAsa As String = String.Empty

    ''' <summary>
    ''' The load handler and subExcelExport read these lists without null checks, so they must be
    ''' assigned beforehand.
    ''' </summary>
    Public Property C_JD_JIKANWARI As LIST_JD_JIKANWARI = Nothing
    Public Property C_JD_JIKANWARI_ASA As LIST_JD_JIKANWARI_ASA = Nothing
    Public Property C_JD_MSUBJECT As LIST_JD_MSUBJECT = Nothing

    '時間割（朝の時間なし、朝の時間あり)
    Public Property PrintKbn As Integer = -1

#End Region

    ''' <summary>
    ''' This shadows the base ShowDialog and drops its DialogResult; the report is built in the Load
    ''' handler that the base call raises.
    ''' </summary>
    Public Overloads Sub ShowDialog()
        MyBase.ShowDialog()

    End Sub

    Private Sub F_Viewer_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try

            ' The table has to exist, with the columns for the current PrintKbn, before fncPrint
            ' calls NewRow on it.
            Call subCreateTablePrint(dtPrint)

            Call Me.fncPrint(0)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '2020/02/12 エクセル出力追加
    Public Sub subExcelExport()
        Try
            ' This uses the same table rebuild as the Load handler, so the Excel output never
            ' carries a row left over from an earlier view.
            Call Me.subCreateTablePrint(dtPrint)

            If Me.fncPrint(1) = False Then
                Return
            End If
            Return

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#Region "Control Event"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Private Method"

    ''' <summary>
    ''' This builds one morning-slot cell from up to three subject sequence numbers and joins their
    ''' PrintSubNm values with CrLf. A number of 0 or less is skipped. The second and third subjects
    ''' are added only if their SubjectNm differs from the earlier ones. For example, if 3 maps to
    ''' subject A, 7 to B, and the input is 3, 7, 3, the result is "A" CrLf "B".
    ''' </summary>
    Private Function setAsaSubjectNm(ByVal subSeq1 As Integer, ByVal subSeq2 As Integer, ByVal subSeq3 As Integer) As String

        Dim strSubjectNm As String = ""
        Dim kazu As Integer = 0

        If subSeq1 > 0 Then
            kazu += 1
            strSubjectNm = C_JD_MSUBJECT.FindData(subSeq1).PrintSubNm
        End If

        ' Duplicates are detected by SubjectNm, while the text written out is PrintSubNm.
        If subSeq2 > 0 Then
            If C_JD_MSUBJECT.FindData(subSeq1).SubjectNm <> C_JD_MSUBJECT.FindData(subSeq2).SubjectNm Then
                kazu += 1
                If strSubjectNm <> "" Then strSubjectNm += vbCrLf
                strSubjectNm += C_JD_MSUBJECT.FindData(subSeq2).PrintSubNm
            End If
        End If

        ' The third subject must differ by SubjectNm from both the first and the second to be
        ' appended.
        If subSeq3 > 0 Then
            If C_JD_MSUBJECT.FindData(subSeq1).SubjectNm <> C_JD_MSUBJECT.FindData(subSeq3).SubjectNm AndAlso _
               C_JD_MSUBJECT.FindData(subSeq2).SubjectNm <> C_JD_MSUBJECT.FindData(subSeq3).SubjectNm Then
                kazu += 1
                If strSubjectNm <> "" Then strSubjectNm += vbCrLf
                strSubjectNm += C_JD_MSUBJECT.FindData(subSeq3).PrintSubNm
            End If
        End If

        Return strSubjectNm

    End Function

#End Region

#Region "Print"
    ''' <summary>
    ''' テーブルデータ作成
    ''' </summary>
    ''' <param name="dtLocal"></param>
    ''' <remarks></remarks>
    Private Sub subCreateTablePrint(ByRef dtLocal As DataTable)

        Try
            ' The new table replaces the caller's variable because the parameter is ByRef. This is
            ' how dtPrint is reset between calls.
            dtLocal = New DataTable()

            With dtLocal.Columns
                ' Each period column is named with a weekday prefix plus a period 1 to 7. fncPrint
                ' builds these names from wk.Time, so a Time outside 1 to 7 would name a column
                ' that does not exist.
                .Add(New DataColumn("OutDay", GetType(String)))

                .Add(New DataColumn("Kumi", GetType(String)))
                .Add(New DataColumn("Kikan", GetType(String)))

                .Add(New DataColumn("Getu1", GetType(String)))
                .Add(New DataColumn("Getu2", GetType(String)))
                .Add(New DataColumn("Getu3", GetType(String)))
                .Add(New DataColumn("Getu4", GetType(String)))
                .Add(New DataColumn("Getu5", GetType(String)))
                .Add(New DataColumn("Getu6", GetType(String)))
                .Add(New DataColumn("Getu7", GetType(String)))

                .Add(New DataColumn("Yobi", GetType(String)))
                .Add(New DataColumn("JikanwariNm", GetType(String)))

                .Add(New DataColumn("Ka1", GetType(String)))
                .Add(New DataColumn("Ka2", GetType(String)))
                .Add(New DataColumn("Ka3", GetType(String)))
                .Add(New DataColumn("Ka4", GetType(String)))
                .Add(New DataColumn("Ka5", GetType(String)))
                .Add(New DataColumn("Ka6", GetType(String)))
                .Add(New DataColumn("Ka7", GetType(String)))

                .Add(New DataColumn("Sui1", GetType(String)))
                .Add(New DataColumn("Sui2", GetType(String)))
                .Add(New DataColumn("Sui3", GetType(String)))
                .Add(New DataColumn("Sui4", GetType(String)))
                .Add(New DataColumn("Sui5", GetType(String)))
                .Add(New DataColumn("Sui6", GetType(String)))
                .Add(New DataColumn("Sui7", GetType(String)))

                .Add(New DataColumn("Moku1", GetType(String)))
                .Add(New DataColumn("Moku2", GetType(String)))
                .Add(New DataColumn("Moku3", GetType(String)))
                .Add(New DataColumn("Moku4", GetType(String)))
                .Add(New DataColumn("Moku5", GetType(String)))
                .Add(New DataColumn("Moku6", GetType(String)))
                .Add(New DataColumn("Moku7", GetType(String)))

                .Add(New DataColumn("Kin1", GetType(String)))
                .Add(New DataColumn("Kin2", GetType(String)))
                .Add(New DataColumn("Kin3", GetType(String)))
                .Add(New DataColumn("Kin4", GetType(String)))
                .Add(New DataColumn("Kin5", GetType(String)))
                .Add(New DataColumn("Kin6", GetType(String)))
                .Add(New DataColumn("Kin7", GetType(String)))

                '2020/03/11 朝の時間を追加
                If Me.PrintKbn = PrintJikanwariKbn.AsaOn Then

                    ' These six columns exist only for AsaOn, and fncPrint and
                    ' CreateXlsFromXlsCreator write to them only under the same condition.
                    .Add(New DataColumn("AsaGetsu", GetType(String)))
                    .Add(New DataColumn("AsaKa", GetType(String)))
                    .Add(New DataColumn("AsaSui", GetType(String)))
                    .Add(New DataColumn("AsaMoku", GetType(String)))
                    .Add(New DataColumn("AsaKin", GetType(String)))

                    .Add(New DataColumn("lblMorning", GetType(String)))
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' intKbn 0 shows the report in rvwJikanwari. Any other value exports to Excel. The function
    ''' returns True when no exception is thrown, and rethrows any exception that occurs.
    ''' </summary>
    Private Function fncPrint(ByVal intKbn As Integer) As Boolean
        Dim ObjRpt As Object

        Try

            ' Every timetable entry is written into this one row, so the report and the workbook
            ' each receive exactly one record.
            Dim NewRow As DataRow = dtPrint.NewRow

            Dim jk As ComClass.JD_JIKANWARI_ASA = Nothing
            Dim cnt As Integer = 0

            jk = Me.C_JD_JIKANWARI_ASA.FindData(Me.intRenNo)

            ' Header fields are written only on the first entry. If FindList returns nothing, the
            ' header and period cells stay empty, but the row is still added.
            For Each wk In C_JD_JIKANWARI.FindList(Me.intRenNo, -1, -1)

                cnt += 1

                If cnt = 1 Then

                    NewRow("OutDay") = "出力日 : " + Now().ToString("yyyy/MM/dd")

                    NewRow("Kumi") = Me.strTitle1

                    NewRow("Kikan") = Me.strStartDate & "～" & Me.strEndDate
                    NewRow("Yobi") = jk.YobiNm

                    ' A blank timetable name falls back to the constant title "時間割".
                    If String.IsNullOrWhiteSpace(jk.JikanwariNm) Then
                        NewRow("JikanwariNm") = EXCEL_TEMP_JIKANWARI
                    Else
                        NewRow("JikanwariNm") = jk.JikanwariNm
                    End If
                End If

                ' Each entry's SubjectSeqNo is resolved to its printable name, which is then
                ' placed in the column for its weekday and period.
                Dim subName As String = Me.C_JD_MSUBJECT.FindData(wk.SubjectSeqNo).PrintSubNm

                ' Entries whose Weekday is not Monday through Friday match no case and are not
                ' printed.
                Select Case wk.Weekday
                    Case WeekDayKbn.Mon
                        NewRow("Getu" & wk.Time) = subName
                    Case WeekDayKbn.Tue
                        NewRow("Ka" & wk.Time) = subName
                    Case WeekDayKbn.Wed
                        NewRow("Sui" & wk.Time) = subName
                    Case WeekDayKbn.Thurs
                        NewRow("Moku" & wk.Time) = subName
                    Case WeekDayKbn.Fri
                        NewRow("Kin" & wk.Time) = subName
                End Select

            Next

            '2019/12/27 朝の時間がある場合
            If Me.PrintKbn = PrintJikanwariKbn.AsaOn Then
                ' Each weekday's three morning subject numbers in jk are merged into one cell by
                ' setAsaSubjectNm.
                NewRow("AsaGetsu") = setAsaSubjectNm(jk.Mon1, jk.Mon2, jk.Mon3)
                NewRow("AsaKa") = setAsaSubjectNm(jk.Tue1, jk.Tue2, jk.Tue3)
                NewRow("AsaSui") = setAsaSubjectNm(jk.Wed1, jk.Wed2, jk.Wed3)
                NewRow("AsaMoku") = setAsaSubjectNm(jk.Thurs1, jk.Thurs2, jk.Thurs3)
                NewRow("AsaKin") = setAsaSubjectNm(jk.Fri1, jk.Fri2, jk.Fri3)

                'ラベル
                NewRow("lblMorning") = strLabelAsa
            End If

            dtPrint.Rows.Add(NewRow)

            ObjRpt = Nothing
            ' ObjRpt is late-bound as Object, so DataSource, Run and Document are resolved at run
            ' time on whichever report class PrintKbn selects.
            Select Case Me.PrintKbn
                Case PrintJikanwariKbn.AsaOff

                    ObjRpt = New R_JiKanwari

                Case PrintJikanwariKbn.AsaOn

                    ObjRpt = New R_Jikanwari_Asa

            End Select

            '帳票表示
            If intKbn = 0 Then

                ' The viewer is hidden while the document is bound, run and its toolbar rebuilt,
                ' and is shown again at the end.
                rvwJikanwari.Visible = False
                rvwJikanwari.Document = ObjRpt.Document

                ObjRpt.DataSource = dtPrint
                ObjRpt.Run()

                rvwJikanwari.ReportViewer.Zoom = -2

                'コンボボックスのデフォルト
                CType(Me.rvwJikanwari.Toolbar.ToolStrip.Items(10), ToolStripComboBox).SelectedIndex = 9

                ' Items are removed from the highest index downward so that each later index still
                ' refers to the original item. Item 10, whose index was set just above, is kept.
                ' The items that remain are originals 2, 3, 8, 9, 10, 20 and 22, now at positions
                ' 0 to 6.
                With Me.rvwJikanwari.Toolbar.ToolStrip
                    .Items.RemoveAt(37)
                    .Items.RemoveAt(36)
                    .Items.RemoveAt(35)
                    .Items.RemoveAt(34)
                    .Items.RemoveAt(33)
                    .Items.RemoveAt(32)
                    .Items.RemoveAt(31)
                    .Items.RemoveAt(30)
                    .Items.RemoveAt(29)
                    .Items.RemoveAt(28)
                    .Items.RemoveAt(27)
                    .Items.RemoveAt(26)
                    .Items.RemoveAt(25)
                    .Items.RemoveAt(24)
                    .Items.RemoveAt(23)
                    ' This item is saved before it is removed so it can be reinserted later.
                    Dim cmbText As ToolStripItem = .Items(21)
                    .Items.RemoveAt(21)
                    .Items.RemoveAt(19)
                    .Items.RemoveAt(18)
                    .Items.RemoveAt(17)
                    .Items.RemoveAt(16)
                    .Items.RemoveAt(15)
                    .Items.RemoveAt(14)
                    .Items.RemoveAt(13)
                    .Items.RemoveAt(12)
                    .Items.RemoveAt(11)

                    'ページング
                    .Items.RemoveAt(7)
                    .Items.RemoveAt(6)
                    .Items.RemoveAt(5)
                    .Items.RemoveAt(4)


                    '設定
                    .Items.RemoveAt(1)
                    '検索
                    .Items.RemoveAt(0)

                    ' After the removals only seven items remain, so inserting at 7 and then 8
                    ' puts the saved item and a new separator at the end.
                    Dim TextInsert As New ToolStripSeparator
                    .Items.Insert(7, cmbText)
                    .Items.Insert(8, TextInsert)

                End With

                'タッチモード選択ボタンを 非表示
                rvwJikanwari.TouchModeButtonVisibility = GrapeCity.Viewer.Common.Model.TouchModeButtonVisibility.[Auto]

                rvwJikanwari.Visible = True

                '2019/12/23 追加 エクセル 出力
            Else
                Dim strXlsTmpFile As String = String.Empty
                Dim strTempDefaultName As String = String.Empty
                Dim strClassInfo As String
                Dim strFileNm As String


                ' The template name decides the file name offered in the save dialog. The AsaOn
                ' template yields "時間割_朝の時間".
                If Me.PrintKbn = PrintJikanwariKbn.AsaOn Then
                    strXlsTmpFile = EXL_TMP_FILE_ASA
                Else
                    strXlsTmpFile = EXL_TMP_FILE
                End If

                strTempDefaultName = IO.Path.GetFileNameWithoutExtension(strXlsTmpFile)
                strClassInfo = String.Empty
                '2020/03/31 先生以外のログイン時はファイル名に年組を付ける
                If G_TC.D_TC_INFO.TeacherKbn <> 先生区分.先生.ToID() Then
                    ' For any login whose TeacherKbn is not the teacher value, the class's year
                    ' and group are put in front of the file name. For example, Nen 3 and Kumi 2
                    ' with the plain template give "3年2組_時間割".
                    Dim objClass As ComTeacher.TC_CLASS = G_TC.L_TC_CLASS.FindData(G_TeacherId, G_ClassId)
                    ' 学級を選んでいないとき (全校の学年ごとの時間割) は付けない
                    If objClass IsNot Nothing Then strClassInfo = objClass.Nen & "年" & objClass.Kumi & "組_"
                End If
                strFileNm = strClassInfo + strTempDefaultName
                Dim strFile As String = clsUtil.ExcelSaveFileDialog(Me, strXlsTmpFile, strFileNm)

                ' An empty path from the dialog means nothing is written and fncPrint still
                ' returns True.
                If Not (String.IsNullOrEmpty(strFile)) Then
                    Me.strExcelFile = strFile
                    Call Me.CreateXlsFromXlsCreator(Me.dtPrint)
                End If
            End If

            Return True

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private Sub CreateXlsFromXlsCreator(ByVal data As DataTable)

        Try
            ' The error list is replaced with a new, empty list on each export.
            mlstXlsCreateError = New List(Of String)()

            With Me.XlsCreator1
                .OpenBook(Me.strExcelFile, String.Empty)
                .SheetNo = 0

                '2020/04/08 タブレット対応
                Dim swork As String
                Dim sunicode As String
                ' Code page 932 is Shift_JIS. Round-tripping the title through it turns characters
                ' that have no mapping into "?", which are then replaced with "・".
                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                Dim bytes As Byte() = enc.GetBytes(Me.strTitle1)
                sunicode = System.Text.Encoding.GetEncoding(932).GetString(bytes)

                '変換出来ない文字なら "・" に置換する
                If (sunicode.Contains("?") Or sunicode.Contains("？")) Then
                    swork = sunicode.Replace("?", "・").Replace("？", "・")
                Else
                    swork = sunicode
                End If

                ' The sheet is named from strTitle2, while the class line in B3 comes from
                ' strTitle1 by way of the Kumi column.
                .SheetName = Me.strTitle2

                .Cell("A1").Value = data.Rows(0)("JikanwariNm").ToString()

                .Cell("B3").Value = data.Rows(0)("Kumi").ToString()
                .Cell("B4").Value = data.Rows(0)("Kikan").ToString()

                ' Without morning rows, periods 1 to 7 go to rows 8 to 14, and the day label goes
                ' to B14.
                Dim intCnt As Integer = 7
                Dim intYobi As String = 14

                '2020/03/11 朝の時間を追加
                If Me.PrintKbn = PrintJikanwariKbn.AsaOn Then
                    .Cell("B8").Value = data.Rows(0)("lblMorning").ToString()

                    ' Line breaks from setAsaSubjectNm are reduced to LF before being written into
                    ' the cell.
                    .Cell("C8").Value = data.Rows(0)("AsaGetsu").ToString().Replace(vbCrLf, vbLf)
                    .Cell("E8").Value = data.Rows(0)("AsaKa").ToString().Replace(vbCrLf, vbLf)
                    .Cell("H8").Value = data.Rows(0)("AsaSui").ToString().Replace(vbCrLf, vbLf)
                    .Cell("I8").Value = data.Rows(0)("AsaMoku").ToString().Replace(vbCrLf, vbLf)
                    .Cell("K8").Value = data.Rows(0)("AsaKin").ToString().Replace(vbCrLf, vbLf)

                    ' The morning slot takes row 8, so periods shift down to rows 9 to 15 and the
                    ' day label moves to B15.
                    intCnt = 8
                    intYobi = 15
                End If

                For i As Integer = 1 To 7
                    .Cell("C" & i + intCnt).Value = data.Rows(0)("Getu" & i).ToString()
                    .Cell("E" & i + intCnt).Value = data.Rows(0)("Ka" & i).ToString()
                    .Cell("H" & i + intCnt).Value = data.Rows(0)("Sui" & i).ToString()
                    .Cell("I" & i + intCnt).Value = data.Rows(0)("Moku" & i).ToString()
                    .Cell("K" & i + intCnt).Value = data.Rows(0)("Kin" & i).ToString()
                Next

                ' A 3- or 4-character day label is split into 2-character lines. For example,
                ' "ABCD" becomes "AB" CrLf "CD", and "ABC" becomes "AB" CrLf "C". A 5- or
                ' 6-character label gets three lines. Any other length is written unchanged.
                If Len(data.Rows(0)("Yobi").ToString) = 3 Or Len(data.Rows(0)("Yobi").ToString) = 4 Then
                    .Cell("B" & intYobi).Value = Mid(data.Rows(0)("Yobi").ToString(), 1, 2) + vbCrLf + Mid(data.Rows(0)("Yobi").ToString(), 3, 2)
                    '横位置を中央揃えに設定する
                    .Cell("B" & intYobi).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                ElseIf Len(data.Rows(0)("Yobi").ToString) = 5 Or Len(data.Rows(0)("Yobi").ToString) = 6 Then
                    .Cell("B" & intYobi).Value = Mid(data.Rows(0)("Yobi").ToString(), 1, 2) + vbCrLf + Mid(data.Rows(0)("Yobi").ToString(), 3, 2) + vbCrLf + Mid(data.Rows(0)("Yobi").ToString(), 5, 2)
                    '横位置を中央揃えに設定する
                    .Cell("B" & intYobi).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                Else
                    .Cell("B" & intYobi).Value = data.Rows(0)("Yobi").ToString()
                End If

                ' The workbook at strExcelFile is saved when it is closed. Only after that does
                ' the completion message appear, so an exception during writing skips the message.
                .CloseBook(True)

            End With

            clsMsg.ShowMessage(Me, clsMsg.メッセージID.P01)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class

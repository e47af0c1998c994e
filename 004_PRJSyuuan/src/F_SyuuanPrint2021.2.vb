' Writes weekly-plan timetables to Excel workbooks from the form's selections, and moves print
' settings between the form's controls and PRINT_DEFAULT. OutputC4 settles a week range, builds
' the union of time slots with CheckJikanwari, asks for a save path, then fills one row per lesson
' module for each day that IsHoliday does not exclude. OutputOkinawa copies a template sheet once
' per week and fills each copy through an ExcelOkinawa object, then may reopen the saved file to
' add stamp fields through Okinawa検印欄. LoadPrintDefault, SavePrintDefault and SetValueRenkei each
' walk the control tree recursively through panels, group boxes, tab pages and tab controls.
Imports FarPoint.Win.Spread
Imports ComDB.DBGlobal
Imports ComSys
Imports ComClass
Imports ComShare
Imports ComShare.GL
Imports ComShare.clsUtil
Imports ComTeacher
Imports ComControl
Imports ComSpread
Imports ComLib
Imports ComShare.MS

Partial Public Class F_SyuuanPrint2021
    Inherits ComHimaSubFormA

    '初期値呼び出し時に使う


    ''' <summary>
    ''' パターンＣ４が選ばれた場合の出力
    ''' </summary>
    ''' <remarks></remarks>
    Private Function OutputC4() As Boolean

        ' The template name is handed to ExcelSaveFileDialog below, which returns the path that is
        ' then opened and written.
        Dim strBaseFile_Template As String = "週案C4.xlsx"

        ' The output name is built from the teacher name, the planned or done choice, the range
        ' label and the extension, for example teacher, "予定_", then "年間", then ".xlsx".
        Dim strFile_Out As String = "時間割_" & G_TC.D_TC_INFO.TeacherNm & "_"
        If rdbC4Y.Checked Then
            strFile_Out &= "予定_"
        Else
            strFile_Out &= "実施_"
        End If

        Dim objP1 As TC_PERIOD_WEEK = Nothing
        Dim objP2 As TC_PERIOD_WEEK = Nothing

        ' Three range modes: the whole year from the first and last entries of the week list, one
        ' term from the first and last weeks that FindList returns, or two weeks picked in the
        ' combo boxes.
        If rdbRenkeiRange1.Checked Then
            strFile_Out &= "年間"
            objP1 = P_TCN.L_TC_PERIOD_WEEK.LIST(0)
            objP2 = P_TCN.L_TC_PERIOD_WEEK.LIST(P_TCN.L_TC_PERIOD_WEEK.LIST.Count - 1)
        ElseIf rdbRenkeiRange2.Checked Then
            strFile_Out &= cmbRenkeiGaki.Text
            ' The term list is indexed at 0 without a count check, so the selected term must have
            ' at least one week.
            Dim lisP As List(Of TC_PERIOD_WEEK) = P_TCN.L_TC_PERIOD_WEEK.FindList(cmbRenkeiGaki.SelectedGaki, "", "")
            objP1 = lisP(0)
            objP2 = lisP(lisP.Count - 1)
        Else
            objP1 = cmbRenkeiWeek1.SelectedValue
            objP2 = cmbRenkeiWeek2.SelectedValue
            ' The "ddd" format gives the abbreviated day name of the first week's start date and
            ' the last week's end date for the file name.
            Dim strF1 As String = objP1.FromDate.ToString("ddd")
            Dim strF2 As String = objP2.ToDate.ToString("ddd")
            strFile_Out &= objP1.WeekF & "(" & strF1 & ")" & "_" & objP2.WeekT & "(" & strF2 & ")"
        End If
        strFile_Out &= ".xlsx"

        ' Positions in the full week list drive both CheckJikanwari and the day loop below, so
        ' objP1 and objP2 must be actual members of that list.
        Dim intW1 As Integer = P_TCN.L_TC_PERIOD_WEEK.LIST.IndexOf(objP1)
        Dim intW2 As Integer = P_TCN.L_TC_PERIOD_WEEK.LIST.IndexOf(objP2)

        ' 0 selects planned data and 1 selects done data in every later lookup.
        Dim intYJ As Integer = 0
        If rdbC4Y.Checked Then
            intYJ = 0
        Else
            intYJ = 1
        End If

        ' When no weekly plan exists between the first week's start and the last week's end, a
        ' message is shown and nothing is written.
        If P_CL.L_JD_SYUUAN.IsExist(intYJ, objP1.WeekF, objP2.WeekT) = False Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.メッセージ671)
            Return False
        End If

        ' Keys are time-slot numbers gathered across every week in the range, so a slot used in
        ' any one week gets a column block.
        Dim dicJikanwari As Dictionary(Of Integer, JD_SYUUAN_KOMA) = CheckJikanwari(intYJ, intW1, intW2)

        Dim objC As TC_CLASS = G_TC.L_TC_CLASS.FindData(G_TeacherId, G_ClassId)

        'テンプレートファイルの存在チェック。
        Dim strBaseFile As String = clsUtil.ExcelSaveFileDialog(Me, strBaseFile_Template, strFile_Out)
        ' An empty path means the save dialog gave no file, so the method stops before any
        ' workbook is opened.
        If String.IsNullOrEmpty(strBaseFile) Then Return False

        Dim xls As New ComExcel
        With xls
            .OpenBook(strBaseFile, "")
            .SheetNo = 0
            .SheetName = G_TC.D_TC_INFO.TeacherNm

            ' The label in the top-left cell tells planned and done output apart.
            If intYJ = 0 Then
                .SetValue(0, 0, "予定")
            Else
                .SetValue(0, 0, "実施")
            End If

            Dim row As Integer = 0

            Dim lisKey As New List(Of Integer)

            '時間の特定
            Dim lisToki As Integer() = New Integer() {0, 1, 11, 2, 12, 3, 13, 4, 14, 5, 15, 6, 16, 7, 17}

            For Each t As Integer In lisToki
                If dicJikanwari.ContainsKey(t) = False Then Continue For

                ' Each slot takes 8 columns starting at column 2, so the first, second and third
                ' blocks start at 2, 10 and 18.
                Dim colS As Integer = row * 8 + 2
                '2行目に時間帯
                .SetValue(1, colS, dicJikanwari(t).Name)
                .CellMergeEx(1, colS, 1, 8)
                .HorizontalAlignment(1, colS) = 21

                '1列目は省略
                If row <> 0 Then
                    ' Only the first block has header text and widths in the template, so each
                    ' later block copies its 8 header cells and column widths from columns 2 to 9.
                    For i As Integer = 0 To 7
                        .SetValue(2, colS + i, .CellEx(2, i + 2))
                        .Width(1, colS + i) = .Width(1, i + 2)
                    Next
                End If

                ' lisKey records the order in which blocks were placed, and the data loop uses it
                ' to map a slot number back to its block.
                lisKey.Add(t)
                row += 1
            Next

            Dim x As Integer = 0
            ' Data rows start at row 3, below the title row, the slot-name row and the header row.
            Dim idx As Integer = 3

            'データ取得
            For idxW As Integer = intW1 To intW2
                Dim li As TC_PERIOD_WEEK = P_TCN.L_TC_PERIOD_WEEK.LIST(idxW)
                Dim dt1 As Date = li.FromDate
                Dim dt2 As Date = li.ToDate

                While dt1 <= dt2
                    ' Starting at 1 gives every working day at least one row, even when it has no
                    ' plan data.
                    Dim intMaxModule As Integer = 1

                    '土日は休日判定と、データが存在する場合のみ行う
                    If IsHoliday(dt1) = False Then
                        ' The first pass only finds the largest module count in any slot that day,
                        ' so all slots of the day share the same row band; for example, slots with
                        ' 3 and 2 modules give a band of 3 rows.
                        For Each t As Integer In dicJikanwari.Keys
                            'この時間に週案があるかどうか
                            Dim objS As JD_SYUUAN = P_CL.L_JD_SYUUAN.FindData(intYJ, dt1.ToString("yyyyMMdd"), t)
                            If objS IsNot Nothing AndAlso objS.Modules.Count > intMaxModule Then
                                intMaxModule = objS.Modules.Count
                            End If
                        Next

                        '日付用のループ
                        For i As Integer = 0 To intMaxModule - 1
                            ' The date is repeated in column 1 on each row of the band.
                            .SetValue(idx + i, 1, dt1)
                        Next

                        For Each t As Integer In dicJikanwari.Keys
                            x = lisKey.IndexOf(t)
                            Dim col As Integer = x * 8 + 2

                            Dim objS As JD_SYUUAN = P_CL.L_JD_SYUUAN.FindData(intYJ, dt1.ToString("yyyyMMdd"), t)
                            If objS Is Nothing = False Then
                                ' Modules of one slot fill consecutive rows from the top of the
                                ' band; a module with SubjectSeqNo of 0 or less is skipped without
                                ' using a row.
                                Dim line As Integer = idx
                                For Each m As JD_MODULE In objS.Modules
                                    If m.SubjectSeqNo <= 0 Then
                                        Continue For
                                    End If

                                    'jd_msubjectから割振情報を取得
                                    Dim objMS As JD_MSUBJECT = P_CL.L_JD_MSUBJECT.FindDataEx(-1, m.SubjectSeqNo)
                                    ' For a homeroom teacher the class comes from the teacher's
                                    ' own class; otherwise it comes from the allocation record,
                                    ' with subject code 99 printed as a joint lesson.
                                    If G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.普通科目のクラス担任) Then
                                        .SetValue(line, col, objC.Nen.ToString & "年" & objC.Kumi & "組")
                                        .SetValue(line, col + 1, objMS.SubjectNm)
                                    Else
                                        If m.SubjectCd = 99 Then
                                            .SetValue(line, col, "合同")
                                            .SetValue(line, col + 1, objMS.SubjectNm)
                                        Else
                                            Dim objSY As ComSys.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(objMS.SubjectCd)
                                            .SetValue(line, col, objMS.Nen.ToString & "年" & objMS.Kumi & "組")
                                            .SetValue(line, col + 1, objSY.SubjectNm)
                                        End If
                                    End If
                                    ' Within a block, offsets 0 to 3 hold class, subject, minutes
                                    ' and teacher name.
                                    .SetValue(line, col + 2, m.Minutes)
                                    .SetValue(line, col + 3, G_TC.D_TC_INFO.TeacherNm)

                                    line += 1
                                Next

                            End If

                        Next

                        ' Moving by the band height keeps the next day below the tallest slot of
                        ' this day.
                        idx += intMaxModule

                    End If

                    dt1 = dt1.AddDays(1)

                End While

            Next

            ' The workbook is closed with saving, then a completion message is shown.
            .CloseBook(True)
        End With

        Call clsMsg.ShowMessage(Me, clsMsg.メッセージID.メッセージ16)

        Return True

    End Function

    ''' <summary>
    ''' Builds the time-slot dictionary from the slot lists of each week between the two list
    ''' positions, using each week's Monday as the lookup key.
    ''' </summary>
    Private Function CheckJikanwari(ByVal intYJ As Integer, intIndex1 As Integer, ByVal intIndex2 As Integer) As Dictionary(Of Integer, JD_SYUUAN_KOMA)

        Dim obj As TC_PERIOD_WEEK = P_TCN.L_TC_PERIOD_WEEK.LIST(intIndex1)
        Dim lisS As List(Of JD_SYUUAN_KOMA) = P_CL.L_JD_SYUUAN_KOMA.FindList(obj.Monday, intYJ, False)

        Dim dicRet As New Dictionary(Of Integer, JD_SYUUAN_KOMA)

        For Each k As JD_SYUUAN_KOMA In lisS
            dicRet.Add(k.Time, k)
        Next

        ' Later weeks only add slot numbers not yet present, so a slot keeps the record from the
        ' earliest week that has it.
        For i As Integer = intIndex1 + 1 To intIndex2
            obj = P_TCN.L_TC_PERIOD_WEEK.LIST(i)
            Dim lis1 As List(Of JD_SYUUAN_KOMA) = P_CL.L_JD_SYUUAN_KOMA.FindList(obj.Monday, intYJ, False)
            For Each k As JD_SYUUAN_KOMA In lis1
                If dicRet.ContainsKey(k.Time) = False Then
                    dicRet.Add(k.Time, k)
                End If
            Next
        Next

        Return dicRet

    End Function

    ''' <summary>
    ''' A schedule record found for the date takes priority: its holiday flag of 1 marks a holiday,
    ''' so a Saturday with a record and flag 0 counts as a working day. Without a record, only
    ''' Saturday and Sunday are holidays.
    ''' </summary>
    Private Function IsHoliday(ByVal dt As Date) As Boolean

        ' Fields of tcY are read directly, so the lookup must return an object even when no record
        ' exists for the date.
        Dim tcY As TC_YOTEI = G_TC.L_TC_YOTEI.FindData(dt.ToString("yyyyMMdd"))

        Dim bolRet As Boolean = False
        If String.IsNullOrEmpty(tcY.TeacherId) = False Then
            If tcY.KyujitsuFlg = 1 Then
                bolRet = True
            Else
                bolRet = False
            End If

        Else
            If dt.DayOfWeek = DayOfWeek.Sunday OrElse dt.DayOfWeek = DayOfWeek.Saturday Then
                bolRet = True
            Else
                bolRet = False
            End If

        End If

        Return bolRet

    End Function


    ''' <summary>
    ''' 沖縄仕様出力
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' 開始時間指定がある場合が可能性があるため、データのある時間のみGRIDに作成するようにする。
    ''' </remarks>
    Public Function OutputOkinawa(ByVal dt As DataTable) As Boolean

        'ひな形のファイルを選択する。
        Dim strBaseFile_Template As String = ""

        ' td becomes 1 only when both Saturday and Sunday are printed; the If below treats any
        ' nonzero value as true.
        Dim td As Integer = 0
        If PRINT_DEFAULT.土曜 AndAlso PRINT_DEFAULT.日曜 Then
            td = 1
        End If

        '処理データは取得している。(time(),list(JD_SYUUAN)
        '列数の参照
        If td Then
            strBaseFile_Template = "週案沖縄_1_月～日.xlsx"
        Else
            ' Neither weekend day selects the five-day template; exactly one of them selects the
            ' six-day template.
            If PRINT_DEFAULT.土曜 = False AndAlso PRINT_DEFAULT.日曜 = False Then
                strBaseFile_Template = "週案沖縄_1_月～金.xlsx"
            Else
                strBaseFile_Template = "週案沖縄_1_6DAYS.xlsx"
            End If
        End If

        Dim strFile_Out As String = String.Empty
        Dim strYJ As String = String.Empty

        If rdbYotei1.Checked Then
            strYJ = "予定"
        Else
            strYJ = "実施"
        End If

        ' For the current week the name holds the day span, week number, start and end dates, and
        ' the planned or done label, filled by replacing the W1, K1, K2 and YJ markers.
        If rdbNow1.Checked Then
            Dim dt1 As Date = clsUtil.StringToDate(P_WEEK.WeekF, "yyyyMMdd")
            Dim dt2 As Date = clsUtil.StringToDate(P_WEEK.WeekT, "yyyyMMdd")

            ' Sunday is tested first, so printing Sunday without Saturday still gives the
            ' Monday-to-Sunday label.
            If PRINT_DEFAULT.日曜 Then
                strFile_Out = "週案_" & "月～日" & "(" & "第W1週" & ")" & " " & "K1" & "～" & "K2" & "【YJ】"
                strFile_Out = strFile_Out.Replace("W1", P_WEEK.Week.ToString()).Replace("K1", dt1.ToString("M月d日")).Replace("K2", dt2.ToString("M月d日")).Replace("YJ", strYJ)

            ElseIf PRINT_DEFAULT.土曜 Then
                strFile_Out = "週案_" & "月～土" & "(" & "第W1週" & ")" & " " & "K1" & "～" & "K2" & "【YJ】"
                strFile_Out = strFile_Out.Replace("W1", P_WEEK.Week.ToString()).Replace("K1", dt1.ToString("M月d日")).Replace("K2", dt2.ToString("M月d日")).Replace("YJ", strYJ)

            Else
                strFile_Out = "週案_" & "月～金" & "(" & "第W1週" & ")" & " " & "K1" & "～" & "K2" & "【YJ】"
                strFile_Out = strFile_Out.Replace("W1", P_WEEK.Week.ToString()).Replace("K1", dt1.ToString("M月d日")).Replace("K2", dt2.ToString("M月d日")).Replace("YJ", strYJ)

            End If

        Else
            ' In range mode the name holds only the first and last week numbers and the label.
            strFile_Out = "週案_" & "(" & "第W1週" & ")" & "～" & "(" & "第W2週" & ")" & "【YJ】"

            strFile_Out = strFile_Out.Replace("W1", cmbFrom1.SelectedValue.Week.ToString).Replace("W2", cmbTo1.SelectedValue.Week.ToString).Replace("YJ", strYJ)
        End If

        Dim objC As TC_CLASS = G_TC.L_TC_CLASS.FindData(G_TC.D_TC_INFO.TeacherId, G_ClassId)
        ' Homeroom teachers get their year and class put in front of the file name.
        If G_TC.D_TC_INFO.TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.普通科目のクラス担任) Then
            '担任クラス
            strFile_Out = objC.Nen.ToString & "年" & objC.Kumi & "組_" & strFile_Out
        End If

        'テンプレートファイルの存在チェック。
        Dim strBaseFile As String = clsUtil.ExcelSaveFileDialog(Me, strBaseFile_Template, strFile_Out)
        If String.IsNullOrEmpty(strBaseFile) Then Return False

        ' The stamp list is stored in the shared report object before the sheets are built.
        ReportUtility.G_Report.検印 = PRINT_DEFAULT.検印欄リスト()

        Dim intYJ As Integer = 0 '予定
        If rdbJissi1.Checked Then intYJ = 1

        Dim intWeek1 As Integer = P_WEEK.Week
        Dim intWeek2 As Integer = P_WEEK.Week
        If rdbWeek1.Checked Then
            intWeek1 = cmbFrom1.SelectedValue.Week
            intWeek2 = cmbTo1.SelectedValue.Week
        End If

        With XlsCreator1

            .OpenBook(strBaseFile, "")

            Dim n As Integer = 0
            Dim dtS As Date

            ' One sheet per week; row n of dt supplies that week's title data, so dt needs at
            ' least one row per week in the range.
            For i As Integer = intWeek1 To intWeek2

                '１週間分を作成する。
                Dim dataE_Out As DataRow = dt.Rows(n)

                Dim objP As TC_PERIOD_WEEK = P_TCN.L_TC_PERIOD_WEEK.FindData(G_Gaki, i, "", "", "", "")
                '沖縄仕様
                Dim objOkinawa As New ExcelOkinawa(XlsCreator1, objP, intYJ)
                objOkinawa.P_TCN = P_TCN
                objOkinawa.P_CL = P_CL

                '白紙なら、予定または実施だけのシートとする。
                If rdbNow1.Checked Then
                    ' Sheet 0 is the template: each week copies it to the end and then makes the
                    ' copy the active sheet.
                    .CopySheet(0, .SheetCount, "週案（" & strYJ & "）")
                Else
                    .CopySheet(0, .SheetCount, "(" & "第" & objP.Week.ToString() & "週)" & "_" & "週案（" & strYJ & "）")
                End If

                .SheetNo = .SheetCount - 1

                ' Rows are laid out from the Monday of the week's start date.
                dtS = GetMonday(clsUtil.StringToDate(objP.WeekF, "yyyyMMdd"))

                ' The ExcelOkinawa steps run in this order on the active sheet: hide the event
                ' rows, hide rows based on the Monday, set the title, adjust slot heights, then
                ' write the plan.
                objOkinawa.UnvisibleGyojiYote()
                objOkinawa.UnvisibleRow(dtS)
                objOkinawa.SetTitle(dataE_Out)
                objOkinawa.ArrangeKomaHeight()
                objOkinawa.MakeupSyuuan(dtS)

                n += 1

            Next

            ' Removing the template sheet leaves only the week sheets in the saved book.
            .DeleteSheet(0, 1)
            .CloseBook(True)

            ' Stamp fields are added after the book is closed, by reopening the saved file, and
            ' only when they are enabled and the stamp list is not empty.
            If PRINT_DEFAULT.検印欄 AndAlso ReportUtility.G_Report.検印.Count > 0 Then
                Call Okinawa検印欄(strBaseFile, intWeek1, intWeek2)
            End If

            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID.メッセージ16)

        End With

        Return True

    End Function

    ''' <summary>
    ''' Reopens the saved book and adds stamp fields on one sheet per week, taking sheets in order
    ''' from 1; the flag is true when Saturday or Sunday is printed.
    ''' </summary>
    Private Sub Okinawa検印欄(ByVal strFile As String, ByVal intWeek1 As Integer, ByVal intWeek2 As Integer)

        Dim exe As New ExcelOkinawaEx
        exe.Open(strFile)

        Dim sheet As Integer = 1
        For i As Integer = intWeek1 To intWeek2
            exe.SelectSheet(sheet)
            exe.検印欄作成(PRINT_DEFAULT.土曜 Or PRINT_DEFAULT.日曜)
            sheet += 1
        Next
        exe.Save(strFile)

    End Sub

    '初期値をクラスにコピーする
    Private Sub LoadPrintDefault(ByVal l As Control.ControlCollection)
        ' Each supported control reads its own value from PRINT_DEFAULT; container controls are
        ' searched recursively, and other controls are ignored.
        For Each c As Control In l

            If TypeOf c Is SyuuanRadioButton Then
                Dim ripD As SyuuanRadioButton = DirectCast(c, SyuuanRadioButton)
                ripD.LoadValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is SyuuanCheckBox Then
                Dim cb As SyuuanCheckBox = DirectCast(c, SyuuanCheckBox)
                cb.LoadValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is SyuuanEdit Then
                Dim edit As SyuuanEdit = DirectCast(c, SyuuanEdit)
                edit.LoadValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is FontSizeComboBox Then
                Dim combo As FontSizeComboBox = DirectCast(c, FontSizeComboBox)
                combo.LoadValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is SyuuanComboBox Then
                Dim combo As SyuuanComboBox = DirectCast(c, SyuuanComboBox)
                combo.LoadValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is Panel OrElse
                    TypeOf c Is GroupBox OrElse
                    TypeOf c Is TabPage Then
                LoadPrintDefault(c.Controls)

            ElseIf TypeOf c Is TabControl Then
                Dim tab As TabControl = DirectCast(c, TabControl)
                For Each tabPage As TabPage In tab.TabPages
                    LoadPrintDefault(tabPage.Controls)
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Mirror of LoadPrintDefault: walks the same control tree and has each supported control write
    ''' its value back into PRINT_DEFAULT.
    ''' </summary>
    Public Sub SavePrintDefault(ByVal l As Control.ControlCollection)

        For Each c As Control In l


            If TypeOf c Is SyuuanRadioButton Then
                Dim ripD As SyuuanRadioButton = DirectCast(c, SyuuanRadioButton)
                ripD.SaveValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is SyuuanCheckBox Then
                Dim cb As SyuuanCheckBox = DirectCast(c, SyuuanCheckBox)
                cb.SaveValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is SyuuanEdit Then
                Dim edit As SyuuanEdit = DirectCast(c, SyuuanEdit)
                edit.SaveValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is FontSizeComboBox Then
                Dim combo As FontSizeComboBox = DirectCast(c, FontSizeComboBox)
                combo.SaveValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is SyuuanComboBox Then
                Dim combo As SyuuanComboBox = DirectCast(c, SyuuanComboBox)
                combo.SaveValue(PRINT_DEFAULT)

            ElseIf TypeOf c Is Panel OrElse
                    TypeOf c Is GroupBox OrElse
                    TypeOf c Is TabPage Then
                SavePrintDefault(c.Controls)
            ElseIf TypeOf c Is TabControl Then
                Dim tab As TabControl = DirectCast(c, TabControl)
                For Each tabPage As TabPage In tab.TabPages
                    SavePrintDefault(tabPage.Controls)
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Groups controls by the string in their 格納場所 property, so controls that share a key end up in
    ''' the same list of prmDic.
    ''' </summary>
    Private Sub SetValueRenkei(ByVal l As Control.ControlCollection, ByVal prmDic As Dictionary(Of String, List(Of Control)))
        For Each c As Control In l
            ' Radio buttons are not collected here, unlike in the load and save walks.
            If TypeOf c Is SyuuanCheckBox OrElse
                TypeOf c Is SyuuanEdit OrElse
                TypeOf c Is FontSizeComboBox OrElse
                TypeOf c Is SyuuanComboBox Then

                'リフレクションで格納場所を取得する
                Dim pro As Reflection.PropertyInfo = c.GetType.GetProperty("格納場所")
                ' Controls without the property, or with an empty value, are skipped; the first
                ' control with a new key creates that key's list.
                If pro Is Nothing = False Then
                    Dim s As String = pro.GetValue(c)
                    If String.IsNullOrEmpty(s) = False Then
                        If prmDic.ContainsKey(s) = False Then
                            prmDic.Add(s, New List(Of Control))
                        End If
                        prmDic.Item(s).Add(c)
                    End If
                End If

            ElseIf TypeOf c Is Panel OrElse
                    TypeOf c Is GroupBox OrElse
                    TypeOf c Is TabPage Then
                SetValueRenkei(c.Controls, prmDic)

            ElseIf TypeOf c Is TabControl Then
                Dim tab As TabControl = DirectCast(c, TabControl)
                For Each tabPage As TabPage In tab.TabPages
                    SetValueRenkei(tabPage.Controls, prmDic)
                Next
            End If
        Next
    End Sub

End Class

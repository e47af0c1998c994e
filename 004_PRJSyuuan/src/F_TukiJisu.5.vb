' Exports standard hours (標準時数) to an Excel workbook through XlsCreator1. OnExcelButton may first
' ask for conditions in F_WeekPlanWhere, then builds a DataTable with CreatePrintTable and passes
' it to OutputExcel. OutputExcel asks for a save path and copies the workbook's two template
' sheets (0 and 1) once for each row. It fills the copies and deletes the templates at the end.
' SetGakiName writes the term headers of the current sheet, blanking the same third term column
' that the value loops leave empty when Gakisei is not 1.
Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComDB.DBGlobal
Imports ComClass
Imports ComSys

Partial Public Class F_TukiJisu
    Inherits F_SyuuanMain

    '出力EXCELファイル
    Private Const EXL_TMP_FILE As String = "標準時数.xlsx"

#Region "EXCELﾎﾞﾀﾝｸﾘｯｸ"

    ' ************************************************************************************************
    ' 機  能： Excel出力ボタン クリック時処理
    ' *************************************************************************************************
    Protected Overrides Sub OnExcelButton()

        ' Passed to CreatePrintTable. It stays False unless the condition dialog is shown and its
        ' P_ALLGAKUNEN returns True.
        Dim setJoken As Boolean = False

        ' The condition dialog is shown only in the whole-school and initial annual-plan start
        ' modes. Other modes go straight to the export with setJoken False.
        If 起動モード = Enum起動モード.全校 _
             OrElse 起動モード = Enum起動モード.全校メニューから _
             OrElse 起動モード = Enum起動モード.年間指導計画初期設定 _
             Then

            Using f As New F_WeekPlanWhere

                ' The dialog is opened in its standard-hours mode with P_PRINT False, because the
                ' result goes to Excel.
                f.起動モード = F_WeekPlanWhere.Enum起動モード.標準時数
                f.P_PRINT = False

                ' Cancelling the dialog ends the export before any table is built or file dialog
                ' is shown.
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If

                setJoken = f.P_ALLGAKUNEN

            End Using

        End If

        ' Each row of this table drives one pass of the sheet-building loop in OutputExcel. An
        ' empty table gives a workbook with only the template sheets deleted.
        Using dr As DataTable = CreatePrintTable(setJoken)
            'Excel出力データの作成

            'Excel出力
            OutputExcel(dr)

        End Using

    End Sub

    ' ************************************************************************************************
    ' 機  能： レポート出力処理
    '
    ' 引  数： [in]  dt  ：　出力対象のデータソース(DataTable)
    ' *************************************************************************************************
    Private Function OutputExcel(ByVal dt As DataTable)

        'EXCEL 保存場所取得
        Dim strFname As String = EXL_TMP_FILE
        ' Default file name. It is replaced by the path chosen in the save dialog.
        Dim saveFilename As String = EXL_TMP_FILE

        ' 担任情報取得
        Dim clsTC As ComTeacher.TC_CLASS = G_TC.L_TC_CLASS.FindData(G_TeacherId, G_ClassId)

        Dim s As String

        ' The suggested name gets a class prefix for a class teacher and a whole-school prefix in
        ' whole-school mode. For example, grade 3 class 2 suggests "3年2組_標準時数.xlsx".
        If G_TC.D_TC_INFO.TeacherKbn = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.先生) Then
            s = clsTC.Nen.ToString() + "年" + _
                clsTC.Kumi + "組" & "_" & saveFilename
        Else
            If _全校管理 = True Then
                s = "全校" & "_" & saveFilename
            Else
                s = saveFilename
            End If
        End If
        ' An empty result means the user cancelled. The function returns False without touching
        ' the workbook.
        saveFilename = clsUtil.ExcelSaveFileDialog(Me, strFname, s)
        If String.IsNullOrEmpty(saveFilename) Then
            Return False
        End If


        '画面情報の一時保存
        SaveToClass()

        'Excelに出力する
        With XlsCreator1
            ' The opened book must hold the template sheets at indexes 0 and 1. All copies below
            ' are made from them.
            .OpenBook(saveFilename, "")


            ' 年度の数だけループ
            For Each dataRow As DataRow In dt.Rows
                ' 現在処理している年度設定
                Dim nendo As Integer = CInt(dataRow("Nen").ToString)
                ' Records the indexes of the sheets created in this pass. Index 0 is written
                ' first, and the rest are filled after the subject table.
                Dim intSheet As New List(Of Integer)

                '2018/6/19 追加-------------------------------------------
                If _全校管理 = True Then
                    ' Each year appends a pair of sheets at the end of the book. For the second
                    ' year with two templates present, they land at indexes 4 and 5.
                    .CopySheet(0, .SheetCount, nendo.ToString & "年標準時数（設定）")
                    .CopySheet(1, .SheetCount, nendo.ToString & "年標準時数（初期値）")

                    ' The two indexes are the sheets just appended, so SheetCount-2 and
                    ' SheetCount-1 point at this year's pair.
                    intSheet.Clear()
                    intSheet.Add(.SheetCount - 2)
                    intSheet.Add(.SheetCount - 1)

                Else
                    '1.【設定用】の先生の場合
                    If clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.先生) Then
                        ' For a class teacher, the pair is taken as indexes 2 and 3, right after
                        ' the two templates.
                        .CopySheet(0, .SheetCount, dataRow("Kumi").ToString & " 標準時数（設定）")
                        .CopySheet(1, .SheetCount, StrConv(G_Nen.ToString, VbStrConv.Wide) & "年標準時数（初期値）")

                        ' These fixed indexes match the first pair copied after the two templates.
                        intSheet.Add(2)
                        intSheet.Add(3)

                    Else
                        '一般教員
                        '1.宣言シート
                        .CopySheet(0, .SheetCount, "標準時数（設定）")
                        ' For a general teacher, the single settings sheet is index 2. The subject
                        ' sheets follow from index 3.
                        intSheet.Add(2)

                        '2.一般教員の科目数分ループ
                        Dim intCnt As Integer = 3

                        ' One initial-value sheet is made for each subject taught. The later fill
                        ' loop walks the same TantoSubject(-1) list in the same order, so sheet
                        ' indexes 3, 4, … line up with subjects.
                        For Each intCd In G_TC.L_TC_SENKA.TantoSubject(-1)
                            Dim klass As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(intCd)

                            .CopySheet(1, .SheetCount, "【" & klass.SubjectNm & "】" & "標準時数（初期値）")
                            intSheet.Add(intCnt)

                            intCnt += 1
                        Next

                    End If

                End If

                '初期シート表示
                .SheetNo = intSheet(0)

                ' Row 1, column 20 gets the output date of the settings sheet.
                .Cell(clsUtil.ExlR1C1ToA1(1, 20)).Value = "出力日 : " & Now.ToString("yyyy/MM/dd")
                Dim flgInit As Boolean = False 'False:宣言シートの場合
                ' False puts the term headers from column 4, matching where the subject values
                ' below start.
                SetGakiName(flgInit)


                ' Row 1, column 5 gets the year in whole-school mode and the class in
                ' class-teacher mode. A general teacher's sheet leaves it as it is.
                If _全校管理 = True Then
                    .Cell(clsUtil.ExlR1C1ToA1(1, 5)).Value = nendo.ToString & " 年"
                Else
                    '1.【設定用】の先生の場合
                    If G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.先生) Then
                        .Cell(clsUtil.ExlR1C1ToA1(1, 5)).Value = clsTC.Nen.ToString + "年" + clsTC.Kumi + "組"
                    End If
                End If

                '各科目・月の時数一覧で使用したクラスを再利用します。
                Dim dctTSanshou As Dictionary(Of Integer, JD_JISUU) = C_CL.L_JD_JISUU.標準時数表作成(C_CL, nendo)

                ' *********************************************************
                ' 科目見出し・時数の詳細
                '2行目～2行目+(科目数 - 1)行目
                ' *********************************************************
                Dim row As Integer = 3
                '科目出力のカウンタ
                Dim col As Integer = 0

                ' Holds the converted key used to look up the hours of each subject in
                ' dctTSanshou. A key that is absent makes the dictionary lookup throw.
                Dim kamokuCd As Integer = 0

                ' Rows start at 3. A subject with sub-subjects takes one row for each sub-subject
                ' plus a "合計" row. A plain subject takes one row.
                For Each kmk As JD_MSUBJECT In C_CL.L_JD_MSUBJECT.FindListByNen(nendo)

                    If kmk.GetSubKamokuCount > 0 Then

                        ' Column 2 is merged over the sub-subject rows and the total row. With 2
                        ' sub-subjects starting at row 3, rows 3–5 merge and the name is written
                        ' vertically.
                        .Cell(clsUtil.ExlR1C1ToA1(row, 2, row + kmk.GetSubKamokuCount, 2)).Attr.MergeCells = True
                        .Cell(clsUtil.ExlR1C1ToA1(row, 2)).Value = kmk.SubjectNm
                        .Cell(clsUtil.ExlR1C1ToA1(row, 2)).Attr.Orientation = AdvanceSoftware.ExcelCreator.Orientation.Down
                        .Cell(clsUtil.ExlR1C1ToA1(row, 2)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center

                        For Each kamokuCntData As ComClass.JD_MSUBJECT In kmk.SubKamoku
                            ' Each sub-subject uses its own converted code. The total row below
                            ' uses the parent subject's code.
                            kamokuCd = 科目連番変換(kamokuCntData.SubjectCd, kamokuCntData.SubjectSeqNo, kamokuCntData.BaseFlg)

                            .Cell(clsUtil.ExlR1C1ToA1(row, 3)).Value = kamokuCntData.SubjectNm

                            Dim TSanshou As ComClass.JD_JISUU = dctTSanshou(kamokuCd)

                            col = 4
                            For Each intJisuu As Decimal In TSanshou.GetJisuuList
                                ' Values start at column 4. The value that falls in column 6 is
                                ' written only when Gakisei is 1, so other term systems leave that
                                ' column empty to match the blank header from SetGakiName.
                                If col = 6 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                                    '60時数（一・二学期のときは出力しない）
                                Else
                                    .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = intJisuu
                                End If
                                col += 1
                            Next
                            row += 1
                        Next

                        ' The parent subject's own hours are written here as the total of its
                        ' sub-subjects.
                        .Cell(clsUtil.ExlR1C1ToA1(row, 3)).Value = "合計"
                        kamokuCd = 科目連番変換(kmk.SubjectCd, kmk.SubjectSeqNo, kmk.BaseFlg)
                        Dim TSanshou2 As ComClass.JD_JISUU = dctTSanshou(kamokuCd)
                        col = 4
                        For Each intJisuu As Decimal In TSanshou2.GetJisuuList
                            If col = 6 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                                '60時数（一・二学期のときは出力しない）
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = intJisuu
                            End If
                            col += 1
                        Next
                        row += 1

                    Else

                        ' Without sub-subjects, columns 2 and 3 are merged so the name spans both
                        ' label columns.
                        .Cell(clsUtil.ExlR1C1ToA1(row, 2, row, 3)).Attr.MergeCells = True
                        .Cell(clsUtil.ExlR1C1ToA1(row, 2)).Value = kmk.SubjectNm

                        kamokuCd = 科目連番変換(kmk.SubjectCd, kmk.SubjectSeqNo, kmk.BaseFlg)
                        Dim TSanshou As ComClass.JD_JISUU = dctTSanshou(kamokuCd)
                        col = 4
                        For Each intJisuu As Decimal In TSanshou.GetJisuuList
                            If col = 6 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                                '60時数（一・二学期のときは出力しない）
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = intJisuu
                            End If
                            col += 1
                        Next
                        row += 1
                    End If

                Next

                ' Unused rows up to 43 are merged and cleared, so the table keeps a fixed height
                ' whatever the subject count. If the subjects already reach past 43, the loop does
                ' nothing.
                For rowCnt As Integer = row To 43
                    .Cell(clsUtil.ExlR1C1ToA1(rowCnt, 2, rowCnt, 3)).Attr.MergeCells = True
                    .Cell(clsUtil.ExlR1C1ToA1(rowCnt, 2)).Value = String.Empty
                Next

                ' *********************************************************
                ' 総時数
                ' *********************************************************
                row = 44

                .Cell(clsUtil.ExlR1C1ToA1(row, 2, row, 3)).Attr.MergeCells = True
                .Cell(clsUtil.ExlR1C1ToA1(row, 2)).Value = "総時数"

                ' Key 0 of the table holds the grand total, written on the fixed row 44.
                Dim TSanshou3 As ComClass.JD_JISUU = dctTSanshou(0)

                col = 4
                For Each intJisuu As Decimal In TSanshou3.GetJisuuList

                    If col = 6 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                        '60時数（一・二学期のときは出力しない）
                    Else
                        .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = intJisuu
                    End If
                    col += 1
                Next

                '1.【設定用】の先生の場合
                If clsGlobal.G_TeacherKbn.ToString <> CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.一般教員) Then

                    '設定用（シート番号=intSheet(1)）
                    '全校管理者
                    If clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.先生) Then
                        ' A class teacher's initial-value sheet uses G_Nen instead of the row's
                        ' value. Whole-school keeps the row's nendo.
                        nendo = G_Nen
                    End If

                    ' The second sheet of the pair uses the initial-value layout. Headers start
                    ' one column left (True), and values start at column 3 with column 5 as the
                    ' conditional one.
                    .SheetNo = intSheet(1)
                    SetGakiName(True)

                    ' Collects every written row through Add, so the summed values can fill the
                    ' total row 33.
                    Dim classSanshou As New SY_JISUU
                    Dim kmk As SY_KAMOKU
                    Dim kamokuNm As String
                    .Cell(clsUtil.ExlR1C1ToA1(1, 8)).Value = nendo.ToString & " 年"
                    row = 3
                    ' One row per standard-hours record for this year and the first period's term
                    ' system.
                    For Each clsSanshou As SY_JISUU In G_SY.L_SY_JISUU.FindList(nendo, C_TCN.L_TC_PERIOD.LIST(0).Gakisei)
                        kmk = G_SY.L_SY_KAMOKU.FindData(clsSanshou.SubjectCd)
                        kamokuNm = String.Empty
                        ' A subject code of -1 from the lookup is handled by fixed names. Only
                        ' codes 11 and 13–19 get a row; any other code is skipped and adds nothing
                        ' to the total.
                        If kmk.SubjectCd = -1 Then
                            If Not clsUtil.InArray(clsSanshou.SubjectCd, New Integer() {11, 13, 14, 15, 16, 17, 18, 19}) Then
                                Continue For
                            End If
                            Select Case clsSanshou.SubjectCd
                                Case 11
                                    kamokuNm = "道徳"
                                Case 13
                                    kamokuNm = "書写"
                                Case 14
                                    kamokuNm = "外国語活動"
                                Case 15
                                    kamokuNm = "学級活動"
                                Case 16
                                    kamokuNm = "行事"
                                Case 17
                                    kamokuNm = "総合"
                                Case 18
                                    kamokuNm = "児童会活動"
                                Case 19
                                    kamokuNm = "クラブ活動"
                            End Select
                        Else
                            kamokuNm = kmk.SubjectNm
                        End If
                        .Cell(clsUtil.ExlR1C1ToA1(row, 2)).Value = kamokuNm
                        col = 3
                        ' Values start at column 3, and column 5 is written only when Gakisei is
                        ' 1.
                        For Each i As Decimal In clsSanshou.GetJisuuList
                            If col = 5 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                                '60時数（一・二学期のときは出力しない）
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = i
                            End If
                            col += 1
                        Next
                        ' Only rows that were written are added, so the total matches the visible
                        ' rows.
                        classSanshou.Add(clsSanshou)
                        row += 1
                    Next

                    '総時数
                    row = 33
                    col = 3
                    ' Total row 33 follows the same column and skip rule as the detail rows.
                    For Each i As Decimal In classSanshou.GetJisuuList
                        If col = 5 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                            '60時数（一・二学期のときは出力しない）
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = i
                        End If
                        col += 1
                    Next

                Else
                    '---------------------------------------------------------------------------

                    '全科目書き出し（初期値用）
                    Dim intCnt As Integer = 1

                    ' A general teacher gets one initial-value sheet per taught subject. intCnt
                    ' starts at 1 because intSheet(0) is the settings sheet.
                    For Each intCd As Integer In G_TC.L_TC_SENKA.TantoSubject(-1)
                        ' intSheet(intCnt) is the sheet copied for this same subject in the
                        ' creation loop above.
                        .SheetNo = intSheet(intCnt)
                        SetGakiName(True)

                        Dim kocma As New SY_JISUU
                        row = 3
                        ' Records for the subject come one per year. Years the teacher does not
                        ' teach this subject are skipped and left out of the total.
                        For Each clsSanshou As SY_JISUU In G_SY.L_SY_JISUU.FindSenka(intCd, C_TCN.L_TC_PERIOD.LIST(0).Gakisei)
                            If G_TC.L_TC_SENKA.CheckTantoSubjectNen(clsSanshou.Nen, intCd) = False Then
                                Continue For
                            End If

                            ' The row label is the year in full-width digits, for example "３年生".
                            .Cell(clsUtil.ExlR1C1ToA1(row, 2)).Value = StrConv(clsSanshou.Nen.ToString, VbStrConv.Wide) & "年生"
                            col = 3
                            For Each i As Decimal In clsSanshou.GetJisuuList
                                If col = 5 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                                    '60時数（一・二学期のときは出力しない）
                                Else
                                    .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = i
                                End If
                                col += 1
                            Next
                            kocma.Add(clsSanshou)
                            row += 1
                        Next

                        '総時数
                        row = 33
                        col = 3
                        ' Sums only the years that were written, placed on the fixed total row 33.
                        For Each i As Decimal In kocma.GetJisuuList
                            If col = 5 AndAlso C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
                                '60時数（一・二学期のときは出力しない）
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(row, col)).Value = i
                            End If
                            col += 1
                        Next

                        intCnt += 1

                    Next
                End If
            Next

            '不要なシートを削除
            .DeleteSheet(0, 2)
            'EXCEL Fileをclose
            .CloseBook(True)
        End With

        ' The template sheets are deleted only after all writing, because every stored sheet index
        ' counts them. The completion message follows the save.
        clsMsg.ShowMessage(Me, clsMsg.メッセージID.出力)

        ' True means a file was written. The return value is not used by OnExcelButton.
        Return True

    End Function

    ''' <summary>
    ''' Writes term names in row 2 of the current sheet. True (initial-value layout) starts one
    ''' column left of the settings layout.
    ''' </summary>
    Private Sub SetGakiName(ByVal blnInit As Boolean)

        ' Column 4 for the settings sheet, or 3 with blnInit True. The third header column is thus
        ' 6 or 5, the same column the value loops skip.
        Dim intGaki As Integer = 4

        If blnInit = True Then
            intGaki -= 1
        End If

        With XlsCreator1

            ' Gakisei 1 writes all three term names from the three-term master.
            If C_TCN.L_TC_PERIOD.LIST(0).Gakisei = 1 Then
                .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 0)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制), 1).NmGaki
                .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 1)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制), 2).NmGaki
                .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 2)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制), 3).NmGaki
            Else

                '全校管理者
                If (起動モード = Enum起動モード.全校) _
                  OrElse (起動モード = Enum起動モード.全校メニューから) _
                 Then
                    ' In whole-school modes, the two names come from the two-term master.
                    .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 0)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.二学期), 1).NmGaki
                    .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 1)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.二学期), 2).NmGaki

                Else
                    ' Otherwise the teacher's own term system chooses the master. The 二学期 and 三学期制
                    ' values both use terms 1 and 2 of the three-term master, and any other value
                    ' uses the 三学期3学期 master.
                    If G_TC.D_TC_INFO.Gakisei.ToString = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.二学期) OrElse _
                        G_TC.D_TC_INFO.Gakisei.ToString = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制) Then
                        .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 0)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制), 1).NmGaki
                        .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 1)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制), 2).NmGaki
                    Else
                        .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 0)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期3学期), 1).NmGaki
                        .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 1)).Value = G_SY.L_SY_GAKI.FindData(CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期3学期), 2).NmGaki
                    End If

                End If

                ' With two terms, the third header column is cleared to match the empty value
                ' column.
                .Cell(clsUtil.ExlR1C1ToA1(2, intGaki + 2)).Value = String.Empty
            End If

        End With


    End Sub

#End Region

End Class

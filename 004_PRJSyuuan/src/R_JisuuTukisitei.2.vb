' Lays out the group header of a section report each time it is formatted, placing title boxes,
' subject column headings, ruled lines and an optional row of approval boxes from the shared
' measurements in m_JisuuTukisiteiXInfo and m_JisuuTukisiteiYInfo. The text of txtHeadTitle,
' either 月 or 学期, chooses between two vertical arrangements, and only 月 gets the approval boxes.
' Subject headings are written into the numbered txtHeadSubject_n slots from
' C_CL.L_JD_MSUBJECT.LIST, and Kamoku1Class values in Tag mark sub-subject groups and their
' totals. All positions are set before SetHeaderVisible runs, and the section height is computed
' last from the title box and the dummy subject box.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports ComShare


Partial Public Class R_JisuuTukisitei
    Inherits GrapeCity.ActiveReports.SectionReport

    'グループヘッダーの書式設定ｲﾍﾞﾝﾄ
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles GroupHeader1.Format
        ' Sizes and positions below come as Double from the X and Y info structures and are passed
        ' through CSng because the control geometry properties are Single.
        Try
            ' One Font variable is reused in stages. It first holds the header size for the three
            ' top boxes, then the subject size, and that subject-size font is what the approval
            ' boxes receive further down.
            Dim Font1 As System.Drawing.Font = Nothing
            'ヘッダー部のフォント設定
            'Ｈｄ学級年組のフォントサイズ設定
            Font1 = New System.Drawing.Font( _
                                "ＭＳ ゴシック", _
                                CSng(m_dblHdSize))
            ' The three upper boxes share one font object sized by m_dblHdSize.
            Me.txtOutDay.Font = Font1
            Me.txtNendo.Font = Font1
            Me.txtClassTeacher.Font = Font1

            '科目名のフォントサイズ設定
            Font1 = New System.Drawing.Font( _
                                "ＭＳ ゴシック", _
                                CSng(m_dblSubjectSize))
            Me.txtHeadJisuu.Font = Font1


            '用紙印刷を示すﾗﾍﾞﾙを設定する
            Me.txtOutDay.Left = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth - Me.txtOutDay.Width)
            ' txtOutDay is right-aligned to the table's right edge (MonthGakkiX plus dblWidth) by
            ' subtracting its own designed width. Its Top depends on the title: with 月 it drops
            ' three header rows, and with 学期 it sits at the very top. Any other title text leaves
            ' Top at its designed value, and the same holds for the boxes below.
            Select Case Me.txtHeadTitle.Text
                Case "月"
                    ' (h / 3) * 9 equals three row heights. With dblHdRowHeight 0.25, the value
                    ' passed to clsUtil.ToHalfAdjust is 0.75, so the 年度 row below starts from 0.75
                    ' + 0.25 plus the gap added on the following lines.
                    Me.txtOutDay.Top = CSng(clsUtil.ToHalfAdjust((m_JisuuTukisiteiYInfo.dblHdRowHeight / 3) * 9, 2))
                Case "学期"
                    ' In 学期 mode this box occupies the first row, and the 年度 row is offset from
                    ' the section top by two thirds of a row instead of following this box.
                    Me.txtOutDay.Top = 0
            End Select
            ' The height is one header row in both modes, so later Tops built from txtOutDay.Top +
            ' txtOutDay.Height start one row below this box.
            Me.txtOutDay.Height = CSng(m_JisuuTukisiteiYInfo.dblHdRowHeight)

            'ﾍｯﾀﾞｰの「年度」枠の位置調整
            Me.txtNendo.Left = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX)
            ' The 年度 box starts at the table's left edge, MonthGakkiX. The teacher box is placed
            ' right after it using the same dblNendoWidth, so changing that width moves both
            ' boxes.
            Me.txtNendo.Width = CSng(m_JisuuTukisiteiXInfo.dblNendoWidth)
            Select Case Me.txtHeadTitle.Text
                Case "月"
                    ' In 月 mode the row sits below txtOutDay with a gap of four thirds of a row.
                    ' For h = 0.25 this is 0.75 + 0.25 + about 0.33, giving a Top near 1.33. The
                    ' teacher and 時数 boxes use the same formula, so all three share one top edge.
                    Me.txtNendo.Top = CSng(Me.txtOutDay.Top + Me.txtOutDay.Height + clsUtil.ToHalfAdjust((m_JisuuTukisiteiYInfo.dblHdRowHeight / 3) * 4, 2))
                Case "学期"
                    ' In 学期 mode the row sits two thirds of a row from the section top, about 0.17
                    ' for h = 0.25. This matches the 学期 branches for the teacher and 時数 boxes.
                    Me.txtNendo.Top = CSng(clsUtil.ToHalfAdjust((m_JisuuTukisiteiYInfo.dblHdRowHeight / 3) * 2, 2))
            End Select
            Me.txtNendo.Height = CSng(m_JisuuTukisiteiYInfo.dblHdRowHeight)

            'ﾍｯﾀﾞｰの「担任」枠の位置調整
            Me.txtClassTeacher.Left = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblNendoWidth)
            ' The teacher box is twice dblClassWidth wide.
            Me.txtClassTeacher.Width = CSng(m_JisuuTukisiteiXInfo.dblClassWidth + m_JisuuTukisiteiXInfo.dblClassWidth)
            Select Case Me.txtHeadTitle.Text
                Case "月"
                    Me.txtClassTeacher.Top = CSng(Me.txtOutDay.Top + Me.txtOutDay.Height + clsUtil.ToHalfAdjust((m_JisuuTukisiteiYInfo.dblHdRowHeight / 3) * 4, 2))
                Case "学期"
                    Me.txtClassTeacher.Top = CSng(clsUtil.ToHalfAdjust((m_JisuuTukisiteiYInfo.dblHdRowHeight / 3) * 2, 2))
            End Select
            Me.txtClassTeacher.Height = CSng(m_JisuuTukisiteiYInfo.dblHdRowHeight)
            'ヘッダーの「時数」枠の位置調整

            Me.txtHeadJisuu.Left = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth - Me.txtHeadJisuu.Width)
            ' This box is right-aligned to the same right edge as txtOutDay. In both modes its Top
            ' matches the 年度 row, so in 月 mode it sits directly under txtOutDay.
            Select Case Me.txtHeadTitle.Text
                Case "月"
                    Me.txtHeadJisuu.Top = CSng(Me.txtOutDay.Top + Me.txtOutDay.Height + clsUtil.ToHalfAdjust((m_JisuuTukisiteiYInfo.dblHdRowHeight / 3) * 4, 2))
                Case "学期"
                    Me.txtHeadJisuu.Top = CSng(clsUtil.ToHalfAdjust((m_JisuuTukisiteiYInfo.dblHdRowHeight / 3) * 2, 2))
            End Select
            Me.txtHeadJisuu.Height = CSng(m_JisuuTukisiteiYInfo.dblHdRowHeight)

            ' A fresh subject-size font is created here. It is also the font later given to the
            ' five approval boxes, so moving or changing this assignment changes their font too.
            Font1 = New System.Drawing.Font( _
                            "ＭＳ ゴシック", _
                            CSng(m_dblSubjectSize))
            Me.txtHeadTitle.Font = Font1

            ' The title box spans the month/term column plus the title column (dblMonthGakkiWidth
            ' + dblTitleWidth). It starts directly below the 年度 row and is two rows tall, and its
            ' bottom is the basis for the section height at the end.
            Me.txtHeadTitle.Left = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX)
            Me.txtHeadTitle.Width = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiWidth + m_JisuuTukisiteiXInfo.dblTitleWidth)
            Me.txtHeadTitle.Top = Me.txtNendo.Top + Me.txtNendo.Height
            Me.txtHeadTitle.Height = CSng(m_JisuuTukisiteiYInfo.dblHdRowHeight * 2)

            '月
            Me.linHeadTitle1.X1 = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX)
            ' This vertical line sits at the table's left edge. Y1 is the 年度 row bottom raised by
            ' the value of fncHeaderLineControl, and the line runs three header rows down from
            ' there.
            Me.linHeadTitle1.X2 = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX)
            Me.linHeadTitle1.Y1 = CSng(Me.txtNendo.Top + Me.txtNendo.Height - fncHeaderLineControl())
            Me.linHeadTitle1.Y2 = CSng(Me.linHeadTitle1.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3))
            '時数定期考査
            Me.linHeadTitle2.X1 = CSng(m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth)
            ' This X, dblTitleX + dblTitleWidth, is the same value the loop below gives subject
            ' slot 1. The line therefore separates the title column from the first subject column.
            Me.linHeadTitle2.X2 = CSng(m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth)
            Me.linHeadTitle2.Y1 = CSng(Me.txtNendo.Top + Me.txtNendo.Height - fncHeaderLineControl())
            Me.linHeadTitle2.Y2 = CSng(Me.linHeadTitle2.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3))

            'ヘッダーの科目の位置
            Me.linHead1.X1 = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX)
            Me.linHead1.X2 = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth)
            ' This horizontal rule runs across the full table width at the 年度 row bottom, which is
            ' also txtHeadTitle.Top.
            Me.linHead1.Y1 = Me.txtNendo.Top + Me.txtNendo.Height
            Me.linHead1.Y2 = Me.txtNendo.Top + Me.txtNendo.Height

            Me.linHead2.X1 = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX)
            Me.linHead2.X2 = CSng(m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth)
            ' The second rule lies two rows plus the txtKamoku_dummy height below the first. The
            ' section height computed at the end adds the same amounts plus 0.008, so this rule
            ' always sits 0.008 above the section bottom.
            Me.linHead2.Y1 = CSng(Me.linHead1.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 2) + Me.txtKamoku_dummy.Height)
            Me.linHead2.Y2 = CSng(Me.linHead1.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 2) + Me.txtKamoku_dummy.Height)

            ' intKmLen is the next free slot number among txtHeadSubject_1 onward. Each heading
            ' written advances it by one.
            Dim intKmLen As Integer = 1
            '-小計の見出し列を挿入する
            Dim txt_Header As GrapeCity.ActiveReports.SectionReportModel.TextBox = Nothing
            Dim txt_Header1 As GrapeCity.ActiveReports.SectionReportModel.TextBox = Nothing
            Dim txt_Header2 As GrapeCity.ActiveReports.SectionReportModel.TextBox = Nothing
            Dim blnColData As Boolean = False
            For Each ctlJD_MSUBJECT As ComClass.JD_MSUBJECT In C_CL.L_JD_MSUBJECT.LIST
                ' A subject with no sub-subjects takes one slot showing its PrintSubNm, and its
                ' Tag is set to Nothing. Clearing Tag matters because the slot controls are report
                ' fields reused on every Format of this header, so a Kamoku1Class from an earlier
                ' pass would otherwise remain on a plain subject slot.
                If Not ctlJD_MSUBJECT.GetSubKamokuCount() > 0 Then
                    ' Slots are looked up by name, so the report needs a txtHeadSubject_n control
                    ' for every number reached here, including the final overall total slot.
                    txt_Header = CType(Me.GroupHeader1.Controls.Item("txtHeadSubject_" & intKmLen.ToString), GrapeCity.ActiveReports.SectionReportModel.TextBox)
                    txt_Header.Text = ctlJD_MSUBJECT.PrintSubNm
                    '-Tagコレクションの設定　
                    txt_Header.Tag = Nothing
                    '-開始ヘッダー数のカウント
                    intKmLen += 1
                Else
                    '--2009.01修正
                    blnColData = True
                    ' A subject with k sub-subjects takes k + 1 slots: one per sub-subject, then a
                    ' 合計 slot. For example, subject A with no subs and subject B with two subs
                    ' fill slot 1 with A, slots 2 and 3 with B's subs, slot 4 with B's 合計, and
                    ' slot 5 with the overall 合計 below, leaving intKmLen at 6.
                    For Each ctlJD_MSUBJECTSub As ComClass.JD_MSUBJECT In ctlJD_MSUBJECT.SubKamoku
                        txt_Header1 = CType(Me.GroupHeader1.Controls.Item("txtHeadSubject_" & intKmLen.ToString), GrapeCity.ActiveReports.SectionReportModel.TextBox)
                        'ヘッダー設定
                        txt_Header1.Text = ctlJD_MSUBJECTSub.PrintSubNm
                        '-Tagコレクションの設定　
                        If blnColData Then
                            ' blnColData is True only for the group's first sub-subject, because
                            ' it is reset to False right after. That slot's Tag carries the parent
                            ' name and GetSubKamokuCount + 1, the number of slots the group spans
                            ' including its 合計 (3 for two subs).
                            txt_Header1.Tag = New Kamoku1Class(ctlJD_MSUBJECT.PrintSubNm, ctlJD_MSUBJECT.GetSubKamokuCount + 1)
                        Else
                            ' Later sub-subjects in the group get Kamoku1Class(False), and the
                            ' group's 合計 slot gets Kamoku1Class(True). Tag therefore distinguishes
                            ' the first, middle and total slots of a group.
                            txt_Header1.Tag = New Kamoku1Class(False)
                        End If
                        blnColData = False
                        '-開始ヘッダー数のカウント
                        intKmLen += 1
                    Next
                    '---------------------------
                    txt_Header2 = CType(Me.GroupHeader1.Controls.Item("txtHeadSubject_" & intKmLen.ToString), GrapeCity.ActiveReports.SectionReportModel.TextBox)
                    'ヘッダー設定
                    txt_Header2.Text = "合計"
                    '-Tagコレクションの設定　
                    txt_Header2.Tag = New Kamoku1Class(True)
                    '-開始ヘッダー数のカウント
                    intKmLen += 1
                End If
            Next
            ' After all subjects, one more slot holds the overall 合計. Its Tag is cleared so it is
            ' not taken as part of any sub-subject group.
            txt_Header = CType(Me.GroupHeader1.Controls.Item("txtHeadSubject_" & intKmLen.ToString), GrapeCity.ActiveReports.SectionReportModel.TextBox)
            'ヘッダー設定
            txt_Header.Text = "合計"
            txt_Header.Tag = Nothing
            '-開始ヘッダー数のカウント
            intKmLen += 1

            Dim intHeaderNo As Integer
            Dim txtSubject As GrapeCity.ActiveReports.SectionReportModel.TextBox = Nothing
            Dim txtSubjectSub As GrapeCity.ActiveReports.SectionReportModel.TextBox = Nothing
            Dim linSubject As GrapeCity.ActiveReports.SectionReportModel.Line = Nothing
            ' Positions are set for all 31 slots, however many were filled above, and each slot is
            ' two dblStdWidth wide. For example, with dblTitleX 0.5, dblTitleWidth 1.0 and
            ' dblStdWidth 0.2, slot 3 gets an X of 0.5 + 1.0 + 0.2 * 2 * 2 = 2.3.
            For intHeaderNo = 1 To 31
                '-コントロールの取得
                txtSubject = CType(Me.GroupHeader1.Controls.Item("txtHeadSubject_" & intHeaderNo.ToString), GrapeCity.ActiveReports.SectionReportModel.TextBox)
                ' Each slot has a matching txtHeadSubjectSub_n box and linHeadSubject_n line with
                ' the same number. All three are passed together to SetHeaderPosition along with
                ' the slot index.
                txtSubjectSub = CType(Me.GroupHeader1.Controls.Item("txtHeadSubjectSub_" & intHeaderNo.ToString), GrapeCity.ActiveReports.SectionReportModel.TextBox)
                linSubject = CType(Me.GroupHeader1.Controls.Item("linHeadSubject_" & intHeaderNo.ToString), GrapeCity.ActiveReports.SectionReportModel.Line)
                'コントロールの表示位置の設定

                SetHeaderPosition(txtSubject, _
                                  txtSubjectSub, _
                                  linSubject, _
                                  m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + (m_JisuuTukisiteiXInfo.dblStdWidth * (intHeaderNo - 1) * 2), _
                                  intHeaderNo)
            Next
            ' The approval box row is laid out only for 月. Any other title hides all of its boxes
            ' and lines in the final Else.
            If txtHeadTitle.Text = "月" Then
                '印刷設定　検印欄使用
                Me.txtKenin1.Font = Font1
                Me.txtKenin2.Font = Font1
                Me.txtKenin3.Font = Font1
                Me.txtKenin4.Font = Font1
                Me.txtKenin5.Font = Font1

                ' Box n spans from dblKeninX - n * dblKeninWidth to dblKeninX - (n - 1) *
                ' dblKeninWidth, so the boxes fill leftward from dblKeninX and box 1 is rightmost.
                ' With dblKeninX 7.0 and a width of 0.5, box 1 starts at 6.5 and box 5 at 4.5.
                Me.txtKenin1.Left = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 1)
                Me.txtKenin1.Width = CSng(m_JisuuTukisiteiXInfo.dblKeninWidth)
                ' Every box has its Top at 1.75 rows and a height of 3.8 fifths of a row (0.76 of
                ' a row). For h = 0.25 these are 0.4375 and 0.19 before ToHalfAdjust.
                Me.txtKenin1.Top = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2))
                Me.txtKenin1.Height = CSng(clsUtil.ToHalfAdjust(((m_JisuuTukisiteiYInfo.dblHdRowHeight / 5) * 3.8), 2))
                Me.txtKenin2.Left = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 2)
                Me.txtKenin2.Width = CSng(m_JisuuTukisiteiXInfo.dblKeninWidth)
                Me.txtKenin2.Top = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2))
                Me.txtKenin2.Height = CSng(clsUtil.ToHalfAdjust(((m_JisuuTukisiteiYInfo.dblHdRowHeight / 5) * 3.8), 2))
                Me.txtKenin3.Left = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 3)
                Me.txtKenin3.Width = CSng(m_JisuuTukisiteiXInfo.dblKeninWidth)
                Me.txtKenin3.Top = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2))
                Me.txtKenin3.Height = CSng(clsUtil.ToHalfAdjust(((m_JisuuTukisiteiYInfo.dblHdRowHeight / 5) * 3.8), 2))
                Me.txtKenin4.Left = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 4)
                Me.txtKenin4.Width = CSng(m_JisuuTukisiteiXInfo.dblKeninWidth)
                Me.txtKenin4.Top = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2))
                Me.txtKenin4.Height = CSng(clsUtil.ToHalfAdjust(((m_JisuuTukisiteiYInfo.dblHdRowHeight / 5) * 3.8), 2))
                Me.txtKenin5.Left = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 5)
                Me.txtKenin5.Width = CSng(m_JisuuTukisiteiXInfo.dblKeninWidth)
                Me.txtKenin5.Top = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2))
                Me.txtKenin5.Height = CSng(clsUtil.ToHalfAdjust(((m_JisuuTukisiteiYInfo.dblHdRowHeight / 5) * 3.8), 2))

                Me.linKenin.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX)
                Me.linKenin.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX)
                ' Vertical lines sit at dblKeninX and at each box's left edge, so linKeninN marks
                ' the left side of box N. Each starts at the boxes' Top minus fncKeninLineControl1
                ' and runs 3.8 rows plus fncKeninLineControl2.
                Me.linKenin.Y1 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2) - fncKeninLineControl1())
                Me.linKenin.Y2 = CSng(Me.linKenin.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8) + fncKeninLineControl2())

                Me.linKenin1.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 1)
                Me.linKenin1.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 1)
                Me.linKenin1.Y1 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2) - fncKeninLineControl1())
                Me.linKenin1.Y2 = CSng(Me.linKenin1.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8) + fncKeninLineControl2())

                Me.linKenin2.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 2)
                Me.linKenin2.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 2)
                Me.linKenin2.Y1 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2) - fncKeninLineControl1())
                Me.linKenin2.Y2 = CSng(Me.linKenin2.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8) + fncKeninLineControl2())

                Me.linKenin3.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 3)
                Me.linKenin3.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 3)
                Me.linKenin3.Y1 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2) - fncKeninLineControl1())
                Me.linKenin3.Y2 = CSng(Me.linKenin3.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8) + fncKeninLineControl2())

                Me.linKenin4.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 4)
                Me.linKenin4.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 4)
                Me.linKenin4.Y1 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2) - fncKeninLineControl1())
                Me.linKenin4.Y2 = CSng(Me.linKenin3.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8) + fncKeninLineControl2())

                Me.linKenin5.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 5)
                Me.linKenin5.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 5)
                Me.linKenin5.Y1 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2) - fncKeninLineControl1())
                Me.linKenin5.Y2 = CSng(Me.linKenin3.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8) + fncKeninLineControl2())

                Me.linKeninHead1.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX)
                ' Three horizontal rules start at dblKeninX: one at the boxes' Top, one at the box
                ' bottom (Top plus the 0.76-row box height), and one 3.8 rows below the Top. Their
                ' X2 is set only in the count branches below.
                Me.linKeninHead1.Y1 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2))
                Me.linKeninHead1.Y2 = CSng(clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight * 1.75, 2))

                Me.linKeninHead2.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX)
                Me.linKeninHead2.Y1 = CSng(linKeninHead1.Y1 + clsUtil.ToHalfAdjust(((m_JisuuTukisiteiYInfo.dblHdRowHeight / 5) * 3.8), 2))
                Me.linKeninHead2.Y2 = CSng(linKeninHead1.Y1 + clsUtil.ToHalfAdjust(((m_JisuuTukisiteiYInfo.dblHdRowHeight / 5) * 3.8), 2))

                Me.linKeninFot.X1 = CSng(m_JisuuTukisiteiXInfo.dblKeninX)
                Me.linKeninFot.Y1 = CSng(linKeninHead1.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8))
                Me.linKeninFot.Y2 = CSng(linKeninHead1.Y1 + (m_JisuuTukisiteiYInfo.dblHdRowHeight * 3.8))

                ' Anything in this row is shown only when m_blnKenin is set and m_intKeninsu is
                ' positive. A zero or negative count hides everything, as in the non-月 case.
                If m_blnKenin AndAlso m_intKeninsu > 0 Then
                    ' A count of 5 or more shows all five boxes, each lower branch shows the
                    ' rightmost N, and the final Else covers any count below 2. The rules' X2 is
                    ' set to the left edge of the leftmost shown box; for a count of 3 that is
                    ' dblKeninX - 3 * dblKeninWidth.
                    If m_intKeninsu >= 5 Then
                        Me.txtKenin1.Visible = True
                        Me.txtKenin2.Visible = True
                        Me.txtKenin3.Visible = True
                        Me.txtKenin4.Visible = True
                        Me.txtKenin5.Visible = True
                        Me.linKenin.Visible = True
                        Me.linKenin1.Visible = True
                        Me.linKenin2.Visible = True
                        Me.linKenin3.Visible = True
                        Me.linKenin4.Visible = True
                        Me.linKenin5.Visible = True

                        Me.linKeninHead1.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 5)
                        Me.linKeninHead2.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 5)
                        Me.linKeninFot.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 5)
                    ElseIf m_intKeninsu >= 4 Then
                        Me.txtKenin1.Visible = True
                        Me.txtKenin2.Visible = True
                        Me.txtKenin3.Visible = True
                        Me.txtKenin4.Visible = True
                        Me.txtKenin5.Visible = False
                        Me.linKenin.Visible = True
                        Me.linKenin1.Visible = True
                        Me.linKenin2.Visible = True
                        Me.linKenin3.Visible = True
                        Me.linKenin4.Visible = True
                        Me.linKenin5.Visible = False

                        Me.linKeninHead1.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 4)
                        Me.linKeninHead2.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 4)
                        Me.linKeninFot.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 4)
                    ElseIf m_intKeninsu >= 3 Then
                        Me.txtKenin1.Visible = True
                        Me.txtKenin2.Visible = True
                        Me.txtKenin3.Visible = True
                        Me.txtKenin4.Visible = False
                        Me.txtKenin5.Visible = False
                        Me.linKenin.Visible = True
                        Me.linKenin1.Visible = True
                        Me.linKenin2.Visible = True
                        Me.linKenin3.Visible = True
                        Me.linKenin4.Visible = False
                        Me.linKenin5.Visible = False

                        Me.linKeninHead1.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 3)
                        Me.linKeninHead2.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 3)
                        Me.linKeninFot.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 3)
                    ElseIf m_intKeninsu >= 2 Then
                        Me.txtKenin1.Visible = True
                        Me.txtKenin2.Visible = True
                        Me.txtKenin3.Visible = False
                        Me.txtKenin4.Visible = False
                        Me.txtKenin5.Visible = False
                        Me.linKenin.Visible = True
                        Me.linKenin1.Visible = True
                        Me.linKenin2.Visible = True
                        Me.linKenin3.Visible = False
                        Me.linKenin4.Visible = False
                        Me.linKenin5.Visible = False

                        Me.linKeninHead1.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 2)
                        Me.linKeninHead2.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 2)
                        Me.linKeninFot.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 2)
                    Else
                        Me.txtKenin1.Visible = True
                        Me.txtKenin2.Visible = False
                        Me.txtKenin3.Visible = False
                        Me.txtKenin4.Visible = False
                        Me.txtKenin5.Visible = False
                        Me.linKenin.Visible = True
                        Me.linKenin1.Visible = True
                        Me.linKenin2.Visible = False
                        Me.linKenin3.Visible = False
                        Me.linKenin4.Visible = False
                        Me.linKenin5.Visible = False

                        Me.linKeninHead1.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 1)
                        Me.linKeninHead2.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 1)
                        Me.linKeninFot.X2 = CSng(m_JisuuTukisiteiXInfo.dblKeninX - m_JisuuTukisiteiXInfo.dblKeninWidth * 1)
                    End If
                    ' The three horizontal rules are made visible in every shown case, after their
                    ' X2 has been fixed by the count.
                    Me.linKeninHead1.Visible = True
                    Me.linKeninHead2.Visible = True
                    Me.linKeninFot.Visible = True
                Else
                    Me.txtKenin1.Visible = False
                    Me.txtKenin2.Visible = False
                    Me.txtKenin3.Visible = False
                    Me.txtKenin4.Visible = False
                    Me.txtKenin5.Visible = False
                    Me.linKenin.Visible = False
                    Me.linKenin1.Visible = False
                    Me.linKenin2.Visible = False
                    Me.linKenin3.Visible = False
                    Me.linKenin4.Visible = False
                    Me.linKenin5.Visible = False
                    Me.linKeninHead1.Visible = False
                    Me.linKeninHead2.Visible = False
                    Me.linKeninFot.Visible = False
                End If
            Else
                Me.txtKenin1.Visible = False
                Me.txtKenin2.Visible = False
                Me.txtKenin3.Visible = False
                Me.txtKenin4.Visible = False
                Me.txtKenin5.Visible = False
                Me.linKenin.Visible = False
                Me.linKenin1.Visible = False
                Me.linKenin2.Visible = False
                Me.linKenin3.Visible = False
                Me.linKenin4.Visible = False
                Me.linKenin5.Visible = False
                Me.linKeninHead1.Visible = False
                Me.linKeninHead2.Visible = False
                Me.linKeninFot.Visible = False
            End If

            ' SetHeaderVisible is called only after every slot's Text, Tag and position have been
            ' set. The section height then places the bottom 0.008 below linHead2, since both add
            ' the dummy subject height to the 年度 row bottom plus two rows.
            SetHeaderVisible()

            'ヘッダーの高さ設定
            Me.GroupHeader1.Height = CSng(Me.txtHeadTitle.Top + Me.txtHeadTitle.Height + 0.008 + Me.txtKamoku_dummy.Height)
        Catch ex As Exception
            ' Errors are not swallowed here; they propagate out of the Format handler to the
            ' caller.
            Throw ex
        End Try

    End Sub
End Class

Imports GrapeCity.ActiveReports
Partial Public Class R_JisuuTukisitei
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Detail表示切替処理
    ''' </summary>
    ''' <param name="intDetail">集計桁数</param>
    ''' <remarks></remarks>
    Private Sub SetDetailVisible(ByVal intDetail As Integer)

        ' Day columns numbered above the count in txtSum are hidden, and the detail line is cut
        ' back to the right edge of the last column kept. A count of 31 or more hides nothing and
        ' leaves the line as it is. A count of 0 or less hides all 31 columns and ends the line at
        ' the title box. Visible is only ever set to False here, never back to True, so a column
        ' already hidden before the call stays hidden whatever the count.
        Try
            ' SetParent turns True at the first column found hidden, so only that column decides
            ' where linDetail (and, in layout 2, txtBackColor) ends. Every higher column is hidden
            ' too because its check is also true, and without the flag each of them would move the
            ' edge again. The last one, column 31, would leave the line ending after column 30
            ' whatever the count.
            Dim SetParent As Boolean = False

            ' intDetail picks which of the three sets of controls is trimmed. Any value other than
            ' 1, 2 or 3 matches no Case, so nothing changes and no error is raised.
            Select Case intDetail
                ' Case 1 changes only the controls whose names carry the 1_ prefix, plus
                ' linDetail1. The controls of layouts 2 and 3 and txtBackColor keep whatever state
                ' they had. SetParent is a local that starts False on every call, so a later call
                ' for another layout number trims that layout's set on its own, using the same
                ' count.
                Case 1
                    ' CInt parses txtSum.Text again for each column. Empty or non-numeric text
                    ' throws InvalidCastException, and a whole number beyond Integer range throws
                    ' OverflowException. Text with a fraction is rounded, with halves going to the
                    ' even number, so "2.5" counts as 2 and "3.5" as 4.
                    If CInt(txtSum.Text) < 1 Then
                        ' The Suu box, the Bun box and the linSubject line of a column are always
                        ' hidden together, so no part of a day past the count is left on the page.
                        txtSubjectSuu1_1.Visible = False
                        ' Only Visible changes for these boxes, and their Left and Width stay as
                        ' they were. The position sums in later blocks therefore read the same
                        ' numbers whichever boxes have been hidden.
                        txtSubjectBun1_1.Visible = False
                        ' linSubject1_1 is hidden whatever SetParent holds. The flag guards only
                        ' the edge move below, never the hiding, so all three controls of a column
                        ' above the count go in every case.
                        linSubject1_1.Visible = False
                        ' A count under 1 leaves no day column, so the line is cut to the right
                        ' edge of txtTitle1 instead of to any day column.
                        If SetParent = False Then
                            ' 枝番科目
                            linDetail1.X2 = txtTitle1.Left + txtTitle1.Width
                            ' Every later check is also true for a count under 1. Setting the flag
                            ' here keeps all of them from moving the line to a day column's edge.
                            SetParent = True
                        End If
                    End If
                    ' From here on, check k hides column k when the count is below k. If it is the
                    ' first column hidden, the line ends at the right edge of the Bun box of
                    ' column k-1, which is taken as that column's right end. For a count of 5,
                    ' checks 1 to 5 hide nothing. Check 6 hides column 6 and sets X2 to
                    ' txtSubjectBun1_5.Left + txtSubjectBun1_5.Width. Checks 7 to 31 only hide.
                    If CInt(txtSum.Text) < 2 Then
                        ' For a count of 1, check 1 was false and this is the first true check.
                        ' Column 2 goes, and the lines below end linDetail1 at the right edge of
                        ' txtSubjectBun1_1, so day 1 is the only column left inside the line.
                        txtSubjectSuu1_2.Visible = False
                        txtSubjectBun1_2.Visible = False
                        linSubject1_2.Visible = False
                        ' SetParent can still be False here only when the count is exactly 1,
                        ' since any count below 1 set it at the check before. The same holds in
                        ' each later block: it is still False only when the count equals k-1.
                        If SetParent = False Then
                            ' Only X2 is written, so the left end X1 of linDetail1 stays where it
                            ' was and only the right end moves. If txtSubjectBun1_1.Left is 3.0
                            ' and its Width is 0.5, X2 becomes 3.5.
                            linDetail1.X2 = txtSubjectBun1_1.Left + txtSubjectBun1_1.Width
                            SetParent = True
                        End If
                    End If
                    ' With a count of 2, this is the first check to pass. Days 3 to 31 are hidden,
                    ' and X2 lands on the right edge of txtSubjectBun1_2.
                    If CInt(txtSum.Text) < 3 Then
                        txtSubjectSuu1_3.Visible = False
                        txtSubjectBun1_3.Visible = False
                        linSubject1_3.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_2.Left + txtSubjectBun1_2.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 3 first passes here. Text of "3.4" is rounded by CInt to 3 and
                    ' lands here too, while "3.6" becomes 4 and first passes at the next check.
                    If CInt(txtSum.Text) < 4 Then
                        txtSubjectSuu1_4.Visible = False
                        txtSubjectBun1_4.Visible = False
                        linSubject1_4.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_3.Left + txtSubjectBun1_3.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 4, the line ends after column 4 once this block runs. Each
                    ' later block then finds SetParent True and only hides its own three controls.
                    If CInt(txtSum.Text) < 5 Then
                        txtSubjectSuu1_5.Visible = False
                        txtSubjectBun1_5.Visible = False
                        linSubject1_5.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_4.Left + txtSubjectBun1_4.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 6 Then
                        txtSubjectSuu1_6.Visible = False
                        txtSubjectBun1_6.Visible = False
                        linSubject1_6.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_5.Left + txtSubjectBun1_5.Width
                            SetParent = True
                        End If
                    End If
                    ' Each check converts txtSum.Text again, so a layout runs 31 conversions per
                    ' call. Nothing in this method writes txtSum.Text, so every conversion gives
                    ' the same count and the checks agree with one another.
                    If CInt(txtSum.Text) < 7 Then
                        txtSubjectSuu1_7.Visible = False
                        txtSubjectBun1_7.Visible = False
                        linSubject1_7.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_6.Left + txtSubjectBun1_6.Width
                            SetParent = True
                        End If
                    End If
                    ' The checks run in rising order from k = 1 to 31, and the first true check is
                    ' the one that sets X2. If the blocks were reordered, a higher column could
                    ' set the edge first. The rising order is what ties the edge to the count.
                    If CInt(txtSum.Text) < 8 Then
                        txtSubjectSuu1_8.Visible = False
                        txtSubjectBun1_8.Visible = False
                        linSubject1_8.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_7.Left + txtSubjectBun1_7.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 8, this is the first true check. It hides day 9 onward, and
                    ' the line ends at the right edge of txtSubjectBun1_8.
                    If CInt(txtSum.Text) < 9 Then
                        txtSubjectSuu1_9.Visible = False
                        txtSubjectBun1_9.Visible = False
                        linSubject1_9.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_8.Left + txtSubjectBun1_8.Width
                            SetParent = True
                        End If
                    End If
                    ' The pattern holds for two-digit days. The hidden controls carry suffix k and
                    ' the Bun box used for the edge carries k-1, here 10 and 9. A block copied for
                    ' another column must keep that offset of one.
                    If CInt(txtSum.Text) < 10 Then
                        txtSubjectSuu1_10.Visible = False
                        txtSubjectBun1_10.Visible = False
                        linSubject1_10.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_9.Left + txtSubjectBun1_9.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 10, this is the first true check. It hides days 11 to 31,
                    ' twenty-one columns, and ends the line after txtSubjectBun1_10.
                    If CInt(txtSum.Text) < 11 Then
                        txtSubjectSuu1_11.Visible = False
                        txtSubjectBun1_11.Visible = False
                        linSubject1_11.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_10.Left + txtSubjectBun1_10.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 11, this block sets X2 to txtSubjectBun1_11.Left +
                    ' txtSubjectBun1_11.Width. Columns 12 to 31, twenty in all, are hidden.
                    If CInt(txtSum.Text) < 12 Then
                        txtSubjectSuu1_12.Visible = False
                        txtSubjectBun1_12.Visible = False
                        linSubject1_12.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_11.Left + txtSubjectBun1_11.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 13 Then
                        txtSubjectSuu1_13.Visible = False
                        txtSubjectBun1_13.Visible = False
                        linSubject1_13.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_12.Left + txtSubjectBun1_12.Width
                            SetParent = True
                        End If
                    End If
                    ' With a count of 13, the eighteen checks from 14 to 31 are all true, but only
                    ' this first one writes X2.
                    If CInt(txtSum.Text) < 14 Then
                        txtSubjectSuu1_14.Visible = False
                        txtSubjectBun1_14.Visible = False
                        linSubject1_14.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_13.Left + txtSubjectBun1_13.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 14 first passes here. A count of 0 also passes, but by this point
                    ' SetParent is already True from check 1, so only the hiding happens.
                    If CInt(txtSum.Text) < 15 Then
                        txtSubjectSuu1_15.Visible = False
                        txtSubjectBun1_15.Visible = False
                        linSubject1_15.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_14.Left + txtSubjectBun1_14.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 15, the line stops at the right edge of txtSubjectBun1_15,
                    ' and days 16 to 31 are hidden.
                    If CInt(txtSum.Text) < 16 Then
                        txtSubjectSuu1_16.Visible = False
                        txtSubjectBun1_16.Visible = False
                        linSubject1_16.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_15.Left + txtSubjectBun1_15.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 16, columns 17 to 31, fifteen of them, are hidden, and X2 is
                    ' taken from txtSubjectBun1_16.
                    If CInt(txtSum.Text) < 17 Then
                        txtSubjectSuu1_17.Visible = False
                        txtSubjectBun1_17.Visible = False
                        linSubject1_17.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_16.Left + txtSubjectBun1_16.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 17 first passes here and keeps days 1 to 17 inside linDetail1.
                    If CInt(txtSum.Text) < 18 Then
                        txtSubjectSuu1_18.Visible = False
                        txtSubjectBun1_18.Visible = False
                        linSubject1_18.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_17.Left + txtSubjectBun1_17.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 18, thirteen columns, 19 to 31, are hidden, and the line ends
                    ' after txtSubjectBun1_18.
                    If CInt(txtSum.Text) < 19 Then
                        txtSubjectSuu1_19.Visible = False
                        txtSubjectBun1_19.Visible = False
                        linSubject1_19.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_18.Left + txtSubjectBun1_18.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 19, X2 becomes txtSubjectBun1_19.Left +
                    ' txtSubjectBun1_19.Width. With a Left of 12.0 and a Width of 0.5, that is
                    ' 12.5.
                    If CInt(txtSum.Text) < 20 Then
                        txtSubjectSuu1_20.Visible = False
                        txtSubjectBun1_20.Visible = False
                        linSubject1_20.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_19.Left + txtSubjectBun1_19.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 20, eleven columns, 21 to 31, are hidden, and this check sets
                    ' the edge.
                    If CInt(txtSum.Text) < 21 Then
                        txtSubjectSuu1_21.Visible = False
                        txtSubjectBun1_21.Visible = False
                        linSubject1_21.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_20.Left + txtSubjectBun1_20.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 21 lets this check set the edge. A count of 22 or more skips this
                    ' block entirely, so its three controls keep their earlier Visible state.
                    If CInt(txtSum.Text) < 22 Then
                        txtSubjectSuu1_22.Visible = False
                        txtSubjectBun1_22.Visible = False
                        linSubject1_22.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_21.Left + txtSubjectBun1_21.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 23 Then
                        txtSubjectSuu1_23.Visible = False
                        txtSubjectBun1_23.Visible = False
                        linSubject1_23.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_22.Left + txtSubjectBun1_22.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 23, eight columns, 24 to 31, go, and X2 takes the right edge
                    ' of txtSubjectBun1_23.
                    If CInt(txtSum.Text) < 24 Then
                        txtSubjectSuu1_24.Visible = False
                        txtSubjectBun1_24.Visible = False
                        linSubject1_24.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_23.Left + txtSubjectBun1_23.Width
                            SetParent = True
                        End If
                    End If
                    ' Text of "24.5" is rounded by CInt to the even 24, so this check is the first
                    ' true one and day 25 is the first hidden. Text of "25.5" rounds to 26, so day
                    ' 25 and day 26 stay and day 27 is the first hidden.
                    If CInt(txtSum.Text) < 25 Then
                        txtSubjectSuu1_25.Visible = False
                        txtSubjectBun1_25.Visible = False
                        linSubject1_25.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_24.Left + txtSubjectBun1_24.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 26 Then
                        txtSubjectSuu1_26.Visible = False
                        txtSubjectBun1_26.Visible = False
                        linSubject1_26.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_25.Left + txtSubjectBun1_25.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 26, the five columns 27 to 31 are hidden, and the edge comes
                    ' from txtSubjectBun1_26.
                    If CInt(txtSum.Text) < 27 Then
                        txtSubjectSuu1_27.Visible = False
                        txtSubjectBun1_27.Visible = False
                        linSubject1_27.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_26.Left + txtSubjectBun1_26.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 27 first passes here and keeps days 1 to 27.
                    If CInt(txtSum.Text) < 28 Then
                        txtSubjectSuu1_28.Visible = False
                        txtSubjectBun1_28.Visible = False
                        linSubject1_28.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_27.Left + txtSubjectBun1_27.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 28, this is the first check that hides. Days 29, 30 and 31
                    ' go, and the line ends at txtSubjectBun1_28.Left + txtSubjectBun1_28.Width.
                    If CInt(txtSum.Text) < 29 Then
                        txtSubjectSuu1_29.Visible = False
                        txtSubjectBun1_29.Visible = False
                        linSubject1_29.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_28.Left + txtSubjectBun1_28.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 29, only days 30 and 31 go, and the edge is the right side of
                    ' txtSubjectBun1_29.
                    If CInt(txtSum.Text) < 30 Then
                        txtSubjectSuu1_30.Visible = False
                        txtSubjectBun1_30.Visible = False
                        linSubject1_30.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_29.Left + txtSubjectBun1_29.Width
                            SetParent = True
                        End If
                    End If
                    ' This is the last check, and column 31 is the highest there is. A count of 30
                    ' hides only this column and ends the line after column 30. A count of 31 or
                    ' more leaves every column and linDetail1 untouched.
                    If CInt(txtSum.Text) < 31 Then
                        txtSubjectSuu1_31.Visible = False
                        txtSubjectBun1_31.Visible = False
                        linSubject1_31.Visible = False
                        If SetParent = False Then
                            linDetail1.X2 = txtSubjectBun1_30.Left + txtSubjectBun1_30.Width
                            SetParent = True
                        End If
                    End If
                ' Layout 2 follows the same rule with its own controls. It also narrows
                ' txtBackColor, so the background ends where linDetail2 ends instead of running
                ' past the hidden days.
                Case 2
                    ' In layout 2, check 1 is true only for a count of 0 or below. It is the only
                    ' block in this layout where the background width is taken from a title box,
                    ' txtTitle2, and not from a day column.
                    If CInt(txtSum.Text) < 1 Then
                        txtSubjectSuu2_1.Visible = False
                        txtSubjectBun2_1.Visible = False
                        linSubject2_1.Visible = False
                        If SetParent = False Then
                            ' 枝番科目
                            linDetail2.X2 = txtTitle2.Left + txtTitle2.Width
                            ' The width is the kept right edge less txtBackColor.Left, so the left
                            ' side of the background stays put and only its right side moves. If
                            ' txtBackColor.Left is 0.5 and txtTitle2.Left + txtTitle2.Width is
                            ' 2.0, the width becomes 2.0 - 0.5 = 1.5.
                            txtBackColor.Width = txtTitle2.Left + txtTitle2.Width - txtBackColor.Left
                            ' The flag is set only after both the line and the background have
                            ' been moved, so a single block sets both. Once it is True, no later
                            ' block in this layout touches either of them.
                            SetParent = True
                        End If
                    End If
                    ' A count of 1 first passes here, which keeps only day 1 of layout 2.
                    If CInt(txtSum.Text) < 2 Then
                        txtSubjectSuu2_2.Visible = False
                        txtSubjectBun2_2.Visible = False
                        linSubject2_2.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_1.Left + txtSubjectBun2_1.Width
                            ' Both values come from the same Bun box, so the end of linDetail2 and
                            ' the right side of the background stay level. If one expression is
                            ' changed, the other must change with it, in every block of this
                            ' layout.
                            txtBackColor.Width = txtSubjectBun2_1.Left + txtSubjectBun2_1.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 2, the background width becomes txtSubjectBun2_2.Left +
                    ' txtSubjectBun2_2.Width - txtBackColor.Left. With the Bun box at Left 3.0 and
                    ' Width 0.5 and txtBackColor.Left at 0.5, that is 3.0.
                    If CInt(txtSum.Text) < 3 Then
                        txtSubjectSuu2_3.Visible = False
                        txtSubjectBun2_3.Visible = False
                        linSubject2_3.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_2.Left + txtSubjectBun2_2.Width
                            txtBackColor.Width = txtSubjectBun2_2.Left + txtSubjectBun2_2.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' The layout 2 blocks differ from layout 1 only in the 2_ names and the extra
                    ' Width line. The hiding rule and the single edge move are the same.
                    If CInt(txtSum.Text) < 4 Then
                        txtSubjectSuu2_4.Visible = False
                        txtSubjectBun2_4.Visible = False
                        linSubject2_4.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_3.Left + txtSubjectBun2_3.Width
                            txtBackColor.Width = txtSubjectBun2_3.Left + txtSubjectBun2_3.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 5 Then
                        txtSubjectSuu2_5.Visible = False
                        txtSubjectBun2_5.Visible = False
                        linSubject2_5.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_4.Left + txtSubjectBun2_4.Width
                            txtBackColor.Width = txtSubjectBun2_4.Left + txtSubjectBun2_4.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 5, this is the first passing check. linDetail2.X2 and the
                    ' right side of txtBackColor both land on the right edge of txtSubjectBun2_5.
                    If CInt(txtSum.Text) < 6 Then
                        txtSubjectSuu2_6.Visible = False
                        txtSubjectBun2_6.Visible = False
                        linSubject2_6.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_5.Left + txtSubjectBun2_5.Width
                            ' txtBackColor.Left is read here but never written, so the left side
                            ' of the background stays fixed and only Width changes. If the kept
                            ' edge lies at 4.2 and txtBackColor.Left is 0.5, Width becomes 3.7.
                            txtBackColor.Width = txtSubjectBun2_5.Left + txtSubjectBun2_5.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 7 Then
                        txtSubjectSuu2_7.Visible = False
                        txtSubjectBun2_7.Visible = False
                        linSubject2_7.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_6.Left + txtSubjectBun2_6.Width
                            txtBackColor.Width = txtSubjectBun2_6.Left + txtSubjectBun2_6.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' Width is computed from the Bun box itself and is not copied from
                    ' linDetail2.X2, so each block repeats the same Left + Width sum twice.
                    If CInt(txtSum.Text) < 8 Then
                        txtSubjectSuu2_8.Visible = False
                        txtSubjectBun2_8.Visible = False
                        linSubject2_8.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_7.Left + txtSubjectBun2_7.Width
                            txtBackColor.Width = txtSubjectBun2_7.Left + txtSubjectBun2_7.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' A count of 7 first passes here, and both the line and the background end
                    ' after day 7.
                    If CInt(txtSum.Text) < 9 Then
                        txtSubjectSuu2_9.Visible = False
                        txtSubjectBun2_9.Visible = False
                        linSubject2_9.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_8.Left + txtSubjectBun2_8.Width
                            txtBackColor.Width = txtSubjectBun2_8.Left + txtSubjectBun2_8.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 9, the line and the background stop after day 9, and days 10
                    ' to 31, twenty-two columns, are hidden.
                    If CInt(txtSum.Text) < 10 Then
                        txtSubjectSuu2_10.Visible = False
                        txtSubjectBun2_10.Visible = False
                        linSubject2_10.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_9.Left + txtSubjectBun2_9.Width
                            txtBackColor.Width = txtSubjectBun2_9.Left + txtSubjectBun2_9.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 11 Then
                        txtSubjectSuu2_11.Visible = False
                        txtSubjectBun2_11.Visible = False
                        linSubject2_11.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_10.Left + txtSubjectBun2_10.Width
                            txtBackColor.Width = txtSubjectBun2_10.Left + txtSubjectBun2_10.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 11, the background is set to end at the right edge of
                    ' txtSubjectBun2_11. Width is assigned outright, so if it had ended further
                    ' left before the call, this widens it.
                    If CInt(txtSum.Text) < 12 Then
                        txtSubjectSuu2_12.Visible = False
                        txtSubjectBun2_12.Visible = False
                        linSubject2_12.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_11.Left + txtSubjectBun2_11.Width
                            txtBackColor.Width = txtSubjectBun2_11.Left + txtSubjectBun2_11.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 13 Then
                        txtSubjectSuu2_13.Visible = False
                        txtSubjectBun2_13.Visible = False
                        linSubject2_13.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_12.Left + txtSubjectBun2_12.Width
                            txtBackColor.Width = txtSubjectBun2_12.Left + txtSubjectBun2_12.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' A count of 13 first passes here and sets both ends from txtSubjectBun2_13.
                    If CInt(txtSum.Text) < 14 Then
                        txtSubjectSuu2_14.Visible = False
                        txtSubjectBun2_14.Visible = False
                        linSubject2_14.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_13.Left + txtSubjectBun2_13.Width
                            txtBackColor.Width = txtSubjectBun2_13.Left + txtSubjectBun2_13.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 15 Then
                        txtSubjectSuu2_15.Visible = False
                        txtSubjectBun2_15.Visible = False
                        linSubject2_15.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_14.Left + txtSubjectBun2_14.Width
                            txtBackColor.Width = txtSubjectBun2_14.Left + txtSubjectBun2_14.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 15, X2 and Width both take the right edge of
                    ' txtSubjectBun2_15, and every later block only hides.
                    If CInt(txtSum.Text) < 16 Then
                        txtSubjectSuu2_16.Visible = False
                        txtSubjectBun2_16.Visible = False
                        linSubject2_16.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_15.Left + txtSubjectBun2_15.Width
                            txtBackColor.Width = txtSubjectBun2_15.Left + txtSubjectBun2_15.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 17 Then
                        txtSubjectSuu2_17.Visible = False
                        txtSubjectBun2_17.Visible = False
                        linSubject2_17.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_16.Left + txtSubjectBun2_16.Width
                            txtBackColor.Width = txtSubjectBun2_16.Left + txtSubjectBun2_16.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 18 Then
                        txtSubjectSuu2_18.Visible = False
                        txtSubjectBun2_18.Visible = False
                        linSubject2_18.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_17.Left + txtSubjectBun2_17.Width
                            txtBackColor.Width = txtSubjectBun2_17.Left + txtSubjectBun2_17.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' A count of 18 reaches its first true check here, and the kept Bun box is
                    ' txtSubjectBun2_18.
                    If CInt(txtSum.Text) < 19 Then
                        txtSubjectSuu2_19.Visible = False
                        txtSubjectBun2_19.Visible = False
                        linSubject2_19.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_18.Left + txtSubjectBun2_18.Width
                            txtBackColor.Width = txtSubjectBun2_18.Left + txtSubjectBun2_18.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 20 Then
                        txtSubjectSuu2_20.Visible = False
                        txtSubjectBun2_20.Visible = False
                        linSubject2_20.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_19.Left + txtSubjectBun2_19.Width
                            txtBackColor.Width = txtSubjectBun2_19.Left + txtSubjectBun2_19.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' A count of 20 first passes here, so layout 2 keeps days 1 to 20, and the
                    ' background and the line end together after day 20.
                    If CInt(txtSum.Text) < 21 Then
                        txtSubjectSuu2_21.Visible = False
                        txtSubjectBun2_21.Visible = False
                        linSubject2_21.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_20.Left + txtSubjectBun2_20.Width
                            txtBackColor.Width = txtSubjectBun2_20.Left + txtSubjectBun2_20.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 22 Then
                        txtSubjectSuu2_22.Visible = False
                        txtSubjectBun2_22.Visible = False
                        linSubject2_22.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_21.Left + txtSubjectBun2_21.Width
                            txtBackColor.Width = txtSubjectBun2_21.Left + txtSubjectBun2_21.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 22, all 31 conversions of txtSum.Text still run in this
                    ' layout, but only this block writes any position or width.
                    If CInt(txtSum.Text) < 23 Then
                        txtSubjectSuu2_23.Visible = False
                        txtSubjectBun2_23.Visible = False
                        linSubject2_23.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_22.Left + txtSubjectBun2_22.Width
                            txtBackColor.Width = txtSubjectBun2_22.Left + txtSubjectBun2_22.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 24 Then
                        txtSubjectSuu2_24.Visible = False
                        txtSubjectBun2_24.Visible = False
                        linSubject2_24.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_23.Left + txtSubjectBun2_23.Width
                            txtBackColor.Width = txtSubjectBun2_23.Left + txtSubjectBun2_23.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 24, days 25 to 31 are hidden, and both ends are taken from
                    ' txtSubjectBun2_24.
                    If CInt(txtSum.Text) < 25 Then
                        txtSubjectSuu2_25.Visible = False
                        txtSubjectBun2_25.Visible = False
                        linSubject2_25.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_24.Left + txtSubjectBun2_24.Width
                            txtBackColor.Width = txtSubjectBun2_24.Left + txtSubjectBun2_24.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 26 Then
                        txtSubjectSuu2_26.Visible = False
                        txtSubjectBun2_26.Visible = False
                        linSubject2_26.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_25.Left + txtSubjectBun2_25.Width
                            txtBackColor.Width = txtSubjectBun2_25.Left + txtSubjectBun2_25.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' A count of 26 first passes here, leaving five columns hidden.
                    If CInt(txtSum.Text) < 27 Then
                        txtSubjectSuu2_27.Visible = False
                        txtSubjectBun2_27.Visible = False
                        linSubject2_27.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_26.Left + txtSubjectBun2_26.Width
                            txtBackColor.Width = txtSubjectBun2_26.Left + txtSubjectBun2_26.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 27, this block sets the line and the background, and days 28
                    ' to 31 go.
                    If CInt(txtSum.Text) < 28 Then
                        txtSubjectSuu2_28.Visible = False
                        txtSubjectBun2_28.Visible = False
                        linSubject2_28.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_27.Left + txtSubjectBun2_27.Width
                            txtBackColor.Width = txtSubjectBun2_27.Left + txtSubjectBun2_27.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' A count of 28 first passes here, and both ends are placed after
                    ' txtSubjectBun2_28.
                    If CInt(txtSum.Text) < 29 Then
                        txtSubjectSuu2_29.Visible = False
                        txtSubjectBun2_29.Visible = False
                        linSubject2_29.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_28.Left + txtSubjectBun2_28.Width
                            txtBackColor.Width = txtSubjectBun2_28.Left + txtSubjectBun2_28.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' For a count of 29, only days 30 and 31 are hidden in layout 2.
                    If CInt(txtSum.Text) < 30 Then
                        txtSubjectSuu2_30.Visible = False
                        txtSubjectBun2_30.Visible = False
                        linSubject2_30.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_29.Left + txtSubjectBun2_29.Width
                            txtBackColor.Width = txtSubjectBun2_29.Left + txtSubjectBun2_29.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                    ' This is the last check of layout 2. A count of 31 or more leaves linDetail2
                    ' and txtBackColor as they were, since no earlier block was entered either.
                    If CInt(txtSum.Text) < 31 Then
                        txtSubjectSuu2_31.Visible = False
                        txtSubjectBun2_31.Visible = False
                        linSubject2_31.Visible = False
                        If SetParent = False Then
                            linDetail2.X2 = txtSubjectBun2_30.Left + txtSubjectBun2_30.Width
                            ' For a count of 30, only column 31 is hidden, and both the line and
                            ' the background end at the right edge of txtSubjectBun2_30.
                            txtBackColor.Width = txtSubjectBun2_30.Left + txtSubjectBun2_30.Width - txtBackColor.Left
                            SetParent = True
                        End If
                    End If
                ' Like layout 1, layout 3 shortens only its line. txtBackColor is not touched here
                ' and keeps whatever width it had.
                Case 3
                    ' Layout 3 follows layout 1 step for step, with its 3_ controls and
                    ' linDetail3. A count of 0 or below enters here and ends the line at the right
                    ' edge of txtTitle3.
                    If CInt(txtSum.Text) < 1 Then
                        txtSubjectSuu3_1.Visible = False
                        txtSubjectBun3_1.Visible = False
                        linSubject3_1.Visible = False
                        If SetParent = False Then
                            ' 枝番科目
                            linDetail3.X2 = txtTitle3.Left + txtTitle3.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 1 first passes here, keeping only day 1 inside linDetail3.
                    If CInt(txtSum.Text) < 2 Then
                        txtSubjectSuu3_2.Visible = False
                        txtSubjectBun3_2.Visible = False
                        linSubject3_2.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_1.Left + txtSubjectBun3_1.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 2, this block sets the edge. With txtSubjectBun3_2.Left at
                    ' 2.5 and its Width at 0.5, X2 becomes 3.0.
                    If CInt(txtSum.Text) < 3 Then
                        txtSubjectSuu3_3.Visible = False
                        txtSubjectBun3_3.Visible = False
                        linSubject3_3.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_2.Left + txtSubjectBun3_2.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 4 Then
                        txtSubjectSuu3_4.Visible = False
                        txtSubjectBun3_4.Visible = False
                        linSubject3_4.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_3.Left + txtSubjectBun3_3.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 4 first passes here, and days 5 to 31 of layout 3 are hidden.
                    If CInt(txtSum.Text) < 5 Then
                        txtSubjectSuu3_5.Visible = False
                        txtSubjectBun3_5.Visible = False
                        linSubject3_5.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_4.Left + txtSubjectBun3_4.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 6 Then
                        txtSubjectSuu3_6.Visible = False
                        txtSubjectBun3_6.Visible = False
                        linSubject3_6.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_5.Left + txtSubjectBun3_5.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 6, days 7 to 31, twenty-five columns, are hidden, and X2
                    ' comes from txtSubjectBun3_6.
                    If CInt(txtSum.Text) < 7 Then
                        txtSubjectSuu3_7.Visible = False
                        txtSubjectBun3_7.Visible = False
                        linSubject3_7.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_6.Left + txtSubjectBun3_6.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 8 Then
                        txtSubjectSuu3_8.Visible = False
                        txtSubjectBun3_8.Visible = False
                        linSubject3_8.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_7.Left + txtSubjectBun3_7.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 8 first passes here and ends the line after day 8.
                    If CInt(txtSum.Text) < 9 Then
                        txtSubjectSuu3_9.Visible = False
                        txtSubjectBun3_9.Visible = False
                        linSubject3_9.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_8.Left + txtSubjectBun3_8.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 10 Then
                        txtSubjectSuu3_10.Visible = False
                        txtSubjectBun3_10.Visible = False
                        linSubject3_10.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_9.Left + txtSubjectBun3_9.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 10, this is the first true check, and the line ends at the
                    ' right edge of txtSubjectBun3_10.
                    If CInt(txtSum.Text) < 11 Then
                        txtSubjectSuu3_11.Visible = False
                        txtSubjectBun3_11.Visible = False
                        linSubject3_11.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_10.Left + txtSubjectBun3_10.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 12 Then
                        txtSubjectSuu3_12.Visible = False
                        txtSubjectBun3_12.Visible = False
                        linSubject3_12.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_11.Left + txtSubjectBun3_11.Width
                            SetParent = True
                        End If
                    End If
                    ' Text of "12.5" rounds to the even 12, so this check is the first true one.
                    ' Text of "11.5" also rounds to 12 and lands here.
                    If CInt(txtSum.Text) < 13 Then
                        txtSubjectSuu3_13.Visible = False
                        txtSubjectBun3_13.Visible = False
                        linSubject3_13.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_12.Left + txtSubjectBun3_12.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 14 Then
                        txtSubjectSuu3_14.Visible = False
                        txtSubjectBun3_14.Visible = False
                        linSubject3_14.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_13.Left + txtSubjectBun3_13.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 14, days 15 to 31 go, and the edge is taken from
                    ' txtSubjectBun3_14.
                    If CInt(txtSum.Text) < 15 Then
                        txtSubjectSuu3_15.Visible = False
                        txtSubjectBun3_15.Visible = False
                        linSubject3_15.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_14.Left + txtSubjectBun3_14.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 16 Then
                        txtSubjectSuu3_16.Visible = False
                        txtSubjectBun3_16.Visible = False
                        linSubject3_16.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_15.Left + txtSubjectBun3_15.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 16 first passes here.
                    If CInt(txtSum.Text) < 17 Then
                        txtSubjectSuu3_17.Visible = False
                        txtSubjectBun3_17.Visible = False
                        linSubject3_17.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_16.Left + txtSubjectBun3_16.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 18 Then
                        txtSubjectSuu3_18.Visible = False
                        txtSubjectBun3_18.Visible = False
                        linSubject3_18.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_17.Left + txtSubjectBun3_17.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 18, this block sets X2, and thirteen columns are hidden.
                    If CInt(txtSum.Text) < 19 Then
                        txtSubjectSuu3_19.Visible = False
                        txtSubjectBun3_19.Visible = False
                        linSubject3_19.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_18.Left + txtSubjectBun3_18.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 20 Then
                        txtSubjectSuu3_20.Visible = False
                        txtSubjectBun3_20.Visible = False
                        linSubject3_20.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_19.Left + txtSubjectBun3_19.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 20 first passes here and keeps days 1 to 20.
                    If CInt(txtSum.Text) < 21 Then
                        txtSubjectSuu3_21.Visible = False
                        txtSubjectBun3_21.Visible = False
                        linSubject3_21.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_20.Left + txtSubjectBun3_20.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 22 Then
                        txtSubjectSuu3_22.Visible = False
                        txtSubjectBun3_22.Visible = False
                        linSubject3_22.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_21.Left + txtSubjectBun3_21.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 22, days 23 to 31 go, and the edge is taken from
                    ' txtSubjectBun3_22.
                    If CInt(txtSum.Text) < 23 Then
                        txtSubjectSuu3_23.Visible = False
                        txtSubjectBun3_23.Visible = False
                        linSubject3_23.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_22.Left + txtSubjectBun3_22.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 24 Then
                        txtSubjectSuu3_24.Visible = False
                        txtSubjectBun3_24.Visible = False
                        linSubject3_24.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_23.Left + txtSubjectBun3_23.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 24 first passes here.
                    If CInt(txtSum.Text) < 25 Then
                        txtSubjectSuu3_25.Visible = False
                        txtSubjectBun3_25.Visible = False
                        linSubject3_25.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_24.Left + txtSubjectBun3_24.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 26 Then
                        txtSubjectSuu3_26.Visible = False
                        txtSubjectBun3_26.Visible = False
                        linSubject3_26.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_25.Left + txtSubjectBun3_25.Width
                            SetParent = True
                        End If
                    End If
                    ' For a count of 26, this block ends linDetail3 after day 26.
                    If CInt(txtSum.Text) < 27 Then
                        txtSubjectSuu3_27.Visible = False
                        txtSubjectBun3_27.Visible = False
                        linSubject3_27.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_26.Left + txtSubjectBun3_26.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 28 Then
                        txtSubjectSuu3_28.Visible = False
                        txtSubjectBun3_28.Visible = False
                        linSubject3_28.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_27.Left + txtSubjectBun3_27.Width
                            SetParent = True
                        End If
                    End If
                    ' A count of 28 first passes here, hiding days 29, 30 and 31.
                    If CInt(txtSum.Text) < 29 Then
                        txtSubjectSuu3_29.Visible = False
                        txtSubjectBun3_29.Visible = False
                        linSubject3_29.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_28.Left + txtSubjectBun3_28.Width
                            SetParent = True
                        End If
                    End If
                    If CInt(txtSum.Text) < 30 Then
                        txtSubjectSuu3_30.Visible = False
                        txtSubjectBun3_30.Visible = False
                        linSubject3_30.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_29.Left + txtSubjectBun3_29.Width
                            SetParent = True
                        End If
                    End If
                    ' This is the last check of layout 3. A count of 30 hides only day 31. A count
                    ' of 31 or more makes this block and every earlier one false, which leaves
                    ' linDetail3 as it was.
                    If CInt(txtSum.Text) < 31 Then
                        txtSubjectSuu3_31.Visible = False
                        txtSubjectBun3_31.Visible = False
                        linSubject3_31.Visible = False
                        If SetParent = False Then
                            linDetail3.X2 = txtSubjectBun3_30.Left + txtSubjectBun3_30.Width
                            SetParent = True
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' The first CInt comes before any control is changed, so text in txtSum that cannot be
            ' converted reaches the caller with every column and line as it was.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 見出しの表示切替処理: txtSum の数より後の科目の見出しと罫線を隠す。
    ''' </summary>
    Private Sub SetHeaderVisible()
        ' The bounds of a For loop are evaluated once, so txtSum.Text is converted a single time
        ' here, with the same CInt rounding and exceptions but with no Try around it. For a count
        ' of 28, i runs 29, 30 and 31. For 31 or more, the start is past 31 and the body never
        ' runs. For 0, it runs from 1 to 31. For the same text, the header columns hidden here are
        ' the day numbers SetDetailVisible hides.
        For i As Integer = CInt(txtSum.Text) + 1 To 31
            ' Controls are found by a name built at run time, so i = 6 gives "txtHeadSubject_6". A
            ' renamed header control is therefore noticed only when the report runs, not when it
            ' compiles. These header controls carry no layout number and serve whichever layout
            ' the detail uses.
            GroupHeader1.Controls("txtHeadSubject_" & i.ToString).Visible = False
            ' The Sub box of a header column is hidden together with the main box of the same day,
            ' so the whole header column disappears.
            GroupHeader1.Controls("txtHeadSubjectSub_" & i.ToString).Visible = False
            ' Unlike SetDetailVisible, this method moves no line end and changes no width. Header
            ' lines and boxes past the count simply vanish, and the rest of the header keeps its
            ' size.
            GroupHeader1.Controls("linHeadSubject_" & i.ToString).Visible = False
        Next
    End Sub
    
End Class

' Builds a two-column selection grid from the master timetable-name list: a header row, then one
' row per entry whose RenNo is at most 25, holding a use checkbox preset to checked beside the
' entry's name. P_CL must be set before Initialize runs, since both passes read its list.
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model


Public Class SelectUseSpread
    Inherits SyuuanSpread

    ''' <summary>
    ''' マスタデータ
    ''' </summary>
    ''' <remarks></remarks>
    Public Property P_CL() As ComClass.CL

    '//共通定数
    Private Const 行高さ1 = 26
    Private Const 行高さ2 = 34
    Private Const 使用する幅 As Integer = 80
    Private Const 名称幅 As Integer = 200
    '//共通定数ここまで


    Public Shadows Sub Initialize(ByVal f As ComControl.ComHimaSubFormA)
        MyBase.Initialize()

        ' Counts the entries the second loop will fill; both loops must apply the same RenNo limit
        ' so that filled rows match visible rows.
        Dim row As Integer = 0
        For Each cls As ComClass.JD_JIKANWARI_NAME In P_CL.L_JD_JIKANWARI_NAME
            If cls.RenNo <= 25 Then row += 1
        Next

        Const 使用KEY列 = 0
        Const 表示KEY列 = 1    '//名称

        With Me.ActiveSheet
            ' Gives at least ten data rows plus header row 0; for example, 4 entries give 11 rows
            ' and 12 entries give 13.
            .RowCount = Math.Max(row, 10) + 1
            .ColumnCount = 表示KEY列 + 1
            .Rows(0).Height = 行高さ1
            .Rows(1, .RowCount - 1).Height = 行高さ2
            .Columns(使用KEY列).Width = 使用する幅
            .Columns(表示KEY列).Width = 名称幅
        End With

        Me.CustomCellSetText(0, 使用KEY列, 0, 表示KEY列, 2, 2, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 10, 0, System.Windows.Forms.ImeMode.Hiragana, True, False)
        Me.ActiveSheet.Cells(0, 使用KEY列, 0, 表示KEY列).BackColor = CLR_ヘッダ
        Me.ActiveSheet.Cells(0, 使用KEY列).Text = "使用選択"
        Me.ActiveSheet.Cells(0, 表示KEY列).Text = "時間割"

        CustomCellSetLineOnly(0, 0, Me.ActiveSheet.RowCount - 1, 表示KEY列, ComShare.CS.clsCst.Color_パワーアップ罫線, 1, True, True, True, True)

        ' Hides the padding rows beyond the filled entries; with 4 entries, these are rows 5 to
        ' 10.
        For i2 As Integer = row + 1 To Me.ActiveSheet.RowCount - 1
            Me.ActiveSheet.Rows(i2).Visible = False
        Next

        ' Restarts at 1 because row 0 holds the header.
        row = 1
        For Each cls As ComClass.JD_JIKANWARI_NAME In P_CL.L_JD_JIKANWARI_NAME
            With cls
                ' Entries with RenNo above 25 are skipped and get no row.
                Select Case .RenNo
                    Case Is <= 25
                    Case Else
                        GoTo Continue_loop
                End Select

                CustomCellSetCheck(row, 使用KEY列, 2, 2, False, True)
                '★使用するのチェック
                Me.ActiveSheet.Cells(row, 使用KEY列).Value = True

                CustomCellSetText(row, 表示KEY列, 1, 2, 0, False, False, "ＭＳ ゴシック", 10, 0, System.Windows.Forms.ImeMode.Hiragana, True, False)
                Me.ActiveSheet.Cells(row, 表示KEY列).Text = .Name
                row += 1


            End With
Continue_loop:
        Next cls


        ' Sizes the grid and form last, after all row heights and column widths are final.
        SetSpreadAndFormSize(f, False, False)
    End Sub

End Class

' Declares the designer half of a partial form that inherits ComControl.ComHimaSubForm. It holds
' the print-option controls: radio buttons, paired paper-size and paper-layout combo boxes, a
' check box, OK and Cancel buttons, and a ComControl.ComExcel component. It also holds several
' DataTables, an error-message list and a print-type value as instance state. The rest of the
' class is constant A1-style cell addresses, column letters, row numbers and sizes, grouped by
' prefix (S, J, G, T, TS, SS) into separate sheet layouts. The Imports line brings the
' AdvanceSoftware.ExcelCreator namespace into scope for this file.
Imports AdvanceSoftware.ExcelCreator

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SyuuanPrint
    Inherits ComControl.ComHimaSubForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls are declared Friend WithEvents so methods of this class can attach to their events
    ''' with Handles clauses; radio buttons that share one container are mutually exclusive in
    ''' Windows Forms.
    ''' </summary>
    Friend WithEvents rbtHyoujun As System.Windows.Forms.RadioButton
    Friend WithEvents rbtPlusMinus As System.Windows.Forms.RadioButton
    Friend WithEvents gbxJisuuOutPut As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTassei As System.Windows.Forms.RadioButton
    Friend WithEvents rbtZanJisuu As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Paper-size boxes exist for Getudo, Tukibetu, Syuuan and Syuusitei, and paper-layout boxes
    ''' exist for Getudo, Tukisitei, Tukibetu and Syuusitei; Syuuan has a layout label,
    ''' lblPaperLayoutSyuuan, rather than a layout combo box.
    ''' </summary>
    Friend WithEvents cmbPaperSizeJisuuGetudo As ComControl.ComClassicComboBox
    Friend WithEvents cmbPaperSizeJisuuTukibetu As ComControl.ComClassicComboBox
    Friend WithEvents cmbPaperSizeSyuuan As ComControl.ComClassicComboBox
    Friend WithEvents lblPaperLayoutJisuuTukibetu As System.Windows.Forms.Label
    Friend WithEvents lblPaperLayoutJisuuGetudo As System.Windows.Forms.Label
    Friend WithEvents lblPaperLayoutSyuuan As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As ComControl.ComHimaButton
    Friend WithEvents btnOk As ComControl.ComHimaButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The component is typed as ComControl.ComExcel and is declared WithEvents like the visible
    ''' controls.
    ''' </summary>
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents chkCheckModify As ComControl.ComCheckBox
    Friend WithEvents cmbPaperLayoutJisuuGetudo As ComControl.ComClassicComboBox
    Friend WithEvents cmbPaperLayoutJisuuTukisitei As ComControl.ComClassicComboBox
    Friend WithEvents cmbPaperLayoutJisuuTukibetu As ComControl.ComClassicComboBox
    Friend WithEvents rbtJisuuSyuuSitei As System.Windows.Forms.RadioButton
    Friend WithEvents cmbPaperLayoutJisuuSyuusitei As ComControl.ComClassicComboBox
    Friend WithEvents cmbPaperSizeJisuuSyuusitei As ComControl.ComClassicComboBox

    Private _outPutFileName As String

#Region "定数（Private Const)"
    ''' <summary>
    ''' Reference-type fields, including this list, the print-list object and the DataTables below,
    ''' start as Nothing until something assigns them, so any reader of them must run after that
    ''' assignment.
    ''' </summary>
    Private mlstXlsCreateError As List(Of String)

    Private C_JD_SYUUAN_PRINT As ComClass.LIST_JD_SYUUAN_PRINT
    ''' <summary>
    ''' Each of the seven DataTables is a separate instance field, so its contents persist between
    ''' calls on the same form instance until they are reassigned.
    ''' </summary>
    Private _dtSyuuan As DataTable
    Private _dtJisuu As DataTable
    Private _dtSyuuan2010 As DataTable
    Private _dtJisuuGetudo As DataTable
    Private _dtJisuuTukibetu As DataTable
    Private _dtJisuuTukisitei As DataTable
    Private _dtJisuuSyuusitei As DataTable

    ''' <summary>
    ''' A class-level Dim in Visual Basic is Private, the same as the Private fields around it.
    ''' </summary>
    Dim _ObjSyuuanType As ComClass.LIST_JD_SYUUAN_PRINT.Enum週案種別

    '数字
    Const intZero As Integer = 0

    ''' <summary>
    ''' S layout, first variant: header text cells sit in column D on rows 3, 5, 7 and 9, with the
    ''' date at L7 on the same row as the week.
    ''' </summary>
    Private Const strSRangeGakki As String = "D3"
    Private Const strSRangeKumi As String = "D5"
    Private Const strSRangeWeek As String = "D7"
    Private Const strSRangeDate As String = "L7"
    Private Const strSRangeTitle As String = "D9"
    ''' <summary>
    ''' Five Kenin blocks run left to right in the order 5, 4, 3, 2, 1. Each T cell is the top-left
    ''' corner of its one-row L1 range on row 2, and L2 spans rows 3 to 8 below it. Each block is 8
    ''' columns wide, for example AX(50) to BE(57), and the blocks are contiguous up to CK(89).
    ''' </summary>
    Private Const strSRangeKenin5T As String = "AX2"
    Private Const strSRangeKenin5L1 As String = "AX2:BE2"
    Private Const strSRangeKenin5L2 As String = "AX3:BE8"
    Private Const strSRangeKenin4T As String = "BF2"
    Private Const strSRangeKenin4L1 As String = "BF2:BM2"
    Private Const strSRangeKenin4L2 As String = "BF3:BM8"
    Private Const strSRangeKenin3T As String = "BN2"
    Private Const strSRangeKenin3L1 As String = "BN2:BU2"
    Private Const strSRangeKenin3L2 As String = "BN3:BU8"
    Private Const strSRangeKenin2T As String = "BV2"
    Private Const strSRangeKenin2L1 As String = "BV2:CC2"
    Private Const strSRangeKenin2L2 As String = "BV3:CC8"
    Private Const strSRangeKenin1T As String = "CD2"
    Private Const strSRangeKenin1L1 As String = "CD2:CK2"
    Private Const strSRangeKenin1L2 As String = "CD3:CK8"
    ''' <summary>
    ''' The _1 variant moves the header cells from column D to F but keeps the date at L7. Its Kenin
    ''' blocks are 6 columns wide, for example AL(38) to AQ(43), and run contiguously from AL to
    ''' BO(67).
    ''' </summary>
    Private Const strSRangeGakki_1 As String = "F3"
    Private Const strSRangeKumi_1 As String = "F5"
    Private Const strSRangeWeek_1 As String = "F7"
    Private Const strSRangeDate_1 As String = "L7"
    Private Const strSRangeTitle_1 As String = "F9"
    Private Const strSRangeKenin5T_1 As String = "AL2"
    Private Const strSRangeKenin5L1_1 As String = "AL2:AQ2"
    Private Const strSRangeKenin5L2_1 As String = "AL3:AQ8"
    Private Const strSRangeKenin4T_1 As String = "AR2"
    Private Const strSRangeKenin4L1_1 As String = "AR2:AW2"
    Private Const strSRangeKenin4L2_1 As String = "AR3:AW8"
    Private Const strSRangeKenin3T_1 As String = "AX2"
    Private Const strSRangeKenin3L1_1 As String = "AX2:BC2"
    Private Const strSRangeKenin3L2_1 As String = "AX3:BC8"
    Private Const strSRangeKenin2T_1 As String = "BD2"
    Private Const strSRangeKenin2L1_1 As String = "BD2:BI2"
    Private Const strSRangeKenin2L2_1 As String = "BD3:BI8"
    Private Const strSRangeKenin1T_1 As String = "BJ2"
    Private Const strSRangeKenin1L1_1 As String = "BJ2:BO2"
    Private Const strSRangeKenin1L2_1 As String = "BJ3:BO8"
    ''' <summary>
    ''' Col5 set: after the time column F(6), the 15 columns H(8), L(12), P(16) through BL(64) are 4
    ''' apart, forming 5 named groups of 3 slots each.
    ''' </summary>
    Private Const strRangeCol5Time As String = "F"
    Private Const strRangeCol5Getu1 As String = "H"
    Private Const strRangeCol5Getu2 As String = "L"
    Private Const strRangeCol5Getu3 As String = "P"
    Private Const strRangeCol5Ka1 As String = "T"
    Private Const strRangeCol5Ka2 As String = "X"
    Private Const strRangeCol5Ka3 As String = "AB"
    Private Const strRangeCol5Sui1 As String = "AF"
    Private Const strRangeCol5Sui2 As String = "AJ"
    Private Const strRangeCol5Sui3 As String = "AN"
    Private Const strRangeCol5Moku1 As String = "AR"
    Private Const strRangeCol5Moku2 As String = "AV"
    Private Const strRangeCol5Moku3 As String = "AZ"
    Private Const strRangeCol5Kin1 As String = "BD"
    Private Const strRangeCol5Kin2 As String = "BH"
    Private Const strRangeCol5Kin3 As String = "BL"
    ''' <summary>
    ''' Col7 set: after the time column D(4), the 21 columns F(6), J(10) through CH(86) are 4 apart,
    ''' forming 7 groups of 3. Every Col5 column appears here shifted two columns left, for example
    ''' H becomes F and BL becomes BJ.
    ''' </summary>
    Private Const strRangeCol7Time As String = "D"
    Private Const strRangeCol7Getu1 As String = "F"
    Private Const strRangeCol7Getu2 As String = "J"
    Private Const strRangeCol7Getu3 As String = "N"
    Private Const strRangeCol7Ka1 As String = "R"
    Private Const strRangeCol7Ka2 As String = "V"
    Private Const strRangeCol7Ka3 As String = "Z"
    Private Const strRangeCol7Sui1 As String = "AD"
    Private Const strRangeCol7Sui2 As String = "AH"
    Private Const strRangeCol7Sui3 As String = "AL"
    Private Const strRangeCol7Moku1 As String = "AP"
    Private Const strRangeCol7Moku2 As String = "AT"
    Private Const strRangeCol7Moku3 As String = "AX"
    Private Const strRangeCol7Kin1 As String = "BB"
    Private Const strRangeCol7Kin2 As String = "BF"
    Private Const strRangeCol7Kin3 As String = "BJ"
    Private Const strRangeCol7Do1 As String = "BN"
    Private Const strRangeCol7Do2 As String = "BR"
    Private Const strRangeCol7Do3 As String = "BV"
    Private Const strRangeCol7Nichi1 As String = "BZ"
    Private Const strRangeCol7Nichi2 As String = "CD"
    Private Const strRangeCol7Nichi3 As String = "CH"
    ''' <summary>
    ''' Row strings are appended to the column letters above; the seven time rows 19, 24, 29, 34,
    ''' 39, 44 and 49 are 5 rows apart.
    ''' </summary>
    Private Const strRangeRowDate As String = "10"
    Private Const strRangeRowEvent As String = "11"
    ''' <summary>
    ''' The E ranges give the vertical extent of a band: 11:13 covers 3 rows and 14:18 covers 5
    ''' rows, which matches intRangeRowEventE and intRangeRowMorningE.
    ''' </summary>
    Private Const strRangeRowEventE As String = "11:13"
    Private Const strRangeRowMorning As String = "14"
    Private Const strRangeRowMorningE As String = "14:18"
    Private Const strRangeRowTime1 As String = "19"
    Private Const strRangeRowTime2 As String = "24"
    Private Const strRangeRowTime3 As String = "29"
    Private Const strRangeRowTime4 As String = "34"
    Private Const strRangeRowTime5 As String = "39"
    Private Const strRangeRowTime6 As String = "44"
    Private Const strRangeRowTime7 As String = "49"
    ''' <summary>
    ''' Each integer start row is one below the matching string row: 10 versus 11, 13 versus 14, and
    ''' 48 versus row 49 of the last time slot. Each start is paired with an extent of 3 or 5 rows.
    ''' </summary>
    Private Const intRangeRowEvent As Integer = 10
    Private Const intRangeRowEventE As Integer = 3
    Private Const intRangeRowMorning As Integer = 13
    Private Const intRangeRowMorningE As Integer = 5
    Private Const intRangeRow7 As Integer = 48
    Private Const intRangeRow7E As Integer = 5
    Private Const intRangeCol5Jisu As Integer = 13
    Private Const intRangeCol7Jisu As Integer = 14
    ''' <summary>
    ''' Subject, weekly total, cumulative, standard and remaining rows follow at 56, 59, 61, 63 and
    ''' 65, two rows apart after 59.
    ''' </summary>
    Private Const intRangeRowSubject As Integer = 56
    Private Const intRangeRowSyujisu As Integer = 59
    Private Const intRangeRowRuikei As Integer = 61
    Private Const intRangeRowHyoujun As Integer = 63
    Private Const intRangeRowZanjisu As Integer = 65
    ''' <summary>
    ''' The Mon-to-Fri memo starts in column F, the Col5 time column, and the Mon-to-Sun memo starts
    ''' in column D, the Col7 time column. Each has its title on row 57 and its text on row 58.
    ''' </summary>
    Private Const strSRangeMonToFriMemoTitle As String = "F57"
    Private Const strSRangeMonToFriMemo As String = "F58"
    Private Const intSRangeMonToFriMemoColNum As Integer = 62
    Private Const strSRangeMonToSunMemoTitle As String = "D57"
    Private Const strSRangeMonToSunMemo As String = "D58"
    Private Const intSRangeMonToSunMemoColNum As Integer = 65
    ''' <summary>
    ''' The second memo set sits lower, with its title on row 68 and its text on row 69, and has its
    ''' own column counts of 64 and 66.
    ''' </summary>
    Private Const strSRangeMonToFriMemoTitle2 As String = "D68"
    Private Const strSRangeMonToFriMemo2 As String = "F69"
    Private Const intSRangeMonToFriMemoColNum2 As Integer = 64
    Private Const strSRangeMonToSunMemoTitle2 As String = "C68"
    Private Const strSRangeMonToSunMemo2 As String = "D69"
    Private Const intSRangeMonToSunMemoColNum2 As Integer = 66
    ''' <summary>
    ''' These title cells share row 65 with intRangeRowZanjisu and use the same F/D column split as
    ''' the memos.
    ''' </summary>
    Private Const strRangeMonToFriZanJisuuTitle As String = "F65"
    Private Const strRangeMonToSunZanJisuuTitle As String = "D65"
    ''' <summary>
    ''' Sheet extents per layout: the 7-slot variants are one column wider than the 5-slot ones (67
    ''' versus 66). The "2" variants reach row 72, past the second memo rows, while the others stop
    ''' at row 61.
    ''' </summary>
    Private Const intSRangeMax5X As Integer = 66
    Private Const intSRangeMax5Y As Integer = 61
    Private Const intSRangeMax7X As Integer = 67
    Private Const intSRangeMax7Y As Integer = 61
    Private Const intSRangeMax5X2 As Integer = 66
    Private Const intSRangeMax5Y2 As Integer = 72
    Private Const intSRangeMax7X2 As Integer = 67
    Private Const intSRangeMax7Y2 As Integer = 72
    ''' <summary>
    ''' J layout header: cells are in column F with the date at N7. Its Kenin blocks are 7 columns
    ''' wide, from AN(40) to AT(46), and run contiguously to BV(74).
    ''' </summary>
    Private Const strJRangeGakki As String = "F3"
    Private Const strJRangeKumi As String = "F5"
    Private Const strJRangeWeek As String = "F7"
    Private Const strJRangeDate As String = "N7"
    Private Const strJRangeTitle As String = "F9"
    Private Const strJRangeKenin5T As String = "AN2"
    Private Const strJRangeKenin5L1 As String = "AN2:AT2"
    Private Const strJRangeKenin5L2 As String = "AN3:AT8"
    Private Const strJRangeKenin4T As String = "AU2"
    Private Const strJRangeKenin4L1 As String = "AU2:BA2"
    Private Const strJRangeKenin4L2 As String = "AU3:BA8"
    Private Const strJRangeKenin3T As String = "BB2"
    Private Const strJRangeKenin3L1 As String = "BB2:BH2"
    Private Const strJRangeKenin3L2 As String = "BB3:BH8"
    Private Const strJRangeKenin2T As String = "BI2"
    Private Const strJRangeKenin2L1 As String = "BI2:BO2"
    Private Const strJRangeKenin2L2 As String = "BI3:BO8"
    Private Const strJRangeKenin1T As String = "BP2"
    Private Const strJRangeKenin1L1 As String = "BP2:BV2"
    Private Const strJRangeKenin1L2 As String = "BP3:BV8"
    ''' <summary>
    ''' J detail columns: the subject is in F, then each Suu/Bun pair is 3 columns apart, for
    ''' example Q(17)/T(20) and W(23)/Z(26). Successive pairs start 6 columns apart. The Tassei
    ''' cells BB(54) and BT(72) close the G and Y groups.
    ''' </summary>
    Private Const strRangeColSubject As String = "F"
    Private Const strRangeColWBudgetSuu As String = "Q"
    Private Const strRangeColWBudgetBun As String = "T"
    Private Const strRangeColWResultSuu As String = "W"
    Private Const strRangeColWResultBun As String = "Z"
    Private Const strRangeColWCompSuu As String = "AC"
    Private Const strRangeColWCompBun As String = "AF"
    Private Const strRangeColMRuikeiSuu As String = "AI"
    Private Const strRangeColMRuikeiBun As String = "AL"
    Private Const strRangeColGRuikeiSuu As String = "AO"
    Private Const strRangeColGRuikeiBun As String = "AR"
    Private Const strRangeColGZansuuSuu As String = "AU"
    Private Const strRangeColGZansuuBun As String = "AX"
    Private Const strRangeColGTassei As String = "BB"
    Private Const strRangeColYRuikeiSuu As String = "BG"
    Private Const strRangeColYRuikeiBun As String = "BJ"
    Private Const strRangeColYZansuuSuu As String = "BM"
    Private Const strRangeColYZansuuBun As String = "BP"
    Private Const strRangeColYTassei As String = "BT"
    Private Const intJRangeDetailColNum As Integer = 69
    ''' <summary>
    ''' Detail rows start at row 12 and span 31 rows; the memo title is at F46 and the memo text is
    ''' on row 47, which is the value of intJRangeRowMemo.
    ''' </summary>
    Private Const intRangeRowDetail As Integer = 12
    Private Const intJRangeDetailRowNum As Integer = 31
    Private Const strJRangeMemoTitle As String = "F46"
    Private Const strJRangeMemo As String = "F47"
    Private Const intJRangeRowMemo As Integer = 47
    Private Const intJRangeMemoColNum As Integer = 69
    Private Const intJRangeMaxX As Integer = 73
    Private Const intJRangeMaxY As Integer = 48
    ''' <summary>
    ''' G layout header row: Date at D5 takes 2 columns (D, E), so WeekDay starts at F5. WeekDay
    ''' also takes 2 columns (F, G), so the subjects start at H5, which is column 8, matching
    ''' intGRangeSubjectCol.
    ''' </summary>
    Private Const strGRangeMonth As String = "D4"
    Private Const strGRangeKumiTeacher As String = "Y4"
    Private Const strGRangeJisuu As String = "AU4"
    Private Const strGRangeDate As String = "D5"
    Private Const strGRangeWeekDay As String = "F5"
    Private Const strGRangeSubject As String = "H5"
    ''' <summary>
    ''' The 31 subject slots of 4 columns each, starting at column 8, end at column 8 + 31×4 − 1 =
    ''' 131, which is EA, the right edge of the Kenin1 range below.
    ''' </summary>
    Private Const intGRangeSubjectCol As Integer = 8
    Private Const intGRangeSubjectColNum As Integer = 31
    Private Const intGRangeRowNum As Integer = 40
    Private Const intGRangeMaxX As Integer = 130
    Private Const intGRangeMaxY As Integer = 44
    Private Const EXCEL_G_DATE_COL_NUM As Integer = 2
    Private Const EXCEL_G_WEEKDAY_COL_NUM As Integer = 2
    Private Const EXCEL_G_SUBJECT_COL_NUM As Integer = 4
    ''' <summary>
    ''' Within each four-column subject slot, the Seisuu and Bunsuu values use offsets 1 and 3.
    ''' </summary>
    Private Const EXCEL_G_SEISUU_COL_POS As Integer = 1
    Private Const EXCEL_G_BUNSUU_COL_POS As Integer = 3
    Private Const EXCEL_G_HD_ROW_NUM As Integer = 3
    Private Const EXCEL_G_MBR_ADD_ROW_NUM As Integer = 2
    Private Const EXCEL_G_GBR_ADD_ROW_NUM As Integer = 2
    ''' <summary>
    ''' G Kenin blocks are 7 columns wide on rows 2 and 3 only, from CS(97) to CY(103) and on
    ''' contiguously to EA(131). Row 2 matches EXCEL_G_KENIN_ROW_POS.
    ''' </summary>
    Private Const strGRangeKenin5T As String = "CS2"
    Private Const strGRangeKenin5L1 As String = "CS2:CY2"
    Private Const strGRangeKenin5L2 As String = "CS3:CY3"
    Private Const strGRangeKenin4T As String = "CZ2"
    Private Const strGRangeKenin4L1 As String = "CZ2:DF2"
    Private Const strGRangeKenin4L2 As String = "CZ3:DF3"
    Private Const strGRangeKenin3T As String = "DG2"
    Private Const strGRangeKenin3L1 As String = "DG2:DM2"
    Private Const strGRangeKenin3L2 As String = "DG3:DM3"
    Private Const strGRangeKenin2T As String = "DN2"
    Private Const strGRangeKenin2L1 As String = "DN2:DT2"
    Private Const strGRangeKenin2L2 As String = "DN3:DT3"
    Private Const strGRangeKenin1T As String = "DU2"
    Private Const strGRangeKenin1L1 As String = "DU2:EA2"
    Private Const strGRangeKenin1L2 As String = "DU3:EA3"
    Private Const EXCEL_G_KENIN_ROW_POS As Integer = 2
    Private Const EXCEL_G_KENIN_NO_HEIGHT As Integer = 6
    ''' <summary>
    ''' T layout has two bands that use the same columns D, F, H, Y and AU. The month band has its
    ''' header on row 4 and data from row 5. The Gakki band has its header on row 46 and data from
    ''' row 47.
    ''' </summary>
    Private Const strTRangeNendoMonth As String = "D4"
    Private Const strTRangeNendoGakki As String = "D46"
    Private Const strTRangeKumiTeacher As String = "Y4"
    Private Const strTRangeJisuuMonth As String = "AU4"
    Private Const strTRangeJisuuGakki As String = "AU46"
    Private Const strTRangeMonth As String = "D5"
    Private Const strTRangeGakki As String = "D47"
    Private Const strTRangeTitleMonth As String = "F5"
    Private Const strTRangeTitleGakki As String = "F47"
    Private Const strTRangeSubjectMonth As String = "H5"
    Private Const strTRangeSubjectGakki As String = "H47"
    ''' <summary>
    ''' Subject slots start at column 8 with 31 slots. The month band is sized at 38 rows and the
    ''' Gakki band at 11, and the sheet extent is 130 by 57.
    ''' </summary>
    Private Const intTRangeSubjectCol As Integer = 8
    Private Const intTRangeSubjectColNum As Integer = 31
    Private Const intTRangeMonthRowNum As Integer = 38
    Private Const intTRangeGakkiRowNum As Integer = 11
    Private Const intTRangeThreeGakkiRow As Integer = 55
    Private Const intTRangeMaxX As Integer = 130
    Private Const intTRangeMaxY As Integer = 57
    ''' <summary>
    ''' Column widths and offsets repeat the G layout: 2 columns for the month/Gakki and title
    ''' cells, 4 per subject, and value offsets 1 and 3.
    ''' </summary>
    Private Const EXCEL_T_MONTH_GAKKI_COL_NUM As Integer = 2
    Private Const EXCEL_T_TITLE_COL_NUM As Integer = 2
    Private Const EXCEL_T_SUBJECT_COL_NUM As Integer = 4
    Private Const EXCEL_T_SEISUU_COL_POS As Integer = 1
    Private Const EXCEL_T_BUNSUU_COL_POS As Integer = 3
    Private Const EXCEL_T_HD_ROW_NUM As Integer = 3
    Private Const EXCEL_T_DT_ROW_NUM As Integer = 3
    ''' <summary>
    ''' T Kenin cells are the same addresses as the G Kenin cells, CS2 through EA3.
    ''' </summary>
    Private Const strTRangeKenin5T As String = "CS2"
    Private Const strTRangeKenin5L1 As String = "CS2:CY2"
    Private Const strTRangeKenin5L2 As String = "CS3:CY3"
    Private Const strTRangeKenin4T As String = "CZ2"
    Private Const strTRangeKenin4L1 As String = "CZ2:DF2"
    Private Const strTRangeKenin4L2 As String = "CZ3:DF3"
    Private Const strTRangeKenin3T As String = "DG2"
    Private Const strTRangeKenin3L1 As String = "DG2:DM2"
    Private Const strTRangeKenin3L2 As String = "DG3:DM3"
    Private Const strTRangeKenin2T As String = "DN2"
    Private Const strTRangeKenin2L1 As String = "DN2:DT2"
    Private Const strTRangeKenin2L2 As String = "DN3:DT3"
    Private Const strTRangeKenin1T As String = "DU2"
    Private Const strTRangeKenin1L1 As String = "DU2:EA2"
    Private Const strTRangeKenin1L2 As String = "DU3:EA3"
    Private Const EXCEL_T_KENIN_ROW_POS As Integer = 2
    Private Const EXCEL_T_KENIN_NO_HEIGHT As Integer = 6
    ''' <summary>
    ''' TS layout mirrors T except in these places: the Gakki Jisuu cell is AU45 rather than AU46,
    ''' and the Gakki title cell is D47, the same cell as strTSRangeGakki. The Gakki band is 5 rows,
    ''' the three-Gakki row is 53, and the sheet extent ends at row 51.
    ''' </summary>
    Private Const strTSRangeNendoMonth As String = "D4"
    Private Const strTSRangeNendoGakki As String = "D46"
    Private Const strTSRangeKumiTeacher As String = "Y4"
    Private Const strTSRangeJisuuMonth As String = "AU4"
    Private Const strTSRangeJisuuGakki As String = "AU45"
    Private Const strTSRangeMonth As String = "D5"
    Private Const strTSRangeGakki As String = "D47"
    Private Const strTSRangeTitleMonth As String = "F5"
    Private Const strTSRangeTitleGakki As String = "D47"
    Private Const strTSRangeSubjectMonth As String = "H5"
    Private Const strTSRangeSubjectGakki As String = "H47"
    Private Const intTSRangeSubjectCol As Integer = 8
    Private Const intTSRangeSubjectColNum As Integer = 31
    Private Const intTSRangeMonthRowNum As Integer = 38
    Private Const intTSRangeGakkiRowNum As Integer = 5
    Private Const intTSRangeThreeGakkiRow As Integer = 53
    Private Const intTSRangeMaxX As Integer = 130
    Private Const intTSRangeMaxY As Integer = 51
    ''' <summary>
    ''' TS column widths and value offsets match the T and G layouts.
    ''' </summary>
    Private Const EXCEL_TS_MONTH_GAKKI_COL_NUM As Integer = 2
    Private Const EXCEL_TS_TITLE_COL_NUM As Integer = 2
    Private Const EXCEL_TS_SUBJECT_COL_NUM As Integer = 4
    Private Const EXCEL_TS_SEISUU_COL_POS As Integer = 1
    Private Const EXCEL_TS_BUNSUU_COL_POS As Integer = 3
    Private Const EXCEL_TS_HD_ROW_NUM As Integer = 3
    Private Const EXCEL_TS_DT_ROW_NUM As Integer = 3
    ''' <summary>
    ''' TS Kenin cells again occupy CS2 to EA3 in 7-column blocks ordered 5 to 1.
    ''' </summary>
    Private Const strTSRangeKenin5T As String = "CS2"
    Private Const strTSRangeKenin5L1 As String = "CS2:CY2"
    Private Const strTSRangeKenin5L2 As String = "CS3:CY3"
    Private Const strTSRangeKenin4T As String = "CZ2"
    Private Const strTSRangeKenin4L1 As String = "CZ2:DF2"
    Private Const strTSRangeKenin4L2 As String = "CZ3:DF3"
    Private Const strTSRangeKenin3T As String = "DG2"
    Private Const strTSRangeKenin3L1 As String = "DG2:DM2"
    Private Const strTSRangeKenin3L2 As String = "DG3:DM3"
    Private Const strTSRangeKenin2T As String = "DN2"
    Private Const strTSRangeKenin2L1 As String = "DN2:DT2"
    Private Const strTSRangeKenin2L2 As String = "DN3:DT3"
    Private Const strTSRangeKenin1T As String = "DU2"
    Private Const strTSRangeKenin1L1 As String = "DU2:EA2"
    Private Const strTSRangeKenin1L2 As String = "DU3:EA3"
    Private Const EXCEL_TS_KENIN_ROW_POS As Integer = 2
    Private Const EXCEL_TS_KENIN_NO_HEIGHT As Integer = 6
    ''' <summary>
    ''' SS layout keeps the month band at rows 4 and 5, moves the Gakki band down to rows 169 and
    ''' 170 with its Jisuu cell at AU160, and sizes the month band at 50 rows.
    ''' </summary>
    Private Const strSSRangeNendoMonth As String = "D4"
    Private Const strSSRangeNendoGakki As String = "D169"
    Private Const strSSRangeKumiTeacher As String = "Y4"
    Private Const strSSRangeJisuuMonth As String = "AU4"
    Private Const strSSRangeJisuuGakki As String = "AU160"
    Private Const strSSRangeMonth As String = "D5"
    Private Const strSSRangeGakki As String = "D170"
    Private Const strSSRangeTitleMonth As String = "F5"
    Private Const strSSRangeTitleGakki As String = "D170"
    Private Const strSSRangeSubjectMonth As String = "H5"
    Private Const strSSRangeSubjectGakki As String = "H170"
    Private Const intSSRangeSubjectCol As Integer = 8
    Private Const intSSRangeSubjectColNum As Integer = 31
    Private Const intSSRangeMonthRowNum As Integer = 50
    Private Const intSSRangeGakkiRowNum As Integer = 5
    ''' <summary>
    ''' The SS sheet extent is 130 by 175, tall enough to include the Gakki band at rows 169 and
    ''' 170.
    ''' </summary>
    Private Const intSSRangeMaxX As Integer = 130
    Private Const intSSRangeMaxY As Integer = 175
    ''' <summary>
    ''' SS column widths and value offsets are the same as in the other month/Gakki layouts.
    ''' </summary>
    Private Const EXCEL_SS_MONTH_GAKKI_COL_NUM As Integer = 2
    Private Const EXCEL_SS_TITLE_COL_NUM As Integer = 2
    Private Const EXCEL_SS_SUBJECT_COL_NUM As Integer = 4
    Private Const EXCEL_SS_SEISUU_COL_POS As Integer = 1
    Private Const EXCEL_SS_BUNSUU_COL_POS As Integer = 3
    Private Const EXCEL_SS_HD_ROW_NUM As Integer = 3
    Private Const EXCEL_SS_DT_ROW_NUM As Integer = 3
    ''' <summary>
    ''' SS Kenin cells repeat the CS2 to EA3 block layout, with row position 2 as in G, T and TS.
    ''' </summary>
    Private Const strSSRangeKenin5T As String = "CS2"
    Private Const strSSRangeKenin5L1 As String = "CS2:CY2"
    Private Const strSSRangeKenin5L2 As String = "CS3:CY3"
    Private Const strSSRangeKenin4T As String = "CZ2"
    Private Const strSSRangeKenin4L1 As String = "CZ2:DF2"
    Private Const strSSRangeKenin4L2 As String = "CZ3:DF3"
    Private Const strSSRangeKenin3T As String = "DG2"
    Private Const strSSRangeKenin3L1 As String = "DG2:DM2"
    Private Const strSSRangeKenin3L2 As String = "DG3:DM3"
    Private Const strSSRangeKenin2T As String = "DN2"
    Private Const strSSRangeKenin2L1 As String = "DN2:DT2"
    Private Const strSSRangeKenin2L2 As String = "DN3:DT3"
    Private Const strSSRangeKenin1T As String = "DU2"
    Private Const strSSRangeKenin1L1 As String = "DU2:EA2"
    Private Const strSSRangeKenin1L2 As String = "DU3:EA3"
    Private Const EXCEL_SS_KENIN_ROW_POS As Integer = 2
    Private Const EXCEL_SS_KENIN_NO_HEIGHT As Integer = 6
#End Region

End Class

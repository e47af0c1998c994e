Partial Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabPrint = New PRJ_Syuuan.HimaTab()
        Me.tpgOne = New System.Windows.Forms.TabPage()
        Me.btnGetPrintSetting1 = New ComControl.ComButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rdbJissi1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbJissi2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbYotei1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbYotei2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbTo1 = New PRJ_Syuuan.WeekComboBox()
        Me.cmbTo2 = New PRJ_Syuuan.WeekComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbFrom1 = New PRJ_Syuuan.WeekComboBox()
        Me.cmbFrom2 = New PRJ_Syuuan.WeekComboBox()
        Me.rdbWeek1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbWeek2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbNow1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbNow2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.pnlFont1 = New System.Windows.Forms.Panel()
        Me.pnlFont = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbSyuuanFont1 = New PRJ_Syuuan.FontSizeComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbMemoFont1 = New PRJ_Syuuan.FontSizeComboBox()
        Me.pnlYosiki = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rdbOkinawa2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbHyojun2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.pnlPaper1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rdbOkinawa1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbHyojun1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbMemo = New PRJ_Syuuan.SyuuanComboBox()
        Me.cmbLayout1 = New PRJ_Syuuan.SyuuanComboBox()
        Me.lblMemo1 = New System.Windows.Forms.Label()
        Me.lblMemoSize = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbPaper4 = New PRJ_Syuuan.SyuuanComboBox()
        Me.cmbPaper1 = New PRJ_Syuuan.SyuuanComboBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbOption1 = New PRJ_Syuuan.SyuuanComboBox()
        Me.chkOption1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkOption2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.cmbOption2 = New PRJ_Syuuan.SyuuanComboBox()
        Me.txtJisuu3 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtJisuu4 = New PRJ_Syuuan.SyuuanEdit()
        Me.edtTeacher1 = New System.Windows.Forms.Label()
        Me.txtSyuuan3 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtSyuuan4 = New PRJ_Syuuan.SyuuanEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkKeninC1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkKeninE1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkKeninB1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkKeninD1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkKeninA1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.rdbTassei = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbZanjisu = New PRJ_Syuuan.SyuuanRadioButton()
        Me.chkChangeColor1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.rdbHun1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbHun2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbHun3 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbBunsu1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbBunsu2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbBunsu3 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.chkKenin1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkKenin2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkKenin3 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtTeacher1 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtTeacher2 = New PRJ_Syuuan.SyuuanEdit()
        Me.SyuuanCheckBox1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkWeekEnd1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtSyuuan1 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtSyuuan2 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkAsa1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtJisuu1 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtJisuu2 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkMinute1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtKumi1 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkMeate1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtMemo1 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkGyoji1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtKeninA1 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkMemo1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtKeninD1 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtKeninC1 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtKeninB1 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtKeninE1 = New PRJ_Syuuan.SyuuanEdit()
        Me.tpgTwo = New System.Windows.Forms.TabPage()
        Me.btnGetPrintSetting2 = New ComControl.ComButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.pnlPaper2 = New System.Windows.Forms.Panel()
        Me.cmbPaper2 = New PRJ_Syuuan.SyuuanComboBox()
        Me.cmbLayout2 = New PRJ_Syuuan.SyuuanComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pnlFont2 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbMemoFont2 = New PRJ_Syuuan.FontSizeComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSyuuanFont2 = New PRJ_Syuuan.FontSizeComboBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComCheckBox3 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ComCheckBox4 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComCheckBox5 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComCheckBox6 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComCheckBox7 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkChangeColor2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.SyuuanCheckBox2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComCheckBox10 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComCheckBox11 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComCheckBox12 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComCheckBox13 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComCheckBox14 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.txtKumi2 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkMemo2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComEdit7 = New PRJ_Syuuan.SyuuanEdit()
        Me.ComEdit2 = New PRJ_Syuuan.SyuuanEdit()
        Me.ComEdit6 = New PRJ_Syuuan.SyuuanEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComEdit5 = New PRJ_Syuuan.SyuuanEdit()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.rdbPage2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbPage1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.ComEdit4 = New PRJ_Syuuan.SyuuanEdit()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.ComCheckBox21 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComCheckBox20 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComEdit3 = New PRJ_Syuuan.SyuuanEdit()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tpgJisuu = New System.Windows.Forms.TabPage()
        Me.btnGetPrintSetting3 = New ComControl.ComButton()
        Me.grpKamoku = New System.Windows.Forms.GroupBox()
        Me.btnAllUnset = New ComControl.ComButton()
        Me.btnAllSet = New ComControl.ComButton()
        Me.chkKamoku1 = New ComControl.ComCheckBox()
        Me.chkKamoku41 = New ComControl.ComCheckBox()
        Me.chkKamoku40 = New ComControl.ComCheckBox()
        Me.chkKamoku39 = New ComControl.ComCheckBox()
        Me.chkKamoku38 = New ComControl.ComCheckBox()
        Me.chkKamoku37 = New ComControl.ComCheckBox()
        Me.chkKamoku36 = New ComControl.ComCheckBox()
        Me.chkKamoku35 = New ComControl.ComCheckBox()
        Me.chkKamoku34 = New ComControl.ComCheckBox()
        Me.chkKamoku33 = New ComControl.ComCheckBox()
        Me.chkKamoku32 = New ComControl.ComCheckBox()
        Me.chkKamoku31 = New ComControl.ComCheckBox()
        Me.chkKamoku30 = New ComControl.ComCheckBox()
        Me.chkKamoku29 = New ComControl.ComCheckBox()
        Me.chkKamoku28 = New ComControl.ComCheckBox()
        Me.chkKamoku27 = New ComControl.ComCheckBox()
        Me.chkKamoku26 = New ComControl.ComCheckBox()
        Me.chkKamoku25 = New ComControl.ComCheckBox()
        Me.chkKamoku24 = New ComControl.ComCheckBox()
        Me.chkKamoku23 = New ComControl.ComCheckBox()
        Me.chkKamoku22 = New ComControl.ComCheckBox()
        Me.chkKamoku21 = New ComControl.ComCheckBox()
        Me.chkKamoku20 = New ComControl.ComCheckBox()
        Me.chkKamoku19 = New ComControl.ComCheckBox()
        Me.chkKamoku18 = New ComControl.ComCheckBox()
        Me.chkKamoku17 = New ComControl.ComCheckBox()
        Me.chkKamoku16 = New ComControl.ComCheckBox()
        Me.chkKamoku15 = New ComControl.ComCheckBox()
        Me.chkKamoku14 = New ComControl.ComCheckBox()
        Me.chkKamoku13 = New ComControl.ComCheckBox()
        Me.chkKamoku12 = New ComControl.ComCheckBox()
        Me.chkKamoku11 = New ComControl.ComCheckBox()
        Me.chkKamoku10 = New ComControl.ComCheckBox()
        Me.chkKamoku9 = New ComControl.ComCheckBox()
        Me.chkKamoku8 = New ComControl.ComCheckBox()
        Me.chkKamoku7 = New ComControl.ComCheckBox()
        Me.chkKamoku6 = New ComControl.ComCheckBox()
        Me.chkKamoku2 = New ComControl.ComCheckBox()
        Me.chkKamoku5 = New ComControl.ComCheckBox()
        Me.chkKamoku3 = New ComControl.ComCheckBox()
        Me.chkKamoku4 = New ComControl.ComCheckBox()
        Me.grpPaper3 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbLayout3 = New PRJ_Syuuan.SyuuanComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbPaper5 = New PRJ_Syuuan.SyuuanComboBox()
        Me.cmbPaper3 = New PRJ_Syuuan.SyuuanComboBox()
        Me.grpJisuu = New System.Windows.Forms.GroupBox()
        Me.pnlHansei = New System.Windows.Forms.Panel()
        Me.chkHansei2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkHansei1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkColor = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkDotoku = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkDate = New PRJ_Syuuan.SyuuanCheckBox()
        Me.pnlZanJisuu = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.ComRadioButton3 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbJisuuType1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.pnlJisuuHyoki = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.pnlKenin = New System.Windows.Forms.Panel()
        Me.ComCheckBox18 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComCheckBox17 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComEdit13 = New PRJ_Syuuan.SyuuanEdit()
        Me.ComCheckBox16 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComEdit14 = New PRJ_Syuuan.SyuuanEdit()
        Me.ComCheckBox2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComEdit15 = New PRJ_Syuuan.SyuuanEdit()
        Me.ComEdit17 = New PRJ_Syuuan.SyuuanEdit()
        Me.ComCheckBox1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.ComEdit16 = New PRJ_Syuuan.SyuuanEdit()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTeacher3 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtKumi3 = New PRJ_Syuuan.SyuuanEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbGaki = New PRJ_Syuuan.SyuuanGakiComboBox()
        Me.cmbTo3 = New PRJ_Syuuan.WeekComboBox()
        Me.cmbFrom3 = New PRJ_Syuuan.WeekComboBox()
        Me.rdbGetudo = New PRJ_Syuuan.SyuuanRadioButton()
        Me.cmbMonth1 = New PRJ_Syuuan.MonthComboBox()
        Me.cmbMonth7 = New PRJ_Syuuan.MonthComboBox()
        Me.cmbMonth5 = New PRJ_Syuuan.MonthComboBox()
        Me.cmbMonth3 = New PRJ_Syuuan.MonthComboBox()
        Me.rdbTuki = New PRJ_Syuuan.SyuuanRadioButton()
        Me.cmbMonth2 = New PRJ_Syuuan.MonthComboBox()
        Me.cmbMonth6 = New PRJ_Syuuan.MonthComboBox()
        Me.cmbMonth4 = New PRJ_Syuuan.MonthComboBox()
        Me.rdbNenkan = New PRJ_Syuuan.SyuuanRadioButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.rdbHansei = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbTangen2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.rdbTangen1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.rdbWeek = New PRJ_Syuuan.SyuuanRadioButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tpgTuusin = New System.Windows.Forms.TabPage()
        Me.grpTangen = New System.Windows.Forms.GroupBox()
        Me.sprKamoku = New PRJ_Syuuan.TusinSpreadA()
        Me.sprKamoku_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprTangen = New PRJ_Syuuan.TusinSpreadB()
        Me.sprTangen_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pnlOption4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbRenkeiWeek2 = New PRJ_Syuuan.WeekComboBox()
        Me.cmbRenkeiWeek1 = New PRJ_Syuuan.WeekComboBox()
        Me.cmbRenkeiGaki = New PRJ_Syuuan.SyuuanGakiComboBox()
        Me.rdbRenkeiRange3 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbRenkeiRange2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbRenkeiRange1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbC4J = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbC4Y = New PRJ_Syuuan.SyuuanRadioButton()
        Me.pnlOption1 = New System.Windows.Forms.Panel()
        Me.txtTuTitle1 = New PRJ_Syuuan.SyuuanEdit()
        Me.SyuuanCheckBox5 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuHoliday1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuGyoji1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuTitle1 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.pnlOption2 = New System.Windows.Forms.Panel()
        Me.cmbTuKugiri2 = New PRJ_Syuuan.SyuuanComboBox()
        Me.SyuuanEdit5 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtTuTitle2 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkTuAsa2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.SyuuanCheckBox3 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuHoliday2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuGyoji2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuYobi2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuKugiri2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuGeko2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuMotimono2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuTitle2 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.pnlOption3 = New System.Windows.Forms.Panel()
        Me.cmbTuKugiri3 = New PRJ_Syuuan.SyuuanComboBox()
        Me.SyuuanEdit6 = New PRJ_Syuuan.SyuuanEdit()
        Me.txtTuTitle3 = New PRJ_Syuuan.SyuuanEdit()
        Me.chkTuTitle3 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuMotimono3 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuKugiri3 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.chkTuYobi3 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.cmbRenkei = New PRJ_Syuuan.SyuuanComboBox()
        Me.rdbTusin4 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.cmbTuWeek = New PRJ_Syuuan.WeekComboBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.rdbTuGyoji2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbTuGyoji1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.cmbTuMonth2 = New PRJ_Syuuan.MonthComboBox()
        Me.cmbTuMonth1 = New PRJ_Syuuan.MonthComboBox()
        Me.rdbTusin3 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbTusin2 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.rdbTusin1 = New PRJ_Syuuan.SyuuanRadioButton()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.SyuuanCheckBox4 = New PRJ_Syuuan.SyuuanCheckBox()
        Me.pnlBottom.SuspendLayout()
        Me.tabPrint.SuspendLayout()
        Me.tpgOne.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.pnlFont1.SuspendLayout()
        Me.pnlFont.SuspendLayout()
        Me.pnlYosiki.SuspendLayout()
        Me.pnlPaper1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.txtJisuu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJisuu4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyuuan3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyuuan4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.txtTeacher1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTeacher2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyuuan1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyuuan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJisuu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJisuu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKumi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKeninA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKeninD1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKeninC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKeninB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKeninE1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgTwo.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.pnlPaper2.SuspendLayout()
        Me.pnlFont2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.txtKumi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.ComEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.ComEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tpgJisuu.SuspendLayout()
        Me.grpKamoku.SuspendLayout()
        Me.grpPaper3.SuspendLayout()
        Me.grpJisuu.SuspendLayout()
        Me.pnlHansei.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlZanJisuu.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.pnlJisuuHyoki.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.pnlKenin.SuspendLayout()
        CType(Me.ComEdit13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEdit16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTeacher3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKumi3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tpgTuusin.SuspendLayout()
        Me.grpTangen.SuspendLayout()
        CType(Me.sprKamoku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKamoku_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTangen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTangen_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.pnlOption4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlOption1.SuspendLayout()
        CType(Me.txtTuTitle1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOption2.SuspendLayout()
        CType(Me.SyuuanEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTuTitle2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOption3.SuspendLayout()
        CType(Me.SyuuanEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTuTitle3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 642)
        Me.pnlBottom.Size = New System.Drawing.Size(1199, 63)
        Me.pnlBottom.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(466, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(619, 16)
        Me.btnClose.TabIndex = 1
        '
        'tabPrint
        '
        Me.tabPrint.Controls.Add(Me.tpgOne)
        Me.tabPrint.Controls.Add(Me.tpgTwo)
        Me.tabPrint.Controls.Add(Me.tpgJisuu)
        Me.tabPrint.Controls.Add(Me.tpgTuusin)
        Me.tabPrint.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabPrint.ItemSize = New System.Drawing.Size(290, 36)
        Me.tabPrint.Location = New System.Drawing.Point(13, 45)
        Me.tabPrint.Name = "tabPrint"
        Me.tabPrint.SelectedIndex = 0
        Me.tabPrint.Size = New System.Drawing.Size(1182, 579)
        Me.tabPrint.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabPrint.TabIndex = 1
        '
        'tpgOne
        '
        Me.tpgOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tpgOne.Controls.Add(Me.btnGetPrintSetting1)
        Me.tpgOne.Controls.Add(Me.GroupBox12)
        Me.tpgOne.Controls.Add(Me.GroupBox13)
        Me.tpgOne.Controls.Add(Me.GroupBox14)
        Me.tpgOne.Controls.Add(Me.GroupBox8)
        Me.tpgOne.ForeColor = System.Drawing.Color.White
        Me.tpgOne.Location = New System.Drawing.Point(4, 40)
        Me.tpgOne.Name = "tpgOne"
        Me.tpgOne.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgOne.Size = New System.Drawing.Size(1174, 535)
        Me.tpgOne.TabIndex = 1
        Me.tpgOne.Text = "週案・時数表をまとめて〇〇"
        '
        'btnGetPrintSetting1
        '
        Me.btnGetPrintSetting1.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetPrintSetting1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnGetPrintSetting1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnGetPrintSetting1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetPrintSetting1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnGetPrintSetting1.ForeColor = System.Drawing.Color.Black
        Me.btnGetPrintSetting1.Location = New System.Drawing.Point(6, 500)
        Me.btnGetPrintSetting1.Name = "btnGetPrintSetting1"
        Me.btnGetPrintSetting1.Size = New System.Drawing.Size(340, 30)
        Me.btnGetPrintSetting1.TabIndex = 43
        Me.btnGetPrintSetting1.Text = "他の先生の印刷・Excel出力の設定を読み込む"
        Me.btnGetPrintSetting1.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel4)
        Me.GroupBox12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(577, 65)
        Me.GroupBox12.TabIndex = 42
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "〇〇の対象"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rdbJissi1)
        Me.Panel4.Controls.Add(Me.rdbYotei1)
        Me.Panel4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(12, 21)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(244, 28)
        Me.Panel4.TabIndex = 0
        '
        'rdbJissi1
        '
        Me.rdbJissi1.AutoSize = True
        Me.rdbJissi1.Location = New System.Drawing.Point(89, 5)
        Me.rdbJissi1.Name = "rdbJissi1"
        Me.rdbJissi1.Size = New System.Drawing.Size(53, 17)
        Me.rdbJissi1.TabIndex = 1
        Me.rdbJissi1.TabStop = True
        Me.rdbJissi1.Text = "実施"
        Me.rdbJissi1.UseVisualStyleBackColor = True
        Me.rdbJissi1.値連携１ = Me.rdbJissi2
        Me.rdbJissi1.格納場所 = "印刷の実施"
        '
        'rdbJissi2
        '
        Me.rdbJissi2.AutoSize = True
        Me.rdbJissi2.Location = New System.Drawing.Point(89, 5)
        Me.rdbJissi2.Name = "rdbJissi2"
        Me.rdbJissi2.Size = New System.Drawing.Size(53, 17)
        Me.rdbJissi2.TabIndex = 0
        Me.rdbJissi2.TabStop = True
        Me.rdbJissi2.Text = "実施"
        Me.rdbJissi2.UseVisualStyleBackColor = True
        Me.rdbJissi2.値連携１ = Me.rdbJissi1
        '
        'rdbYotei1
        '
        Me.rdbYotei1.AutoSize = True
        Me.rdbYotei1.Location = New System.Drawing.Point(5, 5)
        Me.rdbYotei1.Name = "rdbYotei1"
        Me.rdbYotei1.Size = New System.Drawing.Size(53, 17)
        Me.rdbYotei1.TabIndex = 0
        Me.rdbYotei1.TabStop = True
        Me.rdbYotei1.Text = "予定"
        Me.rdbYotei1.UseVisualStyleBackColor = True
        Me.rdbYotei1.値連携１ = Me.rdbYotei2
        Me.rdbYotei1.格納場所 = "印刷の予定"
        '
        'rdbYotei2
        '
        Me.rdbYotei2.AutoSize = True
        Me.rdbYotei2.Location = New System.Drawing.Point(5, 5)
        Me.rdbYotei2.Name = "rdbYotei2"
        Me.rdbYotei2.Size = New System.Drawing.Size(53, 17)
        Me.rdbYotei2.TabIndex = 0
        Me.rdbYotei2.TabStop = True
        Me.rdbYotei2.Text = "予定"
        Me.rdbYotei2.UseVisualStyleBackColor = True
        Me.rdbYotei2.値連携１ = Me.rdbYotei1
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Panel3)
        Me.GroupBox13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(6, 79)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(577, 100)
        Me.GroupBox13.TabIndex = 42
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "〇〇の対象期間"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbTo1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.cmbFrom1)
        Me.Panel3.Controls.Add(Me.rdbWeek1)
        Me.Panel3.Controls.Add(Me.rdbNow1)
        Me.Panel3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel3.ForeColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(12, 23)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(562, 64)
        Me.Panel3.TabIndex = 1
        '
        'cmbTo1
        '
        Me.cmbTo1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTo1.FirstBrank = False
        Me.cmbTo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTo1.FormattingEnabled = True
        Me.cmbTo1.ItemHeight = 18
        Me.cmbTo1.Location = New System.Drawing.Point(346, 29)
        Me.cmbTo1.Name = "cmbTo1"
        Me.cmbTo1.P_CL = Nothing
        Me.cmbTo1.P_READONLY = False
        Me.cmbTo1.P_YJ = CType(0US, UShort)
        Me.cmbTo1.SelectedValue = Nothing
        Me.cmbTo1.Size = New System.Drawing.Size(208, 24)
        Me.cmbTo1.TabIndex = 3
        Me.cmbTo1.Value = ""
        Me.cmbTo1.値連携 = Me.cmbTo2
        '
        'cmbTo2
        '
        Me.cmbTo2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTo2.Enabled = False
        Me.cmbTo2.FirstBrank = False
        Me.cmbTo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTo2.FormattingEnabled = True
        Me.cmbTo2.ItemHeight = 18
        Me.cmbTo2.Location = New System.Drawing.Point(345, 29)
        Me.cmbTo2.Name = "cmbTo2"
        Me.cmbTo2.P_CL = Nothing
        Me.cmbTo2.P_READONLY = False
        Me.cmbTo2.P_YJ = CType(0US, UShort)
        Me.cmbTo2.SelectedValue = Nothing
        Me.cmbTo2.Size = New System.Drawing.Size(208, 24)
        Me.cmbTo2.TabIndex = 206
        Me.cmbTo2.Value = ""
        Me.cmbTo2.値連携 = Me.cmbTo1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(324, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 14)
        Me.Label4.TabIndex = 205
        Me.Label4.Text = "～"
        '
        'cmbFrom1
        '
        Me.cmbFrom1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbFrom1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrom1.FirstBrank = False
        Me.cmbFrom1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbFrom1.FormattingEnabled = True
        Me.cmbFrom1.ItemHeight = 18
        Me.cmbFrom1.Location = New System.Drawing.Point(114, 29)
        Me.cmbFrom1.Name = "cmbFrom1"
        Me.cmbFrom1.P_CL = Nothing
        Me.cmbFrom1.P_READONLY = False
        Me.cmbFrom1.P_YJ = CType(0US, UShort)
        Me.cmbFrom1.SelectedValue = Nothing
        Me.cmbFrom1.Size = New System.Drawing.Size(208, 24)
        Me.cmbFrom1.TabIndex = 2
        Me.cmbFrom1.Value = ""
        Me.cmbFrom1.値連携 = Me.cmbFrom2
        '
        'cmbFrom2
        '
        Me.cmbFrom2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbFrom2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrom2.Enabled = False
        Me.cmbFrom2.FirstBrank = False
        Me.cmbFrom2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbFrom2.FormattingEnabled = True
        Me.cmbFrom2.ItemHeight = 18
        Me.cmbFrom2.Location = New System.Drawing.Point(114, 29)
        Me.cmbFrom2.Name = "cmbFrom2"
        Me.cmbFrom2.P_CL = Nothing
        Me.cmbFrom2.P_READONLY = False
        Me.cmbFrom2.P_YJ = CType(0US, UShort)
        Me.cmbFrom2.SelectedValue = Nothing
        Me.cmbFrom2.Size = New System.Drawing.Size(208, 24)
        Me.cmbFrom2.TabIndex = 204
        Me.cmbFrom2.Value = ""
        Me.cmbFrom2.値連携 = Me.cmbFrom1
        '
        'rdbWeek1
        '
        Me.rdbWeek1.AutoSize = True
        Me.rdbWeek1.Checked = True
        Me.rdbWeek1.Location = New System.Drawing.Point(5, 32)
        Me.rdbWeek1.Name = "rdbWeek1"
        Me.rdbWeek1.Size = New System.Drawing.Size(109, 17)
        Me.rdbWeek1.TabIndex = 1
        Me.rdbWeek1.TabStop = True
        Me.rdbWeek1.Text = "週の範囲指定"
        Me.rdbWeek1.UseVisualStyleBackColor = True
        Me.rdbWeek1.使用可否連携１ = Me.cmbFrom1
        Me.rdbWeek1.使用可否連携２ = Me.cmbTo1
        Me.rdbWeek1.値連携１ = Me.rdbWeek2
        '
        'rdbWeek2
        '
        Me.rdbWeek2.AutoSize = True
        Me.rdbWeek2.Checked = True
        Me.rdbWeek2.Location = New System.Drawing.Point(5, 32)
        Me.rdbWeek2.Name = "rdbWeek2"
        Me.rdbWeek2.Size = New System.Drawing.Size(109, 17)
        Me.rdbWeek2.TabIndex = 1
        Me.rdbWeek2.TabStop = True
        Me.rdbWeek2.Text = "週の範囲指定"
        Me.rdbWeek2.UseVisualStyleBackColor = True
        Me.rdbWeek2.使用可否連携１ = Me.cmbFrom2
        Me.rdbWeek2.使用可否連携２ = Me.cmbTo2
        Me.rdbWeek2.値連携１ = Me.rdbWeek1
        '
        'rdbNow1
        '
        Me.rdbNow1.AutoSize = True
        Me.rdbNow1.Location = New System.Drawing.Point(5, 5)
        Me.rdbNow1.Name = "rdbNow1"
        Me.rdbNow1.Size = New System.Drawing.Size(123, 17)
        Me.rdbNow1.TabIndex = 0
        Me.rdbNow1.Text = "現在表示中の週"
        Me.rdbNow1.UseVisualStyleBackColor = True
        Me.rdbNow1.値連携１ = Me.rdbNow2
        '
        'rdbNow2
        '
        Me.rdbNow2.AutoSize = True
        Me.rdbNow2.Location = New System.Drawing.Point(5, 5)
        Me.rdbNow2.Name = "rdbNow2"
        Me.rdbNow2.Size = New System.Drawing.Size(123, 17)
        Me.rdbNow2.TabIndex = 0
        Me.rdbNow2.Text = "現在表示中の週"
        Me.rdbNow2.UseVisualStyleBackColor = True
        Me.rdbNow2.値連携１ = Me.rdbNow1
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.pnlFont1)
        Me.GroupBox14.Controls.Add(Me.pnlPaper1)
        Me.GroupBox14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(6, 186)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(577, 297)
        Me.GroupBox14.TabIndex = 42
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "〇〇形式"
        '
        'pnlFont1
        '
        Me.pnlFont1.Controls.Add(Me.pnlFont)
        Me.pnlFont1.Controls.Add(Me.pnlYosiki)
        Me.pnlFont1.Location = New System.Drawing.Point(15, 146)
        Me.pnlFont1.Name = "pnlFont1"
        Me.pnlFont1.Size = New System.Drawing.Size(502, 125)
        Me.pnlFont1.TabIndex = 3
        '
        'pnlFont
        '
        Me.pnlFont.Controls.Add(Me.Label9)
        Me.pnlFont.Controls.Add(Me.Label11)
        Me.pnlFont.Controls.Add(Me.cmbSyuuanFont1)
        Me.pnlFont.Controls.Add(Me.Label10)
        Me.pnlFont.Controls.Add(Me.cmbMemoFont1)
        Me.pnlFont.Location = New System.Drawing.Point(3, 30)
        Me.pnlFont.Name = "pnlFont"
        Me.pnlFont.Size = New System.Drawing.Size(317, 85)
        Me.pnlFont.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(2, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "・フォントサイズ"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(26, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "メモ："
        '
        'cmbSyuuanFont1
        '
        Me.cmbSyuuanFont1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSyuuanFont1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyuuanFont1.FirstBrank = False
        Me.cmbSyuuanFont1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSyuuanFont1.ForeColor = System.Drawing.Color.Black
        Me.cmbSyuuanFont1.FormattingEnabled = True
        Me.cmbSyuuanFont1.ItemHeight = 18
        Me.cmbSyuuanFont1.Location = New System.Drawing.Point(81, 23)
        Me.cmbSyuuanFont1.Name = "cmbSyuuanFont1"
        Me.cmbSyuuanFont1.SelectedValue = 0!
        Me.cmbSyuuanFont1.Size = New System.Drawing.Size(73, 24)
        Me.cmbSyuuanFont1.TabIndex = 4
        Me.cmbSyuuanFont1.Value = ""
        Me.cmbSyuuanFont1.格納場所 = "週案フォントサイズ"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(26, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "週案："
        '
        'cmbMemoFont1
        '
        Me.cmbMemoFont1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMemoFont1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMemoFont1.FirstBrank = False
        Me.cmbMemoFont1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMemoFont1.ForeColor = System.Drawing.Color.Black
        Me.cmbMemoFont1.FormattingEnabled = True
        Me.cmbMemoFont1.ItemHeight = 18
        Me.cmbMemoFont1.Location = New System.Drawing.Point(81, 52)
        Me.cmbMemoFont1.Name = "cmbMemoFont1"
        Me.cmbMemoFont1.SelectedValue = 0!
        Me.cmbMemoFont1.Size = New System.Drawing.Size(73, 24)
        Me.cmbMemoFont1.TabIndex = 5
        Me.cmbMemoFont1.Value = ""
        Me.cmbMemoFont1.格納場所 = "メモフォントサイズ"
        '
        'pnlYosiki
        '
        Me.pnlYosiki.Controls.Add(Me.Label8)
        Me.pnlYosiki.Controls.Add(Me.rdbOkinawa2)
        Me.pnlYosiki.Controls.Add(Me.rdbHyojun2)
        Me.pnlYosiki.Location = New System.Drawing.Point(3, 1)
        Me.pnlYosiki.Name = "pnlYosiki"
        Me.pnlYosiki.Size = New System.Drawing.Size(478, 29)
        Me.pnlYosiki.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(2, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "・出力様式："
        '
        'rdbOkinawa2
        '
        Me.rdbOkinawa2.AutoSize = True
        Me.rdbOkinawa2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOkinawa2.ForeColor = System.Drawing.Color.Black
        Me.rdbOkinawa2.Location = New System.Drawing.Point(222, 7)
        Me.rdbOkinawa2.Name = "rdbOkinawa2"
        Me.rdbOkinawa2.Size = New System.Drawing.Size(81, 17)
        Me.rdbOkinawa2.TabIndex = 0
        Me.rdbOkinawa2.TabStop = True
        Me.rdbOkinawa2.Text = "沖縄県版"
        Me.rdbOkinawa2.UseVisualStyleBackColor = True
        Me.rdbOkinawa2.オンの値 = 1
        Me.rdbOkinawa2.格納場所 = "沖縄"
        '
        'rdbHyojun2
        '
        Me.rdbHyojun2.AutoSize = True
        Me.rdbHyojun2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbHyojun2.ForeColor = System.Drawing.Color.Black
        Me.rdbHyojun2.Location = New System.Drawing.Point(125, 7)
        Me.rdbHyojun2.Name = "rdbHyojun2"
        Me.rdbHyojun2.Size = New System.Drawing.Size(67, 17)
        Me.rdbHyojun2.TabIndex = 0
        Me.rdbHyojun2.TabStop = True
        Me.rdbHyojun2.Text = "標準版"
        Me.rdbHyojun2.UseVisualStyleBackColor = True
        Me.rdbHyojun2.格納場所 = "沖縄"
        '
        'pnlPaper1
        '
        Me.pnlPaper1.Controls.Add(Me.Label7)
        Me.pnlPaper1.Controls.Add(Me.rdbOkinawa1)
        Me.pnlPaper1.Controls.Add(Me.rdbHyojun1)
        Me.pnlPaper1.Controls.Add(Me.Label12)
        Me.pnlPaper1.Controls.Add(Me.cmbMemo)
        Me.pnlPaper1.Controls.Add(Me.cmbLayout1)
        Me.pnlPaper1.Controls.Add(Me.lblMemo1)
        Me.pnlPaper1.Controls.Add(Me.lblMemoSize)
        Me.pnlPaper1.Controls.Add(Me.Label13)
        Me.pnlPaper1.Controls.Add(Me.cmbPaper4)
        Me.pnlPaper1.Controls.Add(Me.cmbPaper1)
        Me.pnlPaper1.Location = New System.Drawing.Point(15, 19)
        Me.pnlPaper1.Name = "pnlPaper1"
        Me.pnlPaper1.Size = New System.Drawing.Size(508, 118)
        Me.pnlPaper1.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "・印刷様式："
        '
        'rdbOkinawa1
        '
        Me.rdbOkinawa1.AutoSize = True
        Me.rdbOkinawa1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOkinawa1.ForeColor = System.Drawing.Color.Black
        Me.rdbOkinawa1.Location = New System.Drawing.Point(224, 4)
        Me.rdbOkinawa1.Name = "rdbOkinawa1"
        Me.rdbOkinawa1.Size = New System.Drawing.Size(81, 17)
        Me.rdbOkinawa1.TabIndex = 0
        Me.rdbOkinawa1.TabStop = True
        Me.rdbOkinawa1.Text = "沖縄県版"
        Me.rdbOkinawa1.UseVisualStyleBackColor = True
        Me.rdbOkinawa1.オンの値 = 1
        Me.rdbOkinawa1.格納場所 = "沖縄"
        '
        'rdbHyojun1
        '
        Me.rdbHyojun1.AutoSize = True
        Me.rdbHyojun1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbHyojun1.ForeColor = System.Drawing.Color.Black
        Me.rdbHyojun1.Location = New System.Drawing.Point(127, 4)
        Me.rdbHyojun1.Name = "rdbHyojun1"
        Me.rdbHyojun1.Size = New System.Drawing.Size(67, 17)
        Me.rdbHyojun1.TabIndex = 0
        Me.rdbHyojun1.TabStop = True
        Me.rdbHyojun1.Text = "標準版"
        Me.rdbHyojun1.UseVisualStyleBackColor = True
        Me.rdbHyojun1.格納場所 = "沖縄"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "・用紙サイズ："
        '
        'cmbMemo
        '
        Me.cmbMemo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMemo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMemo.FirstBrank = False
        Me.cmbMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMemo.ForeColor = System.Drawing.Color.Black
        Me.cmbMemo.FormattingEnabled = True
        Me.cmbMemo.ItemHeight = 18
        Me.cmbMemo.Items.AddRange(New Object() {"小", "大"})
        Me.cmbMemo.Location = New System.Drawing.Point(127, 85)
        Me.cmbMemo.Name = "cmbMemo"
        Me.cmbMemo.Size = New System.Drawing.Size(73, 24)
        Me.cmbMemo.TabIndex = 4
        Me.cmbMemo.Value = ""
        Me.cmbMemo.格納場所 = "週案メモ欄サイズ"
        '
        'cmbLayout1
        '
        Me.cmbLayout1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbLayout1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLayout1.FirstBrank = False
        Me.cmbLayout1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLayout1.ForeColor = System.Drawing.Color.Black
        Me.cmbLayout1.FormattingEnabled = True
        Me.cmbLayout1.ItemHeight = 18
        Me.cmbLayout1.Location = New System.Drawing.Point(127, 56)
        Me.cmbLayout1.Name = "cmbLayout1"
        Me.cmbLayout1.Size = New System.Drawing.Size(73, 24)
        Me.cmbLayout1.TabIndex = 3
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class

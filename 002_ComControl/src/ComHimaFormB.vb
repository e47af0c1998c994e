''' <summary>
''' 週案の全画面の基本形。タイトル帯の閉じる (戻る)・キャンセル・Excel ボタン、教科の枠 (picSubject1-9)
''' と教科コンボ・印刷ボタン、内容を置く pnlFill を持つ。表示時に ModuleInitialize を呼ぶ。
''' </summary>
Public Class ComHimaFormB
    Inherits ComHimaForm

    Public Enum 印刷種類
        表示
        非表示
    End Enum

    Public Enum 学期種類
        なし
        年間
    End Enum

    Public Enum 学級種類
        学校の全クラス
        全て
    End Enum

    Public Enum クローズ種類
        戻る_メニューに戻る
        戻る
    End Enum

    Public Enum 教科フレーム種類
        使用
        未使用
    End Enum

    ''' <summary>先生の週案の設定</summary>
    Public Property C_TCN As ComTeacher.TCN
    ''' <summary>先生 (学級) の週案データ</summary>
    Public Property C_CL As ComClass.CL

    Protected Friend WithEvents btnClose As ComHimaButton
    Protected Friend WithEvents btnCancel As ComHimaButton
    Protected Friend WithEvents btnExcel As ComHimaButton
    Protected Friend WithEvents btnPrint As ComHimaButton
    Protected Friend WithEvents pnlBase As Panel
    Protected Friend WithEvents pnlFill As Panel
    Protected Friend WithEvents cmbSubject As ComHimaCombobox
    Protected Friend WithEvents picSubject1, picSubject2, picSubject3, picSubject4, picSubject5, picSubject6, picSubject7, picSubject8, picSubject9 As ComHimaPicture

    Public Sub New()
        ' The three title buttons are right-aligned in the band with 10-pixel gaps: Excel at
        ' 719–844, Cancel at 854–979, Close at 989–1124.
        btnClose = New ComHimaButton With {.Name = "btnClose", .ImageName = "メニューに戻る", .Location = New Point(989, 12), .Size = New Size(135, 36)}
        btnCancel = New ComHimaButton With {.Name = "btnCancel", .ImageName = "ポップアップキャンセル", .Location = New Point(854, 12), .Size = New Size(125, 36), .Visible = False}
        btnExcel = New ComHimaButton With {.Name = "btnExcel", .ImageName = "B_Excel出力", .Location = New Point(719, 12), .Size = New Size(125, 36)}
        pnlTitle.Controls.AddRange({btnClose, btnCancel, btnExcel})

        ' pnlBase starts at y 64, just below the 58-pixel title band.
        pnlBase = New Panel With {.Name = "pnlBase", .Location = New Point(11, 64), .Size = New Size(1118, 620)}
        cmbSubject = New ComHimaCombobox With {.Name = "cmbSubject", .Location = New Point(32, 7), .Size = New Size(200, 28), .Visible = False}
        btnPrint = New ComHimaButton With {.Name = "btnPrint", .ImageName = "B_印刷", .Location = New Point(1002, 7), .Size = New Size(100, 34)}
        pnlFill = New Panel With {.Name = "pnlFill", .Location = New Point(13, 47), .Size = New Size(1092, 560)}
        ' 枠: 1 2 3 / 4 9 5 / 6 7 8
        picSubject1 = Frame(0, 0, 33, 47) : picSubject2 = Frame(33, 0, 1052, 47) : picSubject3 = Frame(1085, 0, 33, 47)
        ' The frames form a 3 by 3 grid. Its columns (0–33, 33–1085, 1085–1118) and rows (0–47,
        ' 47–573, 573–620) exactly cover pnlBase's 1118 by 620 area.
        picSubject4 = Frame(0, 47, 33, 526) : picSubject9 = Frame(33, 47, 1052, 526) : picSubject5 = Frame(1085, 47, 33, 526)
        picSubject6 = Frame(0, 573, 33, 47) : picSubject7 = Frame(33, 573, 1052, 47) : picSubject8 = Frame(1085, 573, 33, 47)
        ' Only the centre frame is white; the eight edge frames keep the colour set by Frame.
        picSubject9.BackColor = Color.White
        ' These are added before the frames, so pnlFill, cmbSubject and btnPrint come first in the
        ' z-order and are drawn on top of the frames they overlap.
        pnlBase.Controls.AddRange({pnlFill, cmbSubject, btnPrint})
        pnlBase.Controls.AddRange({picSubject1, picSubject2, picSubject3, picSubject4, picSubject5, picSubject6, picSubject7, picSubject8, picSubject9})
        Me.Controls.Add(pnlBase)
    End Sub

    Private Shared Function Frame(x As Integer, y As Integer, w As Integer, h As Integer) As ComHimaPicture
        ' Every frame gets the same fill colour and keeps the StretchImage sizing from the
        ' ComHimaPicture constructor.
        Return New ComHimaPicture With {.Location = New Point(x, y), .Size = New Size(w, h), .BackColor = Color.FromArgb(255, 204, 153)}
    End Function

    ''' <summary>Excel 出力ボタンを出すか</summary>
    Public Property EXCELボタン As Boolean
        Get
            Return btnExcel.Visible
        End Get
        Set(value As Boolean)
            btnExcel.Visible = value
        End Set
    End Property

    Private _印刷ボタン As 印刷種類 = 印刷種類.表示
    Public Property 印刷ボタン As 印刷種類
        Get
            Return _印刷ボタン
        End Get
        Set(value As 印刷種類)
            _印刷ボタン = value
            ' Only 表示 shows the print button.
            btnPrint.Visible = (value = 印刷種類.表示)
        End Set
    End Property

    Private _戻るボタン As クローズ種類 = クローズ種類.戻る_メニューに戻る
    Public Property 戻るボタン As クローズ種類
        Get
            Return _戻るボタン
        End Get
        Set(value As クローズ種類)
            _戻るボタン = value
            ' Only the button image changes; a click still goes through OnCloseButton.
            btnClose.ImageName = If(value = クローズ種類.戻る, "戻る", "メニューに戻る")
        End Set
    End Property

    Public Property 教科コンボ使用 As Boolean
        Get
            Return cmbSubject.Visible
        End Get
        Set(value As Boolean)
            cmbSubject.Visible = value
        End Set
    End Property

    Private _教科フレーム As 教科フレーム種類 = 教科フレーム種類.使用
    Public Property 教科フレーム As 教科フレーム種類
        Get
            Return _教科フレーム
        End Get
        Set(value As 教科フレーム種類)
            _教科フレーム = value
            ' All nine frames are shown or hidden together; 使用 shows them.
            For Each p In {picSubject1, picSubject2, picSubject3, picSubject4, picSubject5, picSubject6, picSubject7, picSubject8, picSubject9}
                p.Visible = (value = 教科フレーム種類.使用)
            Next
        End Set
    End Property

    Public Property 学期コンボ種類 As 学期種類 = 学期種類.なし
    Public Property 学級コンボ使用 As Boolean = False
    ''' <summary>メニューから開く子画面か</summary>
    Public Property IsSubDialog As Boolean = False
    ''' <summary>画面いっぱいに表示する</summary>
    Public Property 全面使用 As Boolean = False

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' Maximising before the base OnLoad means the window already has its final size when Load
        ' handlers and ModuleInitialize run.
        If 全面使用 Then Me.WindowState = FormWindowState.Maximized
        MyBase.OnLoad(e)
        ' Skipped in the designer so the per-screen start-up code does not run at design time. At
        ' run time it runs after the Load event handlers.
        If Not Me.DesignMode Then ModuleInitialize()
    End Sub

    ''' <summary>画面ごとの初期処理 (表示の直前)。</summary>
    Protected Overridable Sub ModuleInitialize()
    End Sub

    ''' <summary>閉じる (戻る) ボタン。True を返すと画面を閉じる。</summary>
    Protected Overridable Function OnCloseButton() As Boolean
        ' The default lets the window close; an override returns False to keep it open.
        Return True
    End Function

    ''' <summary>印刷ボタン。</summary>
    Protected Overridable Sub OnPrintButton()
    End Sub

    ''' <summary>Excel 出力ボタン。</summary>
    Protected Overridable Sub OnExcelButton()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The window closes only when OnCloseButton returns True.
        If OnCloseButton() Then Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        OnPrintButton()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        OnExcelButton()
    End Sub

End Class

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の設定 (学期と週)。
    ''' </summary>
    Public Class TCN
        Public Property L_TC_PERIOD As LIST_TC_PERIOD
        Public Property L_TC_PERIOD_WEEK As LIST_TC_PERIOD_WEEK
        ''' <summary>教科書の単元の学期 (Reload で読む)</summary>
        Public Property L_TC_KYOUKASHO_TANGEN As New LIST_TC_KYOUKASHO_TANGEN
        ''' <summary>週案の行の設定、道徳の教材 (週案の作成が開くときに読む)</summary>
        Public Property L_TC_PLANS As LIST_TC_PLANS
        Public Property L_TC_DOTOKU_TANGEN As LIST_TC_DOTOKU_TANGEN
        ''' <summary>学年のカテゴリーと、その教科書の単元との結び付き</summary>
        Public Property L_TC_BUNRUI_KOMOKU As LIST_TC_BUNRUI_KOMOKU
        Public Property L_TC_KYOKASHO_BUNRUI_KOMOKU As LIST_TC_KYOKASHO_BUNRUI_KOMOKU

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            L_TC_PERIOD = New LIST_TC_PERIOD(prmDB, prmTeacherId)
            L_TC_PERIOD_WEEK = New LIST_TC_PERIOD_WEEK(prmDB, prmTeacherId, L_TC_PERIOD.LIST(0))
            L_TC_BUNRUI_KOMOKU = New LIST_TC_BUNRUI_KOMOKU(prmDB, prmTeacherId)
            L_TC_KYOKASHO_BUNRUI_KOMOKU = New LIST_TC_KYOKASHO_BUNRUI_KOMOKU(prmDB, prmTeacherId)
        End Sub

        ''' <summary>週案の作成の分: 学期と週に加えて、週案の行の設定、道徳の教材、選んだ教科書の単元を読む (prmDB は接続済み)。</summary>
        Public Sub New(ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO, ByVal prmDB As ComLib.DB.clsDB, ByVal prmSY As ComSys.SY, ByVal prmTC As TC,
                       ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prm1 As Boolean, ByVal prm2 As Boolean)
            Me.New(prmDB, prmTeacherId)
            L_TC_PLANS = New LIST_TC_PLANS(prmDB, prmTeacherId)
            L_TC_DOTOKU_TANGEN = New LIST_TC_DOTOKU_TANGEN(prmDB, prmTeacherId)
            L_TC_KYOUKASHO_TANGEN.LoadKyokasho(prmDB, prmTeacherId)
        End Sub
    End Class

End Namespace

Namespace Global.ComShare.CS

    ''' <summary>
    ''' 共通の定数。
    ''' </summary>
    Public Class clsCst

        ''' <summary>画面 (機能) の番号</summary>
        Public Enum メニューNO
            週案 = 1
            周案の作成 = 1
            週案時数表 = 2
            全校学習活動 = 3
            勤務校設定 = 4
        End Enum

    End Class

End Namespace

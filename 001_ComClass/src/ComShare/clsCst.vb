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

        ''' <summary>先生区分 (M_TEACHER.TeacherKbn)</summary>
        Public Enum 先生区分
            学級担任 = 1
            T_FIV_KBN_学担 = 1
            全校 = 9
            T_FIV_KBN_全校 = 9
        End Enum

    End Class

    Public Module InputCharTypeExtend

        ''' <summary>区分の値を、データベースに持つ文字列にする。</summary>
        <Runtime.CompilerServices.Extension()>
        Public Function ToID(ByVal prmValue As [Enum]) As String
            Return Convert.ToInt32(prmValue).ToString()
        End Function

    End Module

End Namespace

''' <summary>
''' 年間指導計画からの読込 (F_TukiJisu の btnNenkanSido から。ボタンはどのモードでも出さない)。
''' 呼び出し元が使うものだけを持つ。年間指導計画は週案とは別のプログラムで、そのデータはここに無いので、
''' DataImport は何も読まずに False を返す (呼び出し元は画面をそのままにする)。
''' </summary>
Public Class F_NenkanSidoRead
    Inherits ComControl.ComHimaSubFormA

    Public Property C_TCN As ComTeacher.TCN
    Public Property C_CL As ComClass.CL
    Public Property P_FX As ComTangen.FX

    ''' <summary>年間指導計画の時間割と標準時数を C_CL に読み込む。読み込んだら True。</summary>
    Public Function DataImport() As Boolean
        Return False
    End Function

End Class

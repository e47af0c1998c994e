Namespace Global.ComShare.GL

    ''' <summary>
    ''' 起動中の利用者と画面の共通情報。
    ''' </summary>
    Public Module clsGlobal
        ''' <summary>年度 (4月始まり)</summary>
        Public G_Nendo As Integer = -1
        ''' <summary>学年</summary>
        Public G_Nen As Integer = -1
        ''' <summary>学期</summary>
        Public G_Gaki As Integer = -1
        ''' <summary>
        ''' Module fields are shared by the whole process; they are set once the user is chosen.
        ''' </summary>
        Public G_TeacherId As String = String.Empty
        ''' <summary>先生区分 (clsCst.先生区分 の ToID)</summary>
        Public G_TeacherKbn As String = String.Empty
        Public G_ClassId As String = String.Empty
        ''' <summary>
        ''' A non-empty value makes CL.LoadData read the child week plan instead of the class plan.
        ''' </summary>
        Public G_JidoId As String = String.Empty
        ''' <summary>クラス区分</summary>
        Public G_ClassKbn As String = String.Empty
        ''' <summary>選択中の教科コード</summary>
        Public G_SubjectCd As Integer = 0
        ''' <summary>サポート動画・手順書・お問い合わせのページ</summary>
        Public G_MovieUrl As String = String.Empty
        ''' <summary>
        ''' The guide and inquiry pages are kept as strings here and are filled in elsewhere.
        ''' </summary>
        Public G_GuideUrl As String = String.Empty
        Public G_ToiawaseUrl As String = String.Empty
    End Module

    ''' <summary>
    ''' データファイル等の場所。
    ''' </summary>
    Public Class Path
        ''' <summary>学校のデータファイル</summary>
        Public Shared Property P_ORIGINALDB As String = String.Empty
        ''' <summary>固定マスタのデータファイル</summary>
        Public Shared Property P_FixPass As String = String.Empty
        ''' <summary>よくある質問のページ (HTML)</summary>
        Public Shared Property P_FAQ As String = String.Empty
    End Class

End Namespace

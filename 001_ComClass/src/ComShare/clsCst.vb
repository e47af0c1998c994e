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
            ''' <summary>
            ''' Several names share one value. ToID returns the same string for each alias; for
            ''' example, 学級担任, 先生, Tannin and 時間割用 all give "1".
            ''' </summary>
            T_FIV_KBN_学担 = 1
            全校 = 9
            ''' <summary>
            ''' 全校 and this alias both become "9" in the database.
            ''' </summary>
            T_FIV_KBN_全校 = 9
            先生 = 1
            ''' <summary>
            ''' Different names with the same value cannot be told apart once they are stored.
            ''' </summary>
            Tannin = 1
            ''' <summary>自分の学級の時間割を作る先生 (学級担任)</summary>
            時間割用 = 1
            ''' <summary>学級を持たない先生 (専科)</summary>
            一般教員 = 2
            ''' <summary>専科 (科目の学年で単元を引く)</summary>
            Teacher = 2
            ''' <summary>校長・教頭など: 週案の作成で学校のどの学級の週案も見る (全校)</summary>
            管理職 = 3
            事務職員 = 4
            事務 = 4
            ''' <summary>学年の先生 (学級のコンボを出さない)</summary>
            レベル = 5
            科目担任 = 2
        End Enum

        ''' <summary>学期制 (M_PERIOD.Gakisei、固定マスタ SY_GAKI の学期の名前の組)</summary>
        Public Enum 学期制
            三学期制 = 1
            ''' <summary>前期・後期</summary>
            二学期 = 2
            三学期3学期 = 3
        End Enum

        ''' <summary>強調するタイトルの背景 (週案の作成の予定の見出し)</summary>
        Public Shared ReadOnly Color_強調タイトルベース As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 236, 204)

        ''' <summary>選択する一覧 (使用選択) の罫線</summary>
        Public Shared ReadOnly Color_パワーアップ罫線 As System.Drawing.Color = System.Drawing.Color.FromArgb(128, 128, 128)

        ''' <summary>教科コードの特別な値 (固定マスタ SY_SUBJECT)</summary>
        Public Enum 教科コード
            ''' <summary>教科の無い時間 (総合的な学習の時間 13 を含む)</summary>
            教科コード_無し = 0
            特活教科コード = 14
            理科 = 4
            道徳 = 11
            江陵高校家庭科 = 90
            進路教科 = 91
        End Enum

        ''' <summary>学級の区分 (1:通常の学級、2:教科の学級)</summary>
        Public Enum クラス区分
            クラス1 = 1
            クラス2 = 2
        End Enum

        ''' <summary>標準1時数 (1コマ) の分数に選べる範囲 (5分刻み)</summary>
        Public Const 最小授業時間 As Integer = 30
        ''' <summary>
        ''' Together with 最小授業時間, this bounds a lesson length to 30 through 60 minutes.
        ''' </summary>
        Public Const 最大授業時間 As Integer = 60

    End Class

    ''' <summary>
    ''' Extension methods that apply to any Enum value.
    ''' </summary>
    Public Module InputCharTypeExtend

        ''' <summary>区分の値を、データベースに持つ文字列にする。</summary>
        <Runtime.CompilerServices.Extension()>
        Public Function ToID(ByVal prmValue As [Enum]) As String
            ' The stored form is the decimal number. Example: 先生区分.全校 gives "9", and 学期制.二学期 gives
            ' "2".
            Return Convert.ToInt32(prmValue).ToString()
        End Function

    End Module

End Namespace

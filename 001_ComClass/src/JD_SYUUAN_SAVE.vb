''' <summary>
''' Carries one record's values (teacher, year, class, pupil, month start, memos and flags) as plain
''' settable properties. KakuninFlg packs two confirmation states into one integer. YKakunin and
''' JKakunin each read or change one of those states while keeping the other, so callers may set
''' them in any order. The other properties hold whatever is assigned, with no checks.
''' </summary>
Public Class JD_SYUUAN_SAVE


    Public Property TeacherId As String = String.Empty

    ''' <summary>
    ''' 年度
    ''' </summary>
    Public Property Nendo As Integer = -1

    ''' <summary>
    ''' クラス番号
    ''' </summary>
    Public Property ClassId As String = String.Empty
    ''' <summary>
    ''' 児童ID
    ''' </summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>
    ''' 月初日付
    ''' </summary>
    Public Property Monday As String = String.Empty
    ''' <summary>
    ''' 予実区分
    ''' </summary>
    Public Property YojitsuKbn As Integer = -1
    ''' <summary>
    ''' 予定月間メモ
    ''' </summary>
    Public Property YMemo As String = String.Empty
    ''' <summary>
    ''' 実施月間メモ
    ''' </summary>
    Public Property JMemo As String = String.Empty
    ''' <summary>
    ''' 曜日名称
    ''' </summary>
    Public Property YobiNm As String = String.Empty
    ''' <summary>
    ''' メモ区分
    ''' </summary>
    Public Property MemoKbn As Integer = 0
    ''' <summary>
    ''' 確認フラグ
    ''' </summary>
    ''' <remarks>1:予定月間確認のみ,2:実施月間確認のみ,3:両月間確認済み</remarks>
    Public Property KakuninFlg As Integer = 0
    ''' <summary>
    ''' 役出用フラグ
    ''' </summary>
    ''' <remarks>9:役案</remarks>
    Public Property OptionFlg As Integer = 0
    ''' <summary>
    ''' メモロードフラグ
    ''' </summary>
    ''' <remarks>ユーザーコントロール生成表示時にDB読み込みを行った場合に1になる　戻す際は0にして下さい</remarks>
    Public Property LoadFlg As Integer = 0

    ''' <summary>
    ''' True only when KakuninFlg is 1 or 3; any other value reads as false, including one outside 0
    ''' to 3.
    ''' </summary>
    Public Property YKakunin As Boolean
        Get
            If KakuninFlg = 1 OrElse KakuninFlg = 3 Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            '変化がなければ
            If value = YKakunin Then
                ' Leaving early when the value is unchanged means an out-of-range KakuninFlg is
                ' kept as it is rather than rebuilt.
                Exit Property
            End If
            ' The new state is combined with the current JKakunin: setting true gives 3 if
            ' JKakunin is true and 1 if not.
            If value Then
                If JKakunin Then
                    KakuninFlg = 3
                Else
                    KakuninFlg = 1
                End If

            Else
                ' Clearing keeps the other state, so 3 becomes 2 and 1 becomes 0.
                If JKakunin Then
                    KakuninFlg = 2
                Else
                    KakuninFlg = 0
                End If

            End If
        End Set
    End Property

    ''' <summary>
    ''' Mirrors YKakunin on the other state: true only when KakuninFlg is 2 or 3.
    ''' </summary>
    Public Property JKakunin As Boolean
        Get
            If KakuninFlg = 2 OrElse KakuninFlg = 3 Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            '変化がなければ
            If value = JKakunin Then
                Exit Property
            End If
            If value Then
                If YKakunin Then
                    KakuninFlg = 3
                Else
                    KakuninFlg = 2
                End If

            Else
                ' Clearing turns 3 into 1 and 2 into 0.
                If YKakunin Then
                    KakuninFlg = 1
                Else
                    KakuninFlg = 0
                End If

            End If
        End Set
    End Property

End Class

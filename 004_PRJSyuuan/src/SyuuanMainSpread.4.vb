' Declares nested helper types for this partial class's spread display: a holder that pairs a
' textbook unit with its unit goal, a row descriptor that carries a row index, a period and a row
' kind, and enums for cell kinds and result states.
Option Strict On
Option Explicit On

Imports FarPoint.Win.SpreadJ
Imports FarPoint.Win

Imports GrapeCity.Win.Input.Interop
Imports GrapeCity.Win.Input


Imports ComClass = PRJ_Syuuan.PRJ_SyuuanComClass

Partial Public Class SyuuanMainSpread
    Inherits SyuuanSpread


#Region "スプレッド表示"
    ''' <summary>
    ''' Pairs one textbook unit with one unit goal, and the constructor stores both arguments as
    ''' given.
    ''' </summary>
    Public Class TangenMeate
        Property TANGEN As ComTeacher.TC_KYOUKASHO_TANGEN '教科書単元
        Property MEATE As ComTangen.FX_MEATE '単元目当て
        Sub New(ByVal prmTANGEN As ComTeacher.TC_KYOUKASHO_TANGEN, ByVal prmMEATE As ComTangen.FX_MEATE)
            TANGEN = prmTANGEN
            MEATE = prmMEATE
        End Sub
    End Class
    Public Class RowInfo
        Public Property Row As Integer
        Public Property Time As Integer
        Property Type As Enum行タイプ
        ''' <summary>
        ''' The constructor sets only Row and Time, so Type stays at its default, 科目行 (0), until a
        ''' caller assigns it.
        ''' </summary>
        Public Sub New(ByVal intRow As Integer, ByVal intTime As Integer)
            Row = 0
            Time = 0
            Me.Row = intRow
            Me.Time = intTime
        End Sub
        Public Enum Enum行タイプ
            科目行 = 0
            単元単体 = 1
            単元複数 = 2
            めあて = 3
        End Enum
    End Class

    Private Enum Enumセルタイプ
        科目 = 0
        単元１ = 1
        単元２ = 2
        単元３ = 3
        めあて = 4
        専科複数 = 5
        専科めあて = 6
        編集なし = 7
        科目専科 = 8
        道徳など = 9
    End Enum
    Public Enum Enum結果
        通常 = 0
        新規 = 1
        時間割なし = 2              '自分の時間割がない(未入力の専科編集時)
        時間割複数 = 3              '担任部分の時間割が1時間に複数ある場合
    End Enum

#End Region



End Class

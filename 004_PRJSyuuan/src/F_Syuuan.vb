' Declares the private state of one part of a partial form class derived from F_SyuuanMain: list
' holders, a database helper, data tables, two child form references, an edit control, a context
' menu with its items and two name-value collections. Nothing here initializes them, so the
' reference-type fields start as Nothing and _ExecDate starts as DateTime.MinValue.
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Imports ComLib
Imports ComLib.DB
Imports ComBase
Imports ComTeacher
Imports ComClass
Imports ComControl
Imports ComTangen
Imports ComSys
Imports ComFunc
Imports ComSpread

Imports ComConst.CommonConst

''' <summary>
''' 週案を表すフォーム
''' </summary>
''' <remarks></remarks>
Partial Public Class F_Syuuan
    Inherits F_SyuuanMain


    '***********************************************************
    'クラス内共通変数
    '***********************************************************
    Private Const intAsaDefSubjectSeqNo As Integer = 0

    '' フォームロードが完了しているかどうかを判断する

    Private C_TC_PRINT_DEFAULT As LIST_TC_PRINT_DEFAULT

    Private C_TC_PLANS As LIST_TC_PLANS

    '単元情報
    Private C_FX As FX

    'FX 情報に関連するDBクラス
    Private G_DB_FX As clsDB

    Private C_TC_TANGEN As LIST_TC_TANGEN

    '週案シートへ飛ぶ先
    Private _DtMSubectM As DataTable
    ''　週案担当者に関わらない科目の一覧
    Private _DtMSubect As DataTable

    ''　週案の背景色


    Private dtTangenSubjct As DataTable

    ''' <summary>
    ''' The field shares its type's name, so within this class the bare name F_SyuuanHistory means
    ''' the field.
    ''' </summary>
    Private F_SyuuanHistory As F_SyuuanHistory

    Private txtSyuuan As ComEdit

    '#5592
    Private F_SyuuanJisu As F_Syuuanjisu

    ' 授業データを取得し保持するList

    '担当者ID
    '（人選の先生等の理由で異なる）

    Dim _ExecDate As DateTime

    Dim cms As ContextMenuStrip 'コンテキストメニュー

    ''' <summary>
    ''' Dim at class level makes these fields Private. MenuA to MenuC are typed as the base
    ''' ToolStripItem, so menu-item members such as DropDownItems need a cast; the rest are
    ''' ToolStripMenuItem.
    ''' </summary>
    Dim MenuA As System.Windows.Forms.ToolStripItem
    Dim MenuB As System.Windows.Forms.ToolStripItem
    Dim MenuC As System.Windows.Forms.ToolStripItem
    Dim MenuE As System.Windows.Forms.ToolStripMenuItem
    Dim MenuF As System.Windows.Forms.ToolStripMenuItem
    Dim MenuG As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' NameValueCollection can keep several string values under one key and, by default, compares
    ''' keys case-insensitively.
    ''' </summary>
    Dim mnvc As System.Collections.Specialized.NameValueCollection
    Dim Meate As System.Collections.Specialized.NameValueCollection
    Dim MenuS_1 As ToolStripMenuItem
    Dim MenuS_2 As ToolStripMenuItem
    Dim MenuS_3 As ToolStripMenuItem
    Dim MenuS_4 As ToolStripMenuItem
    Dim MenuS_5 As ToolStripMenuItem
    Dim MenuS_6 As ToolStripMenuItem

End Class

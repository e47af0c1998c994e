' Declares the sections of a GrapeCity ActiveReports section report (page header, detail, group
' footer and page footer), along with the text boxes and lines placed on them. It also supplies
' height values chosen from the header title text and the paper size. Both height functions read
' txtHeadTitle.Text and PageSettings.PaperKind, so their results depend on the title and page
' settings already being set. When the report starts, control passes to xxx. A nested class holds
' either a subject name with a count or a flag marking the last column.
Option Strict Off
Option Explicit On

Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports

''' <summary>
''' R_JisuuTukisitei の帳票
''' </summary>
Partial Public Class R_JisuuTukisitei
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' WithEvents on these fields lets handler methods bind to the sections' and controls' events
    ''' through Handles clauses.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to it; its Text decides the
    ''' results of both height functions.
    ''' </summary>
    Private txtHeadTitle As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKenin5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKenin4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKenin3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKenin2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKenin1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents linKenin3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKenin2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKenin1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKenin As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKeninHead2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKenin4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKenin5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKeninFot As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents linKeninHead1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents txtOutDay As GrapeCity.ActiveReports.SectionReportModel.TextBox

#Region "ラインコントロール位置調整用関数"
    ''' <summary>
    ''' 罫線コントロールの高さを調整
    ''' </summary>
    Private Function fncHeaderLineControl() As Double
        ' Stays 0 for any title other than "月" or "学期", and for "学期" on paper other than A4 or B4.
        Dim lHeight As Double = 0

        Try
            Select Case txtHeadTitle.Text
                Case "月"
                    ' Both inner cases also assign 0.01, so "月" returns 0.01 on every paper size,
                    ' including Letter.
                    lHeight = 0.01  '文言"月"の場合

                    '用紙サイズ別
                    Select Case Me.PageSettings.PaperKind
                        Case PaperKind.A4      'A4
                            lHeight = 0.01
                        Case PaperKind.B4      'B4
                            lHeight = 0.01
                    End Select

                Case "学期"
                    '用紙サイズ別
                    Select Case Me.PageSettings.PaperKind
                        Case PaperKind.A4      'A4
                            ' Only "学期" on A4 differs in this function, giving 0.009 instead of
                            ' 0.01.
                            lHeight = 0.009
                        Case PaperKind.B4      'B4
                            lHeight = 0.01
                    End Select

            End Select

            Return lHeight
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 罫線コントロール・文字コントロールの高さを調整
    ''' </summary>
    Private Function fncDetailHeightControl() As Double
        ' Unlike the header function, this one returns 0 for "月" on paper other than A4 or B4, as
        ' well as for any other title.
        Dim lHeight As Double = 0

        Try
            Select Case txtHeadTitle.Text
                Case "月"
                    '用紙サイズ別
                    Select Case Me.PageSettings.PaperKind
                        Case PaperKind.A4      'A4
                            ' For example, "月" gives 0.0085 on A4 and 0.0095 on B4, while "学期"
                            ' gives 0.01 on both.
                            lHeight = 0.0085
                        Case PaperKind.B4      'B4
                            lHeight = 0.0095
                    End Select

                Case "学期"
                    '用紙サイズ別
                    Select Case Me.PageSettings.PaperKind
                        Case PaperKind.A4      'A4
                            lHeight = 0.01
                        Case PaperKind.B4      'B4
                            lHeight = 0.01
                    End Select
            End Select

            Return lHeight
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

    ''' <summary>
    ''' ReportStart is raised as the report begins processing, before any section is formatted.
    ''' </summary>
    Private Sub Report_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        xxx()
    End Sub

    ''' <summary>
    ''' Which constructor is used decides which properties carry meaning for an instance.
    ''' </summary>
    Public Class Kamoku1Class
        Public Property KamokuName As String = String.Empty
        '時間数
        Public Property Count As Integer = 0
        Public Property Last As Boolean = False

        ''' <summary>
        ''' Leaves every default in place: an empty name, a count of 0 and Last False.
        ''' </summary>
        Public Sub New()
        End Sub

        '総時間数計算時は、科目名と時間数を指定
        Public Sub New(ByVal strKamoku As String, ByVal intCount As Integer)
            KamokuName = strKamoku
            Count = intCount

        End Sub

        '列の罫線を描画するときは、列が最後かどうかを指定
        Public Sub New(ByVal blnLast As Boolean)

            ' KamokuName stays empty and Count stays 0, so an instance built this way carries only
            ' the last-column flag.
            Last = blnLast
        End Sub

    End Class

End Class

Imports FarPoint.Win
Imports FarPoint.Win.Spread

''' <summary>
''' 科目のマッチング (F_KamokuMatching) の表。読込元 (全校・設定・指導) と結果は科目名を並べるだけ、
''' 学担は先生の科目名を書き換えられ、書き換えるたびに結果 (P_RESULT) に、読込元の科目ごとの読込先 (同じ名前の先生の科目) を出す。
''' </summary>
Public Class MatchingSpread
    Inherits ComSpread.ComSpread

    ''' <summary>
    ''' 全校, 設定 and 指導 are read-only source lists, 学担 is the editable teacher list, and 結果 is the
    ''' two-column result.
    ''' </summary>
    Public Enum Enum種別
        全校
        設定
        指導
        学担
        結果
    End Enum

    ''' <summary>読込元の科目 (学担)</summary>
    Public Property P_SRC As ComClass.LIST_JD_MSUBJECT
    ''' <summary>書き換える先生の科目 (学担)</summary>
    Public Property P_DST As ComClass.LIST_JD_MSUBJECT
    ''' <summary>読込先を出す表 (学担)</summary>
    Public Property P_RESULT As MatchingSpread

    Private Const FONT_NAME As String = "ＭＳ ゴシック"
    Private _Kind As Enum種別
    Private _List As ComClass.LIST_JD_MSUBJECT
    ''' <summary>
    ''' Row 0 is a Nothing placeholder for the heading, so sheet row r maps to _Rows(r).
    ''' </summary>
    Private _Rows As New List(Of ComClass.JD_MSUBJECT)
    ''' <summary>先生の科目名 (結果)</summary>
    Private _Names As New List(Of String)
    ''' <summary>見出し (0 行目)</summary>
    Private _Head As String()

    ''' <summary>種別の見出しと列を作る。</summary>
    Public Sub Initialize(ByVal prmKind As Enum種別)
        _Kind = prmKind
        ActiveSheet.ColumnCount = If(prmKind = Enum種別.結果, 2, 1)
        ActiveSheet.ColumnHeader.Visible = False
        ActiveSheet.RowHeader.Visible = False
        ActiveSheet.Columns(0).Width = If(prmKind = Enum種別.結果, 150, 300)
        If prmKind = Enum種別.結果 Then ActiveSheet.Columns(1).Width = 150
        _Head = If(prmKind = Enum種別.結果, {"読込元の科目", "読込先"}, {If(prmKind = Enum種別.学担, "先生の科目", "読込元の科目")})
    End Sub

    ''' <summary>学年 prmNen の科目 (子科目は字下げ) を並べる。</summary>
    Public Sub SetKamoku(ByVal prmList As ComClass.LIST_JD_MSUBJECT, ByVal prmNen As Integer)
        _List = prmList
        _Rows = prmList.FindAllByNen(prmNen)
        _Rows.Insert(0, Nothing)
        ActiveSheet.RowCount = _Rows.Count
        CustomCellSetText(0, 0, 0, ActiveSheet.ColumnCount - 1, CellHorizontalAlignment.Center, CellVerticalAlignment.Center,
                          TextOrientation.TextHorizontal, False, False, FONT_NAME, 10, FontStyle.Bold, ImeMode.NoControl, True, False)
        ' Data rows are locked unless the kind is 学担.
        CustomCellSetText(1, 0, _Rows.Count - 1, ActiveSheet.ColumnCount - 1, CellHorizontalAlignment.Left, CellVerticalAlignment.Center,
                          TextOrientation.TextHorizontal, False, False, FONT_NAME, 10, FontStyle.Regular, ImeMode.Hiragana, _Kind <> Enum種別.学担, _Kind = Enum種別.学担)
        For c As Integer = 0 To _Head.Length - 1
            ActiveSheet.Cells(0, c).Text = _Head(c)
        Next
        For r As Integer = 1 To _Rows.Count - 1
            ' Children are indented with a full-width space. Names strips it, so comparisons and
            ' saved names use the bare name.
            ActiveSheet.Cells(r, 0).Text = If(_Rows(r).ParentSeqNo = 0, "", "　") & _Rows(r).SubjectNm
        Next
        ' Call order is free. If the 結果 table has not been loaded, ShowResult only stores the
        ' names, and its own SetKamoku shows them later.
        If _Kind = Enum種別.学担 AndAlso P_RESULT IsNot Nothing Then P_RESULT.ShowResult(Names())
        If _Kind = Enum種別.結果 Then ShowResult(_Names)
    End Sub

    ''' <summary>読込元の科目ごとに、同じ名前の先生の科目 (prmNames) を出す (結果)。</summary>
    Public Sub ShowResult(ByVal prmNames As List(Of String))
        _Names = prmNames
        For r As Integer = 1 To _Rows.Count - 1
            ' Matching is by exact name. Example: a source 音楽 shows 音楽 when that name is in the
            ' teacher list, and (読み込まない) when it is not.
            ActiveSheet.Cells(r, 1).Text = If(prmNames.Contains(_Rows(r).SubjectNm), _Rows(r).SubjectNm, "(読み込まない)")
        Next
    End Sub

    Protected Overrides Sub OnChange(ByVal e As ChangeEventArgs)
        MyBase.OnChange(e)
        If _Kind = Enum種別.学担 AndAlso P_RESULT IsNot Nothing Then P_RESULT.ShowResult(Names())
    End Sub

    Private Function Names() As List(Of String)
        ' Range(1, Count - 1) covers rows 1 to n, so list index r - 1 corresponds to sheet row r.
        Return Enumerable.Range(1, _Rows.Count - 1).Select(Function(r) ActiveSheet.Cells(r, 0).Text.TrimStart("　"c)).ToList()
    End Function

    ''' <summary>書き換えた科目名を P_DST に入れる (学担)。学年の科目が未登録 (標準の教科) なら、それを P_DST に登録する。</summary>
    Public Sub SaveToClass()
        Dim names As List(Of String) = Me.Names()
        For r As Integer = 1 To _Rows.Count - 1
            Dim s As ComClass.JD_MSUBJECT = _Rows(r)
            ' The new name is written onto the same objects that SetKamoku took from prmList.
            s.SubjectNm = names(r - 1)
            ' Only top-level subjects missing from P_DST are registered. They get the teacher,
            ' year, print name and Sort = SubjectCd; children and subjects already in P_DST are
            ' only renamed.
            If s.ParentSeqNo = 0 AndAlso Not P_DST.LIST.Contains(s) Then
                s.TeacherId = ComShare.GL.G_TeacherId
                s.Nendo = ComShare.GL.G_Nendo
                s.PrintSubNm = s.SubjectNm
                s.Sort = s.SubjectCd
                P_DST.LIST.Add(s)
            End If
        Next
    End Sub

End Class

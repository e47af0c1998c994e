' Stand-in for AdvanceSoftware ExcelCreator (XlsCreator): opens an .xlsx book, writes cells,
' merges, aligns and saves it. The work is done by EPPlus 4.5.3.3. Only what this program calls
' is here.
Imports System.ComponentModel
Imports System.IO
Imports OfficeOpenXml

Namespace AdvanceSoftware.ExcelCreator

    Public Enum HorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum VerticalAlignment
        Top
        Center
        Bottom
    End Enum

    ''' <summary>Text direction: Up and Down turn the text 90°, so that it reads upward or downward.</summary>
    Public Enum Orientation
        Horizontal = 0
        Up = 90
        Down = 180
    End Enum

    ''' <summary>Colours by name (the program keeps a line colour of this type).</summary>
    Public Enum xlColor
        Black
        White
        Silver
        Red
    End Enum

End Namespace

Namespace AdvanceSoftware.ExcelCreator.Xls

    ''' <summary>
    ''' One open book at a time. OpenBook(file, overlay) reads overlay when it is given, else file;
    ''' CloseBook(True) writes the book to file. Sheet numbers start at 0.
    ''' </summary>
    Public Class XlsCreator
        Inherits Component

        Private _pkg As ExcelPackage
        Private _file As String
        Private _sheetNo As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ' Settings the form designer writes; they change nothing here.
        Public Property ChangeNameAddressMode As Boolean
        Public Property ChangeRefSheetAddressMode As Boolean
        Public Property DoubleMode As Boolean
        Public Property TemporaryPath As String = ""
        Public Property AppParams As Object

        Public Sub OpenBook(fileName As String, overlayFileName As String)
            CloseBook(False)
            Dim source As String = If(String.IsNullOrEmpty(overlayFileName), fileName, overlayFileName)
            Using fs As New FileStream(source, FileMode.Open, FileAccess.Read)
                _pkg = New ExcelPackage(fs)
            End Using
            _file = fileName
            _sheetNo = 0
        End Sub

        Public Sub CloseBook(save As Boolean)
            If _pkg Is Nothing Then Return
            Try
                If save Then File.WriteAllBytes(_file, _pkg.GetAsByteArray())
            Finally
                _pkg.Dispose()
                _pkg = Nothing
            End Try
        End Sub

        Private ReadOnly Property Sheets As ExcelWorksheets
            Get
                If _pkg Is Nothing Then Throw New InvalidOperationException("OpenBook has not been called.")
                Return _pkg.Workbook.Worksheets
            End Get
        End Property

        Private Function Sheet(index As Integer) As ExcelWorksheet
            Return Sheets.ElementAt(index)
        End Function

        Public ReadOnly Property SheetCount As Integer
            Get
                Return Sheets.Count
            End Get
        End Property

        Public Property SheetNo As Integer
            Get
                Return _sheetNo
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= SheetCount Then Throw New ArgumentOutOfRangeException(NameOf(SheetNo))
                _sheetNo = value
            End Set
        End Property

        Public Property SheetName As String
            Get
                Return Sheet(_sheetNo).Name
            End Get
            Set(value As String)
                Sheet(_sheetNo).Name = value
            End Set
        End Property

        ''' <summary>Copies sheet src (with its layout) to position dest under the name given.</summary>
        Public Sub CopySheet(src As Integer, dest As Integer, name As String)
            Dim ws As ExcelWorksheet = Sheets.Add(name, Sheet(src))
            If dest < SheetCount - 1 Then Sheets.MoveBefore(ws.Name, Sheet(dest).Name)
        End Sub

        ''' <summary>Deletes count sheets from position index on.</summary>
        Public Sub DeleteSheet(index As Integer, count As Integer)
            For i As Integer = 1 To count
                Sheets.Delete(Sheet(index))
            Next
            If _sheetNo >= SheetCount Then _sheetNo = Math.Max(0, SheetCount - 1)
        End Sub

        ''' <summary>A cell or range of the current sheet in A1 form ("B3" or "B3:C5").</summary>
        Public Function Cell(address As String) As XlsCell
            Return New XlsCell(Sheet(_sheetNo).Cells(address))
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _pkg IsNot Nothing Then
                _pkg.Dispose()
                _pkg = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Public Class XlsCell
        Private ReadOnly _range As ExcelRange

        Friend Sub New(range As ExcelRange)
            _range = range
        End Sub

        ''' <summary>Reads the first cell; writes every cell of the range.</summary>
        Public Property Value As Object
            Get
                Return _range.Worksheet.Cells(_range.Start.Row, _range.Start.Column).Value
            End Get
            Set(value As Object)
                _range.Value = value
            End Set
        End Property

        Public ReadOnly Property Attr As XlsAttr
            Get
                Return New XlsAttr(_range)
            End Get
        End Property
    End Class

    Public Class XlsAttr
        Private ReadOnly _range As ExcelRange

        Friend Sub New(range As ExcelRange)
            _range = range
        End Sub

        ''' <summary>True merges the range, first undoing any merge that overlaps it; False undoes them.</summary>
        Public Property MergeCells As Boolean
            Get
                Return _range.Merge
            End Get
            Set(value As Boolean)
                Dim ws As ExcelWorksheet = _range.Worksheet
                For Each m As String In ws.MergedCells.Where(Function(a) a IsNot Nothing).ToList()
                    Dim a As New ExcelAddress(m)
                    If a.Start.Row <= _range.End.Row AndAlso a.End.Row >= _range.Start.Row AndAlso
                       a.Start.Column <= _range.End.Column AndAlso a.End.Column >= _range.Start.Column Then
                        ws.Cells(m).Merge = False
                    End If
                Next
                If value Then _range.Merge = True
            End Set
        End Property

        Public Property HorizontalAlignment As HorizontalAlignment
            Get
                Dim r As HorizontalAlignment
                [Enum].TryParse(_range.Style.HorizontalAlignment.ToString(), r)
                Return r
            End Get
            Set(value As HorizontalAlignment)
                _range.Style.HorizontalAlignment = CType([Enum].Parse(GetType(Style.ExcelHorizontalAlignment), value.ToString()), Style.ExcelHorizontalAlignment)
            End Set
        End Property

        Public Property VerticalAlignment As VerticalAlignment
            Get
                Dim r As VerticalAlignment
                [Enum].TryParse(_range.Style.VerticalAlignment.ToString(), r)
                Return r
            End Get
            Set(value As VerticalAlignment)
                _range.Style.VerticalAlignment = CType([Enum].Parse(GetType(Style.ExcelVerticalAlignment), value.ToString()), Style.ExcelVerticalAlignment)
            End Set
        End Property

        Public Property WrapText As Boolean
            Get
                Return _range.Style.WrapText
            End Get
            Set(value As Boolean)
                _range.Style.WrapText = value
            End Set
        End Property

        Public Property Orientation As Orientation
            Get
                Return CType(_range.Style.TextRotation, Orientation)
            End Get
            Set(value As Orientation)
                _range.Style.TextRotation = CInt(value)
            End Set
        End Property
    End Class

End Namespace

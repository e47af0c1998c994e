Namespace Global.ComTeacher

    ''' <summary>学年のカテゴリー (M_BUNRUI_KOMOKU)。ID は 1-10。</summary>
    Public Class TC_BUNRUI_KOMOKU
        Public Property ID As Integer
        Public Property NAME As String = String.Empty
        Public Property NEN As Integer
    End Class

    ''' <summary>先生の今年度のカテゴリー。</summary>
    Public Class LIST_TC_BUNRUI_KOMOKU
        Inherits List(Of TC_BUNRUI_KOMOKU)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            ' G_Nendo limits the rows to the current school year; ordering by year and then ID
            ' groups each year's categories.
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_BUNRUI_KOMOKU WHERE TeacherId = ? AND Nendo = ? ORDER BY Nen, ID", prmTeacherId, ComShare.GL.G_Nendo).Rows
                Add(New TC_BUNRUI_KOMOKU With {.ID = CInt(dr("ID")), .NAME = CStr(dr("NAME")), .NEN = CInt(dr("Nen"))})
            Next
        End Sub

        ''' <summary>学年 prmNen のカテゴリー prmID (無ければ Nothing)</summary>
        Public Function Pickup(ByVal prmNen As Integer, ByVal prmID As Integer) As TC_BUNRUI_KOMOKU
            ' Returns the first match, or Nothing.
            Return Find(Function(x) x.NEN = prmNen AndAlso x.ID = prmID)
        End Function

        Public Sub ClearByNen(ByVal prmNen As Integer)
            ' This removes the rows from memory only; M_BUNRUI_KOMOKU is not touched.
            RemoveAll(Function(x) x.NEN = prmNen)
        End Sub
    End Class

    ''' <summary>教科書の単元 (単元コード・分割番号) とカテゴリーの結び付き (M_KYOKASHO_BUNRUI_KOMOKU)。</summary>
    Public Class TC_KYOKASHO_BUNRUI_KOMOKU
        Public Property Nen As Integer
        Public Property TangenCd As Integer
        Public Property BunkatuNo As Integer
        Public Property BunruiId As Integer
    End Class

    Public Class LIST_TC_KYOKASHO_BUNRUI_KOMOKU
        ''' <summary>
        ''' The links are held in a wrapped list rather than by inheriting from List.
        ''' </summary>
        Public Property LIST As New List(Of TC_KYOKASHO_BUNRUI_KOMOKU)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_KYOKASHO_BUNRUI_KOMOKU WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo).Rows
                LIST.Add(New TC_KYOKASHO_BUNRUI_KOMOKU With {.Nen = CInt(dr("Nen")), .TangenCd = CInt(dr("TangenCd")), .BunkatuNo = CInt(dr("BunkatuNo")), .BunruiId = CInt(dr("BunruiId"))})
            Next
        End Sub

        ''' <summary>学年 prmNen のカテゴリー prmID に結び付いた単元があるか</summary>
        Public Function IsHas(ByVal prmNen As Integer, ByVal prmID As Integer) As Boolean
            ' True as soon as any unit of that year is linked to the category.
            Return LIST.Exists(Function(x) x.Nen = prmNen AndAlso x.BunruiId = prmID)
        End Function

        ''' <summary>学年 prmNen のカテゴリー prmID の結び付きを外す</summary>
        Public Sub Unset(ByVal prmNen As Integer, ByVal prmID As Integer)
            ' Removes every link for that year and category from memory only; the table is not
            ' updated here.
            LIST.RemoveAll(Function(x) x.Nen = prmNen AndAlso x.BunruiId = prmID)
        End Sub
    End Class

End Namespace

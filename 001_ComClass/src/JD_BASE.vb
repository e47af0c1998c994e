''' <summary>
''' 児童 (D_JIDO)。
''' </summary>
Public Class JD_BASE
    Public Property ClassId As String = String.Empty
    Public Property JidoId As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property MeiboNo As Integer = 0

    ''' <summary>
    ''' Only the name is returned, so wherever a child is shown as text, the number and id do not
    ''' appear.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class

''' <summary>
''' 学級の児童の一覧 (今年度)。
''' </summary>
Public Class LIST_JD_BASE
    Public Property LIST As New List(Of JD_BASE)

    ''' <summary>prmMeibo が True なら名簿番号順、False なら児童ID順。</summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTC As ComTeacher.TC, ByVal prmClassId As String, ByVal prmMeibo As Boolean)
        ' The ORDER BY text is one of two fixed column names, so the concatenation never carries
        ' caller text. Only the current school year is read.
        Using dt As DataTable = prmDB.Fill("SELECT * FROM D_JIDO WHERE ClassId = ? AND Nendo = ? ORDER BY " & If(prmMeibo, "MeiboNo", "JidoId"),
                                           prmClassId, ComShare.GL.G_Nendo)
            For Each dr As DataRow In dt.Rows
                ' ClassId comes from the argument rather than the row.
                LIST.Add(New JD_BASE With {.ClassId = prmClassId, .JidoId = CStr(dr("JidoId")), .Name = CStr(dr("Name")), .MeiboNo = CInt(dr("MeiboNo"))})
            Next
        End Using
    End Sub

    ''' <summary>児童 prmJidoId (いなければ Nothing)。</summary>
    Public Function FindData(ByVal prmJidoId As String) As JD_BASE
        ' Returns the first match, or Nothing when no child has that id.
        Return LIST.Find(Function(j) j.JidoId = prmJidoId)
    End Function
End Class

''' <summary>
''' 学級 (M_CLASS) の印刷に使う名前。PrintKumi は印刷の組名 (空なら 学年・組 から「1年1組」)。
''' </summary>
Public Class CL_INFO
    ''' <summary>
    ''' The defaults (-1 and empty strings) remain when Load finds no row.
    ''' </summary>
    Public Property ClassId As String = String.Empty
    Public Property Nen As Integer = -1
    Public Property Kumi As String = String.Empty
    Public Property PrintKumi As String = String.Empty
End Class

Public Class LIST_CL_INFO

    ''' <summary>学級 prmClassId の今年度の情報 (無ければ空)。</summary>
    Public Shared Function Load(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String) As CL_INFO
        Dim info As New CL_INFO With {.ClassId = prmClassId}
        ' The ? placeholders are bound in order: ClassId first, then the current G_Nendo.
        Using dt As DataTable = prmDB.Fill("SELECT Nen, Kumi, PrintKumi FROM M_CLASS WHERE ClassId = ? AND Nendo = ?", prmClassId, ComShare.GL.G_Nendo)
            ' With no row, only ClassId is set.
            If dt.Rows.Count > 0 Then
                info.Nen = CInt(dt.Rows(0)("Nen"))
                info.Kumi = CStr(dt.Rows(0)("Kumi"))
                ' An empty stored PrintKumi is built from the grade and class. Example: Nen 3 and
                ' Kumi "2" give "3年2組".
                info.PrintKumi = If(CStr(dt.Rows(0)("PrintKumi")) = "", info.Nen & "年" & info.Kumi & "組", CStr(dt.Rows(0)("PrintKumi")))
            End If
        End Using
        Return info
    End Function

    ''' <summary>印刷の組名を G_DB (接続済み) に書く。</summary>
    Public Sub updateM_CLASS(ByVal prmTC As ComTeacher.TC_INFO, ByVal prmData As CL_INFO)
        ' prmTransaction is False, so the update joins any transaction already open on G_DB.
        ComDB.DBGlobal.G_DB.Execute("UPDATE M_CLASS SET PrintKumi = ? WHERE ClassId = ? AND Nendo = ?", False, prmData.PrintKumi, prmData.ClassId, ComShare.GL.G_Nendo)
    End Sub

End Class

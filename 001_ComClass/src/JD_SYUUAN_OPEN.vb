''' <summary>
''' 学年ごとの、全校週案の設定・年間指導計画のデータを公開するか (D_SYUUAN_OPEN、年度ごと)。
''' </summary>
Public Class JD_SYUUAN_OPEN
    Public Property Nen As Integer
    ''' <summary>1:公開する</summary>
    Public Property OpenFlg As Integer
End Class

Public Class LIST_JD_SYUUAN_OPEN
    Public Property LIST As New List(Of JD_SYUUAN_OPEN)
    Private ReadOnly _DB As ComLib.DB.clsDB

    ''' <summary>今年度の 1-6 年 (行の無い学年は公開しない)</summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        _DB = prmDB
        Dim dt As DataTable = prmDB.Fill("SELECT * FROM D_SYUUAN_OPEN WHERE Nendo = ?", ComShare.GL.G_Nendo)
        For nen As Integer = 1 To 6
            Dim rows As DataRow() = dt.Select("Nen = " & nen)
            LIST.Add(New JD_SYUUAN_OPEN With {.Nen = nen, .OpenFlg = If(rows.Length > 0, CInt(rows(0)("OpenFlg")), 0)})
        Next
    End Sub

    ''' <summary>今年度の公開を書き直す (接続済みの DB へ)</summary>
    Public Sub Save()
        For Each d As JD_SYUUAN_OPEN In LIST
            _DB.Execute("INSERT OR REPLACE INTO D_SYUUAN_OPEN (Nendo, Nen, OpenFlg) VALUES (?, ?, ?)", False, ComShare.GL.G_Nendo, d.Nen, d.OpenFlg)
        Next
    End Sub
End Class

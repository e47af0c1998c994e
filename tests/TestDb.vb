''' <summary>
''' テストごとの新しい学校データファイル (スキーマと初期データ入り)。G_DB をこれに接続する。
''' </summary>
Public Class TestDb
    Implements IDisposable

    Public ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "syuuan-test-" & Guid.NewGuid().ToString("N") & ".db")

    Public Sub New()
        ComShare.GL.G_Nendo = 2026
        ComLib.DB.clsDB.CreateIfMissing(Path, "Schema", "Seed")
        ComShare.GL.Path.P_ORIGINALDB = Path
        ComDB.DBGlobal.G_DB = New ComLib.DB.clsDB
        ComDB.DBGlobal.G_DB.Connect()
    End Sub

    Public Sub Exec(sql As String, ParamArray values() As Object)
        ComDB.DBGlobal.G_DB.Execute(sql, False, values)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ComDB.DBGlobal.G_DB.DisConnect(False)
        IO.File.Delete(Path)
    End Sub
End Class

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テストごとの新しい学校データファイル (スキーマと初期データ入り)。G_DB をこれに接続する。
''' </summary>
Public Class TestDb
    Implements IDisposable

    ''' <summary>
    ''' A GUID in the name gives each instance its own file in the temp folder, so tests never share
    ''' data.
    ''' </summary>
    Public ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "syuuan-test-" & Guid.NewGuid().ToString("N") & ".db")

    ''' <summary>
    ''' The globals set here are shared by every test, which is why the assembly attribute turns off
    ''' parallel runs.
    ''' </summary>
    Public Sub New()
        ComShare.GL.G_Nendo = 2026
        ComShare.GL.G_TeacherId = "T001"
        ComShare.GL.G_ClassId = "C0101"
        ComShare.GL.G_JidoId = String.Empty
        ComLib.DB.clsDB.CreateIfMissing(Path, "Schema", "Seed")
        ComShare.GL.Path.P_ORIGINALDB = Path
        ComDB.DBGlobal.G_DB = New ComLib.DB.clsDB
        ComDB.DBGlobal.G_DB.Connect()
    End Sub

    ''' <summary>A fixed master data file for this test: sets P_FixPass and G_SY, returns the textbook data.</summary>
    Public Function Fix() As ComTangen.FX
        ' The fix file's name is derived from Path, so Dispose can delete it by the same rule.
        ComShare.GL.Path.P_FixPass = IO.Path.ChangeExtension(Path, ".fix.db")
        ComLib.DB.clsDB.CreateIfMissing(ComShare.GL.Path.P_FixPass, "FixData")
        Dim fdb As New ComLib.DB.clsDB
        fdb.Connect(ComShare.GL.Path.P_FixPass, False)
        Try
            ComDB.DBGlobal.G_SY = New ComSys.SY(fdb)
            Return New ComTangen.FX(fdb, ComShare.CS.clsCst.メニューNO.週案)
        Finally
            ' fdb is closed even if building G_SY or FX fails.
            fdb.DisConnect(True)
        End Try
    End Function

    Public Sub Exec(sql As String, ParamArray values() As Object)
        ComDB.DBGlobal.G_DB.Execute(sql, False, values)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ComDB.DBGlobal.G_DB.DisConnect(False)
        IO.File.Delete(Path)
        ' This also runs when Fix was never called; File.Delete does not throw for a missing file.
        IO.File.Delete(IO.Path.ChangeExtension(Path, ".fix.db"))
    End Sub
End Class

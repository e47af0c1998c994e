Imports Mono.Data.Sqlite

Namespace Global.ComLib.DB

    ''' <summary>
    ''' SQLite のデータファイルへの接続。Connect() は学校のデータファイル (GL.Path.P_ORIGINALDB)、
    ''' Connect(path, Boolean) は別のファイル (固定マスタ等) を開く。
    ''' </summary>
    Public Class clsDB

        ''' <summary>
        ''' Nothing until Connect; DisConnect sets it back to Nothing.
        ''' </summary>
        Private _Con As SqliteConnection = Nothing
        ''' <summary>
        ''' The single open transaction. CreateCommand attaches it to every command, and Commit and
        ''' RollBack clear it.
        ''' </summary>
        Private _Tran As SqliteTransaction = Nothing

        ''' <summary>学校のデータファイルへ接続する。</summary>
        Public Sub Connect()
            ' Opens the school file from GL.Path without starting a transaction.
            Me.Connect(ComShare.GL.Path.P_ORIGINALDB, False)
        End Sub

        ''' <summary>
        ''' 指定ファイルへ接続する。接続中なら何もしない。prmTransaction が True ならトランザクションを開始する。
        ''' </summary>
        Public Sub Connect(ByVal prmPath As String, ByVal prmTransaction As Boolean)
            ' An open connection is reused and prmPath is then ignored, even if it names another
            ' file.
            If Not Me.IsConnected() Then
                _Con = New SqliteConnection("Data Source=" & prmPath & ";Version=3;")
                _Con.Open()
            End If
            ' A transaction can be started on an existing connection too; BeginTransaction
            ' overwrites _Tran.
            If prmTransaction Then Me.BeginTransaction()
        End Sub

        Public Function IsConnected() As Boolean
            Return _Con IsNot Nothing AndAlso _Con.State = ConnectionState.Open
        End Function

        ''' <summary>
        ''' 切断する。残っているトランザクションは prmCommit が True ならコミット、False ならロールバックする。
        ''' </summary>
        Public Sub DisConnect(ByVal prmCommit As Boolean)
            ' Settles any pending transaction before closing, so DisConnect never leaves one open.
            If _Tran IsNot Nothing Then
                If prmCommit Then Me.Commit() Else Me.RollBack()
            End If
            If _Con IsNot Nothing Then
                _Con.Close()
                _Con.Dispose()
                _Con = Nothing
            End If
        End Sub

        Public Sub BeginTransaction()
            ' Needs a prior Connect, because _Con is dereferenced here.
            _Tran = _Con.BeginTransaction()
        End Sub

        Public Sub Commit()
            ' Does nothing when no transaction is open; RollBack behaves the same way.
            If _Tran Is Nothing Then Return
            _Tran.Commit()
            _Tran.Dispose()
            _Tran = Nothing
        End Sub

        Public Sub RollBack()
            If _Tran Is Nothing Then Return
            _Tran.Rollback()
            _Tran.Dispose()
            _Tran = Nothing
        End Sub

        ''' <summary>SELECT の結果を返す。SQL 中の ? に prmValues を順に渡す。</summary>
        Public Function Fill(ByVal prmSQL As String, ByVal ParamArray prmValues() As Object) As DataTable
            ' 主キーを制約にしない (Mono.Data.Sqlite は整数で始まる複合主キーの列を一意と報告する)
            Dim dt As DataTable = New DataSet With {.EnforceConstraints = False}.Tables.Add()
            Using cmd As SqliteCommand = Me.CreateCommand(prmSQL, prmValues)
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    ' Reads every row into the table before the reader is closed.
                    dt.Load(rd)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' 更新系 SQL を実行し、件数を返す。prmTransaction が True なら、この文だけのトランザクションで実行する。
        ''' </summary>
        Public Function Execute(ByVal prmSQL As String, ByVal prmTransaction As Boolean, ByVal ParamArray prmValues() As Object) As Integer
            ' With False, the statement runs in whatever _Tran is open, or in none.
            If prmTransaction Then Me.BeginTransaction()
            Try
                Dim cnt As Integer
                Using cmd As SqliteCommand = Me.CreateCommand(prmSQL, prmValues)
                    cnt = cmd.ExecuteNonQuery()
                End Using
                If prmTransaction Then Me.Commit()
                Return cnt
            Catch
                ' The statement's own transaction is rolled back, and the exception is then passed
                ' on to the caller.
                If prmTransaction Then Me.RollBack()
                Throw
            End Try
        End Function

        Private Function CreateCommand(ByVal prmSQL As String, ByVal prmValues() As Object) As SqliteCommand
            Dim cmd As SqliteCommand = _Con.CreateCommand()
            cmd.CommandText = prmSQL
            ' Attaches the current transaction, or Nothing when none is open.
            cmd.Transaction = _Tran
            If prmValues IsNot Nothing Then
                For Each v As Object In prmValues
                    ' Parameters have no names and are bound by position to the ? marks; Nothing
                    ' is sent as DBNull.
                    cmd.Parameters.Add(New SqliteParameter With {.Value = If(v, DBNull.Value)})
                Next
            End If
            Return cmd
        End Function

        ''' <summary>
        ''' prmPath が無ければ、同梱のスキーマと初期データ (prmScripts: ComLib 内の .sql 名) から作る。
        ''' </summary>
        Public Shared Sub CreateIfMissing(ByVal prmPath As String, ByVal ParamArray prmScripts() As String)
            ' An existing file is left untouched, with no check of its contents.
            If IO.File.Exists(prmPath) Then Return
            Dim db As New clsDB
            ' All scripts run inside one transaction, so they apply together or not at all.
            db.Connect(prmPath, True)
            Try
                For Each name As String In prmScripts
                    ' Resources are looked up as "ComLib.<name>.sql" in the ComLib assembly.
                    Using rd As New IO.StreamReader(GetType(clsDB).Assembly.GetManifestResourceStream("ComLib." & name & ".sql"))
                        ' Each whole script is sent as a single command text. False keeps it
                        ' inside the outer transaction.
                        db.Execute(rd.ReadToEnd(), False)
                    End Using
                Next
                db.DisConnect(True)
            Catch
                db.DisConnect(False)
                ' The half-built file is deleted, so the next call creates it again from the
                ' start.
                IO.File.Delete(prmPath)
                Throw
            End Try
        End Sub

    End Class

End Namespace

Namespace Global.ComTeacher

    ''' <summary>
    ''' 画面ごとの印刷・出力の設定 (M_PRINT_DEFAULT)。Title は画面名、S01-S50 は画面ごとの値。
    ''' </summary>
    Public Class TC_PRINT_DEFAULT
        ''' <summary>
        ''' The teacher id is written as the TeacherId column. The list constructor sets it from its
        ''' argument and Registered stamps it, but a row that FindData creates leaves it empty.
        ''' </summary>
        Public Property TeacherId As String = String.Empty
        Public Property Title As String = String.Empty
        ''' <summary>S01-S50 (添字 0-49)</summary>
        Public ReadOnly S As String() = Enumerable.Repeat(String.Empty, 50).ToArray()

        ''' <summary>
        ''' S01 to S04 read and write the S array directly, so a value set here is what GetIntValue
        ''' reads and what updateM_PRINT_DEFAULT saves.
        ''' </summary>
        Public Property S01 As String
            Get
                Return S(0)
            End Get
            Set(value As String)
                S(0) = value
            End Set
        End Property
        Public Property S02 As String
            Get
                Return S(1)
            End Get
            Set(value As String)
                S(1) = value
            End Set
        End Property
        Public Property S03 As String
            Get
                Return S(2)
            End Get
            Set(value As String)
                S(2) = value
            End Set
        End Property
        Public Property S04 As String
            Get
                Return S(3)
            End Get
            Set(value As String)
                S(3) = value
            End Set
        End Property

        ''' <summary>項目 prmName ("S01"-"S50") の整数値。空なら prmDefault。</summary>
        Public Function GetIntValue(ByVal prmName As String, ByVal prmDefault As Integer) As Integer
            ' Substring(1) drops the leading letter and the rest is parsed as a 1-based column
            ' number, so "S07" gives 7 and index 6. A name whose tail is not a number, or is
            ' outside 1-50, throws.
            Dim v As String = S(CInt(prmName.Substring(1)) - 1)
            ' Only an empty value falls back to prmDefault. Any other text goes through CInt, so a
            ' non-numeric value throws instead of returning the default.
            Return If(String.IsNullOrEmpty(v), prmDefault, CInt(v))
        End Function

        Public Sub SetIntValue(ByVal prmName As String, ByVal prmValue As Integer)
            ' The integer is stored as its text form so that it fits the string-only S array and
            ' the text columns.
            S(CInt(prmName.Substring(1)) - 1) = prmValue.ToString()
        End Sub

        ''' <summary>標準1時数 (1コマ) の分数 (週案時数表の S01、既定 45 分)</summary>
        Public Property 標準１時数の分数 As Integer
            Get
                ' An empty S01 reads as 45. A saved "50" reads as 50.
                Return GetIntValue("S01", 45)
            End Get
            Set(value As Integer)
                SetIntValue("S01", value)
            End Set
        End Property

        ''' <summary>この設定を prmDB (接続済み) に書く (有れば更新、無ければ追加)。</summary>
        Public Sub updateM_PRINT_DEFAULT(ByVal prmDB As ComLib.DB.clsDB)
            ' The "00" format builds the column list "S01, S02, …, S50" in the same order as the S
            ' array.
            Dim cols As String = String.Join(", ", Enumerable.Range(1, 50).Select(Function(i) "S" & i.ToString("00")))
            ' Nendo is not kept on the object. It is taken from the global school year at write
            ' time, so the row is written under whatever year is current when this runs.
            Dim values As New List(Of Object) From {TeacherId, ComShare.GL.G_Nendo, Title}
            values.AddRange(S)
            ' The 53 placeholders match TeacherId, Nendo and Title plus the 50 S values, in that
            ' order. INSERT OR REPLACE replaces any row that clashes on a unique key as a whole,
            ' so all 50 S columns are overwritten every time.
            prmDB.Execute("INSERT OR REPLACE INTO M_PRINT_DEFAULT (TeacherId, Nendo, Title, " & cols & ") VALUES (" & String.Join(", ", Enumerable.Repeat("?", 53)) & ")", False, values.ToArray())
        End Sub
    End Class

    Public Class LIST_TC_PRINT_DEFAULT
        Public Property LIST As New List(Of TC_PRINT_DEFAULT)
        ''' <summary>
        ''' Kept so that Registered can stamp the teacher on rows it creates after loading.
        ''' </summary>
        Private _TeacherId As String

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            _TeacherId = prmTeacherId
            ' Only the current school year is loaded. CStr on a NULL Title or S column throws, so
            ' every S column must hold text.
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_PRINT_DEFAULT WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo)
                For Each dr As DataRow In dt.Rows
                    ' TeacherId comes from the argument, not from the row.
                    Dim p As New TC_PRINT_DEFAULT With {.TeacherId = prmTeacherId, .Title = CStr(dr("Title"))}
                    For i As Integer = 0 To 49
                        p.S(i) = CStr(dr("S" & (i + 1).ToString("00")))
                    Next
                    LIST.Add(p)
                Next
            End Using
        End Sub

        ''' <summary>画面 prmTitle の設定。無ければ空の新しい行 (一覧には入れない。SetData で入れる)。</summary>
        Public Function FindData(ByVal prmTitle As String) As TC_PRINT_DEFAULT
            ' The two-argument If returns the found row or a fresh one. The fresh row has no
            ' TeacherId, and edits to it are lost unless it is passed to SetData.
            Return If(LIST.Find(Function(p) p.Title = prmTitle), New TC_PRINT_DEFAULT With {.Title = prmTitle})
        End Function

        Public Sub SetData(ByVal prmData As TC_PRINT_DEFAULT)
            ' Removing by Title before adding keeps at most one row per screen. A replaced row
            ' moves to the end of the list.
            LIST.RemoveAll(Function(p) p.Title = prmData.Title)
            LIST.Add(prmData)
        End Sub

        ''' <summary>一覧の設定をすべて G_DB (接続済み) に書く。</summary>
        Public Sub updateM_PRINT_DEFAULT()
            ' Every row in the list is written, changed or not, and always to the global G_DB
            ' rather than a passed connection.
            For Each p As TC_PRINT_DEFAULT In LIST
                p.updateM_PRINT_DEFAULT(ComDB.DBGlobal.G_DB)
            Next
        End Sub

        ''' <summary>週案の時数表の設定 (無ければ作って一覧に入れる)</summary>
        Public Function 週案時数表() As TC_PRINT_DEFAULT
            ' Going through Registered puts the row in the list, so the next updateM_PRINT_DEFAULT
            ' saves changes made to the returned object.
            Return Registered("週案時数表")
        End Function

        ''' <summary>印刷・出力の対象などの設定 (無ければ作って一覧に入れる)</summary>
        Public Function 週案印刷情報その他() As TC_PRINT_DEFAULT
            Return Registered("週案印刷情報その他")
        End Function

        ''' <summary>週案の単元の一覧の元 (S01 "1": 教科書の単元、それ以外: 先生が設定した単元) (無ければ作って一覧に入れる)</summary>
        Public Function 週案参照単元() As TC_PRINT_DEFAULT
            Return Registered("週案参照単元")
        End Function

        ''' <summary>単元・めあての自動挿入の設定 (S01 0:単元だけ 1:単元とめあて。無ければ作って一覧に入れる)</summary>
        Public Function 週案貼付け情報() As TC_PRINT_DEFAULT
            Return Registered("週案貼付け情報")
        End Function

        ''' <summary>
        ''' Find-or-add. Unlike FindData, a missing screen is created with the loaded teacher id and
        ''' added at once, so repeated calls return the same instance.
        ''' </summary>
        Private Function Registered(ByVal prmTitle As String) As TC_PRINT_DEFAULT
            Dim p As TC_PRINT_DEFAULT = LIST.Find(Function(x) x.Title = prmTitle)
            If p Is Nothing Then
                p = New TC_PRINT_DEFAULT With {.TeacherId = _TeacherId, .Title = prmTitle}
                LIST.Add(p)
            End If
            Return p
        End Function
    End Class

End Namespace

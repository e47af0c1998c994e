' Loads G_Nendo's D_TOKUTEN_HOJO rows, joined to class, student and tangen masters, into the
' in-memory LIST of JD_TOKUTEN_HOJO, then searches, edits, saves and grades them. Searches write
' their criteria into the shared _FindStructure and hand the Find predicate to List.FindAll, so
' one instance must not run two searches at once. Edits go through SetData and reach the database
' only through updateD_TOKUTEN_HOJO, while DeleteData deletes in the database without touching
' LIST. Grading sums entered Hyoka or Tokuten against A and B thresholds from the P_TC_SAIYO and
' P_TC_SAIYOKANTEN settings, and can merge those sums with test results from
' _CL.L_JD_TANGEN_KANTEN.
Option Explicit On 
Imports ComShare
Imports ComShare.GL
Imports ComTeacher

''' <summary>
''' Each instance holds one loaded snapshot: SelectList is private and only the constructors call
''' it, so rows that other code writes to or deletes from the database show up only in a new
''' instance.
''' </summary>
Public Class LIST_JD_TOKUTEN_HOJO
    '----------------------------------
    ' Constructors
    '----------------------------------
#Region "Constructors"
    ''' <summary>
    ''' Builds the list for the instance's own work. It stores the DB and CL, takes both setting
    ''' lists from _CL.TCN, then loads with prmAll False, so a non-empty prmClassId filters by that
    ''' class and an empty one falls back to the global G_Nen and G_TeacherId. Most grading methods
    ''' read _CL, so they need an instance made by this constructor.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmCL As CL, ByVal prmClassId As String)
        Try
            _DB = prmDB : _CL = prmCL
            P_TC_SAIYO = _CL.TCN.L_TC_SAIYO
            P_TC_SAIYOKANTEN = _CL.TCN.L_TC_SAIYOKANTEN

            SelectList(prmClassId, False)
        Catch ex As Exception
            ' A bare Throw rethrows the caught exception with its stack trace, so these Try blocks
            ' pass every error to the caller unchanged; the same pattern repeats through the
            ' class.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Builds an unfiltered list for the whole of G_Nendo, because the empty class id together with
    ''' prmAll True adds no class or teacher condition. _CL stays Nothing here. Searching, SetData,
    ''' updateD_TOKUTEN_HOJO and DeleteData use only LIST and _DB, whereas the methods that read
    ''' _CL.TC or _CL.TCN need the other constructor.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmL_TC_SAIYO As ComTeacher.LIST_TC_SAIYO, ByVal prmL_TC_SAIYOKANTEN As ComTeacher.LIST_TC_SAIYOKANTEN)
        Try
            _DB = prmDB
            P_TC_SAIYO = prmL_TC_SAIYO
            P_TC_SAIYOKANTEN = prmL_TC_SAIYOKANTEN

            SelectList(String.Empty, True)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

    '----------------------------------
    ' Publicプロパティ
    '----------------------------------
#Region "Publicプロパティ"
    ''' <summary>
    ''' Holds the rows loaded by SelectList plus any rows appended by SetData. Every search method
    ''' filters this list in its current order: the ORDER BY of SelectData for loaded rows, and
    ''' insertion order for appended ones.
    ''' </summary>
    Public Property LIST As List(Of JD_TOKUTEN_HOJO) = Nothing
    ''' <summary>
    ''' Per-Gaki and per-subject settings that the grading code reads as NyuryokuKbn, KanA, KanB,
    ''' KanC and Manten; both constructors set it. The first constructor fills it from
    ''' _CL.TCN.L_TC_SAIYO, which some methods read directly instead of this property.
    ''' </summary>
    Public Property P_TC_SAIYO As ComTeacher.LIST_TC_SAIYO = Nothing
    ''' <summary>
    ''' Per-kanten rates RitsuA and RitsuB and the weights HojoOmomi and TestOmomi, looked up by
    ''' Gaki, subject, a kind number and a kanten code. The GetHyokaValue overload that takes a
    ''' kanten code shadows this name with a local array, so that method reaches the property only
    ''' through Me.
    ''' </summary>
    Public Property P_TC_SAIYOKANTEN As ComTeacher.LIST_TC_SAIYOKANTEN = Nothing
#End Region

    '----------------------------------
    ' Privateメンバー
    '----------------------------------
#Region "Privateメンバー"
    Private _DB As ComLib.DB.clsDB = Nothing
    Private _CL As CL = Nothing
    ''' <summary>
    ''' Search criteria shared by Find and every method that calls FindAll with it. Each caller sets
    ''' all six fields first, so stale criteria never carry over, but concurrent calls on one
    ''' instance would overwrite each other's criteria.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing
    ''' <summary>
    ''' In Find, -1 in a numeric field and an empty or Nothing string mean "match any"; for Gaki, 9
    ''' also means any.
    ''' </summary>
    Private Structure FindStructure
        Dim Gaki As Integer
        Dim JidoId As String
        Dim SubjectCd As Integer
        Dim TangenCd As String
        Dim KantenCd As Integer
        Dim RenNo As Integer
    End Structure
#End Region

    '----------------------------------
    ' Privateメソッド
    '----------------------------------
#Region "Privateメソッド"
    ''' <summary>
    ''' リスト取得
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <param name="prmAll"></param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmAll As Boolean)
        ' Replaces LIST with a fresh list and turns each DataRow into a JD_TOKUTEN_HOJO. Text
        ' columns are copied with ToString, and numeric ones pass their text through
        ' gfncNullDefInt. Every row starts with AddFlg and ModFlg at 0, which marks it as loaded
        ' rather than added or changed.
        Try
            Me.LIST = New List(Of JD_TOKUTEN_HOJO)

            ' Using disposes the DataTable once the rows are copied; the objects added to LIST
            ' keep only the values read from it.
            Using dt As DataTable = SelectData(prmClassId, prmAll)
                For Each dr As DataRow In dt.Rows

                    Dim dat As New JD_TOKUTEN_HOJO
                    ' プロパティにデータをセット
                    dat.TeacherId = dr("TeacherId").ToString()
                    dat.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString())
                    dat.ClassId = dr("ClassId").ToString()
                    dat.JidoId = dr("JidoId").ToString()
                    dat.Gaki = ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString())
                    dat.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString())
                    dat.TangenCd = dr("TangenCd").ToString()
                    ' The query's KantenCd column is stored as PKantenCd, and RyoikiCd as
                    ' CKantenCd. The KantenCd that Find and FindListEx compare is read from the
                    ' object and is not assigned here.
                    dat.PKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString())
                    dat.CKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("RyoikiCd").ToString())

                    dat.RenNo = ComShare.clsUtil.gfncNullDefInt(dr("RenNo").ToString())
                    dat.UseTest = ComShare.clsUtil.gfncNullDefInt(dr("UseTest").ToString())

                    '点数・評価
                    dat.Hyoka = dr("Hyoka").ToString()
                    dat.Tokuten = ComShare.clsUtil.gfncNullDefInt(dr("Tokuten").ToString())

                    ' 追加フラグ
                    dat.AddFlg = 0
                    ' 更新フラグ
                    dat.ModFlg = 0
                    ' Score-mode grading in GetHyokaFromList sums TokutenEx, not Tokuten, so
                    ' copying the integer here makes a loaded row count with its stored score.
                    ' Summary rows built elsewhere set TokutenEx to a decimal average instead.
                    dat.TokutenEx = dat.Tokuten
                    ' 自動判定データからリストに追加
                    LIST.Add(dat)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの取得
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <param name="prmAll"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmClassId As String, ByVal prmAll As Boolean) As DataTable
        ' Builds and runs the load query. Inner joins chain D_JIDO_CLASS A to D_JIDO B through
        ' A.ClassIdJido, then to M_CLASS C, to M_TANGEN_HOJO D by teacher, Nendo and Nen, to
        ' M_TANGEN E for Gaki, and to D_TOKUTEN_HOJO F by student, Nendo, subject, tangen and
        ' RenNo. A score row is therefore returned only when every one of those rows exists.
        Try
            '----------------------------------
            ' データ格納クラス初期化
            '----------------------------------
            Dim dt As DataTable = Nothing

            '----------------------------------
            ' データ取得SQL発行
            '----------------------------------
            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      C.TeacherId ")
            SQL.AppendLine("     ,C.Nen ")
            SQL.AppendLine("     ,C.ClassId ")
            SQL.AppendLine("     ,F.JidoId ")
            SQL.AppendLine("     ,F.SubjectCd ")
            ' Gaki comes from M_TANGEN E, not from the score row, so each row's Gaki follows its
            ' tangen master.
            SQL.AppendLine("     ,E.Gaki ")
            ' UseTest comes from M_TANGEN_HOJO D; the grading code later drops rows with RenNo 1
            ' unless this value is 1.
            SQL.AppendLine("     ,D.UseTest")
            SQL.AppendLine("     ,F.TangenCd ")
            SQL.AppendLine("     ,F.KantenCd ")
            SQL.AppendLine("     ,F.RyoikiCd ")
            SQL.AppendLine("     ,F.RenNo ")
            SQL.AppendLine("     ,F.Hyoka ")
            SQL.AppendLine("     ,F.Tokuten ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_JIDO B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     M_CLASS C ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     B.ClassId = C.ClassId ")
            SQL.AppendLine(" INNER JOIN")
            SQL.AppendLine("     M_TANGEN_HOJO D")
            SQL.AppendLine(" ON")
            SQL.AppendLine("     C.TeacherId = D.TeacherId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = D.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nen = D.Nen ")

            SQL.AppendLine(" INNER JOIN")
            SQL.AppendLine("     M_TANGEN E")
            SQL.AppendLine(" ON")
            SQL.AppendLine("     D.TeacherId = E.TeacherId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.Nendo = E.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.Nen = E.Nen ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.SubjectCd = E.SubjectCd ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.TangenCd = E.TangenCd ")

            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_TOKUTEN_HOJO F ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = F.JidoId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = F.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.SubjectCd = F.SubjectCd ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.TangenCd = F.TangenCd ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     D.RenNo = F.RenNo ")
            SQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true and lets every later condition start with a leading AND,
            ' whichever branches run.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            ' The year is inlined from the global G_Nendo through gfncNullCnvInt; all three load
            ' modes share this condition.
            SQL.AppendLine("     C.Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))

            ' There are three load modes. A class id filters on A.ClassId. No class id with prmAll
            ' False keeps rows where A.ClassId equals A.ClassIdJido, for the global G_Nen and
            ' G_TeacherId. No class id with prmAll True keeps the whole year.
            If Not String.IsNullOrEmpty(prmClassId) Then
                '----------------------------------
                ' クラスIDの指定がある場合
                '----------------------------------
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
            Else
                If Not prmAll Then
                    '----------------------------------
                    ' 教務主任・事務用以外
                    '----------------------------------
                    SQL.AppendLine(" AND ")
                    ' Requiring the two class columns of D_JIDO_CLASS to be equal keeps only
                    ' students whose listing class is the same class they are joined through in
                    ' D_JIDO.
                    SQL.AppendLine("     A.ClassId = A.ClassIdJido")
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(G_Nen.ToString))
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId))

                End If
            End If

            ' Order matters because FindData and SetData take the first match. With a class id,
            ' rows group by subject, Gaki, tangen, RenNo and kanten before MeiboNo; otherwise they
            ' group by Kumi, class and MeiboNo first.
            SQL.AppendLine(" ORDER BY ")

            If Not String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine("      F.SubjectCd ")
                SQL.AppendLine("     ,E.Gaki ")
                SQL.AppendLine("     ,F.TangenCd ")
                SQL.AppendLine("     ,F.RenNo ")
                SQL.AppendLine("     ,F.KantenCd ")
                SQL.AppendLine("     ,F.RyoikiCd ")

                SQL.AppendLine("     ,A.MeiboNo ")
            Else
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,F.SubjectCd ")
                SQL.AppendLine("     ,E.Gaki ")
                SQL.AppendLine("     ,F.TangenCd ")
                SQL.AppendLine("     ,F.RenNo ")
                SQL.AppendLine("     ,F.KantenCd ")
                SQL.AppendLine("     ,F.RyoikiCd ")

            End If

            ' Fill runs the finished text through the shared _DB; any exception reaches the caller
            ' through the rethrow below.
            dt = _DB.Fill(SQL.ToString)

            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

    '----------------------------------
    ' Publicメソッド
    '----------------------------------
    Public Shared Function HasTokutenData(ByVal prmDB As ComLib.DB.clsDB, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As Boolean
        ' Asks the database directly, ignoring LIST and needing no instance. It checks whether any
        ' D_TOKUTEN_HOJO row of G_Nendo exists for the subject and tangen, among students of the
        ' classes that match G_Nen and G_TeacherId, with A.ClassId equal to A.ClassIdJido. It
        ' reads the single COUNT cell and returns True only when that cell holds a number above
        ' zero.
        Dim ret As Boolean = False
        Try
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" SELECT COUNT(F.JidoId) AS COUNT_DATA")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_JIDO B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     M_CLASS C ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     B.ClassId = C.ClassId ")
            SQL.AppendLine(" AND ")
            ' Unlike SelectData, the year, Nen and teacher filters sit in the M_CLASS join
            ' condition; with inner joins this keeps the same rows as putting them in WHERE.
            SQL.AppendLine("     C.Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(G_Nen.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId))
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_TOKUTEN_HOJO F ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = F.JidoId ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     C.Nendo = F.Nendo ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     F.SubjectCd = " & clsUtil.gfncNullCnvInt(prmSubjectCd.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     F.TangenCd= " & clsUtil.gfncNullCnvStr(prmTangenCd))
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.ClassId = A.ClassIdJido")
            Using _dt As DataTable = prmDB.Fill(SQL.ToString)
                If _dt.Rows.Count > 0 Then
                    ' The empty-text check keeps CInt from running on a blank cell; a missing row
                    ' or a count of 0 leaves ret False.
                    If Not String.IsNullOrEmpty(_dt.Rows(0).Item(0).ToString) Then
                        If CInt(_dt.Rows(0).Item(0).ToString) > 0 Then
                            ret = True
                        End If
                    End If
                End If
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The FindList overloads fill the criteria they don't take with -1 or String.Empty, which Find
    ''' reads as "any". For example, FindList(2) returns every row whose Gaki is 2, and every row
    ''' when the argument is -1 or 9.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_TOKUTEN_HOJO)
        Try
            Return FindList(prmGaki, String.Empty, -1, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of JD_TOKUTEN_HOJO)
        Try
            Return FindList(prmGaki, prmJidoId, -1, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of JD_TOKUTEN_HOJO)
        Try
            Return FindList(prmGaki, prmJidoId, prmSubjectCd, String.Empty, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of JD_TOKUTEN_HOJO)
        Try
            Return FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' RenNo is forced to -1, so FindList never narrows by RenNo; FindData is the search that does.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As List(Of JD_TOKUTEN_HOJO)
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.RenNo = -1

            ' FindAll returns a new list, so callers that remove items from the result leave LIST
            ' unchanged.
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns the first row, in LIST order, that matches Gaki, student, subject, tangen and RenNo,
    ''' with any kanten. When nothing matches it returns a new, empty JD_TOKUTEN_HOJO rather than
    ''' Nothing, so callers detect absence through a field, as GetTestHyoka does with JidoId.
    ''' </summary>
    Public Function FindData(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmRenNo As Integer) As JD_TOKUTEN_HOJO
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.KantenCd = -1
            _FindStructure.RenNo = prmRenNo

            Dim ret As JD_TOKUTEN_HOJO
            Dim _List As List(Of JD_TOKUTEN_HOJO)
            _List = Me.LIST.FindAll(AddressOf Find)
            If _List.Count > 0 Then
                ret = _List.Item(0)
            Else
                ret = New JD_TOKUTEN_HOJO
            End If
            Return ret
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Predicate for FindAll that reads _FindStructure. TangenCd, SubjectCd, Gaki, JidoId and RenNo
    ''' must each equal their criterion, or the criterion must be the wildcard. After that, a
    ''' KantenCd of -1 accepts the row; the code returned by GetKanten(11, 0) accepts only C_知技漢字 or
    ''' C_知技言葉; any other code is judged by clsUtil.MatchKanten. Every rejected path ends at the
    ''' final Return False.
    ''' </summary>
    Private Function Find(ByVal x As JD_TOKUTEN_HOJO) As Boolean
        Try
            If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                If x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1 Then
                    ' Gaki matches any row when the criterion is -1 or 9. With Gaki 9 and
                    ' SubjectCd 3, for example, rows of subject 3 from every Gaki pass this test.
                    If x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1 OrElse _FindStructure.Gaki = 9 Then
                        If (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) AndAlso _
                                (x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1) Then
                            '呼び出し元で観点コードを指定していないならOK
                            If _FindStructure.KantenCd = -1 Then
                                Return True
                            End If
                            ' This branch differs from FindListEx, which for one subject also lets
                            ' C_知技知技 through with the same code.
                            If _FindStructure.KantenCd = clsUtil.GetKanten(11, 0) Then
                                If x.KantenCd = CS.clsCst.C_知技漢字 OrElse x.KantenCd = CS.clsCst.C_知技言葉 Then
                                    Return True
                                Else
                                    Return False
                                End If
                            Else
                                Return clsUtil.MatchKanten(_FindStructure.KantenCd, x.KantenCd)
                            End If
                        End If
                    End If
                End If
            End If

            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Stricter variant of FindList that does not use _FindStructure. JidoId, SubjectCd and
    ''' TangenCd must match exactly, with no empty or -1 wildcard, and Gaki accepts any value only
    ''' when prmGaki is 9. The kanten test goes through MatchKanten, except that for the subject
    ''' whose ID equals ToID of 教科コード.国語, the code from GetKanten(11, 0) accepts C_知技知技, C_知技漢字 and
    ''' C_知技言葉. It builds a new list, so callers may remove items from it without changing LIST.
    ''' </summary>
    Public Function FindListEx(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As List(Of JD_TOKUTEN_HOJO)
        Dim _List As New List(Of JD_TOKUTEN_HOJO)
        For Each dat As JD_TOKUTEN_HOJO In Me.LIST
            ' Gaki 9 is the only wildcard here; a prmGaki of -1 matches only rows whose Gaki is
            ' -1.
            If dat.Gaki <> prmGaki AndAlso prmGaki <> 9 Then Continue For
            If dat.JidoId <> prmJidoId Then Continue For
            If dat.SubjectCd <> prmSubjectCd Then Continue For
            If dat.TangenCd = prmTangenCd Then
                ' The subject is compared as text: prmSubjectCd.ToString against the ID string
                ' that ToID returns.
                If prmSubjectCd.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) Then
                    If prmKantenCd = clsUtil.GetKanten(11, 0) Then
                        If dat.KantenCd <> CS.clsCst.C_知技知技 AndAlso _
                                dat.KantenCd <> CS.clsCst.C_知技漢字 AndAlso _
                                dat.KantenCd <> CS.clsCst.C_知技言葉 Then
                            Continue For
                        End If
                    Else
                        If clsUtil.MatchKanten(prmKantenCd, dat.KantenCd) = False Then
                            Continue For
                        End If
                    End If
                Else
                    If clsUtil.MatchKanten(prmKantenCd, dat.KantenCd) = False Then
                        Continue For
                    End If
                End If
                _List.Add(dat)
            End If
        Next
        Return _List
    End Function
    ''' <summary>
    ''' Upserts one row into LIST; nothing here writes to _DB. It searches with any Gaki and with
    ''' the row's JidoId, SubjectCd, TangenCd, KantenCd and RenNo. With no match, the passed object
    ''' itself is appended with AddFlg 1; otherwise its properties are copied onto the first match
    ''' through CopyProperty. updateD_TOKUTEN_HOJO is the method that later hands _DB to each item.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_TOKUTEN_HOJO)

        _FindStructure.Gaki = -1
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.TangenCd = prmDAT.TangenCd
        ' KantenCd goes through Find's kanten rules rather than plain equality, and only the first
        ' matching row receives the copy.
        _FindStructure.KantenCd = prmDAT.KantenCd
        _FindStructure.RenNo = prmDAT.RenNo

        Dim _List As List(Of JD_TOKUTEN_HOJO)
        _List = Me.LIST.FindAll(AddressOf Find)

        If _List.Count = 0 Then
            prmDAT.AddFlg = 1
            Me.LIST.Add(prmDAT)
        Else
            _List.Item(0).CopyProperty(prmDAT)
        End If
    End Sub

    ''' <summary>
    ''' Walks LIST from the end, so RemoveAt never shifts an index the loop has not yet visited.
    ''' Each item writes itself with the shared _DB, and items whose DelFlg is 1 after that call are
    ''' dropped from LIST. An exception stops the loop and leaves the lower-index items unprocessed.
    ''' </summary>
    Public Sub updateD_TOKUTEN_HOJO()
        Try
            For i As Integer = Me.LIST.Count - 1 To 0 Step -1
                Me.LIST.Item(i).updateD_TOKUTEN_HOJO(_DB)
                If Me.LIST.Item(i).DelFlg = 1 Then
                    Me.LIST.RemoveAt(i)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes stored rows straight from D_TOKUTEN_HOJO for G_Nendo, the subject and the kanten
    ''' code. The delete is limited to tangen codes that M_TANGEN_HOJO lists for G_TeacherId,
    ''' G_Nendo, G_Nen, the subject and that kanten, and to students in that teacher's G_Nen classes
    ''' where A.ClassIdJido equals A.ClassId. LIST is not changed, so this instance keeps its copies
    ''' of the deleted rows.
    ''' </summary>
    Public Sub DeleteData(ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer)
        Try
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" DELETE FROM D_TOKUTEN_HOJO ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(prmSubjectCd.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     TangenCd IN (")
            SQL.AppendLine("         SELECT TangenCd ")
            SQL.AppendLine("         FROM ")
            SQL.AppendLine("             M_TANGEN_HOJO ")
            SQL.AppendLine("         WHERE ")
            SQL.AppendLine("             0 = 0 ")
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             Nen = " & clsUtil.gfncNullCnvInt(G_Nen.ToString))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             SubjectCd = " & clsUtil.gfncNullCnvInt(prmSubjectCd.ToString))
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             KantenCd = " & clsUtil.gfncNullCnvInt(prmKantenCd.ToString))
            SQL.AppendLine("     )")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(prmKantenCd.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId IN (")
            SQL.AppendLine("         SELECT A.JidoId")
            SQL.AppendLine("         FROM ")
            SQL.AppendLine("             D_JIDO_CLASS A ")
            SQL.AppendLine("         INNER JOIN ")
            SQL.AppendLine("             D_JIDO B ")
            SQL.AppendLine("         ON ")
            SQL.AppendLine("             A.ClassIdJido = B.ClassId ")
            SQL.AppendLine("         AND ")
            SQL.AppendLine("             A.JidoId = B.JidoId ")
            SQL.AppendLine("         INNER JOIN ")
            SQL.AppendLine("             M_CLASS C ")
            SQL.AppendLine("         ON ")
            SQL.AppendLine("             B.ClassId = C.ClassId ")
            SQL.AppendLine("         AND")
            SQL.AppendLine("             C.TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId))
            SQL.AppendLine("         AND")
            SQL.AppendLine("             C.Nen = " & clsUtil.gfncNullCnvInt(G_Nen.ToString))
            SQL.AppendLine("         WHERE ")
            SQL.AppendLine("             0 = 0")
            SQL.AppendLine("         AND")
            SQL.AppendLine("             A.ClassIdJido = A.ClassId")
            SQL.AppendLine("     )")

            _DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "Hyouka Method"
#Region "Get List Hyouka"
    ''' <summary>
    ''' 指定された単元・観点のデータが存在するかチェックする
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckDataExist(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, _
                                   ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As Boolean
        ' Returns True as soon as one row that FindList finds, for any student, has a value in the
        ' field that NyuryokuKbn selects: a Tokuten other than -1 when NyuryokuKbn is 1, a
        ' non-empty Hyoka otherwise. The setting is fetched once for prmGaki, so every matched row
        ' is judged by that single setting, whatever its own Gaki.
        Dim _TC_SAIYO As TC_SAIYO = _CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim Lists As List(Of JD_TOKUTEN_HOJO) = FindList(prmGaki, "", prmSubjectCd, prmTangenCd, prmKantenCd)
        For Each Data As JD_TOKUTEN_HOJO In Lists
            If _TC_SAIYO.NyuryokuKbn = 1 Then
                If Not Data.Tokuten = -1 Then Return True
            Else
                If Not String.IsNullOrEmpty(Data.Hyoka) Then Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' 評価を取得(TOKUTEN_HOJOテーブルベース)
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <param name="prmRenNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                   ByVal prmTangenCd As String, ByVal prmKantenCd As Integer, ByVal prmRenNo As Integer) As JD_RESULT

        ' Grades a single row. FindData picks the first row for the student, tangen and RenNo, and
        ' GetHyokaFromList grades that row alone. When NyuryokuKbn is not 1, the stored Hyoka
        ' replaces the computed letter, so the result shows the entered letter while its Tokuten
        ' and thresholds still come from the calculation. A missing row is graded as the empty
        ' object that FindData returns. Like the other overloads, it first returns an empty
        ' JD_RESULT when CheckSubject rejects the subject.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        Dim _TC_SAIYO As ComTeacher.TC_SAIYO = _CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim RetResult As JD_RESULT

        ' 変換用に点数テーブルのクラスを作成します。
        Dim _JD_TOKUTEN_HOJO As JD_TOKUTEN_HOJO = FindData(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmRenNo)
        Dim _List As New List(Of JD_TOKUTEN_HOJO)
        _List.Add(_JD_TOKUTEN_HOJO)

        '変換クラスのメソッドを呼び出します。
        RetResult = GetHyokaFromList(prmGaki, prmSubjectCd, _List)
        If _TC_SAIYO.NyuryokuKbn <> 1 Then
            RetResult.Hyoka = _JD_TOKUTEN_HOJO.Hyoka
        End If

        Return RetResult
    End Function

    ''' <summary>
    ''' 評価を取得(TOKUTEN_HOJOテーブルベース)
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                         ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As JD_RESULT
        ' Grades together every row of one student, subject, tangen and kanten, collected with
        ' FindListEx's exact matching rather than Find's wildcards.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        Dim _List As List(Of JD_TOKUTEN_HOJO) = FindListEx(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmKantenCd)

        '変換クラスのメソッドを呼び出します。
        Return GetHyokaFromList(prmGaki, prmSubjectCd, _List)
    End Function
    ''' <summary>
    ''' Grades all kanten of one tangen together. This overload uses FindList, so an empty prmJidoId
    ''' or a subject of -1 widens the search.
    ''' </summary>
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                  ByVal prmTangenCd As String) As JD_RESULT
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        '変換クラスのメソッドを呼び出します。
        Return GetHyokaFromList(prmGaki, prmSubjectCd, FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd))
    End Function

    ''' <summary>
    ''' Grades one kanten across tangen in two stages. In the first stage, each tangen from
    ''' PickupTangen is graded alone, after dropping rows without input and RenNo 1 rows whose
    ''' UseTest is not 1; its result becomes one summary row holding a Hyoka, or an average Tokuten
    ''' with TokutenEx, plus the tangen's Gaki. In the second stage the summary rows are graded
    ''' together against rates that AverageKijun averages over the PKantenCd codes collected per
    ''' Gaki, so every tangen carries the same weight whatever its row count.
    ''' </summary>
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                 ByVal prmKantenCd As Integer) As JD_RESULT
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        '各観点の集計毎に対象単元のコードを取得するメソッドを使用します
        Dim _List As New List(Of JD_TOKUTEN_HOJO)

        Dim _Gaki As Integer = prmGaki
        ' Gaki 0 is passed on to PickupTangen as 9. Below, 0 also limits the work to tangen whose
        ' TC_SENTAKU_TANGEN SelectFlg is 1; Gaki 9 itself skips that filter.
        If prmGaki = 0 Then _Gaki = 9

        Dim lstNum1 As New List(Of Integer)
        Dim lstNum2 As New List(Of Integer)
        Dim lstNum3 As New List(Of Integer)
        Dim _JD_RESULT As JD_RESULT = Nothing

        Dim RetResult As JD_RESULT

        For Each Data As TC_TANGEN In Me._CL.TCN.L_TC_TANGEN.PickupTangen(Me._CL.TCN, _Gaki, prmSubjectCd)

            If prmGaki = 0 Then
                Dim _TC_SENTAKU_TANGEN As TC_SENTAKU_TANGEN = _
                    Me._CL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, Data.TangenCd)
                If _TC_SENTAKU_TANGEN.SelectFlg <> 1 Then Continue For
            End If

            ' Settings and rows are taken with the tangen's own Gaki, so with prmGaki 9 each
            ' tangen is judged under its own Gaki's NyuryokuKbn.
            Dim _TC_SAIYO As ComTeacher.TC_SAIYO = P_TC_SAIYO.FindData(Data.Gaki, prmSubjectCd)
            Dim Lists As List(Of JD_TOKUTEN_HOJO) = FindListEx(Data.Gaki, prmJidoId, prmSubjectCd, Data.TangenCd, prmKantenCd)

            '//********************************
            '// データ生成チェックロジック
            '//********************************
            For i As Integer = Lists.Count - 1 To 0 Step -1
                ' Removing from the end keeps the remaining indices valid. A row is dropped when
                ' the field the setting uses holds no value: an empty Hyoka when NyuryokuKbn is
                ' not 1, or a Tokuten of -1 when it is 1.
                If _TC_SAIYO.NyuryokuKbn <> 1 Then
                    If String.IsNullOrEmpty(Lists.Item(i).Hyoka) Then
                        '//********************************
                        '// データ生成済で "NULL"のデータがあれば削除
                        '//********************************
                        Lists.RemoveAt(i)
                    End If
                Else
                    If Lists(i).Tokuten = -1 Then
                        Lists.RemoveAt(i)
                    End If
                End If
            Next i

            For j As Integer = Lists.Count - 1 To 0 Step -1
                ' RenNo 1 rows count only when UseTest is 1. Dropping them here also keeps their
                ' codes out of the PKantenCd lists, which GetHyokaFromList's own skip could not
                ' do.
                If Lists(j).RenNo = 1 AndAlso Lists(j).UseTest <> 1 Then
                    Lists.RemoveAt(j)
                End If
            Next
            If Lists.Count > 0 Then
                For Each dat As JD_TOKUTEN_HOJO In Lists
                    ' Data.Gaki 1, 2 and 3 fill lstNum1, lstNum2 and lstNum3 with distinct
                    ' PKantenCd values; any other Gaki adds no code.
                    Select Case Data.Gaki - 1
                        Case 0
                            If Not lstNum1.Contains(dat.PKantenCd) Then lstNum1.Add(dat.PKantenCd)
                        Case 1
                            If Not lstNum2.Contains(dat.PKantenCd) Then lstNum2.Add(dat.PKantenCd)
                        Case 2
                            If Not lstNum3.Contains(dat.PKantenCd) Then lstNum3.Add(dat.PKantenCd)
                    End Select
                Next
                RetResult = GetHyokaFromList(Data.Gaki, prmSubjectCd, Lists)

                _JD_RESULT = RetResult
                Dim _JD_TOKUTEN_HOJO As New JD_TOKUTEN_HOJO
                If _TC_SAIYO.NyuryokuKbn <> 1 Then
                    _JD_TOKUTEN_HOJO.Hyoka = RetResult.Hyoka
                Else
                    ' TokutenAvg is the floored mean and TokutenAvgDec the exact one. The second
                    ' stage sums TokutenEx, so the exact mean is the value that counts; rows of 7
                    ' and 8, for example, give Tokuten 7 and TokutenEx 7.5.
                    _JD_TOKUTEN_HOJO.Tokuten = RetResult.TokutenAvg
                    _JD_TOKUTEN_HOJO.TokutenEx = RetResult.TokutenAvgDec
                End If
                ' The summary carries prmKantenCd and the tangen's Gaki. The second stage uses
                ' that Gaki to pick both the TC_SAIYO setting and the slot of the averaged rate
                ' array.
                _JD_TOKUTEN_HOJO.KantenCd = prmKantenCd
                _JD_TOKUTEN_HOJO.Gaki = Data.Gaki
                _List.Add(_JD_TOKUTEN_HOJO)

            End If

        Next Data

        ' Local array whose indices 0 to 2 stand for Gaki 1 to 3; a slot stays Nothing when its
        ' Gaki produced no code. A summary row of Gaki 1 to 3 is added only after that Gaki's list
        ' gained a code, so the slot it reads is filled. For prmGaki 9 or 0 every slot averages
        ' the Gaki 9 rates; otherwise slot n averages the rates of Gaki n+1.
        Dim P_TC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN() = Nothing
        P_TC_SAIYOKANTEN = New ComTeacher.TC_SAIYOKANTEN() {Nothing, Nothing, Nothing}
        Select Case prmGaki
            Case 9, 0
                If lstNum1.Count > 0 Then P_TC_SAIYOKANTEN(0) = _
                                        Me.P_TC_SAIYOKANTEN.AverageKijun(9, prmSubjectCd, 2, lstNum1)
                If lstNum2.Count > 0 Then P_TC_SAIYOKANTEN(1) = _
                                        Me.P_TC_SAIYOKANTEN.AverageKijun(9, prmSubjectCd, 2, lstNum2)
                If lstNum3.Count > 0 Then P_TC_SAIYOKANTEN(2) = _
                                        Me.P_TC_SAIYOKANTEN.AverageKijun(9, prmSubjectCd, 2, lstNum3)
            Case Else
                If lstNum1.Count > 0 Then P_TC_SAIYOKANTEN(0) = Me.P_TC_SAIYOKANTEN.AverageKijun(1, prmSubjectCd, 2, lstNum1)
                If lstNum2.Count > 0 Then P_TC_SAIYOKANTEN(1) = Me.P_TC_SAIYOKANTEN.AverageKijun(2, prmSubjectCd, 2, lstNum2)
                If lstNum3.Count > 0 Then P_TC_SAIYOKANTEN(2) = Me.P_TC_SAIYOKANTEN.AverageKijun(3, prmSubjectCd, 2, lstNum3)
        End Select

        '変換クラスのメソッドを呼び出します。
        RetResult = Me.GetHyokaFromList(prmGaki, prmSubjectCd, _List, P_TC_SAIYOKANTEN)
        ' The PKantenCd codes collected for all three Gaki are attached to the result.
        ' GetTestHojoboInfo with Gaki 9 merges them into its own list and averages the rates over
        ' them.
        RetResult.AddKantenCd(lstNum1)
        RetResult.AddKantenCd(lstNum2)
        RetResult.AddKantenCd(lstNum3)

        Return RetResult
    End Function
    ''' <summary>
    ''' Uses the same tangen selection and row filtering as the two-stage GetHyokaValue, but grades
    ''' the surviving raw rows of all tangen together in one pass, each with its own looked-up rate,
    ''' so a tangen with more rows weighs more. For example, one tangen with three A rows and
    ''' another with one C row give four rows here, while the two-stage version sums one summary per
    ''' tangen.
    ''' </summary>
    Public Function GetHyokaGokei(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                 ByVal prmKantenCd As Integer) As JD_RESULT
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        Dim _Gaki As Integer = prmGaki
        If prmGaki = 0 Then _Gaki = 9

        Dim _List As New List(Of JD_TOKUTEN_HOJO)
        For Each Data As TC_TANGEN In Me._CL.TCN.L_TC_TANGEN.PickupTangen(Me._CL.TCN, _Gaki, prmSubjectCd)

            If prmGaki = 0 Then
                Dim _TC_SENTAKU_TANGEN As TC_SENTAKU_TANGEN = _
                    Me._CL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, Data.TangenCd)
                If _TC_SENTAKU_TANGEN.SelectFlg <> 1 Then Continue For
            End If

            Dim _TC_SAIYO As ComTeacher.TC_SAIYO = P_TC_SAIYO.FindData(Data.Gaki, prmSubjectCd)
            Dim Lists As List(Of JD_TOKUTEN_HOJO) = FindListEx(Data.Gaki, prmJidoId, prmSubjectCd, Data.TangenCd, prmKantenCd)
            '//********************************
            '// データ生成チェックロジック
            '//********************************
            For i As Integer = Lists.Count - 1 To 0 Step -1
                If _TC_SAIYO.NyuryokuKbn <> 1 Then
                    If String.IsNullOrEmpty(Lists.Item(i).Hyoka) Then
                        '//********************************
                        '// データ生成済で "NULL"のデータがあれば削除
                        '//********************************
                        Lists.RemoveAt(i)
                    End If
                Else
                    If Lists(i).Tokuten = -1 Then
                        Lists.RemoveAt(i)
                    End If
                End If
            Next i

            For j As Integer = Lists.Count - 1 To 0 Step -1
                If Lists(j).RenNo = 1 AndAlso Lists(j).UseTest <> 1 Then
                    Lists.RemoveAt(j)
                End If
            Next

            For Each dat As JD_TOKUTEN_HOJO In Lists
                _List.Add(dat)
            Next
        Next

        '変換クラスのメソッドを呼び出します。
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, _List)
    End Function
    ''' <summary>
    ''' 評価を取得(TC_TOKUTEN_HOJOテーブルベース)
    ''' </summary>
    ''' <param name="prmTCN"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHyokaValue(ByVal prmTCN As ComTeacher.TCN, ByVal prmGaki As Integer, ByVal prmJidoId As String, _
                                  ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT

        ' Grades one student's rows of any tangen for one kanten. Gaki 0 searches as 9, which Find
        ' treats as any Gaki, and then drops rows whose tangen is not selected (SelectFlg 1) in
        ' prmTCN's list, walking backwards so removals keep indices valid. GetHyokaFromList still
        ' receives the original prmGaki, so with 0 each row's rate is looked up under its own
        ' Gaki.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        Dim _Gaki As Integer = prmGaki
        If prmGaki = 0 Then _Gaki = 9
        Dim _List As List(Of JD_TOKUTEN_HOJO) = FindList(_Gaki, prmJidoId, prmSubjectCd, String.Empty, prmKantenCd)


        For i As Integer = _List.Count - 1 To 0 Step -1
            If prmGaki = 0 Then
                Dim _TC_SENTAKU_TANGEN As TC_SENTAKU_TANGEN = _
                    prmTCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, _List.Item(i).TangenCd)
                If _TC_SENTAKU_TANGEN.SelectFlg <> 1 Then _List.RemoveAt(i)
            End If
        Next

        Return GetHyokaFromList(prmGaki, prmSubjectCd, _List)
    End Function


    ''' <summary>
    ''' 追加機能用の 評価取得
    ''' </summary>
    ''' <param name="prmTCN"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTestHyoka(ByVal prmTCN As ComTeacher.TCN, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As JD_RESULT

        ' Grades only the rows that the tangen helper marks for testing. For each tangen of
        ' prmGaki and the subject in prmTCN, FindUseTest returns one TC_TANGEN_HOJO or Nothing,
        ' and FindData fetches the student's row for that tangen code and RenNo. The empty object
        ' that FindData returns on a miss has an empty JidoId, so it is left out.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        '---------------------------------------------
        '値格納クラス
        '---------------------------------------------
        Dim List As New List(Of JD_TOKUTEN_HOJO)

        '---------------------------------------------
        ' 単元一覧を取得
        '---------------------------------------------
        Dim TangenLists As List(Of TC_TANGEN) = prmTCN.L_TC_TANGEN.FindList(prmGaki, prmSubjectCd)

        '---------------------------------------------
        ' 各単元のTestの単元を取得してデータを取得します
        '---------------------------------------------
        For Each Data As TC_TANGEN In TangenLists
            Dim TestTanNarikoro As TC_TANGEN_HOJO = prmTCN.L_TC_TANGEN_HOJO.FindUseTest(prmSubjectCd, Data.TangenCd)
            If TestTanNarikoro IsNot Nothing Then
                Dim JDTokutenHojo As JD_TOKUTEN_HOJO = Me.FindData(prmGaki, prmJidoId, prmSubjectCd, TestTanNarikoro.TangenCd, TestTanNarikoro.RenNo)
                If Not String.IsNullOrEmpty(JDTokutenHojo.JidoId) Then
                    List.Add(JDTokutenHojo)
                End If
            End If
        Next
        Return GetHyokaFromList(prmGaki, prmSubjectCd, List)

    End Function

    ''' <summary>
    ''' 評価を取得(教科の授業で計算する場合)
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmL_TANGEN"></param>
    ''' <returns></returns>
    ''' <remarks>自動判定選択画面等で、単元の評価を求めています</remarks>
    Public Function GetHyokaValue(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                  ByVal prmL_TANGEN As List(Of TC_TANGEN)) As String
        ' Returns the overall letter across the three kanten codes from GetKanten(11, 0) to
        ' GetKanten(13, 0). Each kanten is graded over the given tangen by GetHyokaValueEx. Each
        ' result whose Tokuten is not -1 adds its decimal score and its rounded-up KijunA and
        ' KijunB to the totals. For example, TokutenDec values of 8.5, 9 and 7 sum to 24.5;
        ' against thresholds A = 9+9+8 = 26 and B = 5+5+5 = 15, the letter is B. The method
        ' returns an empty string when there is no tangen, the subject is rejected, or no kanten
        ' is counted.
        If prmL_TANGEN.Count = 0 Then Return String.Empty
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return String.Empty

        Dim intTokuten As Integer = 0 '観点の点数の合計
        ' Nothing for a Decimal is 0, so the decimal sum starts from zero; the letter below is
        ' decided from this decimal total.
        Dim decTokuten As Decimal = Nothing
        Dim intSaiyoKijunA As Integer = 0 '観点のＡの基準の合計
        Dim intSaiyoKijunB As Integer = 0 '観点のＢの基準の合計
        Dim boollnc As Boolean = False '点数が存在するか

        Dim _RetResult As JD_RESULT

        For Each KantenCd As Integer In New Integer() {clsUtil.GetKanten(11, 0), _
                                                            clsUtil.GetKanten(12, 0), _
                                                            clsUtil.GetKanten(13, 0)}

            _RetResult = Me.GetHyokaValueEx(prmGaki, prmJidoId, prmSubjectCd, prmL_TANGEN, KantenCd)

            If Not _RetResult.Tokuten = -1 Then
                intTokuten += _RetResult.Tokuten
                decTokuten += _RetResult.TokutenDec
                intSaiyoKijunA += _RetResult.KijunA
                intSaiyoKijunB += _RetResult.KijunB
                boollnc = True
            End If
        Next

        If Not boollnc Then Return String.Empty '点数が一つもなかったら空で返す

        Dim strHyoka As String

        If decTokuten >= intSaiyoKijunA Then
            strHyoka = JD_HYOKA.HYOKA_A
        Else
            If decTokuten >= intSaiyoKijunB Then
                strHyoka = JD_HYOKA.HYOKA_B
            Else
                strHyoka = JD_HYOKA.HYOKA_C
            End If
        End If

        Return strHyoka

    End Function

    ''' <summary>
    ''' 同じ観点の点数を集計する
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmL_TANGEN"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHyokaValueEx(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                    ByVal prmL_TANGEN As List(Of TC_TANGEN), ByVal prmKantenCd As Integer) As JD_RESULT
        ' Grades one kanten across a given tangen list in two stages. For each tangen, FindListEx
        ' finds rows under prmGaki rather than the tangen's Gaki; the rows are filtered as in the
        ' other two-stage method and graded, and a summary row is kept holding the Hyoka or
        ' averaged Tokuten, the first row's KantenCd and the tangen's Gaki. The summaries are then
        ' graded together, each with the rate looked up for prmGaki, or for its own Gaki when
        ' prmGaki is 0.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT

        Dim List As New List(Of JD_TOKUTEN_HOJO)
        For Each Data As TC_TANGEN In prmL_TANGEN
            ' The setting uses the tangen's own Gaki even though the rows are searched by prmGaki.
            Dim _TC_SAIYO As ComTeacher.TC_SAIYO = P_TC_SAIYO.FindData(Data.Gaki, prmSubjectCd)
            Dim Lists As List(Of JD_TOKUTEN_HOJO) = _
                FindListEx(prmGaki, prmJidoId, prmSubjectCd, Data.TangenCd, prmKantenCd)
            '//********************************
            '// データ生成チェックロジック
            '//********************************
            For i As Integer = Lists.Count - 1 To 0 Step -1
                If _TC_SAIYO.NyuryokuKbn <> 1 Then
                    If String.IsNullOrEmpty(Lists.Item(i).Hyoka) Then
                        '//********************************
                        '// データ生成済で、データがなければ削除
                        '//********************************
                        Lists.RemoveAt(i)
                    End If
                Else
                    If Lists(i).Tokuten = -1 Then
                        Lists.RemoveAt(i)
                    End If
                End If
            Next

            ' Applies the same RenNo 1 rule as GetHyokaFromList, but before the per-tangen count,
            ' so a tangen left with only such rows adds no summary.
            For j As Integer = Lists.Count - 1 To 0 Step -1
                If Lists(j).RenNo = 1 AndAlso Lists(j).UseTest <> 1 Then
                    Lists.RemoveAt(j)
                End If
            Next

            If Lists.Count > 0 Then
                Dim RetResult As JD_RESULT = GetHyokaFromList(prmGaki, prmSubjectCd, Lists)

                Dim _JD_TOKUTEN_HOJO As New JD_TOKUTEN_HOJO
                If _TC_SAIYO.NyuryokuKbn <> 1 Then
                    _JD_TOKUTEN_HOJO.Hyoka = RetResult.Hyoka
                Else
                    _JD_TOKUTEN_HOJO.Tokuten = RetResult.TokutenAvg
                    _JD_TOKUTEN_HOJO.TokutenEx = RetResult.TokutenAvgDec
                End If
                ' The summary takes the first surviving row's KantenCd; the final pass turns it
                ' into a parent code through GetPKanten to find the rate.
                _JD_TOKUTEN_HOJO.KantenCd = Lists.Item(0).KantenCd
                _JD_TOKUTEN_HOJO.Gaki = Data.Gaki
                List.Add(_JD_TOKUTEN_HOJO)

            End If
        Next Data


        '変換クラスのメソッドを呼び出します。
        Return Me.GetHyokaFromList(prmGaki, prmSubjectCd, List)

    End Function

    ''' <summary>
    ''' 評価を取得(クラス指定)
    ''' </summary>
    ''' <param name="prmCL_INFO"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHyokaValue(ByVal prmCL_INFO As CL_INFO, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, _
                                  ByVal prmKantenCd As Integer) As JD_RESULT
        ' Grades every student's rows of one kanten within one class. FindList gathers all
        ' students and tangen, then rows of other classes are removed. This overload does not call
        ' CheckSubject itself; GetHyokaFromList does so when _CL is set.
        Dim _List As List(Of JD_TOKUTEN_HOJO) = FindList(prmGaki, String.Empty, prmSubjectCd, String.Empty, prmKantenCd)
        For i As Integer = _List.Count - 1 To 0 Step -1
            If _List.Item(i).ClassId <> prmCL_INFO.ClassId Then
                _List.RemoveAt(i)
            End If
        Next
        Return GetHyokaFromList(prmGaki, prmSubjectCd, _List)
    End Function

    ''' <summary>
    ''' リストから評価を算出する
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmL_JD_TOKUTEN_HOJO"></param>
    ''' <param name="prmSAIYOKANTEN"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHyokaFromList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, _
                                      ByVal prmL_JD_TOKUTEN_HOJO As List(Of JD_TOKUTEN_HOJO), _
                                      Optional ByVal prmSAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN() = Nothing) As JD_RESULT
        ' Core grading over row objects. Each counted row contributes points, a maximum (Haiten)
        ' and A and B thresholds, and the sums produce a JD_RESULT whose letter compares the
        ' decimal score with the rounded-up thresholds. The _CL check lets an instance built
        ' without a CL still grade, because the settings come from the P_ properties.
        If Not _CL Is Nothing Then
            If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        End If

        Dim decTokuten As Decimal = 0
        Dim intHaiten As Integer = 0
        Dim decKijunA As Decimal = 0
        Dim decKijunB As Decimal = 0
        Dim intCount As Integer = 0

        For Each Data As JD_TOKUTEN_HOJO In prmL_JD_TOKUTEN_HOJO
            ' RenNo 1 rows count only with UseTest 1, the same rule the callers apply before they
            ' summarise.
            If Data.RenNo = 1 AndAlso Data.UseTest <> 1 Then Continue For

            ' A non-zero prmGaki overrides the row's Gaki for the rate lookup only; the TC_SAIYO
            ' lookup below uses the row's own Gaki.
            Dim _Gaki As Integer = Data.Gaki
            If prmGaki <> 0 Then _Gaki = prmGaki

            Dim _TC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN
            ' With an averaged-rate array, Gaki 1 and 2 take slots 0 and 1, and any other Gaki,
            ' including 9, takes slot 2. Without the array, the rate is looked up by Gaki,
            ' subject, kind 2 and the parent of the row's KantenCd.
            If prmSAIYOKANTEN IsNot Nothing Then
                Select Case Data.Gaki
                    Case 1 : _TC_SAIYOKANTEN = prmSAIYOKANTEN(0)
                    Case 2 : _TC_SAIYOKANTEN = prmSAIYOKANTEN(1)
                    Case Else : _TC_SAIYOKANTEN = prmSAIYOKANTEN(2)
                End Select
            Else
                _TC_SAIYOKANTEN = P_TC_SAIYOKANTEN.FindData(_Gaki, prmSubjectCd, 2, clsUtil.GetPKanten(Data.KantenCd))
            End If

            Dim _TC_SAIYO As ComTeacher.TC_SAIYO = P_TC_SAIYO.FindData(Data.Gaki, prmSubjectCd)
            ' A NyuryokuKbn other than 1 grades letters: A, B and C earn KanA, KanB and KanC
            ' points, KanA is the maximum, and the thresholds are KanA times RitsuA or RitsuB over
            ' 100. A row with any other non-empty Hyoka still adds thresholds and maximum, but no
            ' points.
            If _TC_SAIYO.NyuryokuKbn <> 1 Then
                If String.IsNullOrEmpty(Data.Hyoka) Then Continue For
                Select Case Data.Hyoka
                    Case JD_HYOKA.HYOKA_A : decTokuten += _TC_SAIYO.KanA
                    Case JD_HYOKA.HYOKA_B : decTokuten += _TC_SAIYO.KanB
                    Case JD_HYOKA.HYOKA_C : decTokuten += _TC_SAIYO.KanC
                End Select
                ' Both thresholds scale KanA, the same per-row maximum that Haiten adds, so RitsuA
                ' and RitsuB act as percentages of the maximum.
                decKijunA += CDec(_TC_SAIYO.KanA * _TC_SAIYOKANTEN.RitsuA / 100)
                decKijunB += CDec(_TC_SAIYO.KanA * _TC_SAIYOKANTEN.RitsuB / 100)
                intHaiten += _TC_SAIYO.KanA
                intCount += 1
            Else
                ' A NyuryokuKbn of 1 sums the decimal TokutenEx of rows whose Tokuten is not -1,
                ' with Manten as the maximum and Manten times the rates over 100 as the
                ' thresholds.
                If Data.Tokuten = -1 Then Continue For
                decTokuten += Data.TokutenEx
                decKijunA += CDec(_TC_SAIYO.Manten * _TC_SAIYOKANTEN.RitsuA / 100)
                decKijunB += CDec(_TC_SAIYO.Manten * _TC_SAIYOKANTEN.RitsuB / 100)
                If _TC_SAIYO.NyuryokuKbn <> 1 Then
                    intHaiten += _TC_SAIYO.KanA
                Else
                    intHaiten += _TC_SAIYO.Manten
                End If
                intCount += 1
            End If
        Next

        Dim rtn As New JD_RESULT
        ' With no counted row only ExistKanten is set; returning here also keeps the division by
        ' intCount below away from zero.
        If intCount = 0 Then
            rtn.ExistKanten = False
            Return rtn
        End If

        rtn.ExistKanten = True
        ' Worked example with two letter rows, A and B, where KanA is 3, KanB 2, RitsuA 80 and
        ' RitsuB 50. decTokuten is 5; KijunADec 4.8 rounds up to KijunA 5; KijunBDec 3.0 gives
        ' KijunB 3; Haiten is 6; the rate 83.33 floors to 83; TokutenAvg is 2 and TokutenAvgDec
        ' 2.5. Since 5 reaches KijunA, Hyoka is A.
        rtn.Tokuten = CInt(clsUtil.ToRoundDown(CDbl(decTokuten), 0))
        rtn.TokutenDec = decTokuten
        rtn.Haiten = intHaiten
        rtn.KijunADec = decKijunA
        rtn.KijunBDec = decKijunB
        rtn.KijunA = CInt(clsUtil.ToRoundUp(CDbl(decKijunA), 0))
        rtn.KijunB = CInt(clsUtil.ToRoundUp(CDbl(decKijunB), 0))
        rtn.BaseTotatuRituEx = decTokuten * 100 / intHaiten
        rtn.BaseTotatuRitu = CInt(clsUtil.ToRoundDown(CDbl(rtn.BaseTotatuRituEx), 0))
        rtn.TokutenAvg = CInt(clsUtil.ToRoundDown(CDbl(decTokuten / intCount), 0))
        rtn.TokutenAvgDec = decTokuten / intCount
        ' The rate array is stored as given, Nothing included, so the GetTestHojobo methods can
        ' reuse the averaged rates.
        rtn.SAIYOKANTEN = prmSAIYOKANTEN

        ' The exact decimal score is compared with the rounded-up integer thresholds, so a score
        ' must reach the whole number above a fractional threshold.
        If decTokuten >= rtn.KijunA Then
            rtn.Hyoka = JD_HYOKA.HYOKA_A
        Else
            If decTokuten >= rtn.KijunB Then
                rtn.Hyoka = JD_HYOKA.HYOKA_B
            Else
                rtn.Hyoka = JD_HYOKA.HYOKA_C
            End If
        End If

        Return rtn
    End Function

    ''' <summary>
    ''' 結果リストから評価を算出する
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <param name="lstResult"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHyokaFromList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, _
                                      ByVal lstResult As List(Of JD_RESULT)) As JD_RESULT
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT

        Dim intTokuten As Integer = 0
        Dim intHaiten As Integer = 0
        Dim decKijunA As Decimal = 0
        Dim decKijunB As Decimal = 0
        Dim blnExist As Boolean = False

        Dim _TC_SAIYO As ComTeacher.TC_SAIYO = P_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim _TC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN = P_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, prmKantenCd)

        For Each Data As JD_RESULT In lstResult
            If _TC_SAIYO.NyuryokuKbn <> 1 Then
                If String.IsNullOrEmpty(Data.Hyoka) Then Continue For
                Select Case Data.Hyoka
                    Case JD_HYOKA.HYOKA_A : intTokuten += _TC_SAIYO.KanA
                    Case JD_HYOKA.HYOKA_B : intTokuten += _TC_SAIYO.KanB
                    Case JD_HYOKA.HYOKA_C : intTokuten += _TC_SAIYO.KanC
                End Select
                decKijunA += CDec(_TC_SAIYO.KanA * _TC_SAIYOKANTEN.RitsuA / 100)
                decKijunB += CDec(_TC_SAIYO.KanA * _TC_SAIYOKANTEN.RitsuB / 100)
                intHaiten += _TC_SAIYO.KanA
            Else
                If Data.Tokuten = -1 Then Continue For
                intTokuten += Data.Tokuten
                decKijunA += CDec(_TC_SAIYO.Manten * _TC_SAIYOKANTEN.RitsuA / 100)
                decKijunB += CDec(_TC_SAIYO.Manten * _TC_SAIYOKANTEN.RitsuB / 100)
                intHaiten += _TC_SAIYO.Manten
            End If
            ' blnExist is set for every item that was not skipped, including letter items with an
            ' unrecognised Hyoka.
            blnExist = True
        Next

        Dim rtn As New JD_RESULT
        If Not blnExist Then
            rtn.ExistKanten = False
            Return rtn
        End If

        rtn.ExistKanten = True
        rtn.Tokuten = CInt(clsUtil.ToRoundDown(CDbl(intTokuten), 0))
        rtn.Haiten = intHaiten
        rtn.KijunA = CInt(decKijunA)
        rtn.KijunB = CInt(decKijunB)
        rtn.BaseTotatuRituEx = CDec(intTokuten * 100 / intHaiten)
        rtn.BaseTotatuRitu = CInt(clsUtil.ToRoundDown(CDbl(rtn.BaseTotatuRituEx), 0))

        If rtn.Tokuten >= rtn.KijunA Then
            rtn.Hyoka = JD_HYOKA.HYOKA_A
        Else
            If rtn.Tokuten >= rtn.KijunB Then
                rtn.Hyoka = JD_HYOKA.HYOKA_B
            Else
                rtn.Hyoka = JD_HYOKA.HYOKA_C
            End If
        End If

        Return rtn
    End Function
#End Region
#Region "Get Hyouka(Test Hojobo)"

    ''' <summary>
    ''' 評価項目等取得
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmTangenCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTestHojoboHyoka(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                 ByVal prmTangenCd As String, ByVal prmKantenCd As Integer) As String
        ' For one tangen and kanten, combines the test result from GetKantenInfo with the entered
        ' result from the FindListEx-based GetHyokaValue, and lets the private GetTestHojoboHyoka
        ' turn the pair into a letter.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return String.Empty
        Dim JD_RESULT_Test As JD_RESULT = _CL.L_JD_TANGEN_KANTEN.GetKantenInfo(_CL, prmJidoId, prmGaki, prmSubjectCd, prmTangenCd, prmKantenCd)
        Dim JD_RESULT_Hojobo As JD_RESULT = Me.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmKantenCd)
        Return GetTestHojoboHyoka(prmGaki, prmSubjectCd, prmKantenCd, JD_RESULT_Test, JD_RESULT_Hojobo)
    End Function
    ''' <summary>
    ''' 評価項目等取得
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTestHojoboHyoka(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                 ByVal prmKantenCd As Integer) As String
        ' Makes the same combination across all tangen of the Gaki. The test side comes from
        ' PickupKanten, and the entered side from the two-stage GetHyokaValue, whose SAIYOKANTEN
        ' array then supplies the rate.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return String.Empty
        Dim JD_RESULT_Test As JD_RESULT = _CL.L_JD_TANGEN_KANTEN.PickupKanten(_CL, prmJidoId, prmGaki, prmSubjectCd, prmKantenCd, False)
        Dim JD_RESULT_Hojobo As JD_RESULT = Me.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmKantenCd)
        Return GetTestHojoboHyoka(prmGaki, prmSubjectCd, prmKantenCd, JD_RESULT_Test, JD_RESULT_Hojobo)
    End Function
    ''' <summary>
    ''' 評価項目等取得
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTestHojoboInfo(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                 ByVal prmKantenCd As Integer) As JD_RESULT
        ' Returns the combined test and entered-score result for one kanten. For a Gaki other than
        ' 9 it merges that Gaki's two results through the private GetTestHojoboInfo; for 9 it sums
        ' the three Gaki and grades the totals itself.
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        Dim rtn As New JD_RESULT

        '//***************************************************
        '// 9 のときは3学期のテストと、3学期までの補助簿の合計を出す
        '//***************************************************
        If prmGaki = 9 Then
            ' Gaki 9 totals. Test points, maximum and thresholds use the TokutenEx, HaitenEx,
            ' KijunAEx and KijunBEx of each Gaki's test result. The entered side keeps the decimal
            ' HojoboTokuten and HojoboHaiten produced by the per-Gaki merge, so those are floored
            ' only once, after the loop.
            Dim Test_Tokuten As Integer = 0
            Dim Test_Haiten As Integer = 0
            Dim Hod_Tokuten As Decimal = 0
            Dim Hod_Haiten As Decimal = 0
            Dim Test_KijunA As Decimal = 0
            Dim Test_KijunB As Decimal = 0
            Dim KantenList As New List(Of Integer)
            ' bln records whether any Gaki had a test score or an entered score; without either,
            ' the result gets an empty Hyoka.
            Dim bln As Boolean = False
            For i As Integer = 1 To 3
                ' For Gaki i, the test result comes from PickupKantenEx, called with 9 as a
                ' further argument, and the entered result from the two-stage GetHyokaValue for
                ' that Gaki, whose KantenList feeds the code list.
                Dim JD_RESULT_Test As JD_RESULT = _CL.L_JD_TANGEN_KANTEN.PickupKantenEx(_CL, prmJidoId, i, 9, prmSubjectCd, prmKantenCd, False)
                Dim JD_RESULT_Hojobo As JD_RESULT = Me.GetHyokaValue(i, prmJidoId, prmSubjectCd, prmKantenCd)
                Dim JD_RESULT_Info As JD_RESULT = Me.GetTestHojoboInfo(i, prmSubjectCd, prmKantenCd, JD_RESULT_Test, JD_RESULT_Hojobo)
                If Not JD_RESULT_Test.TokutenEx = -1 Then
                    Test_Tokuten += JD_RESULT_Test.TokutenEx
                    Test_Haiten += JD_RESULT_Test.HaitenEx
                    Test_KijunA += JD_RESULT_Test.KijunAEx
                    Test_KijunB += JD_RESULT_Test.KijunBEx
                    bln = True
                End If
                For Each kanten As Integer In JD_RESULT_Hojobo.KantenList
                    If KantenList.Contains(kanten) = False Then
                        KantenList.Add(kanten)
                    End If
                Next
                ' 補助簿点数が存在する場合
                If JD_RESULT_Info.HojoboTokuten <> -1 Then
                    Hod_Tokuten += JD_RESULT_Info.HojoboTokuten
                    Hod_Haiten += JD_RESULT_Info.HojoboHaiten
                    bln = True
                End If
            Next
            If bln Then

                Dim Hod_Haiten_Conv As Integer = ComShare.clsUtil.ToRoundDown(Hod_Haiten, 0)
                Dim Hod_Tokuten_Conv As Integer = ComShare.clsUtil.ToRoundDown(Hod_Tokuten, 0)
                Dim PKanten As Integer = 0
                ' A kanten code below 100 is mapped to its parent through L_SY_KANTEN for the
                ' subject; larger codes are mapped through clsUtil.GetPKanten.
                If prmKantenCd < 100 Then
                    PKanten = Me._CL.SY.L_SY_KANTEN.GetPKanten(prmSubjectCd, prmKantenCd)
                Else
                    PKanten = ComShare.clsUtil.GetPKanten(prmKantenCd)
                End If
                Dim Saiyou_Kanten As TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN.FindData(9, prmSubjectCd, 1, PKanten)

                ' Thresholds for the entered part are added only when some Gaki's grading
                ' collected codes over which to average the Gaki 9 rates.
                If KantenList.Count > 0 Then
                    Dim SaiyouKantenKijun As TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN.AverageKijun(9, prmSubjectCd, 2, KantenList)
                    ' Example: entered maxima of 8.4 and 4.2 sum to 12.6, which floors to 12; with
                    ' averaged RitsuA 80 and RitsuB 50, the thresholds grow by ceil(9.6) = 10 and
                    ' 6.
                    Test_KijunA += CInt(ComShare.clsUtil.ToRoundUp(Hod_Haiten_Conv * SaiyouKantenKijun.RitsuA / 100, 0))
                    Test_KijunB += CInt(ComShare.clsUtil.ToRoundUp(Hod_Haiten_Conv * SaiyouKantenKijun.RitsuB / 100, 0))
                End If
                ' The letter compares the integer total with the unrounded decimal thresholds;
                ' rtn.KijunA and KijunB are then stored rounded up.
                If Test_Tokuten + Hod_Tokuten_Conv >= Test_KijunA Then
                    rtn.Hyoka = JD_HYOKA.HYOKA_A
                Else
                    If Test_Tokuten + Hod_Tokuten_Conv >= Test_KijunB Then
                        rtn.Hyoka = JD_HYOKA.HYOKA_B
                    Else
                        rtn.Hyoka = JD_HYOKA.HYOKA_C
                    End If
                End If
                rtn.Tokuten = Test_Tokuten + Hod_Tokuten_Conv
                rtn.Haiten = Test_Haiten + Hod_Haiten_Conv
                rtn.KijunA = CInt(ComShare.clsUtil.ToRoundUp(CDbl(Test_KijunA), 0))
                rtn.KijunB = CInt(ComShare.clsUtil.ToRoundUp(CDbl(Test_KijunB), 0))
            Else
                rtn.Hyoka = String.Empty
            End If
            ' Second grading pass on the stored integers. A Tokuten that reaches KijunA keeps the
            ' letter set above; a lower total is reset to B or C against the rounded thresholds; a
            ' Tokuten of -1 clears the letter.
            If Not rtn.Tokuten = -1 Then
                If rtn.Tokuten >= rtn.KijunA Then
                ElseIf rtn.Tokuten >= rtn.KijunB Then
                    rtn.Hyoka = JD_HYOKA.HYOKA_B
                Else
                    rtn.Hyoka = JD_HYOKA.HYOKA_C
                End If
            Else
                rtn.Hyoka = String.Empty
            End If
        Else
            ' Single Gaki: the test result from PickupKanten and the two-stage entered result are
            ' merged by the private GetTestHojoboInfo, whose result is returned as it is.
            Dim JD_RESULT_Test As JD_RESULT = _CL.L_JD_TANGEN_KANTEN.PickupKanten(_CL, prmJidoId, prmGaki, prmSubjectCd, prmKantenCd, False)
            Dim JD_RESULT_Hojobo As JD_RESULT = Me.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmKantenCd)
            rtn = Me.GetTestHojoboInfo(prmGaki, prmSubjectCd, prmKantenCd, JD_RESULT_Test, JD_RESULT_Hojobo)
        End If
        Return rtn
    End Function
    ''' <summary>
    ''' Returns the overall letter over the three kanten codes from GetKanten(11, 0) to
    ''' GetKanten(13, 0) for a tangen list, combining test and entered results. For Gaki 9, each
    ''' kanten sums the three Gaki; otherwise each kanten is merged once for prmGaki. The integer
    ''' total is then compared with the summed integer thresholds.
    ''' </summary>
    Public Function GetTestHojoboHyoka(ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, _
                                      ByVal prmL_TANGEN As List(Of TC_TANGEN)) As String
        If prmL_TANGEN.Count = 0 Then Return String.Empty
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return String.Empty


        Dim intTokuten As Integer = 0 '観点の点数の合計
        Dim intSaiyoKijunA As Integer = 0 '観点のＡの基準の合計
        Dim intSaiyoKijunB As Integer = 0 '観点のＢの基準の合計
        Dim boollnc As Boolean = False '点数が存在するか

        '//***************************************************
        '// 3学期のテストと、3学期までの補助簿の合計を出す
        '//***************************************************
        If prmGaki = 9 Then

            For Each KantenCd As Integer In New Integer() {clsUtil.GetKanten(11, 0), _
                                                            clsUtil.GetKanten(12, 0), _
                                                            clsUtil.GetKanten(13, 0)}

                Dim intTestTokuten As Integer = 0 ' テスト点数
                Dim intTestHaiten As Integer = 0 ' テスト配点
                Dim decHojoboTokuten As Decimal = Nothing ' 補助簿の変換点数
                Dim decHojoboHaiten As Decimal = Nothing ' 補助簿の変換配点
                Dim intKijunAConv As Integer = 0 'Ａ基準点 変換変数
                Dim intKijunBConv As Integer = 0 'Ｂ基準点 変換変数
                Dim KantenList As New List(Of Integer)
                Dim bln As Boolean = False

                ' For each Gaki i, only the tangen whose Gaki is i are passed on, so
                ' GetKantenInfoEx and GetHyokaValueEx see that Gaki's tangen alone.
                For i As Integer = 1 To 3 '３回分取得
                    ' 該当学期の単元のみ抽出
                    Dim lstTangen As New List(Of TC_TANGEN)
                    For Each Tangen As TC_TANGEN In prmL_TANGEN
                        If Tangen.Gaki = i Then lstTangen.Add(Tangen)
                    Next

                    '各学期のテストの点数を取得
                    Dim JDTestRes As JD_RESULT = _CL.L_JD_TANGEN_KANTEN.GetKantenInfoEx _
                                                (_CL, prmJidoId, i, 9, prmSubjectCd, lstTangen, KantenCd)

                    '各学期の補助簿を取得
                    Dim JDHojouboRes As JD_RESULT = Me.GetHyokaValueEx(i, prmJidoId, prmSubjectCd, lstTangen, KantenCd)

                    '// 各学期のテスト補助簿の点数取得
                    Dim JDTestInfoRes As JD_RESULT = Me.GetTestHojoboHyokaEx(i, prmSubjectCd, KantenCd, JDTestRes, JDHojouboRes)

                    ' テスト点数が存在する場合
                    If Not JDTestRes.TokutenEx = -1 Then
                        ' The test parts come from the Ex fields as raw totals, while the merged
                        ' result contributes decimal entered points and maximum, which are floored
                        ' once per kanten after the loop.
                        intTestTokuten += JDTestRes.TokutenEx
                        intTestHaiten += JDTestRes.HaitenEx
                        'Ａ基準点が存在する場合合計
                        intKijunAConv += JDTestRes.KijunAEx
                        'Ｂ基準点が存在する場合合計
                        intKijunBConv += JDTestRes.KijunBEx
                        bln = True
                    End If

                    ' 補助簿点数が存在する場合
                    If Not JDTestInfoRes.HojoboTokuten = -1 Then
                        decHojoboTokuten += JDTestInfoRes.HojoboTokuten
                        decHojoboHaiten += JDTestInfoRes.HojoboHaiten
                        bln = True
                    End If
                Next

                If bln Then

                    '補助簿の配点、点数を算出
                    Dim intHaitenConv As Integer = ComShare.clsUtil.ToRoundDown(decHojoboHaiten, 0)
                    Dim intTokutenConv As Integer = ComShare.clsUtil.ToRoundDown(decHojoboTokuten, 0)

                    ' Per kanten, the thresholds grow by the test thresholds plus ceil(entered
                    ' maximum times the Gaki 9 rate over 100), and the total grows by the floored
                    ' entered points plus the test points.
                    intSaiyoKijunA += intKijunAConv
                    intSaiyoKijunB += intKijunBConv
                    intTokuten += intTokutenConv + intTestTokuten

                    ' 最終学期の採用観点を取得する
                    Dim SaiyoPKanten As TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN.FindData(9, prmSubjectCd, 1, ComShare.clsUtil.GetPKanten(KantenCd))
                    Dim SaiyouKantenKijun As TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN.FindData(9, prmSubjectCd, 2, ComShare.clsUtil.GetPKanten(KantenCd))

                    ' 補助簿の基準点を加算
                    intSaiyoKijunA += CInt(ComShare.clsUtil.ToRoundUp(intHaitenConv * SaiyouKantenKijun.RitsuA / 100, 0))
                    intSaiyoKijunB += CInt(ComShare.clsUtil.ToRoundUp(intHaitenConv * SaiyouKantenKijun.RitsuB / 100, 0))
                    boollnc = True

                End If

            Next KantenCd
        Else
            For Each KantenCd As Integer In New Integer() {clsUtil.GetKanten(11, 0), _
                                                           clsUtil.GetKanten(12, 0), _
                                                           clsUtil.GetKanten(13, 0)}

                ' For a single Gaki, the whole tangen list goes to GetKantenInfo and
                ' GetHyokaValueEx. Only a merged result whose Tokuten is not -1 counts, and it
                ' contributes its already combined Tokuten, KijunA and KijunB.
                Dim JDTestRes As JD_RESULT = _CL.L_JD_TANGEN_KANTEN.GetKantenInfo(_CL, prmJidoId, prmGaki, prmSubjectCd, prmL_TANGEN, KantenCd)

                '各学期の補助簿を取得
                Dim JDHojouboRes As JD_RESULT = Me.GetHyokaValueEx(prmGaki, prmJidoId, prmSubjectCd, prmL_TANGEN, KantenCd)

                '// 各学期のテスト補助簿の点数取得
                Dim JDTestInfoRes As JD_RESULT = Me.GetTestHojoboHyokaEx(prmGaki, prmSubjectCd, KantenCd, JDTestRes, JDHojouboRes)

                If Not JDTestInfoRes.Tokuten = -1 Then '補助簿点数が存在する場合

                    intTokuten += JDTestInfoRes.Tokuten
                    intSaiyoKijunA += JDTestInfoRes.KijunA
                    intSaiyoKijunB += JDTestInfoRes.KijunB
                    boollnc = True

                End If

            Next

        End If

        ' Returns an empty string when no kanten had any score. Otherwise A needs the total to
        ' reach the summed A thresholds, and B the summed B thresholds.
        If Not boollnc Then Return String.Empty '点数が一つもなかったら空で返す

        Dim strHyoka As String

        If intTokuten >= intSaiyoKijunA Then
            strHyoka = JD_HYOKA.HYOKA_A
        Else
            If intTokuten >= intSaiyoKijunB Then
                strHyoka = JD_HYOKA.HYOKA_B
            Else
                strHyoka = JD_HYOKA.HYOKA_C
            End If
        End If

        Return strHyoka

    End Function
    ''' <summary>
    ''' Merges one test result and one entered result for a kanten into points and thresholds,
    ''' without a letter. The rate comes from the entered result's SAIYOKANTEN array by prmGaki when
    ''' present, otherwise from a lookup. A missing test returns the entered result, with its
    ''' decimal score and maximum copied into HojoboTokuten and HojoboHaiten; a missing entered
    ''' score returns the test result. Either single-side case returns an empty result when the
    ''' weight of the side that is present, HojoOmomi or TestOmomi, is 0.
    ''' </summary>
    Private Function GetTestHojoboHyokaEx(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, _
                                  ByVal JD_RESULT_TEST As JD_RESULT, ByVal JD_RESULT_HOJO As JD_RESULT) As JD_RESULT
        Dim rtn As New JD_RESULT
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return rtn
        Dim TC_SAIYO As ComTeacher.TC_SAIYO = Me._CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)

        Dim TC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN
        If JD_RESULT_HOJO.SAIYOKANTEN IsNot Nothing Then
            Select Case prmGaki
                Case 1 : TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(0)
                Case 2 : TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(1)
                Case Else : TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(2)
            End Select
        Else
            TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, clsUtil.GetPKanten(prmKantenCd))
        End If
        ' A test Tokuten of -1 marks a missing test result, and an entered Tokuten of -1 a missing
        ' entered one. The test check runs first, so when both are missing the entered-side branch
        ' decides the result.
        If JD_RESULT_TEST.Tokuten = -1 Then
            ' Testが未入力で補助簿とも配点がなければ結果も空にする
            If TC_SAIYOKANTEN.HojoOmomi = 0 Then
                Return New JD_RESULT
            End If
            JD_RESULT_HOJO.HojoboTokuten = JD_RESULT_HOJO.TokutenDec
            JD_RESULT_HOJO.HojoboHaiten = JD_RESULT_HOJO.Haiten
            Return JD_RESULT_HOJO
        ElseIf JD_RESULT_HOJO.Tokuten = -1 Then

            If TC_SAIYOKANTEN.TestOmomi = 0 Then
                Return New JD_RESULT
            End If
            Return JD_RESULT_TEST
        Else

            '試験:補助簿比の補助簿の配点
            Dim intHojoboHaiten As Integer
            ' When both are present, the entered side is rescaled to a maximum of HojoOmomi times
            ' the test HaitenEx over TestOmomi (floored), its points scale in proportion, and its
            ' thresholds are rounded up. Test points and thresholds are then added when TestOmomi
            ' is not 0; a TestOmomi of 0 keeps the entered maximum and adds no test part.
            If TC_SAIYOKANTEN.TestOmomi = 0 Then
                intHojoboHaiten = JD_RESULT_HOJO.Haiten
            Else
                intHojoboHaiten = clsUtil.ToRoundDown(CDec(TC_SAIYOKANTEN.HojoOmomi * JD_RESULT_TEST.HaitenEx / TC_SAIYOKANTEN.TestOmomi), 0)
            End If
            '補助簿の点数の換算
            Dim intHojoboTokuten As Integer = clsUtil.ToRoundDown(CDec(JD_RESULT_HOJO.TokutenDec * intHojoboHaiten / JD_RESULT_HOJO.Haiten), 0)

            '補助簿の基準点の換算
            Dim intHojoboKijunA As Integer = clsUtil.ToRoundUp(intHojoboHaiten * TC_SAIYOKANTEN.RitsuA / 100, 0)
            Dim intHojoboKijunB As Integer = clsUtil.ToRoundUp(intHojoboHaiten * TC_SAIYOKANTEN.RitsuB / 100, 0)
            If Not TC_SAIYOKANTEN.TestOmomi = 0 Then

                ' Example: TestOmomi 2, HojoOmomi 1 and a test HaitenEx of 50 give an entered
                ' maximum of 25. An entered 6 out of 8 becomes floor(18.75) = 18, and RitsuA 80
                ' and RitsuB 50 give thresholds of 20 and 13. Adding test TokutenEx 40, KijunAEx
                ' 40 and KijunBEx 25 yields Tokuten 58, KijunA 60 and KijunB 38.
                intHojoboTokuten += JD_RESULT_TEST.TokutenEx
                intHojoboKijunA += JD_RESULT_TEST.KijunAEx
                intHojoboKijunB += JD_RESULT_TEST.KijunBEx

            End If
            If TC_SAIYOKANTEN.TestOmomi = 0 Then
                rtn.HojoboHaiten = JD_RESULT_HOJO.Haiten
            Else
                ' HojoboHaiten and HojoboTokuten keep the unfloored decimals, for example 12.5 for
                ' a test maximum of 25 with weights 1 and 2, so callers that sum several Gaki
                ' floor only the total.
                rtn.HojoboHaiten = CDec(TC_SAIYOKANTEN.HojoOmomi * JD_RESULT_TEST.HaitenEx / TC_SAIYOKANTEN.TestOmomi)
            End If
            rtn.HojoboTokuten = CDec(JD_RESULT_HOJO.TokutenDec * rtn.HojoboHaiten / JD_RESULT_HOJO.Haiten)
            rtn.TestTokuten = JD_RESULT_TEST.TokutenEx

            rtn.KijunA = intHojoboKijunA
            rtn.KijunB = intHojoboKijunB
            rtn.Tokuten = intHojoboTokuten
            Return rtn

        End If
    End Function
    ''' <summary>
    ''' Letter-only counterpart of GetTestHojoboHyokaEx. It chooses the rate the same way, except
    ''' that Gaki 9 always looks the rate up instead of reading the array, and applies the same
    ''' single-side rules, returning that side's Hyoka or an empty string. With both sides present
    ''' it rescales and adds exactly as the Ex method, then compares the combined points with the
    ''' combined thresholds; with the worked numbers there, 58 against 60 and 38 gives B.
    ''' </summary>
    Private Function GetTestHojoboHyoka(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, _
                                        ByVal JD_RESULT_TEST As JD_RESULT, ByVal JD_RESULT_HOJO As JD_RESULT) As String
        Dim strHyoka As String

        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return String.Empty

        Dim _TC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN
        If Not prmGaki = 9 AndAlso Not JD_RESULT_HOJO.SAIYOKANTEN Is Nothing Then
            Select Case prmGaki
                Case 1
                    _TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(0)
                Case 2
                    _TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(1)
                Case Else
                    _TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(2)
            End Select
        Else
            _TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, ComShare.clsUtil.GetPKanten(prmKantenCd))
        End If

        If JD_RESULT_TEST.Tokuten = -1 Then

            If _TC_SAIYOKANTEN.HojoOmomi = 0 Then
                Return String.Empty
            End If

            Return JD_RESULT_HOJO.Hyoka

        ElseIf JD_RESULT_HOJO.Tokuten = -1 Then


            If _TC_SAIYOKANTEN.TestOmomi = 0 Then
                Return String.Empty
            End If

            Return JD_RESULT_TEST.Hyoka

        Else
            Dim P_TC_SAIYO As ComTeacher.TC_SAIYO = Me._CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)


            '// 点数は変換点数のTEST点数を使用する
            '試験:補助簿比の補助簿の配点
            Dim intHojoboHaiten As Integer
            If _TC_SAIYOKANTEN.TestOmomi = 0 Then
                intHojoboHaiten = JD_RESULT_HOJO.Haiten
            Else
                intHojoboHaiten = clsUtil.ToRoundDown(CDec(_TC_SAIYOKANTEN.HojoOmomi * JD_RESULT_TEST.HaitenEx / _TC_SAIYOKANTEN.TestOmomi), 0)
            End If

            '補助簿の点数の換算
            Dim intHojoboTokuten As Integer = clsUtil.ToRoundDown(CDec(JD_RESULT_HOJO.TokutenDec * intHojoboHaiten / JD_RESULT_HOJO.Haiten), 0)

            '補助簿の基準点の換算
            Dim intHojoboKijunA As Integer = clsUtil.ToRoundUp(intHojoboHaiten * _TC_SAIYOKANTEN.RitsuA / 100, 0)
            Dim intHojoboKijunB As Integer = clsUtil.ToRoundUp(intHojoboHaiten * _TC_SAIYOKANTEN.RitsuB / 100, 0)


            If Not _TC_SAIYOKANTEN.TestOmomi = 0 Then

                intHojoboTokuten += JD_RESULT_TEST.TokutenEx
                intHojoboKijunA += JD_RESULT_TEST.KijunAEx
                intHojoboKijunB += JD_RESULT_TEST.KijunBEx

            End If
            If intHojoboTokuten >= intHojoboKijunA Then

                strHyoka = JD_HYOKA.HYOKA_A

            Else

                If intHojoboTokuten >= intHojoboKijunB Then

                    strHyoka = JD_HYOKA.HYOKA_B

                Else

                    strHyoka = JD_HYOKA.HYOKA_C

                End If

            End If

        End If

        Return strHyoka

    End Function
    ''' <summary>
    ''' Full-result counterpart of GetTestHojoboHyokaEx, used by the public GetTestHojoboInfo. The
    ''' combined result also carries Haiten, which is the floored entered maximum plus the test
    ''' HaitenEx when TestOmomi is not 0, together with the rate and the letter. HojoboTokuten and
    ''' HojoboHaiten keep the decimals that the Gaki 9 totals need.
    ''' </summary>
    Private Function GetTestHojoboInfo(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, _
                                  ByVal JD_RESULT_TEST As JD_RESULT, ByVal JD_RESULT_HOJO As JD_RESULT) As JD_RESULT
        If Me._CL.TC.L_TC_SENKA.CheckSubject(_CL.TC.D_TC_INFO, prmSubjectCd) = False Then Return New JD_RESULT
        Dim KijunA As Integer
        Dim KijunB As Integer
        Dim HojoboTokuten As Integer
        Dim rtn As JD_RESULT

        Dim _TC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN
        If Not prmGaki = 9 AndAlso Not JD_RESULT_HOJO.SAIYOKANTEN Is Nothing Then
            Select Case prmGaki
                Case 1
                    _TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(0)
                Case 2
                    _TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(1)
                Case Else
                    _TC_SAIYOKANTEN = JD_RESULT_HOJO.SAIYOKANTEN(2)
            End Select
        Else
            _TC_SAIYOKANTEN = Me._CL.TCN.L_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, ComShare.clsUtil.GetPKanten(prmKantenCd))
        End If

        'Testがない場合には変換点はNothingで補助簿のみ
        If JD_RESULT_TEST.Tokuten = -1 Then
            ' Testが未入力で補助簿とも配点がなければ結果も空にする
            If _TC_SAIYOKANTEN.HojoOmomi = 0 Then
                Return New JD_RESULT
            End If
            JD_RESULT_HOJO.HojoboTokuten = JD_RESULT_HOJO.TokutenDec
            JD_RESULT_HOJO.HojoboHaiten = JD_RESULT_HOJO.Haiten
            Return JD_RESULT_HOJO

        ElseIf JD_RESULT_HOJO.Tokuten = -1 Then

            If _TC_SAIYOKANTEN.TestOmomi = 0 Then
                Return New JD_RESULT
            End If
            Return JD_RESULT_TEST

        Else

            Dim P_TC_SAIYO As ComTeacher.TC_SAIYO = Me._CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)


            '試験:補助簿比の補助簿の配点
            Dim intHojoboHaiten As Integer

            If _TC_SAIYOKANTEN.TestOmomi = 0 Then
                intHojoboHaiten = JD_RESULT_HOJO.Haiten
            Else
                '// 点数は変換点数のTEST点数を使用する
                intHojoboHaiten = clsUtil.ToRoundDown(CDec(_TC_SAIYOKANTEN.HojoOmomi * JD_RESULT_TEST.HaitenEx / _TC_SAIYOKANTEN.TestOmomi), 0)
            End If

            '補助簿の点数の換算
            HojoboTokuten = ComShare.clsUtil.ToRoundDown(CDec(JD_RESULT_HOJO.TokutenDec * intHojoboHaiten / JD_RESULT_HOJO.Haiten), 0)

            '補助簿の基準点の換算
            KijunA = ComShare.clsUtil.ToRoundUp(intHojoboHaiten * _TC_SAIYOKANTEN.RitsuA / 100, 0)
            KijunB = ComShare.clsUtil.ToRoundUp(intHojoboHaiten * _TC_SAIYOKANTEN.RitsuB / 100, 0)


            If Not _TC_SAIYOKANTEN.TestOmomi = 0 Then

                HojoboTokuten += JD_RESULT_TEST.TokutenEx
                ' Continuing the worked numbers of GetTestHojoboHyokaEx: Haiten is 25 + 50 = 75,
                ' Tokuten is 58, and the rate 58 * 100 / 75 = 77.33 floors to 77. Since 58 is
                ' below KijunA 60 but reaches KijunB 38, the letter is B.
                intHojoboHaiten += JD_RESULT_TEST.HaitenEx
                KijunA += JD_RESULT_TEST.KijunAEx
                KijunB += JD_RESULT_TEST.KijunBEx

            End If

            rtn = New JD_RESULT

            If _TC_SAIYOKANTEN.TestOmomi = 0 Then

                rtn.HojoboHaiten = JD_RESULT_HOJO.Haiten

            Else
                '// 点数は変換点数のTEST点数を使用する
                rtn.HojoboHaiten = CDec(_TC_SAIYOKANTEN.HojoOmomi * JD_RESULT_TEST.HaitenEx / _TC_SAIYOKANTEN.TestOmomi)

            End If
            rtn.HojoboTokuten = CDec(JD_RESULT_HOJO.TokutenDec * rtn.HojoboHaiten / JD_RESULT_HOJO.Haiten)
            rtn.TestTokuten = JD_RESULT_TEST.TokutenEx

            rtn.Haiten = intHojoboHaiten
            rtn.Tokuten = HojoboTokuten
            rtn.BaseTotatuRituEx = CDec(HojoboTokuten * 100 / intHojoboHaiten)
            rtn.BaseTotatuRitu = ComShare.clsUtil.ToRoundDown(rtn.BaseTotatuRituEx, 0)
            rtn.KijunA = KijunA
            rtn.KijunB = KijunB


            If HojoboTokuten >= KijunA Then

                rtn.Hyoka = JD_HYOKA.HYOKA_A

            Else

                If HojoboTokuten >= KijunB Then

                    rtn.Hyoka = JD_HYOKA.HYOKA_B

                Else

                    rtn.Hyoka = JD_HYOKA.HYOKA_C

                End If

            End If

        End If

        Return rtn
    End Function
#End Region

#End Region

#Region "Convertion"
    ''' <summary>
    ''' Returns True when the Gaki and subject have rows but none holds the kind of value that the
    ''' current NyuryokuKbn reads: no non-empty Hyoka in letter mode, or no Tokuten other than -1 in
    ''' score mode. For example, NyuryokuKbn 1 with every Tokuten at -1 returns True. When there are
    ''' no rows at all, it returns False.
    ''' </summary>
    Public Function CheckConversion(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As Boolean

        Dim _Lists As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, "", prmSubjectCd)
        If _Lists.Count = 0 Then Return False

        Dim _TC_SAIYO As ComTeacher.TC_SAIYO = Me._CL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim hyouka As Boolean = False
        Dim tokuten As Boolean = False
        For Each Data As JD_TOKUTEN_HOJO In _Lists
            If Not String.IsNullOrEmpty(Data.Hyoka) Then hyouka = True
            If Not Data.Tokuten = -1 Then tokuten = True
        Next
        Dim ret As Boolean = False
        If (_TC_SAIYO.NyuryokuKbn <> 1 AndAlso Not hyouka) OrElse _
            (_TC_SAIYO.NyuryokuKbn = 1 AndAlso Not tokuten) Then ret = True
        Return ret
    End Function

    ''' <summary>
    ''' Writes each row's Tokuten from its letter, using KanA, KanB and KanC of the Gaki and subject
    ''' setting; rows with any other Hyoka keep their Tokuten. FindList with an empty student id
    ''' covers every student.
    ''' </summary>
    Public Sub ConvertHyokaToTokuten(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer)

        Dim _TC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim _Lists As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, "", prmSubjectCd)

        For Each Data As JD_TOKUTEN_HOJO In _Lists
            Select Case Data.Hyoka
                Case JD_HYOKA.HYOKA_A : Data.Tokuten = _TC_SAIYO.KanA
                Case JD_HYOKA.HYOKA_B : Data.Tokuten = _TC_SAIYO.KanB
                Case JD_HYOKA.HYOKA_C : Data.Tokuten = _TC_SAIYO.KanC
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Sets each scored row's Hyoka from thresholds of Manten times the rates of the row's
    ''' PKantenCd over 100, rounded up; rows with a Tokuten of -1 are left alone. Example: Manten
    ''' 10, RitsuA 80 and RitsuB 55 give thresholds of 8 and 6, so a Tokuten of 7 becomes B and 5
    ''' becomes C.
    ''' </summary>
    Public Sub ConvertTokutenToHyoka(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer)

        '対応する教科のものを取得する
        Dim _TC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(prmGaki, prmSubjectCd)

        Dim _Lists As List(Of JD_TOKUTEN_HOJO) = Me.FindList(prmGaki, "", prmSubjectCd)

        For Each Data As JD_TOKUTEN_HOJO In _Lists
            If Not Data.Tokuten = -1 Then
                Dim TC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN = Me.P_TC_SAIYOKANTEN.FindData(prmGaki, prmSubjectCd, 2, Data.PKantenCd)

                Dim intA As Integer = ComShare.clsUtil.ToRoundUp(_TC_SAIYO.Manten * TC_SAIYOKANTEN.RitsuA / 100, 0)
                Dim intB As Integer = ComShare.clsUtil.ToRoundUp(_TC_SAIYO.Manten * TC_SAIYOKANTEN.RitsuB / 100, 0)

                If Data.Tokuten >= intA Then
                    Data.Hyoka = JD_HYOKA.HYOKA_A
                Else
                    If Data.Tokuten >= intB Then
                        Data.Hyoka = JD_HYOKA.HYOKA_B
                    Else
                        Data.Hyoka = JD_HYOKA.HYOKA_C
                    End If
                End If
            End If
        Next
    End Sub
#End Region

End Class

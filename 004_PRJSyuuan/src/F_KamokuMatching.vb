' Lets the user match the subjects of a loaded list against the current one, and keeps the result
' only when OK passes validation. OnLoad copies L_JD_MSUBJECT2 into a working copy that the 学担
' grid edits, while the other two grids show L_JD_MSUBJECT1. OnOkButton saves the grid and rejects
' the edit when a check flags 書写 or 科目名. In the 設定読込 case it may also ask for confirmation. It
' then overwrites L_JD_MSUBJECT2 from the working copy and loads the other data into P_DIC. P_TCN
' needs at least one element, and two for 設定読込.
Imports ComClass

Public Class F_KamokuMatching
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Working copy that the grids edit; L_JD_MSUBJECT2 itself is changed only after OK succeeds,
    ''' so a rejected or unconfirmed OK leaves it as it was.
    ''' </summary>
    Dim _Backup As LIST_JD_MSUBJECT

#Region "プロパティ"
    Public Property L_JD_MSUBJECT1 As ComClass.LIST_JD_MSUBJECT
    Public Property L_JD_MSUBJECT2 As ComClass.LIST_JD_MSUBJECT
    Public Property L_JD_JISUU As ComClass.LIST_JD_JISUU
    Public Property L_JD_JIKANWARI As ComClass.LIST_JD_JIKANWARI
    Public Property P_CL As ComClass.CL

    ''' <summary>
    ''' Filled by OnOkButton with the result of P_CL.LoadAnotherData.
    ''' </summary>
    Public Property P_DIC As Generic.Dictionary(Of Integer, Integer)
    Public Property P_JIKANWARI As Boolean
    Public Property P_TCN As ComTeacher.TCN() = Nothing

    Public Enum Enum起動元
        全校読込
        設定読込
        指導読込
    End Enum

    Public Property P_起動元 As Enum起動元
#End Region

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        Me._Backup = New LIST_JD_MSUBJECT()
        Me._Backup.Copy(Me.L_JD_MSUBJECT2)
        ' Set explicitly so the working copy keeps the same 週案 type as L_JD_MSUBJECT2.
        Me._Backup._SyuuanType = Me.L_JD_MSUBJECT2._SyuuanType

        Me.sprGakutan.P_RESULT = Me.sprResult
        Me.sprGakutan.P_SRC = Me.L_JD_MSUBJECT1
        Me.sprGakutan.P_DST = Me._Backup


        ' Parsed as (P_起動元 = 全校読込) = False, so the label text is changed for every source except
        ' 全校読込.
        If Me.P_起動元 = Enum起動元.全校読込 = False Then
            Label1.Text = Label1.Text.Replace("全校週案の設定", "読込データの設定").Replace("全校管理の設定", "読込データの設定")
        End If

        Select Case Me.P_起動元
            Case Enum起動元.全校読込
                Me.sprZenko.Initialize(MatchingSpread.Enum種別.全校)

            Case Enum起動元.設定読込
                Me.sprZenko.Initialize(MatchingSpread.Enum種別.設定)

            Case Enum起動元.指導読込
                Me.sprZenko.Initialize(MatchingSpread.Enum種別.指導)

        End Select

        Me.sprGakutan.Initialize(MatchingSpread.Enum種別.学担)
        Me.sprResult.Initialize(MatchingSpread.Enum種別.結果)

        ' The source grid and the result grid both show L_JD_MSUBJECT1, while the 学担 grid shows
        ' the working copy.
        Me.sprZenko.SetKamoku(Me.L_JD_MSUBJECT1, ComShare.GL.clsGlobal.G_Nen)
        Me.sprGakutan.SetKamoku(Me._Backup, ComShare.GL.clsGlobal.G_Nen)
        Me.sprResult.SetKamoku(Me.L_JD_MSUBJECT1, ComShare.GL.clsGlobal.G_Nen)

    End Sub

    Protected Overrides Function OnOkButton() As Boolean

        Me.sprGakutan.SaveToClass()


        Dim wLIST As New LIST_JD_MSUBJECT
        wLIST.Copy(Me._Backup)
        wLIST._SyuuanType = LIST_JD_MSUBJECT.Enum週案種別.学校
        ' The checks run on a copy typed as 学校, so the type change does not reach _Backup.
        Dim wREC1 As JD_MSUBJECT() = CL.CheckAnotherData(Me.L_JD_MSUBJECT1, wLIST, ComShare.GL.clsGlobal.G_Nen)

        Dim wREC2 As JD_MSUBJECT() = wLIST.Check書写(ComShare.GL.clsGlobal.G_Nen)
        ' Each check signals a problem by a non-Nothing first element; 書写 is reported before 科目名,
        ' even though the 科目名 check ran first.
        If wREC2(0) IsNot Nothing Then
            Call ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.エラーメッセージ, "書写")
            Return False
        ElseIf wREC1(0) IsNot Nothing Then
            Call ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.エラーメッセージ, "科目名")
            Return False
        End If

        If Me.P_起動元 = Enum起動元.設定読込 Then
            Dim wResult As Boolean = False

            ' The loop stops at the first record with SaveFlag set that fails the category check
            ' against P_TCN(1)'s items, so the question is asked at most once.
            For Each REC As JD_MSUBJECT In _Backup.LIST
                If REC.SaveFlag = True AndAlso _
                   Me.P_TCN(0).CheckCategorySetting(Me.P_TCN(1).L_TC_BUNRUI_KOMOKU, REC) = False Then
                    wResult = True
                    Exit For
                End If
            Next

            If wResult = True Then
                If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.利用可能時間制_保存メッセージ) = DialogResult.No Then
                    Return False
                End If
            End If
        End If

        ' Commit point: the caller's list is replaced only after every check and the confirmation
        ' have passed.
        Me.L_JD_MSUBJECT2.LIST.Clear()
        Me.L_JD_MSUBJECT2.Copy(_Backup)


        ' 設定読込 loads per subject with both teachers, L_JD_JISUU and the timetable; other sources
        ' load by year with P_CL.Z_JD_JISUU and no timetable.
        If P_起動元 = Enum起動元.設定読込 Then

            Me.P_DIC = P_CL.LoadAnotherData(CL.Enmロードタイプ.教科別, _
                                            Me.P_TCN(0), Me.P_TCN(1), _
                                            Me.L_JD_MSUBJECT1, _
                                            Me.L_JD_JISUU, _
                                            Me.L_JD_JIKANWARI, Me.P_JIKANWARI, _
                                            ComShare.GL.clsGlobal.G_Nen, _
                                            ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_ClassId)
        Else
            Me.P_DIC = P_CL.LoadAnotherData(CL.Enmロードタイプ.学年, _
                                            Me.P_TCN(0), _
                                            Nothing, _
                                            Me.L_JD_MSUBJECT1, P_CL.Z_JD_JISUU, _
                                            Nothing, False, _
                                            ComShare.GL.clsGlobal.G_Nen, _
                                            ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_ClassId)

        End If

        Return True
    End Function

End Class

''' <summary>
''' 先生の科目一覧の一科目 (M_SUBJECT)。子科目は SubKamoku に持つ。
''' </summary>
Public Class JD_MSUBJECT
    Public Property TeacherId As String = String.Empty
    Public Property Nendo As Integer = -1
    ''' <summary>学年</summary>
    Public Property Nen As Integer = -1
    ''' <summary>科目連番</summary>
    Public Property SubjectSeqNo As Integer = -1
    ''' <summary>教科コード (固定マスタ SY_SUBJECT)</summary>
    Public Property SubjectCd As Integer = -1
    Public Property SubjectNm As String = String.Empty
    ''' <summary>印刷用の科目名</summary>
    Public Property PrintSubNm As String = String.Empty
    ''' <summary>1:基本科目 (標準時数を学校共通の教科コードで持つ)</summary>
    Public Property BaseFlg As Integer = 0
    ''' <summary>1:集計行</summary>
    Public Property KeiHyojiFlg As Integer = 0
    ''' <summary>親科目の科目連番 (0:親なし)</summary>
    Public Property ParentSeqNo As Integer = 0
    Public Property Sort As Integer = 0
    ''' <summary>子科目</summary>
    Public Property SubKamoku As New List(Of JD_MSUBJECT)

    ''' <summary>専科の科目の学年 (Nen と同じ)</summary>
    Public Property SenkaNen As Integer
        Get
            Return Nen
        End Get
        Set(value As Integer)
            Nen = value
        End Set
    End Property
    ''' <summary>専科の科目の組</summary>
    Public Property Kumi As String = String.Empty

    ''' <summary>prmData の値をこの科目に写す</summary>
    Public Sub CopyProperty(ByVal prmData As JD_MSUBJECT)
        For Each p As Reflection.PropertyInfo In GetType(JD_MSUBJECT).GetProperties()
            If p.CanWrite Then p.SetValue(Me, p.GetValue(prmData))
        Next
    End Sub

    Public Function GetSubKamokuCount() As Integer
        Return SubKamoku.Count
    End Function
End Class

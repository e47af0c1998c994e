''' <summary>
''' 週案の一コマ (日付・時限・予定/実施)。コマの授業は Modules に科目ごとの分数で持つ。
''' </summary>
Public Class JD_SYUUAN
    Public Property TeacherId As String = String.Empty
    ''' <summary>
    ''' -1 means the koma was not read from D_SYUUAN; PasteJikanwari sets it to G_Nendo.
    ''' </summary>
    Public Property Nendo As Integer = -1
    Public Property ClassId As String = String.Empty
    ''' <summary>
    ''' Empty for a class weekly plan; LIST_JD_SYUUAN fills it with G_JidoId only for a child's
    ''' weekly plan.
    ''' </summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>日付 yyyyMMdd</summary>
    Public Property datDate As String = String.Empty
    ''' <summary>時限</summary>
    Public Property intTime As Integer = -1
    ''' <summary>0:予定 1:実施</summary>
    Public Property YojitsuKbn As Integer = -1
    ''' <summary>1:場所を取るだけの空のコマ (授業が無いものとして扱う)</summary>
    Public Property DummyFlag As Integer = 0
    ''' <summary>
    ''' An empty list means the koma has no lesson. LIST_JD_SYUUAN.Save still stores it if Comment
    ''' is not empty, as one row with SubjectSeqNo -1.
    ''' </summary>
    Public Property Modules As New LIST_JD_MODULE
    ''' <summary>コマに書いた単元・めあて等の文</summary>
    Public Property Comment As String = String.Empty
End Class

''' <summary>
''' コマの中の一科目の授業。
''' </summary>
Public Class JD_MODULE
    Public Property SubjectCd As Integer = -1
    ''' <summary>科目連番 (科目連番変換 後の番号)</summary>
    Public Property SubjectSeqNo As Integer = -1
    ''' <summary>授業の分数</summary>
    Public Property Minutes As Decimal = 0D
End Class

Public Class LIST_JD_MODULE
    Inherits List(Of JD_MODULE)
End Class

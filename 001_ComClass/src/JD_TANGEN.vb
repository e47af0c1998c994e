''' <summary>
''' Holds one record's values as plain settable properties, with integers defaulting to -1 and
''' strings to an empty string.
''' </summary>
Public Class JD_TANGEN
    Public Property JidoId As String = String.Empty
    Public Property Gaki As Integer = -1
    ''' <summary>
    ''' 教科コード 通知表通級で固定値ベタ打ちなので通級以外は-1
    ''' </summary>
    Public Property SubjectCd As Integer = -1
    Public Property TangenCd As String = String.Empty
    Public Property TangenGoukei As Integer = -1
    Public Property TangenRitu As Integer = -1
    Public Property TangenHyoka As String = String.Empty

End Class

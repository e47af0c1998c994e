Namespace Global.ComSpread

    ''' <summary>
    ''' 貼り付けで値を入れたセル。貼り付けたセルごとに ComSpread.PasteItemExec で渡される。
    ''' </summary>
    Public Class PasteItemExecEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The constructor only stores the row and column of the pasted cell. Both properties are
        ''' ReadOnly, so a handler can read which cell was pasted but cannot change it.
        ''' </summary>
        Public Sub New(ByVal intRow As Integer, ByVal intCol As Integer)
            PasteRow = intRow
            PasteCol = intCol
        End Sub

        Public ReadOnly Property PasteRow As Integer
        Public ReadOnly Property PasteCol As Integer

    End Class

End Namespace

Imports GrapeCity.Win.Input.Interop

''' <summary>
''' 入力欄の TextHAlign (InputMan の横位置) と TextBox の TextAlign の対応。
''' </summary>
Friend Module ComAlign

    ''' <summary>
    ''' The three horizontal positions each map to the TextBox alignment of the same name, so the
    ''' table is one-to-one and can be read in both directions.
    ''' </summary>
    Private ReadOnly _Map As New Dictionary(Of AlignHorizontal, HorizontalAlignment) From {
        {AlignHorizontal.Left, HorizontalAlignment.Left}, {AlignHorizontal.Center, HorizontalAlignment.Center}, {AlignHorizontal.Right, HorizontalAlignment.Right}}

    ''' <summary>
    ''' An AlignHorizontal value that is not a key here throws KeyNotFoundException from the
    ''' indexer.
    ''' </summary>
    Public Function ToTextAlign(ByVal prmAlign As AlignHorizontal) As HorizontalAlignment
        Return _Map(prmAlign)
    End Function

    Public Function ToHAlign(ByVal prmAlign As HorizontalAlignment) As AlignHorizontal
        ' Reverse lookup: finds the pair whose TextBox alignment matches and returns its key.
        Return _Map.First(Function(kv) kv.Value = prmAlign).Key
    End Function

End Module

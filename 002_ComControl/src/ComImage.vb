''' <summary>
''' ImageName / IconImage の名前で引く画像 (Images フォルダの PNG を埋め込んだもの)。
''' </summary>
Friend Module ComImage

    Private ReadOnly _Cache As New Dictionary(Of String, Image)

    ''' <summary>名前の画像。無い名前は Nothing。</summary>
    Public Function GetImage(ByVal prmName As String) As Image
        If String.IsNullOrEmpty(prmName) Then Return Nothing
        ' Misses are cached too (as Nothing), so each name probes the resources at most once.
        If Not _Cache.ContainsKey(prmName) Then
            ' The resource name is ComControl.Images. plus the name plus .png; for example, B_印刷
            ' looks up ComControl.Images.B_印刷.png.
            Dim st As IO.Stream = GetType(ComImage).Assembly.GetManifestResourceStream("ComControl.Images." & prmName & ".png")
            _Cache(prmName) = If(st Is Nothing, Nothing, Image.FromStream(st))
        End If
        ' Every caller asking for the same name gets the same Image instance.
        Return _Cache(prmName)
    End Function

End Module

''' <summary>
''' 配列の拡張メソッド
''' </summary>
Friend Module ArrayExtensions

    ''' <summary>
    ''' 配列の offset 番目から count 個の要素を新しい配列にコピーする
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function Copy(Of T)(ByVal source As T(), ByVal offset As Integer, ByVal count As Integer) As T()
        Dim ret As T() = New T(count - 1) {}
        Array.Copy(source, offset, ret, 0, count)
        Return ret
    End Function

End Module

Partial Public NotInheritable Class PRINELIN010E020

#Region "パラメータ位置"
    ''' <summary>
    ''' パラメータシートの出力位置を Enum_PosParam の値の順に返します。
    ''' 1列に23項目ずつ、B列（1～23行）、C列、D列の順に並べます（テキスト書式の範囲）。
    ''' </summary>
    Private Function getPos_Paramater() As XSP.clsExcel.PosInfo()
        ' The array is sized from the largest Enum_PosParam value rather than the member count, so
        ' every enum value can be used directly as an index, even if the values leave gaps.
        Dim maxIdx As Integer = 0
        For Each v As Integer In [Enum].GetValues(GetType(Enum_PosParam))
            If v > maxIdx Then maxIdx = v
        Next
        Dim pos(maxIdx) As XSP.clsExcel.PosInfo
        For i As Integer = 0 To maxIdx
            ' Slots fill 23 per column and then move right. Index 0 gives (2, 1), index 22 gives
            ' (2, 23), and index 23 wraps to (3, 1).
            pos(i) = New XSP.clsExcel.PosInfo(2 + i \ 23, 1 + i Mod 23)
        Next
        Return pos
    End Function
#End Region

End Class

''' <summary>
''' 貸出票１枚分の出力データ（伝票コードとデータシート１行分の値）
''' </summary>
Public NotInheritable Class clsPRINELIN010E030_PutData
    Implements IDisposable

    ''' <summary>
    ''' Once True, a repeated Dispose skips the clearing.
    ''' </summary>
    Private disposed As Boolean = False

    '伝票コード
    Public pSlipCd As String = Nothing
    'データシートに書く値（1行 × 列）
    Public strVal(,) As String = Nothing

    ''' <summary>
    ''' 同じ値の新しいインスタンス（値の配列は複写します）
    ''' </summary>
    Public Function copy() As clsPRINELIN010E030_PutData
        Dim cp As New clsPRINELIN010E030_PutData
        cp.pSlipCd = Me.pSlipCd
        If Not Me.strVal Is Nothing Then
            ' Clone keeps the same two dimensions and returns Object, so CType is needed; the
            ' copy's cells can be reassigned without changing the original.
            cp.strVal = CType(Me.strVal.Clone, String(,))
        End If
        Return cp
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposed Then
            pSlipCd = Nothing
            strVal = Nothing
        End If
        disposed = True
        GC.SuppressFinalize(Me)
    End Sub

End Class

Partial Public NotInheritable Class PRINELIN010E030

#Region "パラメータ位置"
    ''' <summary>
    ''' パラメータシートの出力位置（C列の1～11行、添字が Enum_PosParam の値。添字0は使いません）
    ''' </summary>
    Private Function getPos_Paramater() As XSP.clsExcel.PosInfo()
        ' The upper bound is the count, giving count+1 elements. Index 0 gets the same position as
        ' index 1 so no element is Nothing; with a count of 11, pos(1) to pos(11) take 3 and 1 to
        ' 11.
        Dim pos(CST_IntExcel_ParamaterCnt) As XSP.clsExcel.PosInfo
        pos(0) = New XSP.clsExcel.PosInfo(3, 1)
        For i As Integer = 1 To CST_IntExcel_ParamaterCnt
            pos(i) = New XSP.clsExcel.PosInfo(3, i)
        Next
        Return pos
    End Function
#End Region

End Class

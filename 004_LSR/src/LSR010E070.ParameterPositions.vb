Option Explicit On

Partial Public NotInheritable Class LSR010E070

    ''' <summary>
    ''' パラメータシートの出力位置を取得します。
    ''' </summary>
    ''' <returns>B列の1行目から Enum_PosParam の順に CST_IntExcel_ParamaterCnt 件の位置</returns>
    ''' <remarks></remarks>
    Private Function getPos_Paramater() As XSP.clsExcel.PosInfo()
        ' Declaring CST_IntExcel_ParamaterCnt - 1 as the upper index gives exactly that many
        ' slots, and a count of zero leaves the array empty.
        Dim posParam(CST_IntExcel_ParamaterCnt - 1) As XSP.clsExcel.PosInfo

        For intIdx As Integer = 0 To CST_IntExcel_ParamaterCnt - 1
            ' The first argument stays 2, so entry 4 becomes (2, 5).
            posParam(intIdx) = New XSP.clsExcel.PosInfo(2, intIdx + 1)
        Next

        Return posParam
    End Function

End Class

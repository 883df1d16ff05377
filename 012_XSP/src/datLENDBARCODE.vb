''' <summary>
''' 貸出券バーコードの内容（患者番号・管理物コード・区分１・区分２）
''' </summary>
Public Class datLENDBARCODE
    ''' <summary>
    ''' Each of the four parts stays Nothing until the caller fills it.
    ''' </summary>
    Public Patient_No As String = Nothing
    Public MngItem_Cd As String = Nothing
    Public Div1_Cd As String = Nothing
    Public Div2_Cd As String = Nothing
End Class

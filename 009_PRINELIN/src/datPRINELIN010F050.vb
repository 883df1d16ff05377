''' -------------------------------------------------------------------------------
''' <summary>
'''     貸出し解除情報取得キーデータ</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class datPRINELIN010F050_LendInfo_BackDt_Find
    ''' <summary>
    ''' This has the same four fields as datPRINELIN010F030_LendInfo_BackDt_Find, and its Integer
    ''' keys default to 0 when left unset.
    ''' </summary>
    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    Public SERIAL_NO As Integer = Nothing
    Public LENDSERIAL_NO As Integer = Nothing
End Class

''' -------------------------------------------------------------------------------
''' <summary>
'''     管理項目情報最新データ取得キーデータ</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class datPRINELIN010F050_MngInfo_Latest
    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    Public SERIAL_NO As Integer = Nothing
    ''' <summary>
    ''' This is an Integer here, while VOLUMEKEY in datPRINELIN010F030_MngInfo is a String.
    ''' </summary>
    Public VOLUMEKEY_PEARENT As Integer = Nothing
End Class

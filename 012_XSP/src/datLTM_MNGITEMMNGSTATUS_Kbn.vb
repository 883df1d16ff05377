''' <summary>
''' 管理物管理状況マスタ（LTM_MNGITEMMNGSTATUS）の 1 行。表示順・色は値が無ければ Nothing です。
''' </summary>
Public Class datLTM_MNGITEMMNGSTATUS_Kbn
    Public MNGITEM_CD As String = Nothing
    Public MNGSTATUS_CD As String = Nothing
    Public MNGSTATUS_NM As String = Nothing
    Public MNGSTATUS_RNM As String = Nothing
    ''' <summary>
    ''' DSPORDER and the colour parts are Object, so Nothing can stand for "no value" where an
    ''' Integer would read 0.
    ''' </summary>
    Public DSPORDER As Object = Nothing
    Public FIXED_CD1 As String = Nothing
    Public FIXED_CD2 As String = Nothing
    Public FIXED_CD3 As String = Nothing
    Public COLOR_CD_R As Object = Nothing
    Public COLOR_CD_G As Object = Nothing
    Public COLOR_CD_B As Object = Nothing

    ''' <summary>
    ''' 同じ値の新しいインスタンス
    ''' </summary>
    Public Function Copy() As datLTM_MNGITEMMNGSTATUS_Kbn
        ' Shallow reflection copy through copyRec. String fields are shared but immutable, and the
        ' boxed values in the Object fields cannot be changed in place, so the copy acts as
        ' independent.
        Return CType(copyRec(Me), datLTM_MNGITEMMNGSTATUS_Kbn)
    End Function
End Class

''' <summary>
''' 貸出物マスタ（MTM_LENDITEM）の参照。
''' </summary>
Public Class clsMTM_LENDITEM
    Implements IDisposable

    ''' <summary>
    ''' 貸出物コードの 1 件（LENDITEM_CD, LENDITEM_NM, LENDITEM_RNM, UNIT_CD。無ければ 0 行）
    ''' </summary>
    Public Function getLendItemOneRecDa(ByVal lendItem As clsConst.Enum_Lenditem) As DataTable
        ' The enum is sent as text via CInt then CStr, so a member with value 3 becomes "3". With
        ' no match the table has no rows rather than being Nothing.
        Return getTable(Nothing, "SELECT LENDITEM_CD, LENDITEM_NM, LENDITEM_RNM, UNIT_CD FROM MTM_LENDITEM WHERE LENDITEM_CD = @LENDITEM_CD",
                        "@LENDITEM_CD", CStr(CInt(lendItem)))
    End Function

    ''' <summary>
    ''' Holds no resources; Dispose only suppresses finalization.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class

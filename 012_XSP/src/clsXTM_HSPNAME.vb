''' <summary>
''' 病院名マスタ（XTM_HSPNAME、ID '1' の行）の参照。
''' </summary>
Public Class clsXTM_HSPNAME

    Private Const CST_ID As String = "1"

    ''' <summary>
    ''' 病院名と部署名（行が無ければ Nothing。部署名の列が無い・NULL なら部署名は Nothing）
    ''' </summary>
    Public Function getHspName_OneRec_DataClass() As datHspName_OneRec
        Return CType(toRec(getTable(Nothing, "SELECT * FROM XTM_HSPNAME WHERE ID = @ID", "@ID", CST_ID), GetType(datHspName_OneRec)), datHspName_OneRec)
    End Function

End Class

''' <summary>
''' 貸出コンボマスタ（LTM_LENDCMB）の参照。管理物コード・区分（DIV_CD）ごとの選択肢です。
''' </summary>
Public Class clsLTM_LENDCMB

    ''' <summary>
    ''' Both queries share this select list. The trailing space lets a WHERE clause or CST_SQL_ORDER
    ''' be appended.
    ''' </summary>
    Private Const CST_SQL_SEL As String = "SELECT MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER FROM LTM_LENDCMB "
    Private Const CST_SQL_ORDER As String = "ORDER BY MNGITEM_CD, DIV_CD, DSPORDER, CMB_CD"

    ''' <summary>
    ''' 管理物コード・区分の選択肢（表示順・コードの順）
    ''' </summary>
    Public Function getLendCmbList(ByVal mngItemCd As String, ByVal divCd As Object) As DataTable
        ' Delegates with a Nothing connection, so both overloads run exactly the same query.
        Return getLendCmbList(Nothing, mngItemCd, divCd)
    End Function

    ''' <summary>
    ''' 管理物コード・区分の選択肢（呼出し元の接続で読みます）
    ''' </summary>
    Public Function getLendCmbList(ByVal db As clsDB, ByVal mngItemCd As String, ByVal divCd As Object) As DataTable
        ' divCd is an Object and goes through CStr, so an integer 2 is sent as "2". DIV_CD is
        ' always compared as text.
        Return getTable(db, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND DIV_CD = @DIV_CD " & CST_SQL_ORDER,
                        "@MNGITEM_CD", mngItemCd, "@DIV_CD", CStr(divCd))
    End Function

    ''' <summary>
    ''' 全選択肢
    ''' </summary>
    Public Function getAll_LendCmb(Optional ByVal db As clsDB = Nothing) As DataTable
        ' Unlike the filtered overloads, the rows of every item and division come back, grouped by
        ' MNGITEM_CD and then DIV_CD.
        Return getTable(db, CST_SQL_SEL & CST_SQL_ORDER)
    End Function

End Class

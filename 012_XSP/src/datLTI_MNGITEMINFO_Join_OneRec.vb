''' <summary>
''' 名称を結合した管理物情報（clsLTI_MNGITEMINFO.getMngiteminfoJoinOneRec）の 1 行。色は値が無ければ Nothing です。
''' </summary>
Public Class datLTI_MNGITEMINFO_Join_OneRec
    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    Public SERIAL_NO As Integer = 0
    Public BYOREKI_NO As String = Nothing
    Public DIV1_CD As String = Nothing
    Public DIV2_CD As String = Nothing
    Public MNGITEMTEXT1 As String = Nothing
    Public MNGITEMTEXT2 As String = Nothing
    '管理物マスタ
    Public MNGITEM_NM As String = Nothing
    Public MNGITEM_RNM As String = Nothing
    ''' <summary>
    ''' The colour parts are Object so that a missing value stays Nothing instead of becoming 0.
    ''' When filled through modXSPDb.toRec, convValue stores the column value unchanged for an
    ''' Object field, so the boxed type is whatever the provider returned.
    ''' </summary>
    Public MNGITEM_COLOR_R As Object = Nothing
    Public MNGITEM_COLOR_G As Object = Nothing
    Public MNGITEM_COLOR_B As Object = Nothing
    Public BYOREKITITLE As String = Nothing
    Public DIV1TITLE As String = Nothing
    Public DIV2TITLE As String = Nothing
    '区分の名称
    Public DIV1_NM As String = Nothing
    Public DIV2_NM As String = Nothing
End Class

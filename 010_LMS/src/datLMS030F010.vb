''' <summary>
''' Holds one row of LTM_MNGITEMMNGSTATUS, the statuses defined under a management item, and the SQL
''' to maintain and list them. Rows are keyed by the pair MNGITEM_CD and MNGSTATUS_CD, and every
''' keyed statement filters on both. sqlSel4Upd_PKey locks one row the same way as the item read.
''' The list query joins each status to its item and returns the item's name and color alongside.
''' </summary>
Public NotInheritable Class datLMS030F010_Rec
    Public MNGITEM_CD As String                     '管理項目コード.
    Public MNGSTATUS_CD As String                   '管理項目OS状況コード
    Public MNGSTATUS_NM As String                   '管理項目OS状況名称
    Public MNGSTATUS_RNM As String                  '略称
    ''' <summary>
    ''' The status's own color. The list also returns the parent item's color under BACKCOLOR_*
    ''' names, so the two sets stay distinct in one result.
    ''' </summary>
    Public COLOR_CD_R As Integer
    Public COLOR_CD_G As Integer
    Public COLOR_CD_B As Integer
    Public DSPORDER As Integer
    Public FIXED_CD1 As String
    Public FIXED_CD2 As String
    Public FIXED_CD3 As String
End Class
''' <summary>
''' sqlSel_All uses a LEFT JOIN, so a status whose MNGITEM_CD has no LTM_MNGITEM row is still
''' listed, with MNGITEM_NM, MNGITEM_RNM and the BACKCOLOR columns NULL. Rows sort by item code,
''' then status code, not by DSPORDER. sqlSel_ColorCode returns every item's color under the same
''' BACKCOLOR aliases, with no filter or order.
''' </summary>
Public Class sqlLMS030F010
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
    Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
    Public Const prmCOLOR_CD_R As String = "@COLOR_CD_R"
    Public Const prmCOLOR_CD_G As String = "@COLOR_CD_G"
    Public Const prmCOLOR_CD_B As String = "@COLOR_CD_B"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmFIXED_CD1 As String = "@FIXED_CD1"
    Public Const prmFIXED_CD2 As String = "@FIXED_CD2"
    Public Const prmFIXED_CD3 As String = "@FIXED_CD3"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"
    Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"
    Public Const itmMNGSTATUS_RNM As String = "MNGSTATUS_RNM"
    Public Const itmCOLOR_CD_R As String = "COLOR_CD_R"
    Public Const itmCOLOR_CD_G As String = "COLOR_CD_G"
    Public Const itmCOLOR_CD_B As String = "COLOR_CD_B"
    Public Const itmDSPORDER As String = "DSPORDER"
    Public Const itmFIXED_CD1 As String = "FIXED_CD1"
    Public Const itmFIXED_CD2 As String = "FIXED_CD2"
    Public Const itmFIXED_CD3 As String = "FIXED_CD3"
    ''' <summary>
    ''' These columns come from the joined item table, not from the status row; itmFIXED_CD names a
    ''' column that none of these statements returns.
    ''' </summary>
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmFIXED_CD As String = "FIXED_CD"
    Public Const itmBACKCOLOR_CD_R As String = "BACKCOLOR_CD_R"
    Public Const itmBACKCOLOR_CD_G As String = "BACKCOLOR_CD_G"
    Public Const itmBACKCOLOR_CD_B As String = "BACKCOLOR_CD_B"

    '更新･削除モードのデータ取得用
    Public Const sqlSel4Upd_PKey = _
    "SELECT MNGITEM_CD,MNGSTATUS_CD,MNGSTATUS_NM,MNGSTATUS_RNM," & _
    "COLOR_CD_R,COLOR_CD_G,COLOR_CD_B," & _
    "DSPORDER,FIXED_CD1,FIXED_CD2,FIXED_CD3 " & _
    "FROM LTM_MNGITEMMNGSTATUS WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
    " WHERE MNGITEM_CD=@MNGITEM_CD AND MNGSTATUS_CD=@MNGSTATUS_CD"

    '削除処理
    Public Const sqlDel = _
    "DELETE FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD=@MNGITEM_CD AND MNGSTATUS_CD=@MNGSTATUS_CD"

    '更新処理　
    Public Const sqlUpd = _
    "UPDATE LTM_MNGITEMMNGSTATUS SET " & _
    "MNGSTATUS_NM =@MNGSTATUS_NM,MNGSTATUS_RNM=@MNGSTATUS_RNM," & _
    "COLOR_CD_R=@COLOR_CD_R,COLOR_CD_G=@COLOR_CD_G,COLOR_CD_B=@COLOR_CD_B," & _
    "DSPORDER=@DSPORDER,FIXED_CD1=@FIXED_CD1,FIXED_CD2=@FIXED_CD2,FIXED_CD3=@FIXED_CD3," & _
    "LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT WHERE MNGITEM_CD=@MNGITEM_CD AND MNGSTATUS_CD=@MNGSTATUS_CD"

    '登録処理
    Public Const sqlIns = _
    "INSERT INTO LTM_MNGITEMMNGSTATUS (" & _
    "  MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM," & _
    " COLOR_CD_R, COLOR_CD_G, COLOR_CD_B," & _
    " DSPORDER, FIXED_CD1, FIXED_CD2, FIXED_CD3," & _
    " LASTUPDUSER_CD, LASTUPD_DT) " & _
    "VALUES ( " & _
    "@MNGITEM_CD,@MNGSTATUS_CD,@MNGSTATUS_NM,@MNGSTATUS_RNM," & _
    "@COLOR_CD_R,@COLOR_CD_G,@COLOR_CD_B," & _
    "@DSPORDER,@FIXED_CD1,@FIXED_CD2,@FIXED_CD3," & _
    "@LASTUPDUSER_CD,@LASTUPD_DT)"

    '一覧画面用のデータ取得文    色取得用カラムを追加
    Public Const sqlSel_All = _
    "SELECT S.MNGITEM_CD, M.MNGITEM_NM, M.MNGITEM_RNM, " & _
    "S.MNGSTATUS_CD, S.MNGSTATUS_NM, S.MNGSTATUS_RNM, " & _
    "S.COLOR_CD_R,  S.COLOR_CD_G,  S.COLOR_CD_B,  " & _
    "S.DSPORDER, S.FIXED_CD1, S.FIXED_CD2, S.FIXED_CD3, " & _
    "M.COLOR_CD_R AS BACKCOLOR_CD_R, M.COLOR_CD_G AS BACKCOLOR_CD_G, M.COLOR_CD_B AS BACKCOLOR_CD_B " & _
    "FROM ( LTM_MNGITEMMNGSTATUS AS S " & _
    "LEFT JOIN LTM_MNGITEM AS M ON S.MNGITEM_CD=M.MNGITEM_CD ) " & _
    "ORDER BY S.MNGITEM_CD,S.MNGSTATUS_CD ASC"
    '行色用管理項目のカラー取得
    Public Const sqlSel_ColorCode = _
    " SELECT MNGITEM_CD, COLOR_CD_R AS BACKCOLOR_CD_R, " & _
    " COLOR_CD_G AS BACKCOLOR_CD_G, " & _
    " COLOR_CD_B AS BACKCOLOR_CD_B" & _
    " FROM LTM_MNGITEM"

End Class

''' <summary>
''' Holds one row of the LTM_MNGITEM management-item table and the SQL used to maintain it.
''' datLMS020F010_Rec is a plain set of fields that mirror the table's columns. sqlLMS020F010
''' supplies three things: parameter names (prm…), result column names (itm…), and statement texts
''' for a locking read by key, insert, update, delete and a full list. A caller binds values under
''' the prm names, runs a statement, and reads result columns back by the itm names into the record.
''' Removing an item also needs the delete statements at the end, which clear rows keyed by the same
''' code in related tables.
''' </summary>
Public NotInheritable Class datLMS020F010_Rec
    ''' <summary>
    ''' Primary key of the row. Every keyed statement filters on it, and sqlUpd has it only in its
    ''' WHERE clause, so an update never changes the code; a row under a different code can only
    ''' come from sqlIns.
    ''' </summary>
    Public MNGITEM_CD As String                     '管理項目コード.
    Public MNGITEM_NM As String                     '管理項目名称
    Public MNGITEM_RNM As String                    '略称
    ''' <summary>
    ''' Title, short-name and flag values for two division fields. The DIVnTEXT_FLG flags are
    ''' strings, while DATE1NEED_FLG, DATE2NEED_FLG, BYOREKINONEED_FLG and DOCTORDSP_FLG are
    ''' Integer, so the two kinds are bound with different value types.
    ''' </summary>
    Public DIV1TITLE As String                      'ここ以降の項目は、各画面の動的設置内容
    Public DIV1TITLE_RNM As String
    Public DIV1TEXT_FLG As String
    Public DIV2TITLE As String
    Public DIV2TITLE_RNM As String
    Public DIV2TEXT_FLG As String
    Public DATE1TITLE As String
    Public DATE1TITLE_RNM As String
    Public DATE1NEED_FLG As Integer
    Public DATE2TITLE As String
    Public DATE2TITLE_RNM As String
    Public DATE2NEED_FLG As Integer
    ''' <summary>
    ''' Drives the computed BYOREKI_NO column of sqlSel_All. The CASE tests this flag against '1'
    ''' first, so a row with flag 1 shows '必須' even when BYOREKITITLE is NULL. With any other flag
    ''' value, a NULL BYOREKITITLE gives '不可' and a non-NULL one gives '使用'.
    ''' </summary>
    Public BYOREKINONEED_FLG As Integer
    ''' <summary>
    ''' Each check-box group below carries three strings (title, short name, TITLE1), while combo
    ''' and text fields carry two; sqlUpd rewrites all of them together on every update.
    ''' </summary>
    Public MNGITEMCMB1TITLE As String
    Public MNGITEMCMB1TITLE_RNM As String
    Public MNGITEMCMB2TITLE As String
    Public MNGITEMCMB2TITLE_RNM As String
    Public MNGITEMTEXT1TITLE As String
    Public MNGITEMTEXT1TITLE_RNM As String
    Public MNGITEMTEXT2TITLE As String
    Public MNGITEMTEXT2TITLE_RNM As String
    Public MNGITEMCHK1TITLE As String
    Public MNGITEMCHK1TITLE_RNM As String
    Public MNGITEMCHK1TITLE1 As String
    Public MNGITEMCHK2TITLE As String
    Public MNGITEMCHK2TITLE_RNM As String
    Public MNGITEMCHK2TITLE1 As String
    Public MNGITEMCHK3TITLE As String
    Public MNGITEMCHK3TITLE_RNM As String
    Public MNGITEMCHK3TITLE1 As String
    Public MNGITEMCHK4TITLE As String
    Public MNGITEMCHK4TITLE_RNM As String
    Public MNGITEMCHK4TITLE1 As String
    ''' <summary>
    ''' RGB components of the item's color. sqlLMS030F010 reads these same three columns back as
    ''' BACKCOLOR_CD_R/G/B for its status list rows, so editing them here also changes the colors
    ''' that list returns.
    ''' </summary>
    Public COLOR_CD_R As Integer
    Public COLOR_CD_G As Integer
    Public COLOR_CD_B As Integer
    ''' <summary>
    ''' Stored and edited only: sqlSel_All sorts by MNGITEM_CD, not by this value, so the list query
    ''' alone does not return rows in this order.
    ''' </summary>
    Public DSPORDER As Integer
    Public FIXED_CD1 As String
    ''' <summary>
    ''' Whether this title is NULL decides between '不可' and '使用' in sqlSel_All's BYOREKI_NO column
    ''' (see BYOREKINONEED_FLG).
    ''' </summary>
    Public BYOREKITITLE As String
    Public BYOREKITITLE_RNM As String
    '2023/09/05 ADD START-------------------------------------------------
    Public DOCTORDSP_FLG As Integer
    '2023/09/05 ADD END --------------------------------------------------
    '2023/09/12 ADD START-------------------------------------------------
    Public MNGITEMTEXT3TITLE As String
    ''' <summary>
    ''' These are the last columns in every statement below. A new column needs a record field, a
    ''' prm constant, an itm constant and an entry in sqlSel4Upd_PKey, sqlUpd, sqlIns and
    ''' sqlSel_All, as DOCTORDSP_FLG and this pair have. Leaving it out of sqlIns alone makes that
    ''' statement's column and VALUES lists differ in length.
    ''' </summary>
    Public MNGITEMTEXT3TITLE_RNM As String
    '2023/09/12 ADD END --------------------------------------------------
End Class
''' <summary>
''' Text constants only; nothing in this class runs them. sqlSel4Upd_PKey reads one row by code with
''' UPDLOCK, ROWLOCK and NOWAIT, so on SQL Server it takes an update lock on just that row. If
''' another session already holds the row, it fails at once with a lock error instead of waiting.
''' The lock lasts only as long as the surrounding transaction, so the read and the later sqlUpd or
''' sqlDel must share one transaction to keep other editors out between them. sqlSel_All takes no
''' lock hint.
''' </summary>
Public Class sqlLMS020F010
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
    Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"
    Public Const prmDIV1TITLE As String = "@DIV1TITLE"
    Public Const prmDIV1TITLE_RNM As String = "@DIV1TITLE_RNM"
    Public Const prmDIV1TEXT_FLG As String = "@DIV1TEXT_FLG"
    Public Const prmDIV2TITLE As String = "@DIV2TITLE"
    Public Const prmDIV2TITLE_RNM As String = "@DIV2TITLE_RNM"
    Public Const prmDIV2TEXT_FLG As String = "@DIV2TEXT_FLG"
    Public Const prmDATE1TITLE As String = "@DATE1TITLE"
    Public Const prmDATE1TITLE_RNM As String = "@DATE1TITLE_RNM"
    Public Const prmDATE1NEED_FLG As String = "@DATE1NEED_FLG"
    Public Const prmDATE2TITLE As String = "@DATE2TITLE"
    Public Const prmDATE2TITLE_RNM As String = "@DATE2TITLE_RNM"
    Public Const prmDATE2NEED_FLG As String = "@DATE2NEED_FLG"
    Public Const prmBYOREKINONEED_FLG As String = "@BYOREKINONEED_FLG"
    Public Const prmMNGITEMCMB1TITLE As String = "@MNGITEMCMB1TITLE"
    Public Const prmMNGITEMCMB1TITLE_RNM As String = "@MNGITEMCMB1TITLE_RNM"
    Public Const prmMNGITEMCMB2TITLE As String = "@MNGITEMCMB2TITLE"
    Public Const prmMNGITEMCMB2TITLE_RNM As String = "@MNGITEMCMB2TITLE_RNM"
    Public Const prmMNGITEMTEXT1TITLE As String = "@MNGITEMTEXT1TITLE"
    Public Const prmMNGITEMTEXT1TITLE_RNM As String = "@MNGITEMTEXT1TITLE_RNM"
    Public Const prmMNGITEMTEXT2TITLE As String = "@MNGITEMTEXT2TITLE"
    Public Const prmMNGITEMTEXT2TITLE_RNM As String = "@MNGITEMTEXT2TITLE_RNM"
    Public Const prmMNGITEMCHK1TITLE As String = "@MNGITEMCHK1TITLE"
    Public Const prmMNGITEMCHK1TITLE_RNM As String = "@MNGITEMCHK1TITLE_RNM"
    Public Const prmMNGITEMCHK1TITLE1 As String = "@MNGITEMCHK1TITLE1"
    Public Const prmMNGITEMCHK2TITLE As String = "@MNGITEMCHK2TITLE"
    Public Const prmMNGITEMCHK2TITLE_RNM As String = "@MNGITEMCHK2TITLE_RNM"
    Public Const prmMNGITEMCHK2TITLE1 As String = "@MNGITEMCHK2TITLE1"
    Public Const prmMNGITEMCHK3TITLE As String = "@MNGITEMCHK3TITLE"
    Public Const prmMNGITEMCHK3TITLE_RNM As String = "@MNGITEMCHK3TITLE_RNM"
    Public Const prmMNGITEMCHK3TITLE1 As String = "@MNGITEMCHK3TITLE1"
    Public Const prmMNGITEMCHK4TITLE As String = "@MNGITEMCHK4TITLE"
    Public Const prmMNGITEMCHK4TITLE_RNM As String = "@MNGITEMCHK4TITLE_RNM"
    Public Const prmMNGITEMCHK4TITLE1 As String = "@MNGITEMCHK4TITLE1"
    Public Const prmCOLOR_CD_R As String = "@COLOR_CD_R"
    Public Const prmCOLOR_CD_G As String = "@COLOR_CD_G"
    Public Const prmCOLOR_CD_B As String = "@COLOR_CD_B"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmFIXED_CD1 As String = "@FIXED_CD1"
    ''' <summary>
    ''' No record field matches these two. They are bound only for sqlUpd and sqlIns and are not
    ''' returned by either select, so the caller supplies the user code and timestamp apart from the
    ''' record.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
    Public Const prmBYOREKITITLE As String = "@BYOREKITITLE"
    Public Const prmBYOREKITITLE_RNM As String = "@BYOREKITITLE_RNM"
    '2023/09/05 ADD START-------------------------------------------------
    Public Const prmDOCTORDSP_FLG As String = "@DOCTORDSP_FLG"
    '2023/09/05 ADD END --------------------------------------------------
    '2023/09/12 ADD START-------------------------------------------------
    Public Const prmMNGITEMTEXT3TITLE As String = "@MNGITEMTEXT3TITLE"
    Public Const prmMNGITEMTEXT3TITLE_RNM As String = "@MNGITEMTEXT3TITLE_RNM"
    '2023/09/12 ADD END --------------------------------------------------


    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    ''' <summary>
    ''' Result column names for reading rows by name. The list query also returns a computed
    ''' BYOREKI_NO column, which has no name constant here.
    ''' </summary>
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"
    Public Const itmDIV1TITLE As String = "DIV1TITLE"
    Public Const itmDIV1TITLE_RNM As String = "DIV1TITLE_RNM"
    Public Const itmDIV1TEXT_FLG As String = "DIV1TEXT_FLG"
    Public Const itmDIV2TITLE As String = "DIV2TITLE"
    Public Const itmDIV2TITLE_RNM As String = "DIV2TITLE_RNM"
    Public Const itmDIV2TEXT_FLG As String = "DIV2TEXT_FLG"
    Public Const itmDATE1TITLE As String = "DATE1TITLE"
    Public Const itmDATE1TITLE_RNM As String = "DATE1TITLE_RNM"
    Public Const itmDATE1NEED_FLG As String = "DATE1NEED_FLG"
    Public Const itmDATE2TITLE As String = "DATE2TITLE"
    Public Const itmDATE2TITLE_RNM As String = "DATE2TITLE_RNM"
    Public Const itmDATE2NEED_FLG As String = "DATE2NEED_FLG"
    Public Const itmBYOREKINONEED_FLG As String = "BYOREKINONEED_FLG"
    Public Const itmMNGITEMCMB1TITLE As String = "MNGITEMCMB1TITLE"
    Public Const itmMNGITEMCMB1TITLE_RNM As String = "MNGITEMCMB1TITLE_RNM"
    Public Const itmMNGITEMCMB2TITLE As String = "MNGITEMCMB2TITLE"
    Public Const itmMNGITEMCMB2TITLE_RNM As String = "MNGITEMCMB2TITLE_RNM"
    Public Const itmMNGITEMTEXT1TITLE As String = "MNGITEMTEXT1TITLE"
    Public Const itmMNGITEMTEXT1TITLE_RNM As String = "MNGITEMTEXT1TITLE_RNM"
    Public Const itmMNGITEMTEXT2TITLE As String = "MNGITEMTEXT2TITLE"
    Public Const itmMNGITEMTEXT2TITLE_RNM As String = "MNGITEMTEXT2TITLE_RNM"
    Public Const itmMNGITEMCHK1TITLE As String = "MNGITEMCHK1TITLE"
    Public Const itmMNGITEMCHK1TITLE_RNM As String = "MNGITEMCHK1TITLE_RNM"
    Public Const itmMNGITEMCHK1TITLE1 As String = "MNGITEMCHK1TITLE1"
    Public Const itmMNGITEMCHK2TITLE As String = "MNGITEMCHK2TITLE"
    Public Const itmMNGITEMCHK2TITLE_RNM As String = "MNGITEMCHK2TITLE_RNM"
    Public Const itmMNGITEMCHK2TITLE1 As String = "MNGITEMCHK2TITLE1"
    Public Const itmMNGITEMCHK3TITLE As String = "MNGITEMCHK3TITLE"
    Public Const itmMNGITEMCHK3TITLE_RNM As String = "MNGITEMCHK3TITLE_RNM"
    Public Const itmMNGITEMCHK3TITLE1 As String = "MNGITEMCHK3TITLE1"
    Public Const itmMNGITEMCHK4TITLE As String = "MNGITEMCHK4TITLE"
    Public Const itmMNGITEMCHK4TITLE_RNM As String = "MNGITEMCHK4TITLE_RNM"
    Public Const itmMNGITEMCHK4TITLE1 As String = "MNGITEMCHK4TITLE1"
    Public Const itmCOLOR_CD_R As String = "COLOR_CD_R"
    Public Const itmCOLOR_CD_G As String = "COLOR_CD_G"
    Public Const itmCOLOR_CD_B As String = "COLOR_CD_B"
    Public Const itmDSPORDER As String = "DSPORDER"
    Public Const itmFIXED_CD1 As String = "FIXED_CD1"
    ''' <summary>
    ''' FIXED_CD, DIVTYPE_CD and DIVTYPE_NM are not among the columns returned by this class's
    ''' select statements.
    ''' </summary>
    Public Const itmFIXED_CD As String = "FIXED_CD"
    Public Const itmDIVTYPE_CD As String = "DIVTYPE_CD"
    Public Const itmDIVTYPE_NM As String = "DIVTYPE_NM"
    Public Const itmBYOREKITITLE As String = "BYOREKITITLE"
    Public Const itmBYOREKITITLE_RNM As String = "BYOREKITITLE_RNM"
    '2023/09/05 ADD START-------------------------------------------------
    Public Const itmDOCTORDSP_FLG As String = "DOCTORDSP_FLG"
    '2023/09/05 ADD END --------------------------------------------------
    '2023/09/12 ADD START-------------------------------------------------
    Public Const itmMNGITEMTEXT3TITLE As String = "MNGITEMTEXT3TITLE"
    Public Const itmMNGITEMTEXT3TITLE_RNM As String = "MNGITEMTEXT3TITLE_RNM"
    '2023/09/12 ADD END --------------------------------------------------

    '更新･削除モードのデータ取得用
    Public Const sqlSel4Upd_PKey = _
    "SELECT MNGITEM_CD,MNGITEM_NM,MNGITEM_RNM," & _
    " DIV1TITLE,DIV1TITLE_RNM,DIV1TEXT_FLG," & _
    " DIV2TITLE,DIV2TITLE_RNM,DIV2TEXT_FLG," & _
    " DATE1TITLE,DATE1TITLE_RNM,DATE1NEED_FLG," & _
    " DATE2TITLE,DATE2TITLE_RNM,DATE2NEED_FLG," & _
    " BYOREKINONEED_FLG," & _
    " MNGITEMCMB1TITLE,MNGITEMCMB1TITLE_RNM," & _
    " MNGITEMCMB2TITLE,MNGITEMCMB2TITLE_RNM," & _
    " MNGITEMTEXT1TITLE,MNGITEMTEXT1TITLE_RNM," & _
    " MNGITEMTEXT2TITLE,MNGITEMTEXT2TITLE_RNM," & _
    " MNGITEMCHK1TITLE,MNGITEMCHK1TITLE_RNM,MNGITEMCHK1TITLE1," & _
    " MNGITEMCHK2TITLE,MNGITEMCHK2TITLE_RNM,MNGITEMCHK2TITLE1," & _
    " MNGITEMCHK3TITLE,MNGITEMCHK3TITLE_RNM,MNGITEMCHK3TITLE1," & _
    " MNGITEMCHK4TITLE,MNGITEMCHK4TITLE_RNM,MNGITEMCHK4TITLE1," & _
    " COLOR_CD_R,COLOR_CD_G,COLOR_CD_B," & _
    " DSPORDER,FIXED_CD1," & _
    " BYOREKITITLE,BYOREKITITLE_RNM," & _
    "DOCTORDSP_FLG," & _  ' 2023/09/05 ADD
    "MNGITEMTEXT3TITLE,MNGITEMTEXT3TITLE_RNM " & _   ' 2023/09/12 ADD
    " FROM LTM_MNGITEM WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
    " WHERE MNGITEM_CD=@MNGITEM_CD"
    '削除処理
    Public Const sqlDel = _
    "DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD=@MNGITEM_CD"
    '更新処理　
    Public Const sqlUpd = _
    "UPDATE LTM_MNGITEM SET" & _
    " MNGITEM_NM=@MNGITEM_NM,MNGITEM_RNM =@MNGITEM_RNM," & _
    "DIV1TITLE=@DIV1TITLE,DIV1TITLE_RNM=@DIV1TITLE_RNM,DIV1TEXT_FLG=@DIV1TEXT_FLG," & _
    "DIV2TITLE=@DIV2TITLE,DIV2TITLE_RNM=@DIV2TITLE_RNM,DIV2TEXT_FLG=@DIV2TEXT_FLG," & _
    "DATE1TITLE=@DATE1TITLE,DATE1TITLE_RNM=@DATE1TITLE_RNM,DATE1NEED_FLG=@DATE1NEED_FLG," & _
    "DATE2TITLE=@DATE2TITLE,DATE2TITLE_RNM=@DATE2TITLE_RNM,DATE2NEED_FLG=@DATE2NEED_FLG," & _
    "BYOREKINONEED_FLG=@BYOREKINONEED_FLG," & _
    "MNGITEMCMB1TITLE=@MNGITEMCMB1TITLE,MNGITEMCMB1TITLE_RNM=" & _
    "@MNGITEMCMB1TITLE_RNM,MNGITEMCMB2TITLE=@MNGITEMCMB2TITLE," & _
    "MNGITEMCMB2TITLE_RNM=@MNGITEMCMB2TITLE_RNM," & _
    "MNGITEMTEXT1TITLE=@MNGITEMTEXT1TITLE,MNGITEMTEXT1TITLE_RNM=@MNGITEMTEXT1TITLE_RNM," & _
    "MNGITEMTEXT2TITLE=@MNGITEMTEXT2TITLE,MNGITEMTEXT2TITLE_RNM=@MNGITEMTEXT2TITLE_RNM," & _
    "MNGITEMCHK1TITLE=@MNGITEMCHK1TITLE,MNGITEMCHK1TITLE_RNM=@MNGITEMCHK1TITLE_RNM," & _
    "MNGITEMCHK1TITLE1=@MNGITEMCHK1TITLE1," & _
    "MNGITEMCHK2TITLE=@MNGITEMCHK2TITLE,MNGITEMCHK2TITLE_RNM=@MNGITEMCHK2TITLE_RNM," & _
    "MNGITEMCHK2TITLE1=@MNGITEMCHK2TITLE1," & _
    "MNGITEMCHK3TITLE=@MNGITEMCHK3TITLE,MNGITEMCHK3TITLE_RNM=@MNGITEMCHK3TITLE_RNM," & _
    "MNGITEMCHK3TITLE1=@MNGITEMCHK3TITLE1," & _
    "MNGITEMCHK4TITLE=@MNGITEMCHK4TITLE,MNGITEMCHK4TITLE_RNM=@MNGITEMCHK4TITLE_RNM," & _
    "MNGITEMCHK4TITLE1=@MNGITEMCHK4TITLE1," & _
    "COLOR_CD_R=@COLOR_CD_R,COLOR_CD_G=@COLOR_CD_G,COLOR_CD_B=@COLOR_CD_B," & _
    "DSPORDER=@DSPORDER,FIXED_CD1=@FIXED_CD1," & _
    "BYOREKITITLE=@BYOREKITITLE,BYOREKITITLE_RNM=@BYOREKITITLE_RNM," & _
    "DOCTORDSP_FLG=@DOCTORDSP_FLG," & _    ' 2023/09/05 ADD
    "MNGITEMTEXT3TITLE=@MNGITEMTEXT3TITLE,MNGITEMTEXT3TITLE_RNM=@MNGITEMTEXT3TITLE_RNM," & _  ' 2023/09/12 ADD
    "LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT WHERE MNGITEM_CD=@MNGITEM_CD"
    '登録処理
    Public Const sqlIns = _
    "INSERT INTO LTM_MNGITEM (" & _
    "  MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM," & _
    " DIV1TITLE, DIV1TITLE_RNM, DIV1TEXT_FLG," & _
    " DIV2TITLE, DIV2TITLE_RNM, DIV2TEXT_FLG," & _
    " DATE1TITLE, DATE1TITLE_RNM, DATE1NEED_FLG," & _
    " DATE2TITLE, DATE2TITLE_RNM, DATE2NEED_FLG, BYOREKINONEED_FLG," & _
    " MNGITEMCMB1TITLE, MNGITEMCMB1TITLE_RNM," & _
    " MNGITEMCMB2TITLE, MNGITEMCMB2TITLE_RNM," & _
    " MNGITEMTEXT1TITLE, MNGITEMTEXT1TITLE_RNM," & _
    " MNGITEMTEXT2TITLE, MNGITEMTEXT2TITLE_RNM," & _
    " MNGITEMCHK1TITLE, MNGITEMCHK1TITLE_RNM, MNGITEMCHK1TITLE1," & _
    " MNGITEMCHK2TITLE, MNGITEMCHK2TITLE_RNM, MNGITEMCHK2TITLE1," & _
    " MNGITEMCHK3TITLE, MNGITEMCHK3TITLE_RNM, MNGITEMCHK3TITLE1," & _
    " MNGITEMCHK4TITLE, MNGITEMCHK4TITLE_RNM, MNGITEMCHK4TITLE1," & _
    " COLOR_CD_R, COLOR_CD_G, COLOR_CD_B," & _
    " DSPORDER, FIXED_CD1," & _
    " BYOREKITITLE, BYOREKITITLE_RNM," & _
    " DOCTORDSP_FLG," & _    '2023/09/05 ADD
    " MNGITEMTEXT3TITLE, MNGITEMTEXT3TITLE_RNM," & _    '2023/09/12 ADD
    " LASTUPDUSER_CD, LASTUPD_DT) " & _
    "VALUES ( " & _
    "@MNGITEM_CD,@MNGITEM_NM,@MNGITEM_RNM," & _
    "@DIV1TITLE,@DIV1TITLE_RNM,@DIV1TEXT_FLG," & _
    "@DIV2TITLE,@DIV2TITLE_RNM,@DIV2TEXT_FLG," & _
    "@DATE1TITLE,@DATE1TITLE_RNM,@DATE1NEED_FLG," & _
    "@DATE2TITLE,@DATE2TITLE_RNM,@DATE2NEED_FLG,@BYOREKINONEED_FLG," & _
    "@MNGITEMCMB1TITLE,@MNGITEMCMB1TITLE_RNM," & _
    "@MNGITEMCMB2TITLE,@MNGITEMCMB2TITLE_RNM," & _
    "@MNGITEMTEXT1TITLE,@MNGITEMTEXT1TITLE_RNM," & _
    "@MNGITEMTEXT2TITLE,@MNGITEMTEXT2TITLE_RNM," & _
    "@MNGITEMCHK1TITLE,@MNGITEMCHK1TITLE_RNM,@MNGITEMCHK1TITLE1," & _
    "@MNGITEMCHK2TITLE,@MNGITEMCHK2TITLE_RNM,@MNGITEMCHK2TITLE1," & _
    "@MNGITEMCHK3TITLE,@MNGITEMCHK3TITLE_RNM,@MNGITEMCHK3TITLE1," & _
    "@MNGITEMCHK4TITLE,@MNGITEMCHK4TITLE_RNM,@MNGITEMCHK4TITLE1," & _
    "@COLOR_CD_R,@COLOR_CD_G,@COLOR_CD_B," & _
    "@DSPORDER,@FIXED_CD1," & _
    "@BYOREKITITLE,@BYOREKITITLE_RNM," & _
    "@DOCTORDSP_FLG," & _   '2023/09/05 ADD
    "@MNGITEMTEXT3TITLE,@MNGITEMTEXT3TITLE_RNM," & _   '2023/09/12 ADD
    "@LASTUPDUSER_CD,@LASTUPD_DT)"
    '一覧画面用のデータ取得文
    Public Const sqlSel_All = _
    " SELECT MNGITEM_CD,MNGITEM_NM,MNGITEM_RNM," & _
    " DIV1TITLE,DIV1TITLE_RNM,DIV1TEXT_FLG," & _
    " DIV2TITLE,DIV2TITLE_RNM,DIV2TEXT_FLG," & _
    " DATE1TITLE,DATE1TITLE_RNM,DATE1NEED_FLG," & _
    " DATE2TITLE,DATE2TITLE_RNM,DATE2NEED_FLG," & _
    " BYOREKINONEED_FLG," & _
    " CASE WHEN BYOREKINONEED_FLG = '1' THEN '必須'" & _
    " WHEN BYOREKITITLE IS NULL THEN '不可' ELSE '使用' END AS BYOREKI_NO," & _
    " MNGITEMCMB1TITLE,MNGITEMCMB1TITLE_RNM," & _
    " MNGITEMCMB2TITLE,MNGITEMCMB2TITLE_RNM," & _
    " MNGITEMTEXT1TITLE,MNGITEMTEXT1TITLE_RNM," & _
    " MNGITEMTEXT2TITLE,MNGITEMTEXT2TITLE_RNM," & _
    " MNGITEMCHK1TITLE,MNGITEMCHK1TITLE_RNM,MNGITEMCHK1TITLE1," & _
    " MNGITEMCHK2TITLE,MNGITEMCHK2TITLE_RNM,MNGITEMCHK2TITLE1," & _
    " MNGITEMCHK3TITLE,MNGITEMCHK3TITLE_RNM,MNGITEMCHK3TITLE1," & _
    " MNGITEMCHK4TITLE,MNGITEMCHK4TITLE_RNM,MNGITEMCHK4TITLE1," & _
    " COLOR_CD_R,COLOR_CD_G,COLOR_CD_B, " & _
    " DSPORDER,FIXED_CD1, " & _
    " BYOREKITITLE,BYOREKITITLE_RNM," & _
    "DOCTORDSP_FLG," & _   ' 2023/09/05 ADD
    "MNGITEMTEXT3TITLE,MNGITEMTEXT3TITLE_RNM" & _   ' 2023/09/12 ADD
    " FROM LTM_MNGITEM" & _
    " ORDER BY MNGITEM_CD ASC"


    '以下、削除時に関連情報も削除する必要あり.
    Public Const sqlDel_LENDINFO = "DELETE FROM LTI_LENDINFO WHERE MNGITEM_CD=@MNGITEM_CD"
    ''' <summary>
    ''' Together with sqlDel_LENDINFO above, these clear every row keyed by the item code in nine
    ''' related tables. sqlDel removes only the LTM_MNGITEM row, so running it alone leaves those
    ''' rows holding a code that no longer exists there. Nothing in these constants fixes an order
    ''' or a transaction; the caller chooses both.
    ''' </summary>
    Public Const sqlDel_MNGITEMINFO = "DELETE FROM LTI_MNGITEMINFO WHERE MNGITEM_CD=@MNGITEM_CD"
    ''' <summary>
    ''' This also removes all statuses maintained through sqlLMS030F010 for the item.
    ''' </summary>
    Public Const sqlDel_MNGITEMMNGSTATUS = "DELETE FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD=@MNGITEM_CD"
    Public Const sqlDel_MNGITEMKEEPLCT = "DELETE FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@MNGITEM_CD"
    Public Const sqlDel_LENDCMB = "DELETE FROM LTM_LENDCMB WHERE MNGITEM_CD=@MNGITEM_CD"
    Public Const sqlDel_DIV1 = "DELETE FROM LTM_DIV1 WHERE MNGITEM_CD=@MNGITEM_CD"
    Public Const sqlDel_DIV2 = "DELETE FROM LTM_DIV2 WHERE MNGITEM_CD=@MNGITEM_CD"
    Public Const sqlDel_MNGITEM_RETVALUE = "DELETE FROM LTI_MNGITEM_RETVALUE WHERE MNGITEM_CD=@MNGITEM_CD"
    Public Const sqlDel_MNGITEM_DEFINITION = "DELETE FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@MNGITEM_CD"    '2023/09/26

End Class

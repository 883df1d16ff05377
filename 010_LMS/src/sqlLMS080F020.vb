''' <summary>
''' 大分類区分マスタ用SQL
''' </summary>
Public Class sqlLMS080F020

    ''' <summary>
    ''' Sits where a table name and alias go in both statements, so it is replaced in the SQL text;
    ''' a bound value cannot name a table.
    ''' </summary>
    Public Const prmTABLENAME As String = "@TABLE_NAME"
    ''' <summary>
    ''' Picks items whose LTM_MNGITEM.MNGITEM_COPY_CD equals this code; sqlIns skips only the item
    ''' coded exactly this value when it already has a row.
    ''' </summary>
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    ''' <summary>
    ''' Limits sqlDel to one group, leaving other groups of the same items.
    ''' </summary>
    Public Const prmDIV1_GRP_CD As String = "@DIV1_GRP_CD"
    ''' <summary>
    ''' sqlIns has no column list, so values go in table column order: item code, then these
    ''' parameters as declared.
    ''' </summary>
    Public Const prmDIV1_GRP_NM As String = "@DIV1_GRP_NM"
    Public Const prmDIV1_GRP_RNM As String = "@DIV1_GRP_RNM"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    ''' <summary>保管選択用のDELETE文</summary>
    Public Const sqlDel As String = _
         " DELETE FROM @TABLE_NAME" & _
         " WHERE " & _
         " ( (SELECT" & " MNGITEM_COPY_CD" & " FROM LTM_MNGITEM" & _
         " WHERE @TABLE_NAME.MNGITEM_CD=LTM_MNGITEM.MNGITEM_CD)=@MNGITEM_CD )" & _
         " AND @TABLE_NAME.DIV1_GRP_CD=@DIV1_GRP_CD"

    ''' <summary>保管選択用のINSERT文</summary>
    Public Const sqlIns As String = _
           " INSERT INTO @TABLE_NAME" & _
           " SELECT " & _
           " LTM_MNGITEM.MNGITEM_CD ," & _
           " @DIV1_GRP_CD, " & _
           " @DIV1_GRP_NM, " & _
           " @DIV1_GRP_RNM, " & _
           " @DSPORDER, " & _
           " @LASTUPDUSER_CD, " & _
           " @LASTUPD_DT" & _
           " FROM LTM_MNGITEM" & _
           " LEFT JOIN" & _
           " (" & _
           "            SELECT @TABLE_NAME.MNGITEM_CD" & _
           "            FROM @TABLE_NAME" & _
           "            WHERE @TABLE_NAME.MNGITEM_CD=@MNGITEM_CD) AS @TABLE_NAME" & _
           " ON " & _
           "  LTM_MNGITEM.MNGITEM_CD=@TABLE_NAME.MNGITEM_CD" & _
           " WHERE ( (SELECT SUB.MNGITEM_COPY_CD" & _
           " FROM LTM_MNGITEM SUB" & _
           " WHERE LTM_MNGITEM.MNGITEM_CD=SUB.MNGITEM_CD)=@MNGITEM_CD )" & _
           " AND @TABLE_NAME.MNGITEM_CD IS NULL"
End Class

Public Class sqlLMS080F010

    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmDIV1_CD As String = "@DIV1_CD"
    Public Const prmDIV1_NM As String = "@DIV1_NM"
    Public Const prmDIV1_RNM As String = "@DIV1_RNM"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmFIXED_CD1 As String = "@FIXED_CD1"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    Public Const itmDIV1_NM As String = "DIV1_NM"
    Public Const itmDIV1_RNM As String = "DIV1_RNM"
    Public Const itmDSPORDER As String = "DSPORDER"
    Public Const itmFIXED_CD1 As String = "FIXED_CD1"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"

    Public Const itmFIXED_CD As String = "FIXED_CD"

    Public Const prmDIV2_CD As String = "@DIV2_CD"
    Public Const prmDIV2_NM As String = "@DIV2_NM"
    Public Const prmDIV2_RNM As String = "@DIV2_RNM"

    ''' <summary>
    ''' KBN is a sqlSel_All column, DIV_CD and TITLE come from sqlSel_AllMngcmb, and MNGITEM_RNM
    ''' matches the sqlSel_All column of that name.
    ''' </summary>
    Public Const itmDIV_CD As String = "DIV_CD"
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"
    Public Const itmTITLE As String = "TITLE"
    Public Const itmKBN As String = "KBN"

    ''' <summary>
    ''' Update-locks the LTM_DIV1 row matched by both key parts until the transaction ends. NOWAIT
    ''' turns a conflicting lock into an immediate error.
    ''' </summary>
    Public Const sqlSel4Upd_PKey As String = "SELECT MNGITEM_CD,DIV1_CD,DIV1_NM,DIV1_RNM,DSPORDER,FIXED_CD1" & _
                                             " FROM LTM_DIV1" & _
                                             " WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                             " WHERE MNGITEM_CD=@MNGITEM_CD AND DIV1_CD=@DIV1_CD"
    Public Const sqlDel As String = "DELETE FROM LTM_DIV1 WHERE MNGITEM_CD=@MNGITEM_CD AND DIV1_CD=@DIV1_CD"
    ''' <summary>
    ''' MNGITEM_CD and DIV1_CD appear only in WHERE, so an update never moves a row to another key.
    ''' </summary>
    Public Const sqlUpd As String = "UPDATE LTM_DIV1 SET DIV1_NM=@DIV1_NM,DIV1_RNM=@DIV1_RNM,DSPORDER=@DSPORDER,FIXED_CD1=@FIXED_CD1,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT " & _
                                    " WHERE MNGITEM_CD=@MNGITEM_CD AND DIV1_CD=@DIV1_CD"
    Public Const sqlIns As String = "INSERT INTO LTM_DIV1 ( " & _
                                    " MNGITEM_CD, DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER," & _
                                    " FIXED_CD1, LASTUPDUSER_CD, LASTUPD_DT) " & _
                                    "VALUES ( " & _
                                    "@MNGITEM_CD,@DIV1_CD,@DIV1_NM,@DIV1_RNM,@DSPORDER," & _
                                    "@FIXED_CD1,@LASTUPDUSER_CD,@LASTUPD_DT)"

    ''' <summary>
    ''' UNION takes its column names from the first branch, so LTM_DIV2 values come back under
    ''' DIV1TITLE, DIV1_CD, DIV1_NM and DIV1_RNM, and the itmDIV1 names read both kinds of row. KBN
    ''' '1' marks LTM_DIV1 rows and '2' marks LTM_DIV2 rows. Rows sort by item, then kind, then
    ''' code: item A with DIV1 codes 01 and 02 and DIV2 code 01 lists as (A,'1',01), (A,'1',02),
    ''' (A,'2',01). Names are NULL when the LEFT JOIN finds no item.
    ''' </summary>
    Public Const sqlSel_All As String = _
        "     SELECT LTM_DIV1.MNGITEM_CD" & _
        "       , MNGITEM_NM" & _
        "       , MNGITEM_RNM" & _
        "       , '1' AS KBN" & _
        "       , DIV1TITLE" & _
        "       , DIV1_CD" & _
        "       , DIV1_NM" & _
        "       , DIV1_RNM" & _
        "       , LTM_DIV1.FIXED_CD1" & _
        "       , LTM_DIV1.DSPORDER" & _
        "    FROM LTM_DIV1" & _
        "    LEFT JOIN LTM_MNGITEM" & _
        "      ON LTM_DIV1.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD " & _
        "  UNION " & _
        " SELECT LTM_DIV2.MNGITEM_CD" & _
        "       , MNGITEM_NM" & _
        "       , MNGITEM_RNM" & _
        "       , '2' AS KBN" & _
        "       , DIV2TITLE" & _
        "       , DIV2_CD" & _
        "       , DIV2_NM" & _
        "       , DIV2_RNM" & _
        "       , LTM_DIV2.FIXED_CD1" & _
        "       , LTM_DIV2.DSPORDER" & _
        "    FROM LTM_DIV2" & _
        "    LEFT JOIN LTM_MNGITEM" & _
        "      ON LTM_DIV2.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD " & _
        "  ORDER BY MNGITEM_CD, KBN, DIV1_CD"

    ''' <summary>
    ''' Returns each LTM_MNGITEM row once if DIV1TITLE, DIV2TITLE or both are set.
    ''' </summary>
    Public Const sqlSel_Mngcmb = " " _
      & "SELECT MNGITEM_CD  " _
      & "    , MNGITEM_NM  " _
      & " FROM LTM_MNGITEM " _
      & " WHERE DIV1TITLE IS NOT NULL " _
      & "    OR DIV2TITLE IS NOT NULL"

    ''' <summary>
    ''' Returns one row per set title, tagged '1' or '2', under the first branch's column name
    ''' TITLE. An item with both titles yields two rows, and an item with neither yields none.
    ''' </summary>
    Public Const sqlSel_AllMngcmb = "" _
          & "   SELECT '1' AS DIV_CD" _
          & "       , MNGITEM_CD" _
          & "       , DIV1TITLE AS TITLE" _
          & "   FROM  LTM_MNGITEM" _
          & "  WHERE  DIV1TITLE IS NOT NULL" _
        & "  UNION" _
          & " SELECT '2' AS DIV_CD" _
          & "       , MNGITEM_CD" _
          & "       , DIV2TITLE" _
          & "   FROM  LTM_MNGITEM" _
          & "  WHERE  DIV2TITLE IS NOT NULL"

    Public Const sqlSel4Upd_PKey2 As String = "" _
       & "   SELECT MNGITEM_CD" _
       & "       , DIV2_CD" _
       & "       , DIV2_NM" _
       & "       , DIV2_RNM" _
       & "       , DSPORDER" _
       & "       , FIXED_CD1" _
       & "    FROM LTM_DIV2 " _
       & " WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
       & "   WHERE MNGITEM_CD=@MNGITEM_CD" _
       & "     AND DIV2_CD=@DIV2_CD"

    ''' <summary>
    ''' Uses the same columns as sqlIns but with the DIV2 names, and all eight placeholders must be
    ''' bound.
    ''' </summary>
    Public Const sqlIns_DIV2 As String = "INSERT INTO LTM_DIV2 (" & _
                                         "           MNGITEM_CD " & _
                                         "       , DIV2_CD " & _
                                         "       , DIV2_NM " & _
                                         "       , DIV2_RNM " & _
                                         "       , DSPORDER " & _
                                         "       , FIXED_CD1 " & _
                                         "       , LASTUPDUSER_CD " & _
                                         "       , LASTUPD_DT )" & _
                                         " VALUES ( " & _
                                         "         @MNGITEM_CD" & _
                                         "        ,@DIV2_CD" & _
                                         "        ,@DIV2_NM" & _
                                         "        ,@DIV2_RNM" & _
                                         "        ,@DSPORDER" & _
                                         "        ,@FIXED_CD1" & _
                                         "        ,@LASTUPDUSER_CD" & _
                                         "        ,@LASTUPD_DT" & _
                                         ")"

    ''' <summary>
    ''' Like sqlUpd, it leaves both key columns unchanged and matches on MNGITEM_CD and DIV2_CD.
    ''' </summary>
    Public Const sqlUpd_DIV2 As String = "UPDATE LTM_DIV2 " & _
                                         "   SET DIV2_NM = @DIV2_NM " & _
                                         "    , DIV2_RNM=@DIV2_RNM " & _
                                         "    , DSPORDER=@DSPORDER " & _
                                         "    , FIXED_CD1=@FIXED_CD1 " & _
                                         "    , LASTUPDUSER_CD=@LASTUPDUSER_CD " & _
                                         "    , LASTUPD_DT=@LASTUPD_DT" & _
                                         " WHERE MNGITEM_CD=@MNGITEM_CD" & _
                                         "   AND DIV2_CD=@DIV2_CD"

    ''' <summary>
    ''' LTM_DIV1 rows with the same MNGITEM_CD are not touched.
    ''' </summary>
    Public Const sqlDel_DIV2 As String = "DELETE FROM" & _
                                         "       LTM_DIV2" & _
                                         " WHERE MNGITEM_CD=@MNGITEM_CD" & _
                                         "   AND DIV2_CD=@DIV2_CD"

End Class

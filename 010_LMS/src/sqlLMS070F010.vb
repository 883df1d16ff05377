''' <summary>
''' Holds the SQL Server statements for LTM_LENDCMB rows keyed by MNGITEM_CD, DIV_CD and CMB_CD,
''' plus queries for the titles those rows fall under. DIV_CD '1' and '2' point at the two title
''' columns of an LTM_MNGITEM row, and '3' and '4' point at the two LENDCMB titles of
''' LTM_LENDFREEITEM. sqlSel_All resolves each row's title through this mapping, and the remaining
''' selects list which titles are set.
''' </summary>
Public Class sqlLMS070F010

    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmDIV_CD As String = "@DIV_CD"
    Public Const prmCMB_CD As String = "@CMB_CD"
    Public Const prmCMBCNT_NM As String = "@CMBCNT_NM"
    Public Const prmCMBCNT_RNM As String = "@CMBCNT_RNM"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmDIV_CD As String = "DIV_CD"
    Public Const itmCMB_CD As String = "CMB_CD"
    Public Const itmCMBCNT_NM As String = "CMBCNT_NM"
    Public Const itmCMBCNT_RNM As String = "CMBCNT_RNM"
    Public Const itmDSPORDER As String = "DSPORDER"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmLENDCMB1TITLE_NM As String = "LENDCMB1TITLE_NM"
    Public Const itmTITLE As String = "TITLE"
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"

    ''' <summary>
    ''' The lock covers the row matched by all three key codes, and NOWAIT makes the select fail at
    ''' once if another session holds that row.
    ''' </summary>
    Public Const sqlSel4Upd As String = "" _
   & "SELECT MNGITEM_CD,DIV_CD,CMB_CD,CMBCNT_NM,CMBCNT_RNM,DSPORDER" _
   & " FROM LTM_LENDCMB" _
   & " WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
   & " WHERE MNGITEM_CD=@MNGITEM_CD AND DIV_CD=@DIV_CD AND CMB_CD=@CMB_CD"
    Public Const sqlDel As String = "DELETE FROM LTM_LENDCMB WHERE MNGITEM_CD=@MNGITEM_CD AND DIV_CD=@DIV_CD AND CMB_CD=@CMB_CD"
    Public Const sqlUpd As String = "UPDATE LTM_LENDCMB SET CMBCNT_NM=@CMBCNT_NM,CMBCNT_RNM=@CMBCNT_RNM,DSPORDER=@DSPORDER,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT WHERE MNGITEM_CD=@MNGITEM_CD AND DIV_CD=@DIV_CD AND CMB_CD=@CMB_CD"
    Public Const sqlIns As String = "INSERT INTO LTM_LENDCMB ( " _
   & " MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER," _
   & " LASTUPDUSER_CD, LASTUPD_DT) " _
   & "VALUES ( " _
   & "@MNGITEM_CD,@DIV_CD,@CMB_CD,@CMBCNT_NM,@CMBCNT_RNM,@DSPORDER," _
   & "@LASTUPDUSER_CD,@LASTUPD_DT)"
    ''' <summary>
    ''' MNGITEM_RNM is NULL for DIV_CD '3' and '4'; otherwise it carries B.MNGITEM_NM, which is NULL
    ''' when the LEFT JOIN finds no item. DIV_NM follows the DIV_CD mapping (for example, '2' gives
    ''' B.MNGITEMCMB2TITLE) and is NULL for any other code, because the CASE has no ELSE. The CROSS
    ''' JOIN repeats each row once per LTM_LENDFREEITEM row, so an empty LTM_LENDFREEITEM returns
    ''' nothing.
    ''' </summary>
    Public Const sqlSel_All As String = _
    "SELECT " _
     & "A.MNGITEM_CD, A.DIV_CD, " _
     & "CASE A.DIV_CD WHEN '3' THEN NULL WHEN '4' THEN NULL ELSE B.MNGITEM_NM END AS MNGITEM_RNM, " _
     & "A.CMB_CD, A.CMBCNT_NM, A.CMBCNT_RNM, A.DSPORDER, " _
     & "CASE A.DIV_CD WHEN '1' THEN B.MNGITEMCMB1TITLE WHEN '2' THEN B.MNGITEMCMB2TITLE WHEN '3' THEN C.LENDCMB1TITLE_NM WHEN '4' THEN C.LENDCMB2TITLE_NM END AS DIV_NM " _
     & "FROM dbo.LTM_LENDCMB AS A " _
     & "LEFT OUTER JOIN dbo.LTM_MNGITEM AS B " _
     & "ON B.MNGITEM_CD = A.MNGITEM_CD " _
     & "CROSS JOIN dbo.LTM_LENDFREEITEM AS C " _
    & "ORDER BY A.MNGITEM_CD, A.DIV_CD, A.CMB_CD"

    ''' <summary>
    ''' Returns one row per non-NULL title, so an item with both titles yields a '1' row and a '2'
    ''' row. The second branch's column takes the name TITLE from the first branch, and UNION drops
    ''' duplicate rows.
    ''' </summary>
    Public Const sqlSel_AllMngcmb = " " _
      & "SELECT '1' AS DIV_CD, MNGITEM_CD, MNGITEMCMB1TITLE AS TITLE " _
      & "FROM LTM_MNGITEM WHERE MNGITEMCMB1TITLE IS NOT NULL " _
    & "UNION " _
      & "SELECT '2' AS DIV_CD, MNGITEM_CD, MNGITEMCMB2TITLE FROM LTM_MNGITEM " _
      & "WHERE MNGITEMCMB2TITLE IS NOT NULL"

    ''' <summary>
    ''' Works the same way for the two LTM_LENDFREEITEM titles, tagged '3' and '4'.
    ''' </summary>
    Public Const sqlSel_AllLendcmb = " " _
      & "SELECT '3' AS DIV_CD, '' AS MNGITEM_CD, LENDCMB1TITLE_NM AS TITLE " _
      & "FROM LTM_LENDFREEITEM WHERE LENDCMB1TITLE_NM IS NOT NULL " _
    & "UNION " _
      & "SELECT '4' AS DIV_CD, '' AS MNGITEM_CD, LENDCMB2TITLE_NM AS TITLE FROM LTM_LENDFREEITEM " _
      & "WHERE LENDCMB2TITLE_NM IS NOT NULL"

    ''' <summary>
    ''' Lists the items that have at least one of the two title columns set.
    ''' </summary>
    Public Const sqlSel_Mngcmb = " " _
      & "SELECT MNGITEM_CD  " _
      & "    , MNGITEM_NM  " _
      & " FROM LTM_MNGITEM " _
      & " WHERE MNGITEMCMB1TITLE IS NOT NULL " _
      & "    OR MNGITEMCMB2TITLE IS NOT NULL"
End Class

''' <summary>
''' Holds the SQL Server statements for LTM_MNGITEMKEEPLCT rows keyed by MNGITEM_CD and KEEPLCT_CD,
''' along with the parameter names they bind and the result column names a reader looks up. The
''' locking select, update, insert and delete all use the same two-column key, while sqlSel_All
''' lists every row with its LTM_MNGITEM names.
''' </summary>
Public Class sqlLMS040F010

    ''' <summary>
    ''' Each prm value must match a placeholder spelled the same way in the statements below, or
    ''' that placeholder is left unbound.
    ''' </summary>
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"
    Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
    Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmFIXED_CD1 As String = "@FIXED_CD1"
    Public Const prmFIXED_CD2 As String = "@FIXED_CD2"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    ''' <summary>
    ''' The itm values name result columns, and of these only sqlSel_All returns MNGITEM_NM.
    ''' </summary>
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmKEEPLCT_CD As String = "KEEPLCT_CD"
    Public Const itmKEEPLCT_NM As String = "KEEPLCT_NM"
    Public Const itmKEEPLCT_RNM As String = "KEEPLCT_RNM"
    Public Const itmDSPORDER As String = "DSPORDER"
    Public Const itmFIXED_CD1 As String = "FIXED_CD1"
    Public Const itmFIXED_CD2 As String = "FIXED_CD2"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"

    Public Const itmFIXED_CD As String = "FIXED_CD"

    ''' <summary>
    ''' UPDLOCK with ROWLOCK keeps an update lock on the keyed row until the enclosing transaction
    ''' ends. If another session already holds that lock, NOWAIT makes the select fail at once
    ''' instead of waiting.
    ''' </summary>
    Public Const sqlSel4Upd_PKey As String = "" _
   & "SELECT MNGITEM_CD,KEEPLCT_CD,KEEPLCT_NM,KEEPLCT_RNM,DSPORDER," _
   & "FIXED_CD1,FIXED_CD2 FROM LTM_MNGITEMKEEPLCT WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
   & " WHERE MNGITEM_CD=@MNGITEM_CD AND KEEPLCT_CD=@KEEPLCT_CD"

    Public Const sqlDel As String = "DELETE FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@MNGITEM_CD AND KEEPLCT_CD=@KEEPLCT_CD"

    ''' <summary>
    ''' The key columns appear only in WHERE, so this statement cannot change a row's codes.
    ''' </summary>
    Public Const sqlUpd As String = "UPDATE LTM_MNGITEMKEEPLCT SET " _
   & "KEEPLCT_NM =@KEEPLCT_NM,KEEPLCT_RNM=@KEEPLCT_RNM,DSPORDER=@DSPORDER,FIXED_CD1=@FIXED_CD1," _
   & "FIXED_CD2=@FIXED_CD2,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT " _
   & " WHERE MNGITEM_CD=@MNGITEM_CD AND KEEPLCT_CD=@KEEPLCT_CD"

    Public Const sqlIns As String = "INSERT INTO LTM_MNGITEMKEEPLCT ( " _
   & " MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM, DSPORDER," _
   & " FIXED_CD1, FIXED_CD2, LASTUPDUSER_CD, LASTUPD_DT) " _
   & "VALUES ( " _
   & "@MNGITEM_CD,@KEEPLCT_CD,@KEEPLCT_NM,@KEEPLCT_RNM,@DSPORDER," _
   & "@FIXED_CD1,@FIXED_CD2,@LASTUPDUSER_CD,@LASTUPD_DT)"

    ''' <summary>
    ''' The LEFT JOIN keeps rows whose MNGITEM_CD has no LTM_MNGITEM match and returns NULL names
    ''' for them.
    ''' </summary>
    Public Const sqlSel_All As String = _
       "SELECT" _
     & " S.MNGITEM_CD" _
     & ",M.MNGITEM_NM" _
     & ",M.MNGITEM_RNM" _
     & ",S.KEEPLCT_CD" _
     & ",S.KEEPLCT_NM" _
     & ",S.KEEPLCT_RNM" _
     & ",S.DSPORDER" _
     & ",S.FIXED_CD1" _
     & ",S.FIXED_CD2" _
     & " FROM (" _
     & " LTM_MNGITEMKEEPLCT AS S" _
     & " LEFT JOIN LTM_MNGITEM AS M ON S.MNGITEM_CD=M.MNGITEM_CD" _
     & " )" _
     & " ORDER BY S.MNGITEM_CD,S.KEEPLCT_CD ASC"
End Class

''' <summary>
''' Holds the SQL Server statements, parameter names and column names for LTM_MNGITEMLCT rows keyed
''' by LCT_CD. It follows the same pattern as sqlLMS050F010: a locking select, update, insert,
''' delete and full list.
''' </summary>
Public Class sqlLMS060F010

    Public Const prmLCT_CD As String = "@LCT_CD"
    Public Const prmLCT_NM As String = "@LCT_NM"
    Public Const prmLCT_RNM As String = "@LCT_RNM"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    Public Const itmLCT_CD As String = "LCT_CD"
    Public Const itmLCT_NM As String = "LCT_NM"
    Public Const itmLCT_RNM As String = "LCT_RNM"
    Public Const itmDSPORDER As String = "DSPORDER"

    ''' <summary>
    ''' NOWAIT turns a lock held by another session into an immediate error instead of a wait.
    ''' </summary>
    Public Const sqlSel4Upd_PKey As String = "" _
   & "SELECT LCT_CD,LCT_NM,LCT_RNM,DSPORDER FROM LTM_MNGITEMLCT" _
   & " WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
   & " WHERE LCT_CD=@LCT_CD"

    Public Const sqlDel As String = "DELETE FROM LTM_MNGITEMLCT WHERE LCT_CD=@LCT_CD"
    Public Const sqlDel_Lendaim_Lct As String = "DELETE FROM LTM_LENDAIM_LCT WHERE LCT_CD=@LCT_CD"
    Public Const sqlUpd As String = "UPDATE LTM_MNGITEMLCT SET LCT_NM=@LCT_NM,LCT_RNM=@LCT_RNM,DSPORDER=@DSPORDER,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT WHERE LCT_CD=@LCT_CD"
    Public Const sqlIns As String = "INSERT INTO LTM_MNGITEMLCT ( " _
   & " LCT_CD, LCT_NM, LCT_RNM, DSPORDER," _
   & " LASTUPDUSER_CD, LASTUPD_DT) " _
   & "VALUES ( " _
   & "@LCT_CD,@LCT_NM,@LCT_RNM,@DSPORDER," _
   & "@LASTUPDUSER_CD,@LASTUPD_DT)"

    ''' <summary>
    ''' Rows are ordered by LCT_CD, not by DSPORDER.
    ''' </summary>
    Public Const sqlSel_All As String = _
       "SELECT LCT_CD,LCT_NM,LCT_RNM,DSPORDER" _
     & " FROM LTM_MNGITEMLCT ORDER BY LCT_CD ASC"
End Class

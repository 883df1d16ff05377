''' <summary>
''' Holds the SQL Server statements, parameter names and column names for LTM_LENDAIM, keyed by
''' LENDAIM_CD alone. Besides the locking select, insert, update, delete and full list, it has a
''' second delete that clears the LTM_LENDAIM_LCT rows referring to a LENDAIM_CD.
''' </summary>
Public Class sqlLMS050F010

    Public Const prmLENDAIM_CD As String = "@LENDAIM_CD"
    Public Const prmLENDAIM_NM As String = "@LENDAIM_NM"
    Public Const prmLENDAIM_RNM As String = "@LENDAIM_RNM"
    Public Const prmLENDDAYS As String = "@LENDDAYS"
    Public Const prmDSPORDER As String = "@DSPORDER"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    Public Const itmLENDAIM_CD As String = "LENDAIM_CD"
    Public Const itmLENDAIM_NM As String = "LENDAIM_NM"
    Public Const itmLENDAIM_RNM As String = "LENDAIM_RNM"
    Public Const itmLENDDAYS As String = "LENDDAYS"
    Public Const itmDSPORDER As String = "DSPORDER"

    ''' <summary>
    ''' Locks work as in the other keyed selects: the row stays update-locked until the transaction
    ''' ends, and a lock held elsewhere makes the select fail immediately.
    ''' </summary>
    Public Const sqlSel4Upd_PKey As String = "" _
   & "SELECT LENDAIM_CD,LENDAIM_NM,LENDAIM_RNM,LENDDAYS,DSPORDER FROM LTM_LENDAIM" _
   & " WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
   & " WHERE LENDAIM_CD=@LENDAIM_CD"

    Public Const sqlDel As String = "DELETE FROM LTM_LENDAIM WHERE LENDAIM_CD=@LENDAIM_CD"
    Public Const sqlDel_Lendaim_Lct As String = "DELETE FROM LTM_LENDAIM_LCT WHERE LENDAIM_CD=@LENDAIM_CD"
    Public Const sqlUpd As String = "UPDATE LTM_LENDAIM SET LENDAIM_NM=@LENDAIM_NM,LENDAIM_RNM =@LENDAIM_RNM,LENDDAYS=@LENDDAYS,DSPORDER=@DSPORDER,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT WHERE LENDAIM_CD=@LENDAIM_CD"
    Public Const sqlIns As String = "INSERT INTO LTM_LENDAIM ( " _
   & " LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, LENDDAYS, DSPORDER," _
   & " LASTUPDUSER_CD, LASTUPD_DT) " _
   & "VALUES ( " _
   & "@LENDAIM_CD,@LENDAIM_NM,@LENDAIM_RNM,@LENDDAYS,@DSPORDER," _
   & "@LASTUPDUSER_CD,@LASTUPD_DT)"

    ''' <summary>
    ''' Rows are ordered by LENDAIM_CD, not by DSPORDER.
    ''' </summary>
    Public Const sqlSel_All As String = _
       "SELECT LENDAIM_CD,LENDAIM_NM,LENDAIM_RNM,LENDDAYS,DSPORDER" _
     & " FROM LTM_LENDAIM ORDER BY LENDAIM_CD ASC"
End Class

''' <summary>
''' Holds the SQL Server text and parameter names for LTM_LENDFREEITEM, whose twelve title columns
''' are read together and written together. These are an NM and an RNM value for each of the two
''' CMB, two TEXT and two CHK entries. There is no key parameter, so the update and the select both
''' act on the whole table.
''' </summary>
Public Class sqlLMS100F010

    Public Const prmLENDCMB1TITLE_NM As String = "@LENDCMB1TITLE_NM"
    Public Const prmLENDCMB1TITLE_RNM As String = "@LENDCMB1TITLE_RNM"
    Public Const prmLENDCMB2TITLE_NM As String = "@LENDCMB2TITLE_NM"
    Public Const prmLENDCMB2TITLE_RNM As String = "@LENDCMB2TITLE_RNM"
    Public Const prmLENDTEXT1TITLE_NM As String = "@LENDTEXT1TITLE_NM"
    Public Const prmLENDTEXT1TITLE_RNM As String = "@LENDTEXT1TITLE_RNM"
    Public Const prmLENDTEXT2TITLE_NM As String = "@LENDTEXT2TITLE_NM"
    Public Const prmLENDTEXT2TITLE_RNM As String = "@LENDTEXT2TITLE_RNM"
    Public Const prmLENDCHK1TITLE_NM As String = "@LENDCHK1TITLE_NM"
    Public Const prmLENDCHK1TITLE_RNM As String = "@LENDCHK1TITLE_RNM"
    Public Const prmLENDCHK2TITLE_NM As String = "@LENDCHK2TITLE_NM"
    Public Const prmLENDCHK2TITLE_RNM As String = "@LENDCHK2TITLE_RNM"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    ''' <summary>
    ''' With no WHERE clause, every LTM_LENDFREEITEM row receives the same fourteen values. All
    ''' twelve title parameters and both last-update parameters must therefore be bound, even when
    ''' only one title changes.
    ''' </summary>
    Public Const sqlUpd As String = "UPDATE LTM_LENDFREEITEM SET LENDCMB1TITLE_NM=@LENDCMB1TITLE_NM,LENDCMB1TITLE_RNM=@LENDCMB1TITLE_RNM,LENDCMB2TITLE_NM=@LENDCMB2TITLE_NM,LENDCMB2TITLE_RNM=@LENDCMB2TITLE_RNM,LENDTEXT1TITLE_NM=@LENDTEXT1TITLE_NM,LENDTEXT1TITLE_RNM=@LENDTEXT1TITLE_RNM,LENDTEXT2TITLE_NM=@LENDTEXT2TITLE_NM,LENDTEXT2TITLE_RNM=@LENDTEXT2TITLE_RNM,LENDCHK1TITLE_NM=@LENDCHK1TITLE_NM,LENDCHK1TITLE_RNM=@LENDCHK1TITLE_RNM,LENDCHK2TITLE_NM=@LENDCHK2TITLE_NM,LENDCHK2TITLE_RNM=@LENDCHK2TITLE_RNM,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT"

    ''' <summary>
    ''' Returns the title columns of every row in the table, with no ORDER BY.
    ''' </summary>
    Public Const sqlSel_All As String = _
        "SELECT LENDCMB1TITLE_NM" & _
        ",LENDCMB1TITLE_RNM" & _
        ",LENDCMB2TITLE_NM" & _
        ",LENDCMB2TITLE_RNM" & _
        ",LENDTEXT1TITLE_NM" & _
        ",LENDTEXT1TITLE_RNM" & _
        ",LENDTEXT2TITLE_NM" & _
        ",LENDTEXT2TITLE_RNM" & _
        ",LENDCHK1TITLE_NM" & _
        ",LENDCHK1TITLE_RNM" & _
        ",LENDCHK2TITLE_NM" & _
        ",LENDCHK2TITLE_RNM" & _
        ",LENDCMB2TITLE_NM" & _
        ",LENDCMB2TITLE_RNM" & _
        " FROM LTM_LENDFREEITEM"

End Class

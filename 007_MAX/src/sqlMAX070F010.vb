'------------------------------------------------------------------------------
'    機能　　: 地域区分変更のSQL文
'------------------------------------------------------------------------------
Friend NotInheritable Class sqlMAX070F010

    '@AREA_CD
    Public Const prmAREA_CD As String = "@AREA_CD"

    '対象データ
    Public Const prmAREA_CD_Bfr As String = "@AREA_CD_Bfr"               'コード変更前
    ''' <summary>
    ''' This is the new area code written by sqlUpd_MTI_CH_CND1 and sqlUpd_MTI_CH_CND2.
    ''' sqlUpd_MTI_CH_CND3 takes its code from MTM_ADDRESS and does not use it.
    ''' </summary>
    Public Const prmAREA_CD_Aft As String = "@AREA_CD_Aft"               'コード変更後
    ''' <summary>
    ''' BETWEEN includes both ends, so a ZIP code equal to either bound is matched.
    ''' </summary>
    Public Const prmZIP_CD_Frm As String = "@ZIP_CD_Frm"                 '郵便番号Ｆｒｏｍ
    Public Const prmZIP_CD_To As String = "@ZIP_CD_To"                   '郵便番号Ｔｏ
    ''' <summary>
    ''' Only sqlCND_END_DT uses these. Its text starts with AND, so it must come after a WHERE
    ''' fragment or go into the {0} slot of an UPDATE.
    ''' </summary>
    Public Const prmEND_DT_Frm As String = "@END_DT_Frm"                 '退院年月日Ｆｒｏｍ
    Public Const prmEND_DT_To As String = "@END_DT_To"                   '退院年月日Ｔｏ

    Public Const prmPATIENT_NO_XXX As String = "@PATIENT_NO{0}"          '患者ID
    ''' <summary>
    ''' Every UPDATE here appends sqlCND_LASTUPD, so both stamp parameters must be bound for any of
    ''' them.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"         '最終更新者コード
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"                 '最終更新日付

    Public Const itmPATIENT_NO As String = "PATIENT_NO"                  '患者ID

    ' 共通
    Private Const sqlCND_LASTUPD As String = _
                  vbNullString _
                & "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
                & "LASTUPD_DT = @LASTUPD_DT"
    '検索
    Public Const sqlCND_AREA As String = _
               vbNullString _
             & " WHERE MTI_CH.AREA_CD = @AREA_CD"

    ''' <summary>
    ''' sqlCND_AREA, sqlCND_ZIP1 and sqlCND_ZIP2 each start with WHERE, so only one of them can
    ''' follow a select, and sqlCND_END_DT may then come after it.
    ''' </summary>
    Public Const sqlCND_ZIP1 As String = _
               vbNullString _
             & " WHERE MTI_CH.ZIP_CD  " _
             & "BETWEEN @ZIP_CD_Frm     " _
             & "AND @ZIP_CD_To"

    ''' <summary>
    ''' This fragment takes no parameters and matches every row that has any ZIP code.
    ''' </summary>
    Public Const sqlCND_ZIP2 As String = _
               vbNullString _
             & " WHERE MTI_CH.ZIP_CD IS NOT NULL "

    Public Const sqlCND_END_DT As String = _
               vbNullString _
             & " AND MTI_CH.END_DT  " _
             & "BETWEEN @END_DT_Frm     " _
             & "AND @END_DT_To"


    ''' <summary>
    ''' This select has no WHERE of its own. The LEFT JOINs keep MTI_CH rows that have no matching
    ''' patient, department or area, and their name columns come back NULL.
    ''' </summary>
    Public Const sqlSel_MTI_CH As String = _
                vbNullString _
            & " SELECT" _
            & "      MTI_CH.PATIENT_NO," _
            & "      MTI_CH.HSP_HISTORY_NO," _
            & "      MTI_CH.CH_NO," _
            & "      MTI_CH.BYOREKI_NO," _
            & "      XTI_BASICINFO.PATIENT_NM," _
            & "      MTI_CH.START_DT," _
            & "      MTI_CH.END_DT," _
            & "      MTM_DEPT.DEPT_NM," _
            & "      MTI_CH.AREA_CD," _
            & "      MTM_AREA.AREA_NM," _
            & "      MTI_CH.ZIP_CD," _
            & "      MTI_CH.ADDRESS_NM " _
            & " FROM MTI_CH" _
            & "      LEFT JOIN XTI_BASICINFO" _
            & "          ON MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO" _
            & "      LEFT JOIN MTM_DEPT" _
            & "          ON MTI_CH.DEPT_CD = MTM_DEPT.DEPT_CD" _
            & "      LEFT JOIN MTM_AREA" _
            & "          ON MTI_CH.AREA_CD = MTM_AREA.AREA_CD "

    ''' <summary>
    ''' DISTINCT returns each patient once, even when several of their MTI_CH rows meet the appended
    ''' condition.
    ''' </summary>
    Public Const sqlSel_MTI_CH_Check As String = _
                vbNullString _
            & " SELECT " _
            & " DISTINCT " _
            & "   MTI_CH.PATIENT_NO " _
            & " FROM MTI_CH" _
            & "      LEFT JOIN MTM_AREA" _
            & "          ON MTI_CH.AREA_CD = MTM_AREA.AREA_CD "


    '更新
    Private Const sqlUpd_MTI_CH_BS As String = _
        vbNullString _
      & " UPDATE MTI_CH " _
      & " SET" _
      & "      MTI_CH.AREA_CD = @AREA_CD_Aft, " _
      & sqlCND_LASTUPD
    ''' <summary>
    ''' The {0} slot must be filled through String.Format, with an empty string when nothing is
    ''' added, because a literal {0} is not valid SQL.
    ''' </summary>
    Public Const sqlUpd_MTI_CH_CND1 As String = _
        vbNullString _
      & " UPDATE MTI_CH " _
      & " SET" _
      & "      MTI_CH.AREA_CD = @AREA_CD_Aft, " & sqlCND_LASTUPD _
      & " WHERE" _
      & "      MTI_CH.AREA_CD = @AREA_CD_Bfr" _
      & " {0}"
    ''' <summary>
    ''' This sets every row in the ZIP range to the new code, whatever area it holds now.
    ''' </summary>
    Public Const sqlUpd_MTI_CH_CND2 As String = _
        vbNullString _
      & " UPDATE MTI_CH " _
      & " SET" _
      & "      MTI_CH.AREA_CD = @AREA_CD_Aft, " & sqlCND_LASTUPD _
      & " WHERE" _
      & "      MTI_CH.ZIP_CD " _
      & "         BETWEEN @ZIP_CD_Frm" _
      & "         AND @ZIP_CD_To" _
      & " {0}"


    ''' <summary>
    ''' UPDATE ... FROM takes each row's area from MTM_ADDRESS by ZIP code. GROUP BY leaves one row
    ''' per ZIP and area pair, so a ZIP code listed under two area codes still matches twice, and
    ''' SQL Server applies one of them. The &lt;&gt; skips rows that already hold that code and rows
    ''' whose AREA_CD is NULL, because a comparison with NULL is never true.
    ''' </summary>
    Public Const sqlUpd_MTI_CH_CND3 As String = _
        vbNullString _
      & " UPDATE MTI_CH " _
      & " SET" _
      & "      MTI_CH.AREA_CD = MTM_ADDRESS.AREA_CD, " & sqlCND_LASTUPD _
      & " FROM MTI_CH" _
      & "      INNER JOIN" _
      & "          (SELECT" _
      & "              MTM_ADDRESS.ZIP_CD, " _
      & "            MTM_ADDRESS.AREA_CD" _
      & "           FROM MTM_ADDRESS" _
      & "           WHERE" _
      & "              MTM_ADDRESS.ZIP_CD IS NOT NULL" _
      & "           GROUP BY" _
      & "              MTM_ADDRESS.ZIP_CD," _
      & "              MTM_ADDRESS.AREA_CD) AS MTM_ADDRESS" _
      & "      ON" _
      & "          MTI_CH.ZIP_CD = MTM_ADDRESS.ZIP_CD " _
      & " WHERE" _
      & "      MTI_CH.AREA_CD <> MTM_ADDRESS.AREA_CD " _
      & " {0}"

End Class

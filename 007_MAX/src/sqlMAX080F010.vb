'------------------------------------------------------------------------------
'    機能　　: 患者統合処理SQL文クラス
'------------------------------------------------------------------------------
Friend NotInheritable Class sqlMAX080F010

    'パラメータ
    '患者ID
    Public Const prmPATIENT_NO_BFR As String = "@PATIENT_NO_BFR"
    Public Const prmPATIENT_NO_AFT As String = "@PATIENT_NO_AFT"
    '共通
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    ''' <summary>
    ''' Only the UPDATE statements bind these, and each one stamps both columns. The SELECT and
    ''' DELETE statements here take just the two patient-ID parameters.
    ''' </summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
    ''データセットItem名
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    ''' <summary>
    ''' Returns the IDs of XTI_BASICINFO rows that are one of the two patients or name one of them
    ''' in RELATION_PATIENT_NO, plus the PATIENT_NO of MTI_CB_CHILD rows whose CHD_PATIENT_NO is one
    ''' of them. UNION removes duplicates across the two branches, so each ID appears once. An empty
    ''' result means neither ID is present or referenced. The vbTab pieces only add whitespace to
    ''' the SQL text.
    ''' </summary>
    Public Const sqlSel_USE_PATIENT As String = _
                vbNullString _
           & "SELECT DISTINCT " _
           & vbTab & vbTab & "AL.PATIENT_NO " _
           & " FROM " _
           & vbTab & vbTab & "( " _
           & vbTab & vbTab & "SELECT " _
           & vbTab & vbTab & vbTab & "PATIENT_NO " _
           & vbTab & vbTab & "FROM " _
           & vbTab & vbTab & vbTab & "XTI_BASICINFO " _
           & vbTab & vbTab & "WHERE " _
           & vbTab & vbTab & vbTab & "(PATIENT_NO = @PATIENT_NO_BFR" _
           & vbTab & vbTab & vbTab & " OR " _
           & vbTab & vbTab & vbTab & " PATIENT_NO = @PATIENT_NO_AFT) " _
           & vbTab & vbTab & "OR" & vbTab _
           & vbTab & vbTab & vbTab & "(RELATION_PATIENT_NO = @PATIENT_NO_BFR" _
           & vbTab & vbTab & " " & vbTab & " OR " _
           & vbTab & vbTab & vbTab & " RELATION_PATIENT_NO = @PATIENT_NO_AFT) " _
           & vbTab & vbTab & "UNION " _
           & vbTab & vbTab & "SELECT " _
           & vbTab & vbTab & vbTab & "PATIENT_NO " _
           & vbTab & vbTab & "FROM " _
           & vbTab & vbTab & vbTab & "MTI_CB_CHILD " _
           & vbTab & vbTab & "WHERE " _
           & vbTab & vbTab & vbTab & "(CHD_PATIENT_NO = @PATIENT_NO_BFR" _
           & vbTab & vbTab & vbTab & " OR " _
           & vbTab & vbTab & vbTab & " CHD_PATIENT_NO = @PATIENT_NO_AFT) " _
           & vbTab & vbTab & ") AS AL "
    '患者IDの削除（基本）
    Public Const sqlDel_XTI_BASICINFO As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM XTI_BASICINFO " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"

    Public Const sqlDel_MTI_HSP As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_HSP " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    ''' <summary>
    ''' These deletes need only the AFT parameter bound. A table with no rows for that ID is left
    ''' unchanged and the statement affects zero rows.
    ''' </summary>
    Public Const sqlDel_MTI_CH As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_CH " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    ''' <summary>
    ''' If BFR and AFT are the same ID, this DELETE and all the others remove that patient's data,
    ''' and the later UPDATEs find nothing left to rename.
    ''' </summary>
    Public Const sqlDel_MTI_DEATH As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_DEATH " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_WARD As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_WARD " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    ''' <summary>
    ''' MTI_DOCTOR and MTI_OPE_DOCTOR each have their own DELETE. If one is skipped while its UPDATE
    ''' still runs, the surviving ID's old rows stay in that table alongside the rows moved from
    ''' BFR.
    ''' </summary>
    Public Const sqlDel_MTI_DOCTOR As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_DOCTOR " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    ''' <summary>
    ''' MTI_MED_COST and MTI_MED_COST_DETAILS are cleared by separate statements, and both must run
    ''' for the surviving ID to keep no old cost data.
    ''' </summary>
    Public Const sqlDel_MTI_MED_COST As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_MED_COST " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_EMERGENCY As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_EMERGENCY " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_OTHER_DEPT As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_OTHER_DEPT " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_DISEASE As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_DISEASE " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_OPE As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_OPE " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_OPE_DOCTOR As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_OPE_DOCTOR " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_TEST As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_TEST " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_CARE As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_CARE " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_ASST1 As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_ASST1 " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_ASST2 As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_ASST2 " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_CB As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_CB " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    ''' <summary>
    ''' This filters on PATIENT_NO only. Rows where AFT appears as CHD_PATIENT_NO are kept, and
    ''' after the merge they still point at the surviving ID.
    ''' </summary>
    Public Const sqlDel_MTI_CB_CHILD As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_CB_CHILD " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_CB_SB As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_CB_SB " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_PATH As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_PATH " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_LENDITM As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_LENDITM " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_LEND As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_LEND " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_MED_COST_DETAILS As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_MED_COST_DETAILS " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_DPC As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_DPC " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_MTI_INSPECT As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM MTI_INSPECT " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"

    ''' <summary>
    ''' The LTI_ tables follow the same rule as the MTI_ tables: the surviving ID's existing rows
    ''' are dropped before the rename.
    ''' </summary>
    Public Const sqlDel_LTI_MNGITEMINFO As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM LTI_MNGITEMINFO " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"
    Public Const sqlDel_LTI_LENDINFO As String = _
                vbNullString _
            & "DELETE " _
            & "  FROM LTI_LENDINFO " _
            & "  WHERE PATIENT_NO = @PATIENT_NO_AFT"

    '新患者IDへ更新
    '患者ID	更新一覧を検索するのは現時点では	PATIENT_NO
    '家族患者ID			RELATION_PATIENT_NO
    Public Const sqlUpd_XTI_BASICINFO As String = _
                vbNullString _
            & "UPDATE XTI_BASICINFO " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_HSP As String = _
                vbNullString _
            & "UPDATE MTI_HSP " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' MTI_CH rows keep their AREA_CD, ZIP_CD and other columns as they are; only the patient key
    ''' and the update stamp change.
    ''' </summary>
    Public Const sqlUpd_MTI_CH As String = _
                vbNullString _
            & "UPDATE MTI_CH " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' A table with no BFR rows, such as a patient with no MTI_DEATH record, simply gets zero rows
    ''' affected.
    ''' </summary>
    Public Const sqlUpd_MTI_DEATH As String = _
                vbNullString _
            & "UPDATE MTI_DEATH " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_WARD As String = _
                vbNullString _
            & "UPDATE MTI_WARD " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_DOCTOR As String = _
                vbNullString _
            & "UPDATE MTI_DOCTOR " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' MTI_MED_COST and MTI_MED_COST_DETAILS are renamed by separate statements. Running only one
    ''' of them would leave cost rows split between the two IDs.
    ''' </summary>
    Public Const sqlUpd_MTI_MED_COST As String = _
                vbNullString _
            & "UPDATE MTI_MED_COST " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_EMERGENCY As String = _
                vbNullString _
            & "UPDATE MTI_EMERGENCY " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_OTHER_DEPT As String = _
                vbNullString _
            & "UPDATE MTI_OTHER_DEPT " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_DISEASE As String = _
                vbNullString _
            & "UPDATE MTI_DISEASE " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_OPE As String = _
                vbNullString _
            & "UPDATE MTI_OPE " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' MTI_OPE_DOCTOR is moved apart from MTI_OPE, so both statements are needed for the operation
    ''' rows and their doctor rows to end up under one ID.
    ''' </summary>
    Public Const sqlUpd_MTI_OPE_DOCTOR As String = _
                vbNullString _
            & "UPDATE MTI_OPE_DOCTOR " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_TEST As String = _
                vbNullString _
            & "UPDATE MTI_TEST " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_CARE As String = _
                vbNullString _
            & "UPDATE MTI_CARE " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_ASST1 As String = _
                vbNullString _
            & "UPDATE MTI_ASST1 " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_ASST2 As String = _
                vbNullString _
            & "UPDATE MTI_ASST2 " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_CB As String = _
                vbNullString _
            & "UPDATE MTI_CB " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' This renames only the row owner in PATIENT_NO. References to BFR held in CHD_PATIENT_NO are
    ''' left for sqlUpd_MTI_CB_CHILD_2.
    ''' </summary>
    Public Const sqlUpd_MTI_CB_CHILD As String = _
                vbNullString _
            & "UPDATE MTI_CB_CHILD " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_CB_SB As String = _
                vbNullString _
            & "UPDATE MTI_CB_SB " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_PATH As String = _
                vbNullString _
            & "UPDATE MTI_PATH " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_LENDITM As String = _
                vbNullString _
            & "UPDATE MTI_LENDITM " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_LEND As String = _
                vbNullString _
            & "UPDATE MTI_LEND " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_MED_COST_DETAILS As String = _
                vbNullString _
            & "UPDATE MTI_MED_COST_DETAILS " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_DPC As String = _
                vbNullString _
            & "UPDATE MTI_DPC " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_MTI_INSPECT As String = _
                vbNullString _
            & "UPDATE MTI_INSPECT " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' The LTI_ tables are renamed in the same way as the MTI_ tables, each after its own DELETE
    ''' has cleared the surviving ID's rows.
    ''' </summary>
    Public Const sqlUpd_LTI_MNGITEMINFO As String = _
                vbNullString _
            & "UPDATE LTI_MNGITEMINFO " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' After this last rename, no PATIENT_NO column in these tables holds BFR.
    ''' XTI_BASICINFO.RELATION_PATIENT_NO and MTI_CB_CHILD.CHD_PATIENT_NO can still hold it until
    ''' the two _2 updates below run.
    ''' </summary>
    Public Const sqlUpd_LTI_LENDINFO As String = _
                vbNullString _
            & "UPDATE LTI_LENDINFO " _
            & " SET PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE PATIENT_NO = @PATIENT_NO_BFR"


    '家族IDをひとつに更新（一部患者ID）
    Public Const sqlSEL4UPD_XTI_BASICINFO As String = _
                vbNullString _
            & "SELECT PATIENT_NO " _
            & " FROM XTI_BASICINFO  WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
            & " WHERE RELATION_PATIENT_NO = @PATIENT_NO_BFR"
    Public Const sqlUpd_XTI_BASICINFO_2 As String = _
                vbNullString _
            & "UPDATE XTI_BASICINFO " _
            & " SET RELATION_PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT" _
            & " WHERE RELATION_PATIENT_NO = @PATIENT_NO_BFR"

    ''' <summary>
    ''' UPDLOCK with ROWLOCK takes row-level update locks on the matching rows and keeps them until
    ''' the transaction ends. NOWAIT makes the statement fail at once with a lock error, instead of
    ''' waiting, if another session holds one of those rows. The locks cover the following update
    ''' only when both run in the same transaction. The returned PATIENT_NO values are the rows
    ''' whose CHD_PATIENT_NO is BFR; an empty result means the update will change nothing.
    ''' </summary>
    Public Const sqlSEL4UPD_MTI_CB_CHILD As String = _
                vbNullString _
            & "SELECT PATIENT_NO  " _
            & " FROM MTI_CB_CHILD  WITH(UPDLOCK,ROWLOCK,NOWAIT)  " _
            & " WHERE CHD_PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' This rewrites CHD_PATIENT_NO, not PATIENT_NO, so it never touches the same column as
    ''' sqlUpd_MTI_CB_CHILD, and the two give the same result in either order. It should still
    ''' follow sqlSEL4UPD_MTI_CB_CHILD so that the locked rows are the ones changed.
    ''' </summary>
    Public Const sqlUpd_MTI_CB_CHILD_2 As String = _
                vbNullString _
            & "UPDATE MTI_CB_CHILD  " _
            & " SET CHD_PATIENT_NO = @PATIENT_NO_AFT, " & vbTab & "    " _
            & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " _
            & "LASTUPD_DT = @LASTUPD_DT " _
            & " WHERE CHD_PATIENT_NO = @PATIENT_NO_BFR"

End Class

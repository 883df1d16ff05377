'-----------------------------------------------------------------------------
'   Content: ＤＢ依存コードクラス
'-----------------------------------------------------------------------------
Public NotInheritable Class sqlPRINELIN010F060

#Region "更新ボタン押下時処理"

''' <summary>
''' 管理情報検索（LTI_MNGITEMINFO)
''' </summary>
''' <remarks>更新ボタン押下時処理</remarks>
Public Const sqlPRINELIN010F060_MngInfo As String = _
	" SELECT A.PATIENT_NO" & _
	" ,A.MNGITEM_CD" & _
	" ,A.SERIAL_NO" & _
	" ,A.DIV1_CD" & _
	" ,A.DIV2_CD" & _
	", A.BYOREKI_NO " & _
	" ,A.FIRSTRECEIVING_DT" & _
	" ,A.LASTRECEIVING_DT" & _
	" ,A.RECIPIENT_CD" & _
	" ,A.KEEPLCT_CD" & _
	" ,A.MNGSTATUS_CD" & _
	" ,A.REMARKS" & _
	" ,A.DATE1" & _
	" ,A.DATE2" & _
	" ,A.DOCTOR_CD" & _
	" ,A.MNGITEMCMB1" & _
	" ,A.MNGITEMCMB2" & _
	" ,A.MNGITEMTEXT1" & _
	" ,A.MNGITEMTEXT2" & _
	" ,A.MNGITEMCHK1" & _
	" ,A.MNGITEMCHK2" & _
	" ,A.MNGITEMCHK3" & _
	" ,A.MNGITEMCHK4" & _
	" ,A.VOLUMEKEY" & _
	" ,A.LASTUPDUSER_CD" & _
	" ,A.LASTUPD_DT" & _
	" ,B.MNGITEM_NM" & _
	" ,B.DIV1TITLE" & _
	" ,B.DIV2TITLE" & _
	" ,B.DATE1TITLE" & _
	" ,B.DATE2TITLE" & _
	" ,B.MNGITEMTEXT1TITLE" & _
	" ,B.MNGITEMTEXT2TITLE" & _
	" ,B.MNGITEMCHK1TITLE" & _
	" ,B.MNGITEMCHK2TITLE" & _
	" ,B.MNGITEMCHK3TITLE" & _
	" ,B.MNGITEMCHK4TITLE" & _
	" ,C.DIV1_NM" & _
	" ,D.DIV2_NM" & _
	" ,E.MNGSTATUS_NM" & _
	" ,F.KEEPLCT_NM" & _
	" FROM LTI_MNGITEMINFO A" & _
	" LEFT JOIN LTM_MNGITEM B" & _
	" ON A.MNGITEM_CD = B.MNGITEM_CD" & _
	" LEFT JOIN LTM_DIV1 C" & _
	" ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD" & _
	" LEFT JOIN LTM_DIV2 D" & _
	" ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD" & _
	" LEFT JOIN LTM_MNGITEMMNGSTATUS E" & _
	" ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD" & _
	" LEFT JOIN LTM_MNGITEMKEEPLCT F" & _
	" ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD" & _
	" WHERE " & _
	" A.PATIENT_NO = " & _
	" @PATIENT_NO" & _
	" AND A.MNGITEM_CD = @MNGITEM_CD" & _
	" AND A.SERIAL_NO =@SERIAL_NO"
''' <summary>
''' UPDLOCK with ROWLOCK holds an update lock on this row until the surrounding transaction
''' ends, so this select must run in the same transaction as the later update or delete. NOWAIT
''' makes SQL Server raise error 1222 at once instead of waiting when another session holds the
''' row.
''' </summary>
Public Const sqlPRINELIN010F060_MngInfo_Lock As String = _
	" SELECT PATIENT_NO" & _
	" , MNGITEM_CD" & _
	" , BYOREKI_NO" & _
	" ,  SERIAL_NO" & _
	" , DIV1_CD" & _
	" , DIV2_CD" & _
	" ,  FIRSTRECEIVING_DT" & _
	" ,LASTRECEIVING_DT" & _
	" , RECIPIENT_CD" & _
	" ,  KEEPLCT_CD" & _
	" , MNGSTATUS_CD" & _
	" , REMARKS" & _
	" ,  DATE1" & _
	" , DATE2" & _
	" ,  DOCTOR_CD" & _
	" ,  MNGITEMCMB1" & _
	" , MNGITEMCMB2" & _
	" ,  MNGITEMTEXT1" & _
	" , MNGITEMTEXT2" & _
	" ,  MNGITEMCHK1" & _
	" , MNGITEMCHK2" & _
	" , MNGITEMCHK3" & _
	" , MNGITEMCHK4" & _
	",  VOLUMEKEY" & _
	" ,  LASTUPDUSER_CD" & _
	" , LASTUPD_DT  " & _
	" FROM LTI_MNGITEMINFO " & _
	" WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
	" WHERE " & _
	" PATIENT_NO = " & _
	" @PATIENT_NO" & _
	" AND MNGITEM_CD = @MNGITEM_CD" & _
	" AND SERIAL_NO =@SERIAL_NO"
''' <summary>
''' DIV1_CD, DIV2_CD, VOLUMEKEY and the key columns are not set here, so they keep their stored
''' values. Every other column is overwritten, with NULL where the parameter is DBNull.
''' </summary>
Public Const sqlPRINELIN010F060_UpdMngInfo As String = _
	" UPDATE LTI_MNGITEMINFO " & _
	" SET " & _
	" BYOREKI_NO = @BYOREKI_NO" & _
	" ,FIRSTRECEIVING_DT = @FIRSTRECEIVING_DT" & _
	" ,LASTRECEIVING_DT = @LASTRECEIVING_DT" & _
	" ,RECIPIENT_CD = @RECIPIENT_CD" & _
	" ,KEEPLCT_CD = @KEEPLCT_CD" & _
	" ,MNGSTATUS_CD = @MNGSTATUS_CD" & _
	" ,REMARKS = @REMARKS" & _
	" ,DATE1 = @DATE1" & _
	" ,DATE2 = @DATE2" & _
	" ,DOCTOR_CD = @DOCTOR_CD" & _
	" ,MNGITEMCMB1 = @MNGITEMCMB1" & _
	" ,MNGITEMCMB2 = @MNGITEMCMB2" & _
	" ,MNGITEMTEXT1 = @MNGITEMTEXT1" & _
	" ,MNGITEMTEXT2 = @MNGITEMTEXT2" & _
	" ,MNGITEMCHK1 = @MNGITEMCHK1" & _
	" ,MNGITEMCHK2 = @MNGITEMCHK2" & _
	" ,MNGITEMCHK3 = @MNGITEMCHK3" & _
	" ,MNGITEMCHK4 = @MNGITEMCHK4" & _
	" ,LASTUPDUSER_CD = @LASTUPDUSER_CD" & _
	" ,LASTUPD_DT = @LASTUPD_DT" & _
	" WHERE PATIENT_NO =@PATIENT_NO" & _
	" AND MNGITEM_CD =@MNGITEM_CD" & _
	" AND SERIAL_NO =@SERIAL_NO"
''' <summary>
''' Removes only the item row. LTI_LENDINFO rows with the same keys are left for
''' sqlPRINELIN010F060_DelLendInfo.
''' </summary>
Public Const sqlPRINELIN010F060_DelMngInfo As String = _
	" DELETE FROM LTI_MNGITEMINFO " & _
	" WHERE PATIENT_NO =@PATIENT_NO" & _
	" AND MNGITEM_CD =@MNGITEM_CD" & _
	" AND SERIAL_NO =@SERIAL_NO"
''' <summary>
''' Removes every loan row of the item, whatever its LENDSERIAL_NO, including loans not yet
''' returned.
''' </summary>
Public Const sqlPRINELIN010F060_DelLendInfo As String = _
	" DELETE FROM LTI_LENDINFO " & _
	" WHERE PATIENT_NO =@PATIENT_NO" & _
	" AND MNGITEM_CD =@MNGITEM_CD" & _
	" AND SERIAL_NO =@SERIAL_NO"

''' <summary>
''' 初回/最終受診日処理(病理診断の場合は、病歴№に対してアップデートする。）
''' </summary>
Public Const sqlPRINELIN010F060_UpdMngInfo_ByorekiNo As String = _
		" UPDATE LTI_MNGITEMINFO SET" & _
		" BYOREKI_NO=@BYOREKI_NO" & _
		" ,LASTUPDUSER_CD = @LASTUPDUSER_CD" & _
		" ,LASTUPD_DT = @LASTUPD_DT" & _
		" WHERE PATIENT_NO=@PATIENT_NO" & _
		" AND MNGITEM_CD=@MNGITEM_CD" & _
		" AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END= ( SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END FROM LTI_MNGITEMINFO WHERE PATIENT_NO=@PATIENT_NO AND MNGITEM_CD=@MNGITEM_CD AND SERIAL_NO=@SERIAL_NO )"

''' <summary>
''' 同じ病理診断に属するシリアルNo群を検索
''' </summary>
Public Const sqlPRINELIN010F060_SelMngInfo_BunsatuGrp As String = _
		" SELECT SERIAL_NO " & _
		" FROM LTI_MNGITEMINFO" & _
		" WHERE PATIENT_NO=@PATIENT_NO" & _
		" AND MNGITEM_CD=@MNGITEM_CD" & _
		" AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END= ( SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END FROM LTI_MNGITEMINFO WHERE PATIENT_NO=@PATIENT_NO AND MNGITEM_CD=@MNGITEM_CD AND SERIAL_NO=@SERIAL_NO )"
Public Const sqlPRINELIN010F060_MngInfo_BunsatuGrp_Lock As String = _
		" SELECT PATIENT_NO" & _
		" , MNGITEM_CD" & _
		" , BYOREKI_NO" & _
		" ,  SERIAL_NO" & _
		" , DIV1_CD" & _
		" , DIV2_CD" & _
		" ,  FIRSTRECEIVING_DT" & _
		" ,LASTRECEIVING_DT" & _
		" , RECIPIENT_CD" & _
		" ,  KEEPLCT_CD" & _
		" , MNGSTATUS_CD" & _
		" , REMARKS" & _
		" ,  DATE1" & _
		" , DATE2" & _
		" ,  DOCTOR_CD" & _
		" ,  MNGITEMCMB1" & _
		" , MNGITEMCMB2" & _
		" ,  MNGITEMTEXT1" & _
		" , MNGITEMTEXT2" & _
		" ,  MNGITEMCHK1" & _
		" , MNGITEMCHK2" & _
		" , MNGITEMCHK3" & _
		" , MNGITEMCHK4" & _
		",  VOLUMEKEY" & _
		" ,  LASTUPDUSER_CD" & _
		" , LASTUPD_DT  " & _
		" FROM LTI_MNGITEMINFO " & _
		" WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
		" WHERE " & _
		" PATIENT_NO = " & _
		" @PATIENT_NO" & _
		" AND MNGITEM_CD = @MNGITEM_CD" & _
		" AND SERIAL_NO #JYOUKEN#"

''' <summary>
''' 貸出情報（LTI_LENDINFO) ※Locking
''' </summary>
Public Const sqlPRINELIN010F060_LendInfo_Lock As String = _
	" SELECT PATIENT_NO" & _
	", MNGITEM_CD" & _
	", SERIAL_NO" & _
	", LENDSERIAL_NO" & _
	", SLIP_CD" & _
	", LENDAIM_CD" & _
	", LCT_CD" & _
	", ISSUE_DT" & _
	", EXPECTBACK_DT" & _
	", URGEDBACK_DT" & _
	", BACK_DT" & _
	", BORROWER_CD" & _
	", BORROWER_NM" & _
	", TAKER_CD" & _
	", TAKER_NM" & _
	", LENDCLERK_CD" & _
	", PERSONOFBACK_CD" & _
	", BACKCLERK_CD" & _
	", REMARKS" & _
	", LENDCMB1" & _
	", LENDCMB2" & _
	", LENDTEXT1" & _
	", LENDTEXT2" & _
	", LENDCHK1" & _
	", LENDCHK2" & _
	", LASTUPDUSER_CD" & _
	", LASTUPD_DT" & _
	" FROM LTI_LENDINFO " & _
	" WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
	" WHERE PATIENT_NO =@PATIENT_NO" & _
	" AND MNGITEM_CD =@MNGITEM_CD" & _
	" AND SERIAL_NO =@SERIAL_NO"
#End Region


' パラメータ`選`定数定義域
Public Const prmPATIENT_NO As String = "@PATIENT_NO"
Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
''' <summary>
''' In sqlPRINELIN010F060_UpdMngInfo_ByorekiNo and _SelMngInfo_BunsatuGrp, this value only picks the
''' row whose group key the subquery reads. If no row has that serial, the subquery yields NULL, the
''' equality is never true, and nothing is updated or returned. It is not bound by
''' _MngInfo_BunsatuGrp_Lock.
''' </summary>
Public Const prmSERIAL_NO As String = "@SERIAL_NO"
''' <summary>
''' Bound by sqlPRINELIN010F060_UpdMngInfo, which writes it to the one keyed row, and by
''' _UpdMngInfo_ByorekiNo, which writes it to every row of the group. For the group in the example
''' above, a call with SERIAL_NO 5 sets BYOREKI_NO on rows 3 and 5.
''' </summary>
Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
''' <summary>
''' This and prmLASTRECEIVING_DT appear only in sqlPRINELIN010F060_UpdMngInfo. The group update in
''' _UpdMngInfo_ByorekiNo leaves both receiving dates untouched.
''' </summary>
Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
''' <summary>
''' From here through prmMNGITEMCHK4, every name is bound only by sqlPRINELIN010F060_UpdMngInfo.
''' Because that statement sets all of these columns, each must be added with the value to keep: the
''' statement cannot run without the parameter, and it overwrites the column with whatever is
''' passed.
''' </summary>
Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"
''' <summary>
''' Paired with MNGITEM_CD, the stored code is what sqlPRINELIN010F060_MngInfo looks up in
''' LTM_MNGITEMKEEPLCT to return KEEPLCT_NM.
''' </summary>
Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"
''' <summary>
''' Besides being stored, MNGSTATUS_CD together with MNGITEM_CD selects the LTM_MNGITEMMNGSTATUS row
''' whose MNGSTATUS_NM sqlPRINELIN010F060_MngInfo returns.
''' </summary>
Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"
Public Const prmREMARKS As String = "@REMARKS"
Public Const prmDATE1 As String = "@DATE1"
Public Const prmDATE2 As String = "@DATE2"
Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"
Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"
Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"
Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"
Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"
Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"
Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"
Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
''' <summary>
''' The timestamp is whatever the caller passes; none of these statements reads a server clock.
''' </summary>
Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
''' <summary>
''' This is a replace token, not a SQL parameter. The constant name and the token text are
''' spelled differently, so search for the token text.
''' </summary>
Public Const prmJOUKEN As String = "#JYOUKEN#"

End Class

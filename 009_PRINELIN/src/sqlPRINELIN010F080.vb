Option Strict On
Public NotInheritable Class sqlPRINELIN010F080
	' パラメータ`選`定数定義域
	Public Const prmPATIENTNO As String = "@PATIENTNO"
	''' <summary>
	''' Bound by every statement in the class, including the parent-row lock and the status update.
	''' </summary>
	Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
	Public Const prmSERIAL_NO As String = "@SERIAL_NO"
	''' <summary>
	''' Bound by every loan statement except sqlPRINELIN010F080_ChkMaxLendSerial. That statement
	''' instead returns the highest LENDSERIAL_NO of the item, or no row when the item has no loans.
	''' </summary>
	Public Const prmLENDSERIAL_NO As String = "@LENDSERIAL_NO"
	''' <summary>
	''' This and prmLENDCMB2 are not column values. They fill the DIV_CD filters of the two
	''' LTM_LENDCMB joins in sqlPRINELIN010F080_LendInfo, and the row's LENDCMB1 and LENDCMB2 are
	''' then matched to CMB_CD. Both must be bound even though they never remove a loan row; a value
	''' with no matching DIV_CD only leaves CMBCNT_NM1 or CMBCNT_NM2 NULL.
	''' </summary>
	Public Const prmLENDCMB1 As String = "@LENDCMB1"
	Public Const prmLENDCMB2 As String = "@LENDCMB2"
	Public Const prmBACL_DT As String = "@BACK_DT"
	''' <summary>
	''' This and prmLASTUPD_DT are bound by all three update statements: both loan updates and the
	''' parent status update.
	''' </summary>
	Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
	Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
	''' <summary>
	''' Bound only by sqlPRINELIN010F080_UpdMngInfo.
	''' </summary>
	Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"

	' 貸出情報検索
#Region "更新ボタン押下時処理"
	''' <summary>
	''' Every join is a LEFT JOIN, so the loan row comes back even when a master row is missing,
	''' with that name column NULL. XTM_STAFF is joined twice, once for the lending clerk and once
	''' for the return clerk. LTI_MNGITEMINFO and LTM_MNGITEMMNGSTATUS supply the parent's current
	''' MNGSTATUS_CD together with FIXED_CD1 and FIXED_CD2, which the comment on
	''' sqlPRINELIN010F080_UpdMngInfo ties to the status change.
	''' </summary>
	Public Const sqlPRINELIN010F080_LendInfo As String = _
			" SELECT" & _
			" A.PATIENT_NO" & _
			" , A.MNGITEM_CD" & _
			" ,B.MNGITEM_NM" & _
			" , A.SERIAL_NO" & _
			" ,A.LENDSERIAL_NO" & _
			" ,A.SLIP_CD" & _
			" , A.LENDAIM_CD" & _
			" ,C.LENDAIM_NM" & _
			" , A.LCT_CD" & _
			" ,A.LCT_NM" & _
			" , A.ISSUE_DT" & _
			" ,A.EXPECTBACK_DT" & _
			" ,A.URGEDBACK_DT" & _
			" ,A.BACK_DT" & _
			" , A.BORROWER_CD" & _
			" ,A.BORROWER_NM" & _
			" ,A.TAKER_CD" & _
			" , A.TAKER_NM" & _
			" , A.LENDCLERK_CD" & _
			" ,G.STAFF_NM AS LENDCLERK_NM" & _
			" , A.LENDCMB1" & _
			", E.CMBCNT_NM AS CMBCNT_NM1" & _
			", A.LENDCMB2" & _
			" ,F.CMBCNT_NM AS CMBCNT_NM2" & _
			", A.PERSONOFBACK_CD" & _
			" ,A.PERSONOFBACK_NM" & _
			", I.MNGSTATUS_CD" & _
			", J.FIXED_CD1" & _
			", J.FIXED_CD2" & _
			", A.BACKCLERK_CD" & _
			" ,H.STAFF_NM AS BACKCLERK_NM" & _
			", A.REMARKS" & _
			" ,A.LENDTEXT1" & _
			" ,A.LENDTEXT2" & _
			" ,A.LENDCHK1" & _
			" ,A.LENDCHK2" & _
			" ,A.LASTUPDUSER_CD" & _
			" ,A.LASTUPD_DT" & _
			" FROM LTI_LENDINFO A" & _
			" LEFT JOIN LTM_MNGITEM B ON A.MNGITEM_CD = B.MNGITEM_CD" & _
			" LEFT JOIN LTM_LENDAIM C ON A.LENDAIM_CD = C.LENDAIM_CD" & _
			" LEFT JOIN LTM_LENDCMB E ON 'XX' = E.MNGITEM_CD AND E.DIV_CD = @LENDCMB1 AND A.LENDCMB1 = E.CMB_CD" & _
			" LEFT JOIN LTM_LENDCMB F ON 'XX' = F.MNGITEM_CD AND F.DIV_CD = @LENDCMB2 AND A.LENDCMB2 = F.CMB_CD" & _
			" LEFT JOIN XTM_STAFF G ON A.LENDCLERK_CD = G.STAFF_CD" & _
			" LEFT JOIN XTM_STAFF H ON A.BACKCLERK_CD = H.STAFF_CD" & _
			" LEFT JOIN LTI_MNGITEMINFO I ON A.PATIENT_NO=I.PATIENT_NO AND A.MNGITEM_CD=I.MNGITEM_CD AND A.SERIAL_NO=I.SERIAL_NO" & _
			" LEFT JOIN LTM_MNGITEMMNGSTATUS J ON I.MNGITEM_CD=J.MNGITEM_CD AND I.MNGSTATUS_CD=J.MNGSTATUS_CD" & _
			" WHERE A.PATIENT_NO =@PATIENTNO" & _
			" AND A.MNGITEM_CD =@MNGITEM_CD" & _
			" AND A.SERIAL_NO =@SERIAL_NO" & _
			" AND A.LENDSERIAL_NO =@LENDSERIAL_NO" & _
			" ORDER BY A.PATIENT_NO, A.MNGITEM_CD, A.SERIAL_NO, A.LENDSERIAL_NO"

	''' <summary>
	''' Reads one loan row and holds an update lock on it until the transaction ends. NOWAIT
	''' fails at once if another session holds the row, so the later update or delete must run
	''' in the same transaction.
	''' </summary>
	Public Const sqlPRINELIN010F080_LendInfo_Lock As String = _
	" SELECT" & _
	" PATIENT_NO" & _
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
	" WHERE PATIENT_NO =@PATIENTNO" & _
	" AND MNGITEM_CD =@MNGITEM_CD" & _
	" AND SERIAL_NO =@SERIAL_NO" & _
	" AND LENDSERIAL_NO =@LENDSERIAL_NO"

	'「更新」ボタン押下時-「返却取消」が選択される場合
	'貸出情報を削除
	Public Const sqlPRINELIN010F080_DelLendInfo As String = _
	" DELETE FROM LTI_LENDINFO " & _
	" WHERE PATIENT_NO =@PATIENTNO" & _
	" AND MNGITEM_CD =@MNGITEM_CD" & _
	" AND SERIAL_NO =@SERIAL_NO" & _
	" AND LENDSERIAL_NO =@LENDSERIAL_NO"
#End Region
	''' <summary>
	''' Sets BACK_DT only, so the return clerk and returner fields keep their stored values.
	''' </summary>
	Public Const sqlPRINELIN010F080_UpdLendInfo As String = _
			" UPDATE LTI_LENDINFO " & _
			"SET" & _
			" BACK_DT=@BACK_DT" & _
			" ,LASTUPDUSER_CD=@LASTUPDUSER_CD" & _
			" ,LASTUPD_DT=@LASTUPD_DT" & _
			" WHERE PATIENT_NO =@PATIENTNO" & _
			" AND MNGITEM_CD =@MNGITEM_CD" & _
			" AND SERIAL_NO =@SERIAL_NO" & _
			" AND LENDSERIAL_NO =@LENDSERIAL_NO"

	Public Const sqlPRINELIN010F080_UpdLendInfo_HenkyakuTorikesi As String = _
		" UPDATE LTI_LENDINFO " & _
		"SET" & _
		" BACK_DT=@BACK_DT" & _
		" ,BACKCLERK_CD=NULL" & _
		" ,PERSONOFBACK_CD=NULL" & _
		" ,PERSONOFBACK_NM=NULL" & _
		" ,LASTUPDUSER_CD=@LASTUPDUSER_CD" & _
		" ,LASTUPD_DT=@LASTUPD_DT" & _
		" WHERE PATIENT_NO =@PATIENTNO" & _
		" AND MNGITEM_CD =@MNGITEM_CD" & _
		" AND SERIAL_NO =@SERIAL_NO" & _
		" AND LENDSERIAL_NO =@LENDSERIAL_NO"

	' Locking管理情報
	Public Const sqlPRINELIN010F080_MngInfo_Lock As String = _
			" SELECT" & _
			" PATIENT_NO" & _
			" , MNGITEM_CD" & _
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
			" @PATIENTNO" & _
			" AND MNGITEM_CD = @MNGITEM_CD" & _
			" AND SERIAL_NO =@SERIAL_NO"

	'「更新」ボタン押下時–「返却日入力」を行なう場合-状態遷移が「貸出中→管理番号転出」「貸出中→破棄」「貸出中→移動」いずれかの項目（LTM_MNGITEMMNGSTATUS）にのっとっている場合（FIXEDCD1に「0」以外がセットされている場合）
	'管理項目情報　更新
	Public Const sqlPRINELIN010F080_UpdMngInfo As String = _
			" UPDATE LTI_MNGITEMINFO " & _
			"SET" & _
			" MNGSTATUS_CD=@MNGSTATUS_CD" & _
			" ,LASTUPDUSER_CD=@LASTUPDUSER_CD" & _
			" ,LASTUPD_DT=@LASTUPD_DT" & _
			" WHERE PATIENT_NO =@PATIENTNO" & _
			" AND MNGITEM_CD =@MNGITEM_CD" & _
			" AND SERIAL_NO =@SERIAL_NO"

	'返却取消の場合、最大貸出通番を求める
	Public Const sqlPRINELIN010F080_ChkMaxLendSerial As String = _
		" SELECT TOP 1" & _
		" LENDSERIAL_NO" & _
		" FROM LTI_LENDINFO" & _
		" WHERE PATIENT_NO =@PATIENTNO" & _
		" AND MNGITEM_CD =@MNGITEM_CD" & _
		" AND SERIAL_NO =@SERIAL_NO" & _
		" ORDER BY LENDSERIAL_NO DESC"

End Class

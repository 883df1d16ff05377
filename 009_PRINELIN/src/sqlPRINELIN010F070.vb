Public NotInheritable Class sqlPRINELIN010F070

	'itmDataTable用`選`
	Public Const itmPatient_no As String = "PATIENT_NO"                    '患者番号
	''' <summary>
	''' With itmPatient_no, these name the four key columns that both queries return, so a row from
	''' either query can be read by these names.
	''' </summary>
	Public Const itmMngitem_cd As String = "MNGITEM_CD"                    '管理項目コード
	Public Const itmSerial_no As String = "SERIAL_NO"                    '通番
	Public Const itmLendSerial_no As String = "LENDSERIAL_NO"                    '貸出通番

	' パラメータ`選`定数定義域
	Public Const prmPATIENTNO As String = "@PATIENTNO"
	Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
	Public Const prmSERIAL_NO As String = "@SERIAL_NO"
	''' <summary>
	''' These two are used only by the history query's LTM_LENDCMB joins. A division that matches no
	''' row leaves CMBCNT_RNM1 or CMBCNT_RNM2 NULL but still keeps the loan row.
	''' </summary>
	Public Const prmDIV1 As String = "@DIV1"
	Public Const prmDIV2 As String = "@DIV2"


	' 貸出履歴検索
	Public Const sqlPRINELIN010F070_LendInfo_Patient As String = _
			" SELECT" & _
			" A.PATIENT_NO" & _
			" , A.MNGITEM_CD" & _
			" ,B.MNGITEM_RNM" & _
			" , A.SERIAL_NO" & _
			" ,A.LENDSERIAL_NO" & _
			" ,A.SLIP_CD" & _
			" , A.LENDAIM_CD" & _
			" ,C.LENDAIM_RNM" & _
			" , A.LCT_CD" & _
			" ,A.LCT_NM" & _
			", A.ISSUE_DT" & _
			" ,A.EXPECTBACK_DT" & _
			" ,A.URGEDBACK_DT" & _
			" ,A.BACK_DT" & _
			" , A.BORROWER_CD" & _
			" ,A.BORROWER_NM" & _
			" ,A.TAKER_CD" & _
			" , A.TAKER_NM" & _
			" , A.LENDCLERK_CD" & _
			" ,E.CMBCNT_RNM AS CMBCNT_RNM1" & _
			", A.LENDCMB2" & _
			" ,F.CMBCNT_RNM AS CMBCNT_RNM2" & _
			", G.STAFF_NM AS LENDCLERK_NM" & _
			" ,A.PERSONOFBACK_CD" & _
			" , A.BACKCLERK_CD" & _
			" ,H.STAFF_NM AS BACKCLERK_NM" & _
			", A.REMARKS" & _
			" ,A.LENDCMB1" & _
			" ,A.LENDTEXT1" & _
			" ,A.LENDTEXT2" & _
			" ,A.LENDCHK1" & _
			" ,A.LENDCHK2" & _
			" ,A.LASTUPDUSER_CD" & _
			" ,A.LASTUPD_DT" & _
			" FROM LTI_LENDINFO A" & _
			" LEFT JOIN LTM_MNGITEM B" & _
			" ON A.MNGITEM_CD = B.MNGITEM_CD" & _
			" LEFT JOIN LTM_LENDAIM C" & _
			" ON A.LENDAIM_CD = C.LENDAIM_CD" & _
			" LEFT JOIN LTM_LENDCMB E" & _
			" ON A.MNGITEM_CD = E.MNGITEM_CD AND E.DIV_CD = @DIV1 AND A.LENDCMB1 = E.CMB_CD" & _
			" LEFT JOIN LTM_LENDCMB F" & _
			" ON A.MNGITEM_CD = F.MNGITEM_CD AND F.DIV_CD = @DIV2 AND A.LENDCMB2 = F.CMB_CD" & _
			" LEFT JOIN XTM_STAFF G ON A.LENDCLERK_CD = G.STAFF_CD" & _
			" LEFT JOIN XTM_STAFF H ON A.BACKCLERK_CD = H.STAFF_CD" & _
			" WHERE A.PATIENT_NO =@PATIENTNO" & _
			" AND A.MNGITEM_CD =@MNGITEM_CD" & _
			" AND A.SERIAL_NO =@SERIAL_NO" & _
			" AND A.BACK_DT IS NOT NULL " & _
			" ORDER BY A.PATIENT_NO, A.MNGITEM_CD, A.SERIAL_NO, A.LENDSERIAL_NO DESC"

	''' <summary>
	''' Uses the same filter as the history query but joins nothing and returns only the key
	''' columns, in no fixed order. A row comes back only when the item has at least one returned
	''' loan.
	''' </summary>
	Public Const sqlPRINELIN010F070_LendInfo_ChkFind As String = _
			" SELECT" & _
			" A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO" & _
			" FROM LTI_LENDINFO A" & _
			" WHERE" & _
			" A.PATIENT_NO =@PATIENTNO" & _
			" AND A.MNGITEM_CD =@MNGITEM_CD" & _
			" AND A.SERIAL_NO =@SERIAL_NO" & _
			" AND A.BACK_DT IS NOT NULL "

End Class

Imports System
Imports System.Xml.Schema
Imports System.Xml.Serialization

Public NotInheritable Class sqlPRINELIN010R040
    'インサート用パラメータ
	Public Const prmHOST_NM As String = "@HOST_NM"
	Public Const prmPRT_ID As String = "@PRT_ID"
	Public Const prmSORTKEY1 As String = "@SORTKEY1"
	Public Const prmSLIP_CD As String = "@SLIP_CD"
	Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
	Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
	Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"
	Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
	Public Const prmPATIENT_NO As String = "@PATIENT_NO"
	Public Const prmPATIENT_NM As String = "@PATIENT_NM"
	Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
	Public Const prmGENDER_NM As String = "@GENDER_NM"
	Public Const prmDIV1_NM As String = "@DIV1_NM"
	Public Const prmDIV1_RNM As String = "@DIV1_RNM"
	Public Const prmDIV2_NM As String = "@DIV2_NM"
	Public Const prmDIV2_RNM As String = "@DIV2_RNM"
	Public Const prmDATE1 As String = "@DATE1"
	Public Const prmDATE2 As String = "@DATE2"
	Public Const prmDOC_STAFF_NM As String = "@DOC_STAFF_NM"
	Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
	Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
	Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"
	Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
	Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
	Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
	Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"
	Public Const prmVOLUMEKEY_NM As String = "@VOLUMEKEY_NM"
	Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"
	Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"
	Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"
	Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"
	Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
	Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
	Public Const prmMNGITEMCHK1_NM As String = "@MNGITEMCHK1_NM"
	Public Const prmMNGITEMCHK2_NM As String = "@MNGITEMCHK2_NM"
	Public Const prmMNGITEMCHK3_NM As String = "@MNGITEMCHK3_NM"
	Public Const prmMNGITEMCHK4_NM As String = "@MNGITEMCHK4_NM"
	Public Const prmREMARKS As String = "@REMARKS"
	Public Const prmLENDAIM_NM As String = "@LENDAIM_NM"
	Public Const prmLENDAIM_RNM As String = "@LENDAIM_RNM"
	Public Const prmLCT_NM As String = "@LCT_NM"
	Public Const prmLCT_RNM As String = "@LCT_RNM"
	Public Const prmISSUE_DT As String = "@ISSUE_DT"
	Public Const prmEXPECTBACK_DT As String = "@EXPECTBACK_DT"
	Public Const prmURGEDBACK_DT As String = "@URGEDBACK_DT"
	Public Const prmBACK_DT As String = "@BACK_DT"
	Public Const prmSTD_BOR_STAFFDIV_NM As String = "@STD_BOR_STAFFDIV_NM"
	Public Const prmSTD_BOR_STAFFDIV_RNM As String = "@STD_BOR_STAFFDIV_RNM"
	Public Const prmBORROWER_NM As String = "@BORROWER_NM"
	Public Const prmSTD_TAK_STAFFDIV_NM As String = "@STD_TAK_STAFFDIV_NM"
	Public Const prmSTD_TAK_STAFFDIV_RNM As String = "@STD_TAK_STAFFDIV_RNM"
	Public Const prmTAKER_NM As String = "@TAKER_NM"
	Public Const prmST_LDC_STAFF_NM As String = "@ST_LDC_STAFF_NM"
	Public Const prmPERSONOFBACK_NM As String = "@PERSONOFBACK_NM"
	Public Const prmBACKCLERK_NM As String = "@BACKCLERK_NM"
	Public Const prmLDCMB1_CMBCNT_NM As String = "@LDCMB1_CMBCNT_NM"
	Public Const prmLDCMB1_CMBCNT_RNM As String = "@LDCMB1_CMBCNT_RNM"
	Public Const prmLDCMB2_CMBCNT_NM As String = "@LDCMB2_CMBCNT_NM"
	Public Const prmLDCMB2_CMBCNT_RNM As String = "@LDCMB2_CMBCNT_RNM"
	Public Const prmLENDTEXT1 As String = "@LENDTEXT1"
	Public Const prmLENDTEXT2 As String = "@LENDTEXT2"
	Public Const prmLENDCHK1_NM As String = "@LENDCHK1_NM"
	Public Const prmLENDCHK2_NM As String = "@LENDCHK2_NM"
	Public Const prmLENDINFO_REMARKS As String = "@LENDINFO_REMARKS"
	Public Const prmUSER_NM As String = "@USER_NM"
	Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
	Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

	Public Const sqlIns_LTW_BACKLIST_WORK As String = "INSERT INTO LTW_BACKLIST_WORK(" & _
                                   "HOST_NM " & _
                                   ",PRT_ID " & _
                                   ",SORTKEY1 " & _
                                   ",SLIP_CD " & _
                                   ",MNGITEM_CD " & _
                                   ",MNGITEM_NM " & _
                                   ",MNGITEM_RNM " & _
                                   ",BYOREKI_NO " & _
                                   ",PATIENT_NO " & _
                                   ",PATIENT_NM " & _
                                   ",PATIENT_KNM " & _
                                   ",GENDER_NM " & _
                                   ",DIV1_NM " & _
                                   ",DIV1_RNM " & _
                                   ",DIV2_NM " & _
                                   ",DIV2_RNM " & _
                                   ",DATE1 " & _
                                   ",DATE2 " & _
                                   ",DOC_STAFF_NM " & _
                                   ",FIRSTRECEIVING_DT " & _
                                   ",LASTRECEIVING_DT " & _
                                   ",RECIPIENT_NM " & _
                                   ",MNGSTATUS_NM " & _
                                   ",MNGSTATUS_RNM " & _
                                   ",KEEPLCT_NM " & _
                                   ",KEEPLCT_RNM " & _
                                   ",VOLUMEKEY_NM " & _
                                   ",MNGITEMCMB1_NM " & _
                                   ",MNGITEMCMB1_RNM " & _
                                   ",MNGITEMCMB2_NM " & _
                                   ",MNGITEMCMB2_RNM " & _
                                   ",MNGITEMTEXT1 " & _
                                   ",MNGITEMTEXT2 " & _
                                   ",MNGITEMCHK1_NM " & _
                                   ",MNGITEMCHK2_NM " & _
                                   ",MNGITEMCHK3_NM " & _
                                   ",MNGITEMCHK4_NM " & _
                                   ",REMARKS " & _
                                   ",LENDAIM_NM " & _
                                   ",LENDAIM_RNM " & _
                                   ",LCT_NM " & _
                                   ",LCT_RNM " & _
                                   ",ISSUE_DT " & _
                                   ",EXPECTBACK_DT " & _
                                   ",URGEDBACK_DT " & _
                                   ",BACK_DT " & _
                                   ",STD_BOR_STAFFDIV_NM " & _
                                   ",STD_BOR_STAFFDIV_RNM " & _
                                   ",BORROWER_NM " & _
                                   ",STD_TAK_STAFFDIV_NM " & _
                                   ",STD_TAK_STAFFDIV_RNM " & _
                                   ",TAKER_NM " & _
                                   ",ST_LDC_STAFF_NM " & _
                                   ",PERSONOFBACK_NM " & _
                                   ",BACKCLERK_NM " & _
                                   ",LDCMB1_CMBCNT_NM " & _
                                   ",LDCMB1_CMBCNT_RNM " & _
                                   ",LDCMB2_CMBCNT_NM " & _
                                   ",LDCMB2_CMBCNT_RNM " & _
                                   ",LENDTEXT1 " & _
                                   ",LENDTEXT2 " & _
                                   ",LENDCHK1_NM " & _
                                   ",LENDCHK2_NM " & _
                                   ",LENDINFO_REMARKS " & _
                                   ",USER_NM " & _
                                   ",LASTUPDUSER_CD " & _
                                   ",LASTUPD_DT  " & _
                                   ")" & _
                                   "VALUES(" & _
                                   "@HOST_NM" & _
                                   ",@PRT_ID" & _
                                   ",@SORTKEY1" & _
                                   ",@SLIP_CD" & _
                                   ",@MNGITEM_CD" & _
                                   ",@MNGITEM_NM" & _
                                   ",@MNGITEM_RNM" & _
                                   ",@BYOREKI_NO" & _
                                   ",@PATIENT_NO" & _
                                   ",@PATIENT_NM" & _
                                   ",@PATIENT_KNM" & _
                                   ",@GENDER_NM" & _
                                   ",@DIV1_NM" & _
                                   ",@DIV1_RNM" & _
                                   ",@DIV2_NM" & _
                                   ",@DIV2_RNM" & _
                                   ",@DATE1" & _
                                   ",@DATE2" & _
                                   ",@DOC_STAFF_NM" & _
                                   ",@FIRSTRECEIVING_DT" & _
                                   ",@LASTRECEIVING_DT" & _
                                   ",@RECIPIENT_NM" & _
                                   ",@MNGSTATUS_NM" & _
                                   ",@MNGSTATUS_RNM" & _
                                   ",@KEEPLCT_NM" & _
                                   ",@KEEPLCT_RNM" & _
                                   ",@VOLUMEKEY_NM" & _
                                   ",@MNGITEMCMB1_NM" & _
                                   ",@MNGITEMCMB1_RNM" & _
                                   ",@MNGITEMCMB2_NM" & _
                                   ",@MNGITEMCMB2_RNM" & _
                                   ",@MNGITEMTEXT1" & _
                                   ",@MNGITEMTEXT2" & _
                                   ",@MNGITEMCHK1_NM" & _
                                   ",@MNGITEMCHK2_NM" & _
                                   ",@MNGITEMCHK3_NM" & _
                                   ",@MNGITEMCHK4_NM" & _
                                   ",@REMARKS" & _
                                   ",@LENDAIM_NM" & _
                                   ",@LENDAIM_RNM" & _
                                   ",@LCT_NM" & _
                                   ",@LCT_RNM" & _
                                   ",@ISSUE_DT" & _
                                   ",@EXPECTBACK_DT" & _
                                   ",@URGEDBACK_DT" & _
                                   ",@BACK_DT" & _
                                   ",@STD_BOR_STAFFDIV_NM" & _
                                   ",@STD_BOR_STAFFDIV_RNM" & _
                                   ",@BORROWER_NM" & _
                                   ",@STD_TAK_STAFFDIV_NM" & _
                                   ",@STD_TAK_STAFFDIV_RNM" & _
                                   ",@TAKER_NM" & _
                                   ",@ST_LDC_STAFF_NM" & _
                                   ",@PERSONOFBACK_NM" & _
                                   ",@BACKCLERK_NM" & _
                                   ",@LDCMB1_CMBCNT_NM" & _
                                   ",@LDCMB1_CMBCNT_RNM" & _
                                   ",@LDCMB2_CMBCNT_NM" & _
                                   ",@LDCMB2_CMBCNT_RNM" & _
                                   ",@LENDTEXT1" & _
                                   ",@LENDTEXT2" & _
                                   ",@LENDCHK1_NM" & _
                                   ",@LENDCHK2_NM" & _
                                   ",@LENDINFO_REMARKS" & _
                                   ",@USER_NM" & _
                                   ",@LASTUPDUSER_CD" & _
                                   ",@LASTUPD_DT" & _
                                   ")"

End Class

Public NotInheritable Class sqlPRINELIN010R050
    'インサート用パラメータ
	Public Const prmHOST_NM As String = "@HOST_NM"
	Public Const prmPRT_ID As String = "@PRT_ID"
	Public Const prmSORTKEY1 As String = "@SORTKEY1"
	Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
	Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
	Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"
	Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
	Public Const prmPATIENT_NO As String = "@PATIENT_NO"
	Public Const prmPATIENT_NM As String = "@PATIENT_NM"
	Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
	Public Const prmGENDER_NM As String = "@GENDER_NM"
	Public Const prmDIV1_NM As String = "@DIV1_NM"
	Public Const prmDIV1_RNM As String = "@DIV1_RNM"
	Public Const prmDIV2_NM As String = "@DIV2_NM"
	Public Const prmDIV2_RNM As String = "@DIV2_RNM"
	Public Const prmDATE1 As String = "@DATE1"
	Public Const prmDATE2 As String = "@DATE2"
	Public Const prmDOC_STAFF_NM As String = "@DOC_STAFF_NM"
	Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
	Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
	Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"
	Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
	Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
	Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
	Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"
	Public Const prmVOLUMEKEY_NM As String = "@VOLUMEKEY_NM"
	Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"
	Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"
	Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"
	Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"
	Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
	Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
	Public Const prmMNGITEMCHK1_NM As String = "@MNGITEMCHK1_NM"
	Public Const prmMNGITEMCHK2_NM As String = "@MNGITEMCHK2_NM"
	Public Const prmMNGITEMCHK3_NM As String = "@MNGITEMCHK3_NM"
	Public Const prmMNGITEMCHK4_NM As String = "@MNGITEMCHK4_NM"
	Public Const prmREMARKS As String = "@REMARKS"
	Public Const prmUSER_NM As String = "@USER_NM"
	Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
	Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

	Public Const sqlIns_LTW_UPDLIST_WORK As String = "INSERT INTO LTW_UPDLIST_WORK(" & _
                                   "HOST_NM " & _
                                   ",PRT_ID " & _
                                   ",SORTKEY1 " & _
                                   ",MNGITEM_CD " & _
                                   ",MNGITEM_NM " & _
                                   ",MNGITEM_RNM " & _
                                   ",BYOREKI_NO " & _
                                   ",PATIENT_NO " & _
                                   ",PATIENT_NM " & _
                                   ",PATIENT_KNM " & _
                                   ",GENDER_NM " & _
                                   ",DIV1_NM " & _
                                   ",DIV1_RNM " & _
                                   ",DIV2_NM " & _
                                   ",DIV2_RNM " & _
                                   ",DATE1 " & _
                                   ",DATE2 " & _
                                   ",DOC_STAFF_NM " & _
                                   ",FIRSTRECEIVING_DT " & _
                                   ",LASTRECEIVING_DT " & _
                                   ",RECIPIENT_NM " & _
                                   ",MNGSTATUS_NM " & _
                                   ",MNGSTATUS_RNM " & _
                                   ",KEEPLCT_NM " & _
                                   ",KEEPLCT_RNM " & _
                                   ",VOLUMEKEY_NM " & _
                                   ",MNGITEMCMB1_NM " & _
                                   ",MNGITEMCMB1_RNM " & _
                                   ",MNGITEMCMB2_NM " & _
                                   ",MNGITEMCMB2_RNM " & _
                                   ",MNGITEMTEXT1 " & _
                                   ",MNGITEMTEXT2 " & _
                                   ",MNGITEMCHK1_NM " & _
                                   ",MNGITEMCHK2_NM " & _
                                   ",MNGITEMCHK3_NM " & _
                                   ",MNGITEMCHK4_NM " & _
                                   ",REMARKS " & _
                                   ",USER_NM " & _
                                   ",LASTUPDUSER_CD " & _
                                   ",LASTUPD_DT  " & _
                                   ")" & _
                                   "VALUES(" & _
                                   "@HOST_NM" & _
                                   ",@PRT_ID" & _
                                   ",@SORTKEY1" & _
                                   ",@MNGITEM_CD" & _
                                   ",@MNGITEM_NM" & _
                                   ",@MNGITEM_RNM" & _
                                   ",@BYOREKI_NO" & _
                                   ",@PATIENT_NO" & _
                                   ",@PATIENT_NM" & _
                                   ",@PATIENT_KNM" & _
                                   ",@GENDER_NM" & _
                                   ",@DIV1_NM" & _
                                   ",@DIV1_RNM" & _
                                   ",@DIV2_NM" & _
                                   ",@DIV2_RNM" & _
                                   ",@DATE1" & _
                                   ",@DATE2" & _
                                   ",@DOC_STAFF_NM" & _
                                   ",@FIRSTRECEIVING_DT" & _
                                   ",@LASTRECEIVING_DT" & _
                                   ",@RECIPIENT_NM" & _
                                   ",@MNGSTATUS_NM" & _
                                   ",@MNGSTATUS_RNM" & _
                                   ",@KEEPLCT_NM" & _
                                   ",@KEEPLCT_RNM" & _
                                   ",@VOLUMEKEY_NM" & _
                                   ",@MNGITEMCMB1_NM" & _
                                   ",@MNGITEMCMB1_RNM" & _
                                   ",@MNGITEMCMB2_NM" & _
                                   ",@MNGITEMCMB2_RNM" & _
                                   ",@MNGITEMTEXT1" & _
                                   ",@MNGITEMTEXT2" & _
                                   ",@MNGITEMCHK1_NM" & _
                                   ",@MNGITEMCHK2_NM" & _
                                   ",@MNGITEMCHK3_NM" & _
                                   ",@MNGITEMCHK4_NM" & _
                                   ",@REMARKS" & _
                                   ",@USER_NM" & _
                                   ",@LASTUPDUSER_CD" & _
                                   ",@LASTUPD_DT" & _
                                   ")"

End Class

Public NotInheritable Class sqlPRINELIN010R060
    'インサート用パラメータ
	Public Const prmHOST_NM As String = "@HOST_NM"
	Public Const prmPRT_ID As String = "@PRT_ID"
	Public Const prmSORTKEY1 As String = "@SORTKEY1"
	Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
	Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
	Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"
	Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
	Public Const prmPATIENT_NO As String = "@PATIENT_NO"
	Public Const prmPATIENT_NM As String = "@PATIENT_NM"
	Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
	Public Const prmGENDER_NM As String = "@GENDER_NM"
	Public Const prmDIV1_NM As String = "@DIV1_NM"
	Public Const prmDIV1_RNM As String = "@DIV1_RNM"
	Public Const prmDIV2_NM As String = "@DIV2_NM"
	Public Const prmDIV2_RNM As String = "@DIV2_RNM"
	Public Const prmDATE1 As String = "@DATE1"
	Public Const prmDATE2 As String = "@DATE2"
	Public Const prmDOC_STAFF_NM As String = "@DOC_STAFF_NM"
	Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
	Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
	Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"
	Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
	Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
	Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
	Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"
	Public Const prmVOLUMEKEY_NM As String = "@VOLUMEKEY_NM"
	Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"
	Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"
	Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"
	Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"
	Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
	Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
	Public Const prmMNGITEMCHK1_NM As String = "@MNGITEMCHK1_NM"
	Public Const prmMNGITEMCHK2_NM As String = "@MNGITEMCHK2_NM"
	Public Const prmMNGITEMCHK3_NM As String = "@MNGITEMCHK3_NM"
	Public Const prmMNGITEMCHK4_NM As String = "@MNGITEMCHK4_NM"
	Public Const prmREMARKS As String = "@REMARKS"
	Public Const prmUSER_NM As String = "@USER_NM"
	Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
	Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

	Public Const sqlIns_LTW_RCVLIST_WORK As String = "INSERT INTO LTW_RCVLIST_WORK(" & _
                                   "HOST_NM " & _
                                   ",PRT_ID " & _
                                   ",SORTKEY1 " & _
                                   ",MNGITEM_CD " & _
                                   ",MNGITEM_NM " & _
                                   ",MNGITEM_RNM " & _
                                   ",BYOREKI_NO " & _
                                   ",PATIENT_NO " & _
                                   ",PATIENT_NM " & _
                                   ",PATIENT_KNM " & _
                                   ",GENDER_NM " & _
                                   ",DIV1_NM " & _
                                   ",DIV1_RNM " & _
                                   ",DIV2_NM " & _
                                   ",DIV2_RNM " & _
                                   ",DATE1 " & _
                                   ",DATE2 " & _
                                   ",DOC_STAFF_NM " & _
                                   ",FIRSTRECEIVING_DT " & _
                                   ",LASTRECEIVING_DT " & _
                                   ",RECIPIENT_NM " & _
                                   ",MNGSTATUS_NM " & _
                                   ",MNGSTATUS_RNM " & _
                                   ",KEEPLCT_NM " & _
                                   ",KEEPLCT_RNM " & _
                                   ",VOLUMEKEY_NM " & _
                                   ",MNGITEMCMB1_NM " & _
                                   ",MNGITEMCMB1_RNM " & _
                                   ",MNGITEMCMB2_NM " & _
                                   ",MNGITEMCMB2_RNM " & _
                                   ",MNGITEMTEXT1 " & _
                                   ",MNGITEMTEXT2 " & _
                                   ",MNGITEMCHK1_NM " & _
                                   ",MNGITEMCHK2_NM " & _
                                   ",MNGITEMCHK3_NM " & _
                                   ",MNGITEMCHK4_NM " & _
                                   ",REMARKS " & _
                                   ",USER_NM " & _
                                   ",LASTUPDUSER_CD " & _
                                   ",LASTUPD_DT  " & _
                                   ")" & _
                                   "VALUES(" & _
                                   "@HOST_NM" & _
                                   ",@PRT_ID" & _
                                   ",@SORTKEY1" & _
                                   ",@MNGITEM_CD" & _
                                   ",@MNGITEM_NM" & _
                                   ",@MNGITEM_RNM" & _
                                   ",@BYOREKI_NO" & _
                                   ",@PATIENT_NO" & _
                                   ",@PATIENT_NM" & _
                                   ",@PATIENT_KNM" & _
                                   ",@GENDER_NM" & _
                                   ",@DIV1_NM" & _
                                   ",@DIV1_RNM" & _
                                   ",@DIV2_NM" & _
                                   ",@DIV2_RNM" & _
                                   ",@DATE1" & _
                                   ",@DATE2" & _
                                   ",@DOC_STAFF_NM" & _
                                   ",@FIRSTRECEIVING_DT" & _
                                   ",@LASTRECEIVING_DT" & _
                                   ",@RECIPIENT_NM" & _
                                   ",@MNGSTATUS_NM" & _
                                   ",@MNGSTATUS_RNM" & _
                                   ",@KEEPLCT_NM" & _
                                   ",@KEEPLCT_RNM" & _
                                   ",@VOLUMEKEY_NM" & _
                                   ",@MNGITEMCMB1_NM" & _
                                   ",@MNGITEMCMB1_RNM" & _
                                   ",@MNGITEMCMB2_NM" & _
                                   ",@MNGITEMCMB2_RNM" & _
                                   ",@MNGITEMTEXT1" & _
                                   ",@MNGITEMTEXT2" & _
                                   ",@MNGITEMCHK1_NM" & _
                                   ",@MNGITEMCHK2_NM" & _
                                   ",@MNGITEMCHK3_NM" & _
                                   ",@MNGITEMCHK4_NM" & _
                                   ",@REMARKS" & _
                                   ",@USER_NM" & _
                                   ",@LASTUPDUSER_CD" & _
                                   ",@LASTUPD_DT" & _
                                   ")"

End Class

Public NotInheritable Class sqlPRINELIN010R061
    'インサート用パラメータ
	Public Const prmHOST_NM As String = "@HOST_NM"
	Public Const prmPRT_ID As String = "@PRT_ID"
	Public Const prmSORTKEY1 As String = "@SORTKEY1"
	Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
	Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
	Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"
	Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
	Public Const prmPATIENT_NO As String = "@PATIENT_NO"
	Public Const prmPATIENT_NM As String = "@PATIENT_NM"
	Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
	Public Const prmGENDER_NM As String = "@GENDER_NM"
	Public Const prmDIV1_NM As String = "@DIV1_NM"
	Public Const prmDIV1_RNM As String = "@DIV1_RNM"
	Public Const prmDIV2_NM As String = "@DIV2_NM"
	Public Const prmDIV2_RNM As String = "@DIV2_RNM"
	Public Const prmDATE1 As String = "@DATE1"
	Public Const prmDATE2 As String = "@DATE2"
	Public Const prmDOC_STAFF_NM As String = "@DOC_STAFF_NM"
	Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
	Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
	Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"
	Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
	Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
	Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
	Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"
	Public Const prmVOLUMEKEY_NM As String = "@VOLUMEKEY_NM"
	Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"
	Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"
	Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"
	Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"
	Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
	Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
	Public Const prmMNGITEMCHK1_NM As String = "@MNGITEMCHK1_NM"
	Public Const prmMNGITEMCHK2_NM As String = "@MNGITEMCHK2_NM"
	Public Const prmMNGITEMCHK3_NM As String = "@MNGITEMCHK3_NM"
	Public Const prmMNGITEMCHK4_NM As String = "@MNGITEMCHK4_NM"
	Public Const prmREMARKS As String = "@REMARKS"
	Public Const prmUSER_NM As String = "@USER_NM"
	Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
	Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

	Public Const sqlIns_LTW_RCVLIST_WORK As String = "INSERT INTO LTW_RCVLIST_WORK(" & _
                                   "HOST_NM " & _
                                   ",PRT_ID " & _
                                   ",SORTKEY1 " & _
                                   ",MNGITEM_CD " & _
                                   ",MNGITEM_NM " & _
                                   ",MNGITEM_RNM " & _
                                   ",BYOREKI_NO " & _
                                   ",PATIENT_NO " & _
                                   ",PATIENT_NM " & _
                                   ",PATIENT_KNM " & _
                                   ",GENDER_NM " & _
                                   ",DIV1_NM " & _
                                   ",DIV1_RNM " & _
                                   ",DIV2_NM " & _
                                   ",DIV2_RNM " & _
                                   ",DATE1 " & _
                                   ",DATE2 " & _
                                   ",DOC_STAFF_NM " & _
                                   ",FIRSTRECEIVING_DT " & _
                                   ",LASTRECEIVING_DT " & _
                                   ",RECIPIENT_NM " & _
                                   ",MNGSTATUS_NM " & _
                                   ",MNGSTATUS_RNM " & _
                                   ",KEEPLCT_NM " & _
                                   ",KEEPLCT_RNM " & _
                                   ",VOLUMEKEY_NM " & _
                                   ",MNGITEMCMB1_NM " & _
                                   ",MNGITEMCMB1_RNM " & _
                                   ",MNGITEMCMB2_NM " & _
                                   ",MNGITEMCMB2_RNM " & _
                                   ",MNGITEMTEXT1 " & _
                                   ",MNGITEMTEXT2 " & _
                                   ",MNGITEMCHK1_NM " & _
                                   ",MNGITEMCHK2_NM " & _
                                   ",MNGITEMCHK3_NM " & _
                                   ",MNGITEMCHK4_NM " & _
                                   ",REMARKS " & _
                                   ",USER_NM " & _
                                   ",LASTUPDUSER_CD " & _
                                   ",LASTUPD_DT  " & _
                                   ")" & _
                                   "VALUES(" & _
                                   "@HOST_NM" & _
                                   ",@PRT_ID" & _
                                   ",@SORTKEY1" & _
                                   ",@MNGITEM_CD" & _
                                   ",@MNGITEM_NM" & _
                                   ",@MNGITEM_RNM" & _
                                   ",@BYOREKI_NO" & _
                                   ",@PATIENT_NO" & _
                                   ",@PATIENT_NM" & _
                                   ",@PATIENT_KNM" & _
                                   ",@GENDER_NM" & _
                                   ",@DIV1_NM" & _
                                   ",@DIV1_RNM" & _
                                   ",@DIV2_NM" & _
                                   ",@DIV2_RNM" & _
                                   ",@DATE1" & _
                                   ",@DATE2" & _
                                   ",@DOC_STAFF_NM" & _
                                   ",@FIRSTRECEIVING_DT" & _
                                   ",@LASTRECEIVING_DT" & _
                                   ",@RECIPIENT_NM" & _
                                   ",@MNGSTATUS_NM" & _
                                   ",@MNGSTATUS_RNM" & _
                                   ",@KEEPLCT_NM" & _
                                   ",@KEEPLCT_RNM" & _
                                   ",@VOLUMEKEY_NM" & _
                                   ",@MNGITEMCMB1_NM" & _
                                   ",@MNGITEMCMB1_RNM" & _
                                   ",@MNGITEMCMB2_NM" & _
                                   ",@MNGITEMCMB2_RNM" & _
                                   ",@MNGITEMTEXT1" & _
                                   ",@MNGITEMTEXT2" & _
                                   ",@MNGITEMCHK1_NM" & _
                                   ",@MNGITEMCHK2_NM" & _
                                   ",@MNGITEMCHK3_NM" & _
                                   ",@MNGITEMCHK4_NM" & _
                                   ",@REMARKS" & _
                                   ",@USER_NM" & _
                                   ",@LASTUPDUSER_CD" & _
                                   ",@LASTUPD_DT" & _
                                   ")"

End Class

Public NotInheritable Class datPRINELIN020F010_LENDINFO
	Public PATIENT_NO As String = Nothing
	Public MNGITEM_CD As String = Nothing
	Public SERIAL_NO As Integer = 0
	Public LENDSERIAL_NO As Integer = 0
	Public SLIP_CD As String = Nothing
	Public LENDAIM_CD As String = Nothing
	Public LCT_CD As String = Nothing
	Public ISSUE_DT As Date
	Public EXPECTBACK_DT As Date
	Public URGEDBACK_DT As Date
	Public BACK_DT As Date
	Public BORROWER_CD As String = Nothing
	Public BORROWER_NM As String = Nothing
	Public TAKER_CD As String = Nothing
	Public TAKER_NM As String = Nothing
	Public LENDCLERK_CD As String = Nothing
	Public PERSONOFBACK_CD As String = Nothing
	Public BACKCLERK_CD As String = Nothing
	Public REMARKS As String = Nothing
	Public LENDCMB1 As String = Nothing
	Public LENDCMB2 As String = Nothing
	Public LENDTEXT1 As String = Nothing
	Public LENDTEXT2 As String = Nothing
	Public LENDCHK1 As Integer = 0
	Public LENDCHK2 As Integer = 0
	Public LASTUPDUSER_CD As String = Nothing
	Public LASTUPD_DT As Date 

End Class

Public NotInheritable Class datPRINELIN020F010_HenkyakuUpd
	'返却保留日設定用クラス
    Public Urgedback_dt As Date
End Class

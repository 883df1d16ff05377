''' <summary>
''' This class holds only constants: the column names read for the overdue-return reminder list
''' (itm), the parameter names bound for it (prm), and the SQL that fills and clears the work
''' table LTW_URGEDBACK_LIST_WORK. The same class name covers both the read side and the write
''' side, so a change to one list usually needs a matching change in the others.
''' </summary>
Public NotInheritable Class sqlPRINELIN020R010

  ''' <summary>LTW対象項目名(SELECTED)</summary>
  Public Const itmSELECTED As String = "SELECTED"

  ''' <summary>LTW対象項目名(HOST_NM)</summary>
  Public Const itmHOST_NM As String = "HOST_NM"

  ''' <summary>LTW対象項目名(PRT_ID)</summary>
  Public Const itmPRT_ID As String = "PRT_ID"

  ''' <summary>LTW対象項目名(SORTKEY1)</summary>
  Public Const itmSORTKEY1 As String = "SORTKEY1"

  ''' <summary>LTW対象項目名(GROOPKEY1)</summary>
  Public Const itmGROOPKEY1 As String = "GROOPKEY1"

  ''' <summary>LTW対象項目名(GROOPKEY2)</summary>
  Public Const itmGROOPKEY2 As String = "GROOPKEY2"

  ''' <summary>LTW対象項目名(GROOPKEY3)</summary>
  Public Const itmGROOPKEY3 As String = "GROOPKEY3"

  ''' <summary>LTW対象項目名(URGED_NM)</summary>
  Public Const itmURGED_NM As String = "URGED_NM"

  ''' <summary>LTW対象項目名(MNGITEM_CD)</summary>
  Public Const itmMNGITEM_CD As String = "MNGITEM_CD"

  ''' <summary>LTW対象項目名(MNGITEM_NM)</summary>
  Public Const itmMNGITEM_NM As String = "MNGITEM_NM"

  ''' <summary>LTW対象項目名(MNGITEM_RNM)</summary>
  Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"

  ''' <summary>LTW対象項目名(MNGITEM_DSPORDER)</summary>
  Public Const itmMNGITEM_DSPORDER As String = "MNGITEM_DSPORDER"

  ''' <summary>LTW対象項目名(PATIENT_NO)</summary>
  Public Const itmPATIENT_NO As String = "PATIENT_NO"

  ''' <summary>LTW対象項目名(BYOREKI_NO)</summary>
  Public Const itmBYOREKI_NO As String = "BYOREKI_NO"

  ''' <summary>LTW対象項目名(PATIENT_NM)</summary>
  Public Const itmPATIENT_NM As String = "PATIENT_NM"

  ''' <summary>LTW対象項目名(PATIENT_KNM)</summary>
  Public Const itmPATIENT_KNM As String = "PATIENT_KNM"

  ''' <summary>LTW対象項目名(GENDER_CD)</summary>
  Public Const itmGENDER_CD As String = "GENDER_CD"

  ''' <summary>LTW対象項目名(GENDER_NM)</summary>
  Public Const itmGENDER_NM As String = "GENDER_NM"

  ''' <summary>LTW対象項目名(DIV1TITLE)</summary>
  Public Const itmDIV1TITLE As String = "DIV1TITLE"

  ''' <summary>LTW対象項目名(DIV1TITLE_RNM)</summary>
  Public Const itmDIV1TITLE_RNM As String = "DIV1TITLE_RNM"

  ''' <summary>LTW対象項目名(DIV1_CD)</summary>
  Public Const itmDIV1_CD As String = "DIV1_CD"

  ''' <summary>LTW対象項目名(DIV1_NM)</summary>
  Public Const itmDIV1_NM As String = "DIV1_NM"

  ''' <summary>LTW対象項目名(DIV1_RNM)</summary>
  Public Const itmDIV1_RNM As String = "DIV1_RNM"

  ''' <summary>LTW対象項目名(DIV1_DSPORDER)</summary>
  Public Const itmDIV1_DSPORDER As String = "DIV1_DSPORDER"

  ''' <summary>LTW対象項目名(DIV2TITLE)</summary>
  Public Const itmDIV2TITLE As String = "DIV2TITLE"

  ''' <summary>LTW対象項目名(DIV2TITLE_RNM)</summary>
  Public Const itmDIV2TITLE_RNM As String = "DIV2TITLE_RNM"

  ''' <summary>LTW対象項目名(DIV2_CD)</summary>
  Public Const itmDIV2_CD As String = "DIV2_CD"

  ''' <summary>LTW対象項目名(DIV2_NM)</summary>
  Public Const itmDIV2_NM As String = "DIV2_NM"

  ''' <summary>LTW対象項目名(DIV2_RNM)</summary>
  Public Const itmDIV2_RNM As String = "DIV2_RNM"

  ''' <summary>LTW対象項目名(DIV2_DSPORDER)</summary>
  Public Const itmDIV2_DSPORDER As String = "DIV2_DSPORDER"

  ''' <summary>LTW対象項目名(DATE1TITLE)</summary>
  Public Const itmDATE1TITLE As String = "DATE1TITLE"

  ''' <summary>LTW対象項目名(DATE1TITLE_RNM)</summary>
  Public Const itmDATE1TITLE_RNM As String = "DATE1TITLE_RNM"

  ''' <summary>LTW対象項目名(DATE1)</summary>
  Public Const itmDATE1 As String = "DATE1"

  ''' <summary>LTW対象項目名(DATE2TITLE)</summary>
  Public Const itmDATE2TITLE As String = "DATE2TITLE"

  ''' <summary>LTW対象項目名(DATE2TITLE_RNM)</summary>
  Public Const itmDATE2TITLE_RNM As String = "DATE2TITLE_RNM"

  ''' <summary>LTW対象項目名(DATE2)</summary>
  Public Const itmDATE2 As String = "DATE2"

  ''' <summary>LTW対象項目名(DOCTOR_CD)</summary>
  Public Const itmDOCTOR_CD As String = "DOCTOR_CD"

  ''' <summary>LTW対象項目名(DOC_STAFF_NM)</summary>
  Public Const itmDOC_STAFF_NM As String = "DOC_STAFF_NM"

  ''' <summary>LTW対象項目名(DOC_DSPORDER)</summary>
  Public Const itmDOC_DSPORDER As String = "DOC_DSPORDER"

  ''' <summary>LTW対象項目名(FIRSTRECEIVING_DT)</summary>
  Public Const itmFIRSTRECEIVING_DT As String = "FIRSTRECEIVING_DT"

  ''' <summary>LTW対象項目名(LASTRECEIVING_DT)</summary>
  Public Const itmLASTRECEIVING_DT As String = "LASTRECEIVING_DT"

  ''' <summary>LTW対象項目名(RECIPIENT_CD)</summary>
  Public Const itmRECIPIENT_CD As String = "RECIPIENT_CD"

  ''' <summary>LTW対象項目名(REP_STAFF_NM)</summary>
  Public Const itmREP_STAFF_NM As String = "REP_STAFF_NM"

  ''' <summary>LTW対象項目名(REP_DSPORDER)</summary>
  Public Const itmREP_DSPORDER As String = "REP_DSPORDER"

  ''' <summary>LTW対象項目名(MNGSTATUS_CD)</summary>
  Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"

  ''' <summary>LTW対象項目名(MNGSTATUS_NM)</summary>
  Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"

  ''' <summary>LTW対象項目名(MNGSTATUS_RNM)</summary>
  Public Const itmMNGSTATUS_RNM As String = "MNGSTATUS_RNM"

  ''' <summary>LTW対象項目名(STATUS_DSPORDER)</summary>
  Public Const itmSTATUS_DSPORDER As String = "STATUS_DSPORDER"

  ''' <summary>LTW対象項目名(KEEPLCT_CD)</summary>
  Public Const itmKEEPLCT_CD As String = "KEEPLCT_CD"

  ''' <summary>LTW対象項目名(KEEPLCT_NM)</summary>
  Public Const itmKEEPLCT_NM As String = "KEEPLCT_NM"

  ''' <summary>LTW対象項目名(KEEPLCT_RNM)</summary>
  Public Const itmKEEPLCT_RNM As String = "KEEPLCT_RNM"

  ''' <summary>LTW対象項目名(KEEPLCT_DSPORDER)</summary>
  Public Const itmKEEPLCT_DSPORDER As String = "KEEPLCT_DSPORDER"

  ''' <summary>LTW対象項目名(VOLUMEKEY)</summary>
  Public Const itmVOLUMEKEY As String = "VOLUMEKEY"

  ''' <summary>LTW対象項目名(VOLUMEKEY_PARENT)</summary>
  Public Const itmVOLUMEKEY_PARENT As String = "VOLUMEKEY_PARENT"

  ''' <summary>LTW対象項目名(MNGITEMCMB1TITLE)</summary>
  Public Const itmMNGITEMCMB1TITLE As String = "MNGITEMCMB1TITLE"

  ''' <summary>LTW対象項目名(MNGITEMCMB1TITLE_RNM)</summary>
  Public Const itmMNGITEMCMB1TITLE_RNM As String = "MNGITEMCMB1TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCMB1)</summary>
  Public Const itmMNGITEMCMB1 As String = "MNGITEMCMB1"

  ''' <summary>LTW対象項目名(MNGITEMCMB1_NM)</summary>
  Public Const itmMNGITEMCMB1_NM As String = "LENDCMB1_NM"

  ''' <summary>LTW対象項目名(MNGITEMCMB1_RNM)</summary>
  Public Const itmMNGITEMCMB1_RNM As String = "LENDCMB1_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCMB1_DSPORDER)</summary>
  Public Const itmMNGITEMCMB1_DSPORDER As String = "LENDCMB1_DSPORDER"

  ''' <summary>LTW対象項目名(MNGITEMCMB2TITLE)</summary>
  Public Const itmMNGITEMCMB2TITLE As String = "MNGITEMCMB2TITLE"

  ''' <summary>LTW対象項目名(MNGITEMCMB2TITLE_RNM)</summary>
  Public Const itmMNGITEMCMB2TITLE_RNM As String = "MNGITEMCMB2TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCMB2)</summary>
  Public Const itmMNGITEMCMB2 As String = "MNGITEMCMB2"

  ''' <summary>LTW対象項目名(MNGITEMCMB2_NM)</summary>
  Public Const itmMNGITEMCMB2_NM As String = "LENDCMB2_NM"

  ''' <summary>LTW対象項目名(MNGITEMCMB2_RNM)</summary>
  Public Const itmMNGITEMCMB2_RNM As String = "LENDCMB2_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCMB2_DSPORDER)</summary>
  Public Const itmMNGITEMCMB2_DSPORDER As String = "LENDCMB2_DSPORDER"

  ''' <summary>LTW対象項目名(MNGITEMTEXT1)</summary>
  Public Const itmMNGITEMTEXT1 As String = "MNGITEMTEXT1"

  ''' <summary>LTW対象項目名(MNGITEMTEXT1TITLE)</summary>
  Public Const itmMNGITEMTEXT1TITLE As String = "MNGITEMTEXT1TITLE"

  ''' <summary>LTW対象項目名(MNGITEMTEXT1TITLE_RNM)</summary>
  Public Const itmMNGITEMTEXT1TITLE_RNM As String = "MNGITEMTEXT1TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMTEXT2)</summary>
  Public Const itmMNGITEMTEXT2 As String = "MNGITEMTEXT2"

  ''' <summary>LTW対象項目名(MNGITEMTEXT2TITLE)</summary>
  Public Const itmMNGITEMTEXT2TITLE As String = "MNGITEMTEXT2TITLE"

  ''' <summary>LTW対象項目名(MNGITEMTEXT2TITLE_RNM)</summary>
  Public Const itmMNGITEMTEXT2TITLE_RNM As String = "MNGITEMTEXT2TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCHK1TITLE)</summary>
  Public Const itmMNGITEMCHK1TITLE As String = "MNGITEMCHK1TITLE"

  ''' <summary>LTW対象項目名(MNGITEMCHK1TITLE_RNM)</summary>
  Public Const itmMNGITEMCHK1TITLE_RNM As String = "MNGITEMCHK1TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCHK1TITLE1)</summary>
  Public Const itmMNGITEMCHK1TITLE1 As String = "MNGITEMCHK1TITLE1"

  ''' <summary>LTW対象項目名(MNGITEMCHK1)</summary>
  Public Const itmMNGITEMCHK1 As String = "MNGITEMCHK1"

  ''' <summary>LTW対象項目名(MNGITEMCHK2TITLE)</summary>
  Public Const itmMNGITEMCHK2TITLE As String = "MNGITEMCHK2TITLE"

  ''' <summary>LTW対象項目名(MNGITEMCHK2TITLE_RNM)</summary>
  Public Const itmMNGITEMCHK2TITLE_RNM As String = "MNGITEMCHK2TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCHK2TITLE1)</summary>
  Public Const itmMNGITEMCHK2TITLE1 As String = "MNGITEMCHK2TITLE1"

  ''' <summary>LTW対象項目名(MNGITEMCHK2)</summary>
  Public Const itmMNGITEMCHK2 As String = "MNGITEMCHK2"

  ''' <summary>LTW対象項目名(MNGITEMCHK3TITLE)</summary>
  Public Const itmMNGITEMCHK3TITLE As String = "MNGITEMCHK3TITLE"

  ''' <summary>LTW対象項目名(MNGITEMCHK3TITLE_RNM)</summary>
  Public Const itmMNGITEMCHK3TITLE_RNM As String = "MNGITEMCHK3TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCHK3TITLE1)</summary>
  Public Const itmMNGITEMCHK3TITLE1 As String = "MNGITEMCHK3TITLE1"

  ''' <summary>LTW対象項目名(MNGITEMCHK3)</summary>
  Public Const itmMNGITEMCHK3 As String = "MNGITEMCHK3"

  ''' <summary>LTW対象項目名(MNGITEMCHK4TITLE)</summary>
  Public Const itmMNGITEMCHK4TITLE As String = "MNGITEMCHK4TITLE"

  ''' <summary>LTW対象項目名(MNGITEMCHK4TITLE_RNM)</summary>
  Public Const itmMNGITEMCHK4TITLE_RNM As String = "MNGITEMCHK4TITLE_RNM"

  ''' <summary>LTW対象項目名(MNGITEMCHK4TITLE1)</summary>
  Public Const itmMNGITEMCHK4TITLE1 As String = "MNGITEMCHK4TITLE1"

  ''' <summary>LTW対象項目名(MNGITEMCHK4)</summary>
  Public Const itmMNGITEMCHK4 As String = "MNGITEMCHK4"

  ''' <summary>LTW対象項目名(REMARKS)</summary>
  Public Const itmREMARKS As String = "REMARKS"

  ''' <summary>LTW対象項目名(SLIP_CD)</summary>
  Public Const itmSLIP_CD As String = "SLIP_CD"

  ''' <summary>LTW対象項目名(LENDAIM_CD)</summary>
  Public Const itmLENDAIM_CD As String = "LENDAIM_CD"

  ''' <summary>LTW対象項目名(LENDAIM_NM)</summary>
  Public Const itmLENDAIM_NM As String = "LENDAIM_NM"

  ''' <summary>LTW対象項目名(LENDAIM_RNM)</summary>
  Public Const itmLENDAIM_RNM As String = "LENDAIM_RNM"

  ''' <summary>LTW対象項目名(LENDAIM_DSPORDER)</summary>
  Public Const itmLENDAIM_DSPORDER As String = "LDAIM_DSPORDER"

  ''' <summary>LTW対象項目名(LCT_CD)</summary>
  Public Const itmLCT_CD As String = "LCT_CD"

  ''' <summary>LTW対象項目名(LCT_NM)</summary>
  Public Const itmLCT_NM As String = "LCT_NM"

  ''' <summary>LTW対象項目名(LCT_DSPORDER)</summary>
  Public Const itmLCT_DSPORDER As String = "LCT_DSPORDER"

  ''' <summary>LTW対象項目名(ISSUE_DT)</summary>
  Public Const itmISSUE_DT As String = "ISSUE_DT"

  ''' <summary>LTW対象項目名(EXPECTBACK_DT)</summary>
  Public Const itmEXPECTBACK_DT As String = "EXPECTBACK_DT"

  ''' <summary>LTW対象項目名(URGEDBACK_DT)</summary>
  Public Const itmURGEDBACK_DT As String = "URGEDBACK_DT"

  ''' <summary>LTW対象項目名(BORROWER_CD)</summary>
  Public Const itmBORROWER_CD As String = "BORROWER_CD"

  ''' <summary>LTW対象項目名(BORROWER_NM)</summary>
  Public Const itmBORROWER_NM As String = "BORROWER_NM"

  ''' <summary>LTW対象項目名(BORROWER_DSPORDER)</summary>
  Public Const itmBORROWER_DSPORDER As String = "ST_BOR_DSPORDER"

  ''' <summary>LTW対象項目名(BORROWER_DIV_CD)</summary>
  Public Const itmBORROWER_DIV_CD As String = "ST_BOR_STAFFDIV_CD"

  ''' <summary>LTW対象項目名(BORROWER_DIV_NM)</summary>
  Public Const itmBORROWER_DIV_NM As String = "STD_BOR_STAFFDIV_NM"

  ''' <summary>LTW対象項目名(BORROWER_DIV_RNM)</summary>
  Public Const itmBORROWER_DIV_RNM As String = "STD_BOR_STAFFDIV_RNM"

  ''' <summary>LTW対象項目名(BORROWER_DIV_DSPORDER)</summary>
  Public Const itmBORROWER_DIV_DSPORDER As String = "STD_BOR_DSPORDER"

  ''' <summary>LTW対象項目名(TAKER_CD)</summary>
  Public Const itmTAKER_CD As String = "TAKER_CD"

  ''' <summary>LTW対象項目名(TAKER_NM)</summary>
  Public Const itmTAKER_NM As String = "TAKER_NM"

  ''' <summary>LTW対象項目名(TAKER_DSPORDER)</summary>
  Public Const itmTAKER_DSPORDER As String = "ST_TAK_DSPORDER"

  ''' <summary>LTW対象項目名(TAKER_DIV_CD)</summary>
  Public Const itmTAKER_DIV_CD As String = "ST_TAK_STAFFDIV_CD"

  ''' <summary>LTW対象項目名(TAKER_DIV_NM)</summary>
  Public Const itmTAKER_DIV_NM As String = "STD_TAK_STAFFDIV_NM"

  ''' <summary>LTW対象項目名(TAKER_DIV_RNM)</summary>
  Public Const itmTAKER_DIV_RNM As String = "STD_TAK_STAFFDIV_RNM"

  ''' <summary>LTW対象項目名(TAKER_DIV_DSPORDER)</summary>
  Public Const itmTAKER_DIV_DSPORDER As String = "STD_TAK_DSPORDER"

  ''' <summary>LTW対象項目名(LENDCLERK_CD)</summary>
  Public Const itmLENDCLERK_CD As String = "LENDCLERK_CD"

  ''' <summary>LTW対象項目名(LENDCLERK_NM)</summary>
  Public Const itmLENDCLERK_NM As String = "ST_LDC_STAFF_NM"

  ''' <summary>LTW対象項目名(LENDCLERK_DSPORDER)</summary>
  Public Const itmLENDCLERK_DSPORDER As String = "ST_LDC_DSPORDER"

  ''' <summary>LTW対象項目名(LEND_REMARKS)</summary>
  Public Const itmLEND_REMARKS As String = "REMARKS"

  ''' <summary>LTW対象項目名(LENDCMB1TITLE_NM)</summary>
  Public Const itmLENDCMB1TITLE_NM As String = "LENDCMB1TITLE_NM"

  ''' <summary>LTW対象項目名(LENDCMB1TITLE_RNM)</summary>
  Public Const itmLENDCMB1TITLE_RNM As String = "LENDCMB1TITLE_RNM"

  ''' <summary>LTW対象項目名(LENDCMB1_CD)</summary>
  Public Const itmLENDCMB1_CD As String = "LENDCMB1"

  ''' <summary>LTW対象項目名(LENDCMB1_NM)</summary>
  Public Const itmLENDCMB1_NM As String = "LDCMB1_CMBCNT_NM"

  ''' <summary>LTW対象項目名(LENDCMB1_RNM)</summary>
  Public Const itmLENDCMB1_RNM As String = "LDCMB1_CMBCNT_RNM"

  ''' <summary>LTW対象項目名(LENDCMB1_DSPORDER)</summary>
  Public Const itmLENDCMB1_DSPORDER As String = "LDCMB1_DSPORDER"

  ''' <summary>LTW対象項目名(LENDCMB2TITLE_NM)</summary>
  Public Const itmLENDCMB2TITLE_NM As String = "LENDCMB2TITLE_NM"

  ''' <summary>LTW対象項目名(LENDCMB2TITLE_RNM)</summary>
  Public Const itmLENDCMB2TITLE_RNM As String = "LENDCMB2TITLE_RNM"

  ''' <summary>LTW対象項目名(LENDCMB2_CD)</summary>
  Public Const itmLENDCMB2_CD As String = "LENDCMB2"

  ''' <summary>LTW対象項目名(LENDCMB2_NM)</summary>
  Public Const itmLENDCMB2_NM As String = "LDCMB2_CMBCNT_NM"

  ''' <summary>LTW対象項目名(LENDCMB2_RNM)</summary>
  Public Const itmLENDCMB2_RNM As String = "LDCMB2_CMBCNT_RNM"

  ''' <summary>LTW対象項目名(LENDCMB2_DSPORDER)</summary>
  Public Const itmLENDCMB2_DSPORDER As String = "LDCMB2_DSPORDER"

  ''' <summary>LTW対象項目名(LENDTEXT1TITLE_NM)</summary>
  Public Const itmLENDTEXT1TITLE_NM As String = "LENDTEXT1TITLE_NM"

  ''' <summary>LTW対象項目名(LENDTEXT1TITLE_RNM)</summary>
  Public Const itmLENDTEXT1TITLE_RNM As String = "LENDTEXT1TITLE_RNM"

  ''' <summary>LTW対象項目名(LENDTEXT1)</summary>
  Public Const itmLENDTEXT1 As String = "LENDTEXT1"

  ''' <summary>LTW対象項目名(LENDTEXT2TITLE_NM)</summary>
  Public Const itmLENDTEXT2TITLE_NM As String = "LENDTEXT2TITLE_NM"

  ''' <summary>LTW対象項目名(LENDTEXT2TITLE_RNM)</summary>
  Public Const itmLENDTEXT2TITLE_RNM As String = "LENDTEXT2TITLE_RNM"

  ''' <summary>LTW対象項目名(LENDTEXT2)</summary>
  Public Const itmLENDTEXT2 As String = "LENDTEXT2"

  ''' <summary>LTW対象項目名(LENDCHK1TITLE_NM)</summary>
  Public Const itmLENDCHK1TITLE_NM As String = "LENDCHK1TITLE_NM"

  ''' <summary>LTW対象項目名(LENDCHK1TITLE_RNM)</summary>
  Public Const itmLENDCHK1TITLE_RNM As String = "LENDCHK1TITLE_RNM"

  ''' <summary>LTW対象項目名(LENDCHK1)</summary>
  Public Const itmLENDCHK1 As String = "LENDCHK1"

  ''' <summary>LTW対象項目名(LENDCHK2TITLE_NM)</summary>
  Public Const itmLENDCHK2TITLE_NM As String = "LENDCHK2TITLE_NM"

  ''' <summary>LTW対象項目名(LENDCHK2TITLE_RNM)</summary>
  Public Const itmLENDCHK2TITLE_RNM As String = "LENDCHK2TITLE_RNM"

  ''' <summary>LTW対象項目名(LENDCHK2)</summary>
  Public Const itmLENDCHK2 As String = "LENDCHK2"

  ''' <summary>LTW対象項目名(LASTUPDUSER_CD)</summary>
  Public Const itmLASTUPDUSER_CD As String = "LASTUPDUSER_CD"

  ''' <summary>LTW対象項目名(LASTUPD_DT)</summary>
  Public Const itmLASTUPD_DT As String = "LASTUPD_DT"

  '↓↓↓更新用パラメータ↓↓↓

  ''' <summary>パラメータ名(HOST_NM)</summary>
  Public Const prmHOST_NM As String = "@HOST_NM"

  ''' <summary>パラメータ名(PRT_ID)</summary>
  Public Const prmPRT_ID As String = "@PRT_ID"

  ''' <summary>パラメータ名(SORTKEY1)</summary>
  Public Const prmSORTKEY1 As String = "@SORTKEY1"

  ''' <summary>パラメータ名(GROOPKEY1)</summary>
  Public Const prmGROOPKEY1 As String = "@GROOPKEY1"

  ''' <summary>パラメータ名(GROOPKEY2)</summary>
  Public Const prmGROOPKEY2 As String = "@GROOPKEY2"

  ''' <summary>パラメータ名(GROOPKEY3)</summary>
  Public Const prmGROOPKEY3 As String = "@GROOPKEY3"

  ''' <summary>パラメータ名(URGED_NM)</summary>
  Public Const prmURGED_NM As String = "@URGED_NM"

  ''' <summary>パラメータ名(MNGITEM_CD)</summary>
  Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"

  ''' <summary>パラメータ名(MNGITEM_NM)</summary>
  Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"

  ''' <summary>パラメータ名(MNGITEM_RNM)</summary>
  Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"

  ''' <summary>パラメータ名(MNGITEM_DSPORDER)</summary>
  Public Const prmMNGITEM_DSPORDER As String = "@MNGITEM_DSPORDER"

  ''' <summary>パラメータ名(PATIENT_NO)</summary>
  Public Const prmPATIENT_NO As String = "@PATIENT_NO"

  ''' <summary>パラメータ名(BYOREKI_NO)</summary>
  Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"

  ''' <summary>パラメータ名(PATIENT_NM)</summary>
  Public Const prmPATIENT_NM As String = "@PATIENT_NM"

  ''' <summary>パラメータ名(PATIENT_KNM)</summary>
  Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"

  ''' <summary>パラメータ名(GENDER_CD)</summary>
  Public Const prmGENDER_CD As String = "@GENDER_CD"

  ''' <summary>パラメータ名(GENDER_NM)</summary>
  Public Const prmGENDER_NM As String = "@GENDER_NM"

  ''' <summary>パラメータ名(DIV1TITLE)</summary>
  Public Const prmDIV1TITLE As String = "@DIV1TITLE"

  ''' <summary>パラメータ名(DIV1TITLE_RNM)</summary>
  Public Const prmDIV1TITLE_RNM As String = "@DIV1TITLE_RNM"

  ''' <summary>パラメータ名(DIV1_CD)</summary>
  Public Const prmDIV1_CD As String = "@DIV1_CD"

  ''' <summary>パラメータ名(DIV1_NM)</summary>
  Public Const prmDIV1_NM As String = "@DIV1_NM"

  ''' <summary>パラメータ名(DIV1_RNM)</summary>
  Public Const prmDIV1_RNM As String = "@DIV1_RNM"

  ''' <summary>パラメータ名(DIV1_DSPORDER)</summary>
  Public Const prmDIV1_DSPORDER As String = "@DIV1_DSPORDER"

  ''' <summary>パラメータ名(DIV2TITLE)</summary>
  Public Const prmDIV2TITLE As String = "@DIV2TITLE"

  ''' <summary>パラメータ名(DIV2TITLE_RNM)</summary>
  Public Const prmDIV2TITLE_RNM As String = "@DIV2TITLE_RNM"

  ''' <summary>パラメータ名(DIV2_CD)</summary>
  Public Const prmDIV2_CD As String = "@DIV2_CD"

  ''' <summary>パラメータ名(DIV2_NM)</summary>
  Public Const prmDIV2_NM As String = "@DIV2_NM"

  ''' <summary>パラメータ名(DIV2_RNM)</summary>
  Public Const prmDIV2_RNM As String = "@DIV2_RNM"

  ''' <summary>パラメータ名(DIV2_DSPORDER)</summary>
  Public Const prmDIV2_DSPORDER As String = "@DIV2_DSPORDER"

  ''' <summary>パラメータ名(DATE1TITLE)</summary>
  Public Const prmDATE1TITLE As String = "@DATE1TITLE"

  ''' <summary>パラメータ名(DATE1TITLE_RNM)</summary>
  Public Const prmDATE1TITLE_RNM As String = "@DATE1TITLE_RNM"

  ''' <summary>パラメータ名(DATE1)</summary>
  Public Const prmDATE1 As String = "@DATE1"

  ''' <summary>パラメータ名(DATE2TITLE)</summary>
  Public Const prmDATE2TITLE As String = "@DATE2TITLE"

  ''' <summary>パラメータ名(DATE2TITLE_RNM)</summary>
  Public Const prmDATE2TITLE_RNM As String = "@DATE2TITLE_RNM"

  ''' <summary>パラメータ名(DATE2)</summary>
  Public Const prmDATE2 As String = "@DATE2"

  ''' <summary>パラメータ名(DOCTOR_CD)</summary>
  Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"

  ''' <summary>パラメータ名(DOC_STAFF_NM)</summary>
  Public Const prmDOC_STAFF_NM As String = "@DOC_STAFF_NM"

  ''' <summary>パラメータ名(DOC_DSPORDER)</summary>
  Public Const prmDOC_DSPORDER As String = "@DOC_DSPORDER"

  ''' <summary>パラメータ名(FIRSTRECEIVING_DT)</summary>
  Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"

  ''' <summary>パラメータ名(LASTRECEIVING_DT)</summary>
  Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"

  ''' <summary>パラメータ名(RECIPIENT_CD)</summary>
  Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"

  ''' <summary>パラメータ名(REP_STAFF_NM)</summary>
  Public Const prmREP_STAFF_NM As String = "@REP_STAFF_NM"

  ''' <summary>パラメータ名(REP_DSPORDER)</summary>
  Public Const prmREP_DSPORDER As String = "@REP_DSPORDER"

  ''' <summary>パラメータ名(MNGSTATUS_CD)</summary>
  Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"

  ''' <summary>パラメータ名(MNGSTATUS_NM)</summary>
  Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"

  ''' <summary>パラメータ名(MNGSTATUS_RNM)</summary>
  Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"

  ''' <summary>パラメータ名(STATUS_DSPORDER)</summary>
  Public Const prmSTATUS_DSPORDER As String = "@STATUS_DSPORDER"

  ''' <summary>パラメータ名(KEEPLCT_CD)</summary>
  Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"

  ''' <summary>パラメータ名(KEEPLCT_NM)</summary>
  Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"

  ''' <summary>パラメータ名(KEEPLCT_RNM)</summary>
  Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"

  ''' <summary>パラメータ名(KEEPLCT_DSPORDER)</summary>
  Public Const prmKEEPLCT_DSPORDER As String = "@KEEPLCT_DSPORDER"

  ''' <summary>パラメータ名(VOLUMEKEY)</summary>
  Public Const prmVOLUMEKEY As String = "@VOLUMEKEY"

  ''' <summary>パラメータ名(VOLUMEKEY_PARENT)</summary>
  Public Const prmVOLUMEKEY_PARENT As String = "@VOLUMEKEY_PARENT"

  ''' <summary>パラメータ名(MNGITEMCMB1TITLE)</summary>
  Public Const prmMNGITEMCMB1TITLE As String = "@MNGITEMCMB1TITLE"

  ''' <summary>パラメータ名(MNGITEMCMB1TITLE_RNM)</summary>
  Public Const prmMNGITEMCMB1TITLE_RNM As String = "@MNGITEMCMB1TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMCMB1)</summary>
  Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"

  ''' <summary>パラメータ名(MNGITEMCMB1_NM)</summary>
  Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"

  ''' <summary>パラメータ名(MNGITEMCMB1_RNM)</summary>
  Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"

  ''' <summary>パラメータ名(MNGITEMCMB1_DSPORDER)</summary>
  Public Const prmMNGITEMCMB1_DSPORDER As String = "@MNGITEMCMB1_DSPORDER"

  ''' <summary>パラメータ名(MNGITEMCMB2TITLE)</summary>
  Public Const prmMNGITEMCMB2TITLE As String = "@MNGITEMCMB2TITLE"

  ''' <summary>パラメータ名(MNGITEMCMB2TITLE_RNM)</summary>
  Public Const prmMNGITEMCMB2TITLE_RNM As String = "@MNGITEMCMB2TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMCMB2)</summary>
  Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"

  ''' <summary>パラメータ名(MNGITEMCMB2_NM)</summary>
  Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"

  ''' <summary>パラメータ名(MNGITEMCMB2_RNM)</summary>
  Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"

  ''' <summary>パラメータ名(MNGITEMCMB2_DSPORDER)</summary>
  Public Const prmMNGITEMCMB2_DSPORDER As String = "@MNGITEMCMB2_DSPORDER"

  ''' <summary>パラメータ名(MNGITEMTEXT1)</summary>
  Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"

  ''' <summary>パラメータ名(MNGITEMTEXT1TITLE)</summary>
  Public Const prmMNGITEMTEXT1TITLE As String = "@MNGITEMTEXT1TITLE"

  ''' <summary>パラメータ名(MNGITEMTEXT1TITLE_RNM)</summary>
  Public Const prmMNGITEMTEXT1TITLE_RNM As String = "@MNGITEMTEXT1TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMTEXT2)</summary>
  Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"

  ''' <summary>パラメータ名(MNGITEMTEXT2TITLE)</summary>
  Public Const prmMNGITEMTEXT2TITLE As String = "@MNGITEMTEXT2TITLE"

  ''' <summary>パラメータ名(MNGITEMTEXT2TITLE_RNM)</summary>
  Public Const prmMNGITEMTEXT2TITLE_RNM As String = "@MNGITEMTEXT2TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMCHK1TITLE)</summary>
  Public Const prmMNGITEMCHK1TITLE As String = "@MNGITEMCHK1TITLE"

  ''' <summary>パラメータ名(MNGITEMCHK1TITLE_RNM)</summary>
  Public Const prmMNGITEMCHK1TITLE_RNM As String = "@MNGITEMCHK1TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMCHK1TITLE1)</summary>
  Public Const prmMNGITEMCHK1TITLE1 As String = "@MNGITEMCHK1TITLE1"

  ''' <summary>パラメータ名(MNGITEMCHK1)</summary>
  Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"

  ''' <summary>パラメータ名(MNGITEMCHK2TITLE)</summary>
  Public Const prmMNGITEMCHK2TITLE As String = "@MNGITEMCHK2TITLE"

  ''' <summary>パラメータ名(MNGITEMCHK2TITLE_RNM)</summary>
  Public Const prmMNGITEMCHK2TITLE_RNM As String = "@MNGITEMCHK2TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMCHK2TITLE1)</summary>
  Public Const prmMNGITEMCHK2TITLE1 As String = "@MNGITEMCHK2TITLE1"

  ''' <summary>パラメータ名(MNGITEMCHK2)</summary>
  Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"

  ''' <summary>パラメータ名(MNGITEMCHK3TITLE)</summary>
  Public Const prmMNGITEMCHK3TITLE As String = "@MNGITEMCHK3TITLE"

  ''' <summary>パラメータ名(MNGITEMCHK3TITLE_RNM)</summary>
  Public Const prmMNGITEMCHK3TITLE_RNM As String = "@MNGITEMCHK3TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMCHK3TITLE1)</summary>
  Public Const prmMNGITEMCHK3TITLE1 As String = "@MNGITEMCHK3TITLE1"

  ''' <summary>パラメータ名(MNGITEMCHK3)</summary>
  Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"

  ''' <summary>パラメータ名(MNGITEMCHK4TITLE)</summary>
  Public Const prmMNGITEMCHK4TITLE As String = "@MNGITEMCHK4TITLE"

  ''' <summary>パラメータ名(MNGITEMCHK4TITLE_RNM)</summary>
  Public Const prmMNGITEMCHK4TITLE_RNM As String = "@MNGITEMCHK4TITLE_RNM"

  ''' <summary>パラメータ名(MNGITEMCHK4TITLE1)</summary>
  Public Const prmMNGITEMCHK4TITLE1 As String = "@MNGITEMCHK4TITLE1"

  ''' <summary>パラメータ名(MNGITEMCHK4)</summary>
  Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"

  ''' <summary>パラメータ名(REMARKS)</summary>
  Public Const prmREMARKS As String = "@REMARKS"

  ''' <summary>パラメータ名(SLIP_CD)</summary>
  Public Const prmSLIP_CD As String = "@SLIP_CD"

  ''' <summary>パラメータ名(LENDAIM_CD)</summary>
  Public Const prmLENDAIM_CD As String = "@LENDAIM_CD"

  ''' <summary>パラメータ名(LENDAIM_NM)</summary>
  Public Const prmLENDAIM_NM As String = "@LENDAIM_NM"

  ''' <summary>パラメータ名(LENDAIM_RNM)</summary>
  Public Const prmLENDAIM_RNM As String = "@LENDAIM_RNM"

  ''' <summary>パラメータ名(LENDAIM_DSPORDER)</summary>
  Public Const prmLENDAIM_DSPORDER As String = "@LENDAIM_DSPORDER"

  ''' <summary>パラメータ名(LCT_CD)</summary>
  Public Const prmLCT_CD As String = "@LCT_CD"

  ''' <summary>パラメータ名(LCT_NM)</summary>
  Public Const prmLCT_NM As String = "@LCT_NM"

  ''' <summary>パラメータ名(LCT_DSPORDER)</summary>
  Public Const prmLCT_DSPORDER As String = "@LCT_DSPORDER"

  ''' <summary>パラメータ名(ISSUE_DT)</summary>
  Public Const prmISSUE_DT As String = "@ISSUE_DT"

  ''' <summary>パラメータ名(EXPECTBACK_DT)</summary>
  Public Const prmEXPECTBACK_DT As String = "@EXPECTBACK_DT"

  ''' <summary>パラメータ名(URGEDBACK_DT)</summary>
  Public Const prmURGEDBACK_DT As String = "@URGEDBACK_DT"

  ''' <summary>パラメータ名(BORROWER_CD)</summary>
  Public Const prmBORROWER_CD As String = "@BORROWER_CD"

  ''' <summary>パラメータ名(BORROWER_NM)</summary>
  Public Const prmBORROWER_NM As String = "@BORROWER_NM"

  ''' <summary>パラメータ名(BORROWER_DSPORDER)</summary>
  Public Const prmBORROWER_DSPORDER As String = "@BORROWER_DSPORDER"

  ''' <summary>パラメータ名(BORROWER_DIV_CD)</summary>
  Public Const prmBORROWER_DIV_CD As String = "@BORROWER_DIV_CD"

  ''' <summary>パラメータ名(BORROWER_DIV_NM)</summary>
  Public Const prmBORROWER_DIV_NM As String = "@BORROWER_DIV_NM"

  ''' <summary>パラメータ名(BORROWER_DIV_RNM)</summary>
  Public Const prmBORROWER_DIV_RNM As String = "@BORROWER_DIV_RNM"

  ''' <summary>パラメータ名(BORROWER_DIV_DSPORDER)</summary>
  Public Const prmBORROWER_DIV_DSPORDER As String = "@BORROWER_DIV_DSPORDER"

  ''' <summary>パラメータ名(TAKER_CD)</summary>
  Public Const prmTAKER_CD As String = "@TAKER_CD"

  ''' <summary>パラメータ名(TAKER_NM)</summary>
  Public Const prmTAKER_NM As String = "@TAKER_NM"

  ''' <summary>パラメータ名(TAKER_DSPORDER)</summary>
  Public Const prmTAKER_DSPORDER As String = "@TAKER_DSPORDER"

  ''' <summary>パラメータ名(TAKER_DIV_CD)</summary>
  Public Const prmTAKER_DIV_CD As String = "@TAKER_DIV_CD"

  ''' <summary>パラメータ名(TAKER_DIV_NM)</summary>
  Public Const prmTAKER_DIV_NM As String = "@TAKER_DIV_NM"

  ''' <summary>パラメータ名(TAKER_DIV_RNM)</summary>
  Public Const prmTAKER_DIV_RNM As String = "@TAKER_DIV_RNM"

  ''' <summary>パラメータ名(TAKER_DIV_DSPORDER)</summary>
  Public Const prmTAKER_DIV_DSPORDER As String = "@TAKER_DIV_DSPORDER"

  ''' <summary>パラメータ名(LENDCLERK_CD)</summary>
  Public Const prmLENDCLERK_CD As String = "@LENDCLERK_CD"

  ''' <summary>パラメータ名(LENDCLERK_NM)</summary>
  Public Const prmLENDCLERK_NM As String = "@LENDCLERK_NM"

  ''' <summary>パラメータ名(LENDCLERK_DSPORDER)</summary>
  Public Const prmLENDCLERK_DSPORDER As String = "@LENDCLERK_DSPORDER"

  ''' <summary>パラメータ名(LEND_REMARKS)</summary>
  Public Const prmLEND_REMARKS As String = "@LEND_REMARKS"

  ''' <summary>パラメータ名(LENDCMB1TITLE_NM)</summary>
  Public Const prmLENDCMB1TITLE_NM As String = "@LENDCMB1TITLE_NM"

  ''' <summary>パラメータ名(LENDCMB1TITLE_RNM)</summary>
  Public Const prmLENDCMB1TITLE_RNM As String = "@LENDCMB1TITLE_RNM"

  ''' <summary>パラメータ名(LENDCMB1_CD)</summary>
  Public Const prmLENDCMB1_CD As String = "@LENDCMB1_CD"

  ''' <summary>パラメータ名(LENDCMB1_NM)</summary>
  Public Const prmLENDCMB1_NM As String = "@LENDCMB1_NM"

  ''' <summary>パラメータ名(LENDCMB1_RNM)</summary>
  Public Const prmLENDCMB1_RNM As String = "@LENDCMB1_RNM"

  ''' <summary>パラメータ名(LENDCMB1_DSPORDER)</summary>
  Public Const prmLENDCMB1_DSPORDER As String = "@LENDCMB1_DSPORDER"

  ''' <summary>パラメータ名(LENDCMB2TITLE_NM)</summary>
  Public Const prmLENDCMB2TITLE_NM As String = "@LENDCMB2TITLE_NM"

  ''' <summary>パラメータ名(LENDCMB2TITLE_RNM)</summary>
  Public Const prmLENDCMB2TITLE_RNM As String = "@LENDCMB2TITLE_RNM"

  ''' <summary>パラメータ名(LENDCMB2_CD)</summary>
  Public Const prmLENDCMB2_CD As String = "@LENDCMB2_CD"

  ''' <summary>パラメータ名(LENDCMB2_NM)</summary>
  Public Const prmLENDCMB2_NM As String = "@LENDCMB2_NM"

  ''' <summary>パラメータ名(LENDCMB2_RNM)</summary>
  Public Const prmLENDCMB2_RNM As String = "@LENDCMB2_RNM"

  ''' <summary>パラメータ名(LENDCMB2_DSPORDER)</summary>
  Public Const prmLENDCMB2_DSPORDER As String = "@LENDCMB2_DSPORDER"

  ''' <summary>パラメータ名(LENDTEXT1TITLE_NM)</summary>
  Public Const prmLENDTEXT1TITLE_NM As String = "@LENDTEXT1TITLE_NM"

  ''' <summary>パラメータ名(LENDTEXT1TITLE_RNM)</summary>
  Public Const prmLENDTEXT1TITLE_RNM As String = "@LENDTEXT1TITLE_RNM"

  ''' <summary>パラメータ名(LENDTEXT1)</summary>
  Public Const prmLENDTEXT1 As String = "@LENDTEXT1"

  ''' <summary>パラメータ名(LENDTEXT2TITLE_NM)</summary>
  Public Const prmLENDTEXT2TITLE_NM As String = "@LENDTEXT2TITLE_NM"

  ''' <summary>パラメータ名(LENDTEXT2TITLE_RNM)</summary>
  Public Const prmLENDTEXT2TITLE_RNM As String = "@LENDTEXT2TITLE_RNM"

  ''' <summary>パラメータ名(LENDTEXT2)</summary>
  Public Const prmLENDTEXT2 As String = "@LENDTEXT2"

  ''' <summary>パラメータ名(LENDCHK1TITLE_NM)</summary>
  Public Const prmLENDCHK1TITLE_NM As String = "@LENDCHK1TITLE_NM"

  ''' <summary>パラメータ名(LENDCHK1TITLE_RNM)</summary>
  Public Const prmLENDCHK1TITLE_RNM As String = "@LENDCHK1TITLE_RNM"

  ''' <summary>パラメータ名(LENDCHK1)</summary>
  Public Const prmLENDCHK1 As String = "@LENDCHK1"

  ''' <summary>パラメータ名(LENDCHK2TITLE_NM)</summary>
  Public Const prmLENDCHK2TITLE_NM As String = "@LENDCHK2TITLE_NM"

  ''' <summary>パラメータ名(LENDCHK2TITLE_RNM)</summary>
  Public Const prmLENDCHK2TITLE_RNM As String = "@LENDCHK2TITLE_RNM"

  ''' <summary>パラメータ名(LENDCHK2)</summary>
  Public Const prmLENDCHK2 As String = "@LENDCHK2"

  ''' <summary>パラメータ名(LASTUPDUSER_CD)</summary>
  Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"

  ''' <summary>パラメータ名(LASTUPD_DT)</summary>
  Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

  ''' <summary>挿入クエリ(LTW_URGEDBACK_LIST_WORK)</summary>
  Public Const sqlIns_LTW_URGEDBACK_LIST_work As String = _
    "INSERT INTO LTW_URGEDBACK_LIST_WORK(" _
    & "HOST_NM," _
    & "PRT_ID," _
    & "SORTKEY1," _
    & "GROOPKEY1," _
    & "GROOPKEY2," _
    & "GROOPKEY3," _
    & "URGED_NM," _
    & "MNGITEM_CD," _
    & "MNGITEM_NM," _
    & "MNGITEM_RNM," _
    & "MNGITEM_DSPORDER," _
    & "PATIENT_NO," _
    & "BYOREKI_NO," _
    & "PATIENT_NM," _
    & "PATIENT_KNM," _
    & "GENDER_CD," _
    & "GENDER_NM," _
    & "DIV1TITLE," _
    & "DIV1TITLE_RNM," _
    & "DIV1_CD," _
    & "DIV1_NM," _
    & "DIV1_RNM," _
    & "DIV1_DSPORDER," _
    & "DIV2TITLE," _
    & "DIV2TITLE_RNM," _
    & "DIV2_CD," _
    & "DIV2_NM," _
    & "DIV2_RNM," _
    & "DIV2_DSPORDER," _
    & "DATE1TITLE," _
    & "DATE1TITLE_RNM," _
    & "DATE1," _
    & "DATE2TITLE," _
    & "DATE2TITLE_RNM," _
    & "DATE2," _
    & "DOCTOR_CD," _
    & "DOCTOR_NM," _
    & "DOCTOR_DSPORDER," _
    & "FIRSTRECEIVING_DT," _
    & "LASTRECEIVING_DT," _
    & "RECIPIENT_CD," _
    & "RECIPIENT_NM," _
    & "RECIPIENT_DSPORDER," _
    & "MNGSTATUS_CD," _
    & "MNGSTATUS_NM," _
    & "MNGSTATUS_RNM," _
    & "MNGSTATUS_DSPORDER," _
    & "KEEPLCT_CD," _
    & "KEEPLCT_NM," _
    & "KEEPLCT_RNM," _
    & "KEEPLCT_DSPORDER," _
    & "VOLUMEKEY," _
    & "VOLUMEKEY_NM," _
    & "MNGITEMCMB1TITLE," _
    & "MNGITEMCMB1TITLE_RNM," _
    & "MNGITEMCMB1_CD," _
    & "MNGITEMCMB1_NM," _
    & "MNGITEMCMB1_RNM," _
    & "MNGITEMCMB1_DSPORDER," _
    & "MNGITEMCMB2TITLE," _
    & "MNGITEMCMB2TITLE_RNM," _
    & "MNGITEMCMB2_CD," _
    & "MNGITEMCMB2_NM," _
    & "MNGITEMCMB2_RNM," _
    & "MNGITEMCMB2_DSPORDER," _
    & "MNGITEMTEXT1," _
    & "MNGITEMTEXT1TITLE," _
    & "MNGITEMTEXT1TITLE_RNM," _
    & "MNGITEMTEXT2," _
    & "MNGITEMTEXT2TITLE," _
    & "MNGITEMTEXT2TITLE_RNM," _
    & "MNGITEMCHK1TITLE," _
    & "MNGITEMCHK1TITLE_RNM," _
    & "MNGITEMCHK1TITLE1," _
    & "MNGITEMCHK1," _
    & "MNGITEMCHK2TITLE," _
    & "MNGITEMCHK2TITLE_RNM," _
    & "MNGITEMCHK2TITLE1," _
    & "MNGITEMCHK2," _
    & "MNGITEMCHK3TITLE," _
    & "MNGITEMCHK3TITLE_RNM," _
    & "MNGITEMCHK3TITLE1," _
    & "MNGITEMCHK3," _
    & "MNGITEMCHK4TITLE," _
    & "MNGITEMCHK4TITLE_RNM," _
    & "MNGITEMCHK4TITLE1," _
    & "MNGITEMCHK4," _
    & "REMARKS," _
    & "SLIP_CD," _
    & "LENDAIM_CD," _
    & "LENDAIM_NM," _
    & "LENDAIM_RNM," _
    & "LENDAIM_DSPORDER," _
    & "LCT_CD," _
    & "LCT_NM," _
    & "LCT_DSPORDER," _
    & "ISSUE_DT," _
    & "EXPECTBACK_DT," _
    & "URGEDBACK_DT," _
    & "BORROWER_CD," _
    & "BORROWER_NM," _
    & "BORROWER_DSPORDER," _
    & "BORROWER_DIV_CD," _
    & "BORROWER_DIV_NM," _
    & "BORROWER_DIV_RNM," _
    & "BORROWER_DIV_DSPORDER," _
    & "TAKER_CD," _
    & "TAKER_NM," _
    & "TAKER_DSPORDER," _
    & "TAKER_DIV_CD," _
    & "TAKER_DIV_NM," _
    & "TAKER_DIV_RNM," _
    & "TAKER_DIV_DSPORDER," _
    & "LENDCLERK_CD," _
    & "LENDCLERK_NM," _
    & "LENDCLERK_DSPORDER," _
    & "LEND_REMARKS," _
    & "LENDCMB1TITLE_NM," _
    & "LENDCMB1TITLE_RNM," _
    & "LENDCMB1_CD," _
    & "LENDCMB1_NM," _
    & "LENDCMB1_RNM," _
    & "LENDCMB1_DSPORDER," _
    & "LENDCMB2TITLE_NM," _
    & "LENDCMB2TITLE_RNM," _
    & "LENDCMB2_CD," _
    & "LENDCMB2_NM," _
    & "LENDCMB2_RNM," _
    & "LENDCMB2_DSPORDER," _
    & "LENDTEXT1TITLE_NM," _
    & "LENDTEXT1TITLE_RNM," _
    & "LENDTEXT1," _
    & "LENDTEXT2TITLE_NM," _
    & "LENDTEXT2TITLE_RNM," _
    & "LENDTEXT2," _
    & "LENDCHK1TITLE_NM," _
    & "LENDCHK1TITLE_RNM," _
    & "LENDCHK1," _
    & "LENDCHK2TITLE_NM," _
    & "LENDCHK2TITLE_RNM," _
    & "LENDCHK2," _
    & "LASTUPDUSER_CD," _
    & "LASTUPD_DT )" _
    & "VALUES(" _
    & "@HOST_NM," _
    & "@PRT_ID," _
    & "@SORTKEY1," _
    & "@GROOPKEY1," _
    & "@GROOPKEY2," _
    & "@GROOPKEY3," _
    & "@URGED_NM," _
    & "@MNGITEM_CD," _
    & "@MNGITEM_NM," _
    & "@MNGITEM_RNM," _
    & "@MNGITEM_DSPORDER," _
    & "@PATIENT_NO," _
    & "@BYOREKI_NO," _
    & "@PATIENT_NM," _
    & "@PATIENT_KNM," _
    & "@GENDER_CD," _
    & "@GENDER_NM," _
    & "@DIV1TITLE," _
    & "@DIV1TITLE_RNM," _
    & "@DIV1_CD," _
    & "@DIV1_NM," _
    & "@DIV1_RNM," _
    & "@DIV1_DSPORDER," _
    & "@DIV2TITLE," _
    & "@DIV2TITLE_RNM," _
    & "@DIV2_CD," _
    & "@DIV2_NM," _
    & "@DIV2_RNM," _
    & "@DIV2_DSPORDER," _
    & "@DATE1TITLE," _
    & "@DATE1TITLE_RNM," _
    & "@DATE1," _
    & "@DATE2TITLE," _
    & "@DATE2TITLE_RNM," _
    & "@DATE2," _
    & "@DOCTOR_CD," _
    & "@DOC_STAFF_NM," _
    & "@DOC_DSPORDER," _
    & "@FIRSTRECEIVING_DT," _
    & "@LASTRECEIVING_DT," _
    & "@RECIPIENT_CD," _
    & "@REP_STAFF_NM," _
    & "@REP_DSPORDER," _
    & "@MNGSTATUS_CD," _
    & "@MNGSTATUS_NM," _
    & "@MNGSTATUS_RNM," _
    & "@STATUS_DSPORDER," _
    & "@KEEPLCT_CD," _
    & "@KEEPLCT_NM," _
    & "@KEEPLCT_RNM," _
    & "@KEEPLCT_DSPORDER," _
    & "@VOLUMEKEY," _
    & "@VOLUMEKEY_PARENT," _
    & "@MNGITEMCMB1TITLE," _
    & "@MNGITEMCMB1TITLE_RNM," _
    & "@MNGITEMCMB1," _
    & "@MNGITEMCMB1_NM," _
    & "@MNGITEMCMB1_RNM," _
    & "@MNGITEMCMB1_DSPORDER," _
    & "@MNGITEMCMB2TITLE," _
    & "@MNGITEMCMB2TITLE_RNM," _
    & "@MNGITEMCMB2," _
    & "@MNGITEMCMB2_NM," _
    & "@MNGITEMCMB2_RNM," _
    & "@MNGITEMCMB2_DSPORDER," _
    & "@MNGITEMTEXT1," _
    & "@MNGITEMTEXT1TITLE," _
    & "@MNGITEMTEXT1TITLE_RNM," _
    & "@MNGITEMTEXT2," _
    & "@MNGITEMTEXT2TITLE," _
    & "@MNGITEMTEXT2TITLE_RNM," _
    & "@MNGITEMCHK1TITLE," _
    & "@MNGITEMCHK1TITLE_RNM," _
    & "@MNGITEMCHK1TITLE1," _
    & "@MNGITEMCHK1," _
    & "@MNGITEMCHK2TITLE," _
    & "@MNGITEMCHK2TITLE_RNM," _
    & "@MNGITEMCHK2TITLE1," _
    & "@MNGITEMCHK2," _
    & "@MNGITEMCHK3TITLE," _
    & "@MNGITEMCHK3TITLE_RNM," _
    & "@MNGITEMCHK3TITLE1," _
    & "@MNGITEMCHK3," _
    & "@MNGITEMCHK4TITLE," _
    & "@MNGITEMCHK4TITLE_RNM," _
    & "@MNGITEMCHK4TITLE1," _
    & "@MNGITEMCHK4," _
    & "@REMARKS," _
    & "@SLIP_CD," _
    & "@LENDAIM_CD," _
    & "@LENDAIM_NM," _
    & "@LENDAIM_RNM," _
    & "@LENDAIM_DSPORDER," _
    & "@LCT_CD," _
    & "@LCT_NM," _
    & "@LCT_DSPORDER," _
    & "@ISSUE_DT," _
    & "@EXPECTBACK_DT," _
    & "@URGEDBACK_DT," _
    & "@BORROWER_CD," _
    & "@BORROWER_NM," _
    & "@BORROWER_DSPORDER," _
    & "@BORROWER_DIV_CD," _
    & "@BORROWER_DIV_NM," _
    & "@BORROWER_DIV_RNM," _
    & "@BORROWER_DIV_DSPORDER," _
    & "@TAKER_CD," _
    & "@TAKER_NM," _
    & "@TAKER_DSPORDER," _
    & "@TAKER_DIV_CD," _
    & "@TAKER_DIV_NM," _
    & "@TAKER_DIV_RNM," _
    & "@TAKER_DIV_DSPORDER," _
    & "@LENDCLERK_CD," _
    & "@LENDCLERK_NM," _
    & "@LENDCLERK_DSPORDER," _
    & "@LEND_REMARKS," _
    & "@LENDCMB1TITLE_NM," _
    & "@LENDCMB1TITLE_RNM," _
    & "@LENDCMB1_CD," _
    & "@LENDCMB1_NM," _
    & "@LENDCMB1_RNM," _
    & "@LENDCMB1_DSPORDER," _
    & "@LENDCMB2TITLE_NM," _
    & "@LENDCMB2TITLE_RNM," _
    & "@LENDCMB2_CD," _
    & "@LENDCMB2_NM," _
    & "@LENDCMB2_RNM," _
    & "@LENDCMB2_DSPORDER," _
    & "@LENDTEXT1TITLE_NM," _
    & "@LENDTEXT1TITLE_RNM," _
    & "@LENDTEXT1," _
    & "@LENDTEXT2TITLE_NM," _
    & "@LENDTEXT2TITLE_RNM," _
    & "@LENDTEXT2," _
    & "@LENDCHK1TITLE_NM," _
    & "@LENDCHK1TITLE_RNM," _
    & "@LENDCHK1," _
    & "@LENDCHK2TITLE_NM," _
    & "@LENDCHK2TITLE_RNM," _
    & "@LENDCHK2," _
    & "@LASTUPDUSER_CD," _
    & "@LASTUPD_DT)"


  ''' <summary>削除クエリ(LTW_URGEDBACK_LIST_WORK)</summary>
  Public Const sqlDel_LTA_URGEDBACK_LIST_WORK As String = _
    "DELETE FROM LTW_URGEDBACK_LIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID"

End Class

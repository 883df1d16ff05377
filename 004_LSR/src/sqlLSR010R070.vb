''' <summary>
''' 患者管理項目一覧Work
''' </summary>
Public NotInheritable Class sqlLSR010R070

#Region "Const文"

#Region "プロパティに対応したパラメータ"
    '' <summary>パラメータ：コンピュータ名</summary>
    Public Const prmHOST_NM As String = "@HOST_NM"
    '' <summary>パラメータ：PRT_ID</summary>
    Public Const prmPRT_ID As String = "@PRT_ID"
    '' <summary>パラメータ：SORTKEY1</summary>
    Public Const prmSORTKEY1 As String = "@SORTKEY1"
    '' <summary>パラメータ：患者ID番号</summary>
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    '' <summary>パラメータ：病歴番号</summary>
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    '' <summary>パラメータ：患者名</summary>
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    '' <summary>パラメータ：患者名ふりがな</summary>
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
    '' <summary>パラメータ：性別コード</summary>
    Public Const prmGENDER_CD As String = "@GENDER_CD"
    '' <summary>パラメータ：性別名称</summary>
    Public Const prmGENDER_NM As String = "@GENDER_NM"
    '' <summary>パラメータ：生年月日</summary>
    Public Const prmBIRTH_DT As String = "@BIRTH_DT"
    '' <summary>パラメータ：初診日</summary>
    Public Const prmFIRSTHSPVST_DT As String = "@FIRSTHSPVST_DT"
    '' <summary>パラメータ：最終来院日</summary>
    Public Const prmLASTHSPVST_DT As String = "@LASTHSPVST_DT"
    '' <summary>パラメータ：最終退院日</summary>
    Public Const prmLASTLEFTHSP_DT As String = "@LASTLEFTHSP_DT"
    '' <summary>パラメータ：備考</summary>
    Public Const prmPATIENT_REMARKS As String = "@PATIENT_REMARKS"
    '' <summary>パラメータ：管理項目コード</summary>
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    '' <summary>パラメータ：管理項目名称</summary>
    Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
    '' <summary>パラメータ：管理項目略称</summary>
    Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"
    '' <summary>パラメータ：管理項目表示順</summary>
    Public Const prmMNGITEM_DSPORDER As String = "@MNGITEM_DSPORDER"
    '' <summary>パラメータ：区分1コード</summary>
    Public Const prmDIV1_CD As String = "@DIV1_CD"
    '' <summary>パラメータ：区分1の名称</summary>
    Public Const prmDIV1_NM As String = "@DIV1_NM"
    '' <summary>パラメータ：区分1略称</summary>
    Public Const prmDIV1_RNM As String = "@DIV1_RNM"
    '' <summary>パラメータ：区分1表示順</summary>
    Public Const prmDIV1_DSPORDER As String = "@DIV1_DSPORDER"
    '' <summary>パラメータ：区分2コード</summary>
    Public Const prmDIV2_CD As String = "@DIV2_CD"
    '' <summary>パラメータ：区分2の名称</summary>
    Public Const prmDIV2_NM As String = "@DIV2_NM"
    '' <summary>パラメータ：区分2略称</summary>
    Public Const prmDIV2_RNM As String = "@DIV2_RNM"
    '' <summary>パラメータ：区分2表示順</summary>
    Public Const prmDIV2_DSPORDER As String = "@DIV2_DSPORDER"
    '' <summary>パラメータ：日付１</summary>
    Public Const prmDATE1 As String = "@DATE1"
    '' <summary>パラメータ：日付２</summary>
    Public Const prmDATE2 As String = "@DATE2"
    '' <summary>パラメータ：初回受領日</summary>
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
    '' <summary>パラメータ：最終受領日</summary>
    Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
    '' <summary>パラメータ：受領場所コード</summary>
    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"
    '' <summary>パラメータ：受領場所名称</summary>
    Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"
    '' <summary>パラメータ：受領場所表示順</summary>
    Public Const prmRECIPIENT_DSPORDER As String = "@RECIPIENT_DSPORDER"
    '' <summary>パラメータ：管理状態マスタコード</summary>
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"
    '' <summary>パラメータ：管理状態名称</summary>
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
    '' <summary>パラメータ：管理状態略称</summary>
    Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
    '' <summary>パラメータ：管理状態表示順</summary>
    Public Const prmMNGSTATUS_DSPORDER As String = "@MNGSTATUS_DSPORDER"
    '' <summary>パラメータ：保管場所コード</summary>
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"
    '' <summary>パラメータ：保管場所名称</summary>
    Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
    '' <summary>パラメータ：保管場所略称</summary>
    Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"
    '' <summary>パラメータ：保管場所表示順</summary>
    Public Const prmKEEPLCT_DSPORDER As String = "@KEEPLCT_DSPORDER"
    '' <summary>パラメータ：担当医師コード</summary>
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"
    '' <summary>パラメータ：担当医師名称</summary>
    Public Const prmDOCTOR_NM As String = "@DOCTOR_NM"
    '' <summary>パラメータ：担当医師表示順</summary>
    Public Const prmDOCTOR_DSPORDER As String = "@DOCTOR_DSPORDER"
    '' <summary>パラメータ：管理項目コード1</summary>
    Public Const prmMNGITEMCMB1_CD As String = "@MNGITEMCMB1_CD"
    '' <summary>パラメータ：管理項目コード1名称</summary>
    Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"
    '' <summary>パラメータ：管理項目コード1略称</summary>
    Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"
    '' <summary>パラメータ：管理項目コード1表示順</summary>
    Public Const prmMNGITEMCMB1_DSPORDER As String = "@MNGITEMCMB1_DSPORDER"
    '' <summary>パラメータ：管理項目コード2</summary>
    Public Const prmMNGITEMCMB2_CD As String = "@MNGITEMCMB2_CD"
    '' <summary>パラメータ：管理項目コード2名称</summary>
    Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"
    '' <summary>パラメータ：管理項目コード2略称</summary>
    Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"
    '' <summary>パラメータ：管理項目コード2の表示順</summary>
    Public Const prmMNGITEMCMB2_DSPORDER As String = "@MNGITEMCMB2_DSPORDER"
    '' <summary>パラメータ：管理項目TEXT1</summary>
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    '' <summary>パラメータ：管理項目TEXT2</summary>
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
    '' <summary>パラメータ：管理項目CHK1</summary>
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"
    '' <summary>パラメータ：管理項目CHK2</summary>
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"
    '' <summary>パラメータ：管理項目CHK3</summary>
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"
    '' <summary>パラメータ：管理項目CHK4</summary>
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"
    '' <summary>パラメータ：冊数キー</summary>
    Public Const prmVOLUMEKEY_NM As String = "@VOLUMEKEY_NM"
    '' <summary>パラメータ：備考</summary>
    Public Const prmMNGITEM_REMARKS As String = "@MNGITEM_REMARKS"
    '' <summary>パラメータ：貸出NO</summary>
    Public Const prmSLIP_CD As String = "@SLIP_CD"
    '' <summary>パラメータ：貸出目的コード</summary>
    Public Const prmLENDAIM_CD As String = "@LENDAIM_CD"
    '' <summary>パラメータ：貸出目的名称</summary>
    Public Const prmLENDAIM_NM As String = "@LENDAIM_NM"
    '' <summary>パラメータ：貸出目的略称</summary>
    Public Const prmLENDAIM_RNM As String = "@LENDAIM_RNM"
    '' <summary>パラメータ：貸出目的表示順</summary>
    Public Const prmLENDAIM_DSPORDER As String = "@LENDAIM_DSPORDER"
    '' <summary>パラメータ：貸出先コード</summary>
    Public Const prmLCT_CD As String = "@LCT_CD"
    '' <summary>パラメータ：貸出先名称</summary>
    Public Const prmLCT_NM As String = "@LCT_NM"
    '' <summary>パラメータ：貸出先表示順</summary>
    Public Const prmLCT_DSPORDER As String = "@LCT_DSPORDER"
    '' <summary>パラメータ：貸出日</summary>
    Public Const prmISSUE_DT As String = "@ISSUE_DT"
    '' <summary>パラメータ：返却予定日</summary>
    Public Const prmEXPECTBACK_DT As String = "@EXPECTBACK_DT"
    '' <summary>パラメータ：返却督促日</summary>
    Public Const prmURGEDBACK_DT As String = "@URGEDBACK_DT"
    '' <summary>パラメータ：返却日</summary>
    Public Const prmBACK_DT As String = "@BACK_DT"
    '' <summary>パラメータ：借出者区分コード</summary>
    Public Const prmBORROWER_DIV_CD As String = "@BORROWER_DIV_CD"
    '' <summary>パラメータ：借出者区分名称</summary>
    Public Const prmBORROWER_DIV_NM As String = "@BORROWER_DIV_NM"
    '' <summary>パラメータ：借出者区分略称</summary>
    Public Const prmBORROWER_DIV_RNM As String = "@BORROWER_DIV_RNM"
    '' <summary>パラメータ：借出者区分表示順</summary>
    Public Const prmBORROWER_DIV_DSPORDER As String = "@BORROWER_DIV_DSPORDER"
    '' <summary>パラメータ：借出者コード</summary>
    Public Const prmBORROWER_CD As String = "@BORROWER_CD"
    '' <summary>パラメータ：借出者名称</summary>
    Public Const prmBORROWER_NM As String = "@BORROWER_NM"
    '' <summary>パラメータ：借出者表示順</summary>
    Public Const prmBORROWER_DSPORDER As String = "@BORROWER_DSPORDER"
    '' <summary>パラメータ：借出代行者区分コード</summary>
    Public Const prmTAKER_DIV_CD As String = "@TAKER_DIV_CD"
    '' <summary>パラメータ：借出代行者区分名称</summary>
    Public Const prmTAKER_DIV_NM As String = "@TAKER_DIV_NM"
    '' <summary>パラメータ：借出代行者区分略称</summary>
    Public Const prmTAKER_DIV_RNM As String = "@TAKER_DIV_RNM"
    '' <summary>パラメータ：借出代行者区分表示順</summary>
    Public Const prmTAKER_DIV_DSPORDER As String = "@TAKER_DIV_DSPORDER"
    '' <summary>パラメータ：借出代行者コード</summary>
    Public Const prmTAKER_CD As String = "@TAKER_CD"
    '' <summary>パラメータ：借出代行者名称</summary>
    Public Const prmTAKER_NM As String = "@TAKER_NM"
    '' <summary>パラメータ：借出代行者表示順</summary>
    Public Const prmTAKER_DSPORDER As String = "@TAKER_DSPORDER"
    '' <summary>パラメータ：貸出担当者コード</summary>
    Public Const prmLENDCLERK_CD As String = "@LENDCLERK_CD"
    '' <summary>パラメータ：貸出担当者名称</summary>
    Public Const prmLENDCLERK_NM As String = "@LENDCLERK_NM"
    '' <summary>パラメータ：貸出担当者表示順</summary>
    Public Const prmLENDCLERK_DSPORDER As String = "@LENDCLERK_DSPORDER"
    '' <summary>パラメータ：返却者コード</summary>
    Public Const prmPERSONOFBACK_CD As String = "@PERSONOFBACK_CD"
    '' <summary>パラメータ：返却者名称</summary>
    Public Const prmPERSONOFBACK_NM As String = "@PERSONOFBACK_NM"
    '' <summary>パラメータ：返却者表示順</summary>
    Public Const prmPERSONOFBACK_DSPORDER As String = "@PERSONOFBACK_DSPORDER"
    '' <summary>パラメータ：返却担当者コード</summary>
    Public Const prmBACKCLERK_CD As String = "@BACKCLERK_CD"
    '' <summary>パラメータ：返却担当者名称</summary>
    Public Const prmBACKCLERK_NM As String = "@BACKCLERK_NM"
    '' <summary>パラメータ：返却担当者表示順</summary>
    Public Const prmBACKCLERK_DSPORDER As String = "@BACKCLERK_DSPORDER"
    '' <summary>パラメータ：貸出コンボ独自項目1コード</summary>
    Public Const prmLENDCMB1_CD As String = "@LENDCMB1_CD"
    '' <summary>パラメータ：貸出コンボ独自項目1名称</summary>
    Public Const prmLENDCMB1_NM As String = "@LENDCMB1_NM"
    '' <summary>パラメータ：貸出コンボ独自項目1略称</summary>
    Public Const prmLENDCMB1_RNM As String = "@LENDCMB1_RNM"
    '' <summary>パラメータ：貸出コンボ独自項目1表示順</summary>
    Public Const prmLENDCMB1_DSPORDER As String = "@LENDCMB1_DSPORDER"
    '' <summary>パラメータ：貸出コンボ独自項目2コード</summary>
    Public Const prmLENDCMB2_CD As String = "@LENDCMB2_CD"
    '' <summary>パラメータ：貸出コンボ独自項目2名称</summary>
    Public Const prmLENDCMB2_NM As String = "@LENDCMB2_NM"
    '' <summary>パラメータ：貸出コンボ独自項目2略称</summary>
    Public Const prmLENDCMB2_RNM As String = "@LENDCMB2_RNM"
    '' <summary>パラメータ：貸出コンボ独自項目2表示順</summary>
    Public Const prmLENDCMB2_DSPORDER As String = "@LENDCMB2_DSPORDER"
    '' <summary>パラメータ：貸出独自項目TEXT1</summary>
    Public Const prmLENDTEXT1 As String = "@LENDTEXT1"
    '' <summary>パラメータ：貸出独自項目TEXT2</summary>
    Public Const prmLENDTEXT2 As String = "@LENDTEXT2"
    '' <summary>パラメータ：貸出独自項目CHK1</summary>
    Public Const prmLENDCHK1 As String = "@LENDCHK1"
    '' <summary>パラメータ：貸出独自項目CHK2</summary>
    Public Const prmLENDCHK2 As String = "@LENDCHK2"
    '' <summary>パラメータ：備考</summary>
    Public Const prmLEND_REMARKS As String = "@LEND_REMARKS"
    '' <summary>パラメータ：最終更新ユーザー</summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    '' <summary>パラメータ：最終更新日時</summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
#End Region

#Region "Work登録用"
    '''<summary>Work登録</summary>
    Public Const sqlInsWork As String = _
          "INSERT INTO LTW_MNGITEMLIST_WORK(" _
        & "HOST_NM" _
        & ",PRT_ID" _
        & ",SORTKEY1" _
        & ",PATIENT_NO" _
        & ",BYOREKI_NO" _
        & ",PATIENT_NM" _
        & ",PATIENT_KNM" _
        & ",GENDER_CD" _
        & ",GENDER_NM" _
        & ",BIRTH_DT" _
        & ",FIRSTHSPVST_DT" _
        & ",LASTHSPVST_DT" _
        & ",LASTLEFTHSP_DT" _
        & ",PATIENT_REMARKS" _
        & ",MNGITEM_CD" _
        & ",MNGITEM_NM" _
        & ",MNGITEM_RNM" _
        & ",MNGITEM_DSPORDER" _
        & ",DIV1_CD" _
        & ",DIV1_NM" _
        & ",DIV1_RNM" _
        & ",DIV1_DSPORDER" _
        & ",DIV2_CD" _
        & ",DIV2_NM" _
        & ",DIV2_RNM" _
        & ",DIV2_DSPORDER" _
        & ",DATE1" _
        & ",DATE2" _
        & ",FIRSTRECEIVING_DT" _
        & ",LASTRECEIVING_DT" _
        & ",RECIPIENT_CD" _
        & ",RECIPIENT_NM" _
        & ",RECIPIENT_DSPORDER" _
        & ",MNGSTATUS_CD" _
        & ",MNGSTATUS_NM" _
        & ",MNGSTATUS_RNM" _
        & ",MNGSTATUS_DSPORDER" _
        & ",KEEPLCT_CD" _
        & ",KEEPLCT_NM" _
        & ",KEEPLCT_RNM" _
        & ",KEEPLCT_DSPORDER" _
        & ",DOCTOR_CD" _
        & ",DOCTOR_NM" _
        & ",DOCTOR_DSPORDER" _
        & ",MNGITEMCMB1_CD" _
        & ",MNGITEMCMB1_NM" _
        & ",MNGITEMCMB1_RNM" _
        & ",MNGITEMCMB1_DSPORDER" _
        & ",MNGITEMCMB2_CD" _
        & ",MNGITEMCMB2_NM" _
        & ",MNGITEMCMB2_RNM" _
        & ",MNGITEMCMB2_DSPORDER" _
        & ",MNGITEMTEXT1" _
        & ",MNGITEMTEXT2" _
        & ",MNGITEMCHK1" _
        & ",MNGITEMCHK2" _
        & ",MNGITEMCHK3" _
        & ",MNGITEMCHK4" _
        & ",VOLUMEKEY_NM" _
        & ",MNGITEM_REMARKS" _
        & ",SLIP_CD" _
        & ",LENDAIM_CD" _
        & ",LENDAIM_NM" _
        & ",LENDAIM_RNM" _
        & ",LENDAIM_DSPORDER" _
        & ",LCT_CD" _
        & ",LCT_NM" _
        & ",LCT_DSPORDER" _
        & ",ISSUE_DT" _
        & ",EXPECTBACK_DT" _
        & ",URGEDBACK_DT" _
        & ",BACK_DT" _
        & ",BORROWER_DIV_CD" _
        & ",BORROWER_DIV_NM" _
        & ",BORROWER_DIV_RNM" _
        & ",BORROWER_DIV_DSPORDER" _
        & ",BORROWER_CD" _
        & ",BORROWER_NM" _
        & ",BORROWER_DSPORDER" _
        & ",TAKER_DIV_CD" _
        & ",TAKER_DIV_NM" _
        & ",TAKER_DIV_RNM" _
        & ",TAKER_DIV_DSPORDER" _
        & ",TAKER_CD" _
        & ",TAKER_NM" _
        & ",TAKER_DSPORDER" _
        & ",LENDCLERK_CD" _
        & ",LENDCLERK_NM" _
        & ",LENDCLERK_DSPORDER" _
        & ",PERSONOFBACK_CD" _
        & ",PERSONOFBACK_NM" _
        & ",PERSONOFBACK_DSPORDER" _
        & ",BACKCLERK_CD" _
        & ",BACKCLERK_NM" _
        & ",BACKCLERK_DSPORDER" _
        & ",LENDCMB1_CD" _
        & ",LENDCMB1_NM" _
        & ",LENDCMB1_RNM" _
        & ",LENDCMB1_DSPORDER" _
        & ",LENDCMB2_CD" _
        & ",LENDCMB2_NM" _
        & ",LENDCMB2_RNM" _
        & ",LENDCMB2_DSPORDER" _
        & ",LENDTEXT1" _
        & ",LENDTEXT2" _
        & ",LENDCHK1" _
        & ",LENDCHK2" _
        & ",LEND_REMARKS" _
        & ",LASTUPDUSER_CD" _
        & ",LASTUPD_DT" _
        & ")VALUES(" _
        & "@HOST_NM" _
        & ",@PRT_ID" _
        & ",@SORTKEY1" _
        & ",@PATIENT_NO" _
        & ",@BYOREKI_NO" _
        & ",@PATIENT_NM" _
        & ",@PATIENT_KNM" _
        & ",@GENDER_CD" _
        & ",@GENDER_NM" _
        & ",@BIRTH_DT" _
        & ",@FIRSTHSPVST_DT" _
        & ",@LASTHSPVST_DT" _
        & ",@LASTLEFTHSP_DT" _
        & ",@PATIENT_REMARKS" _
        & ",@MNGITEM_CD" _
        & ",@MNGITEM_NM" _
        & ",@MNGITEM_RNM" _
        & ",@MNGITEM_DSPORDER" _
        & ",@DIV1_CD" _
        & ",@DIV1_NM" _
        & ",@DIV1_RNM" _
        & ",@DIV1_DSPORDER" _
        & ",@DIV2_CD" _
        & ",@DIV2_NM" _
        & ",@DIV2_RNM" _
        & ",@DIV2_DSPORDER" _
        & ",@DATE1" _
        & ",@DATE2" _
        & ",@FIRSTRECEIVING_DT" _
        & ",@LASTRECEIVING_DT" _
        & ",@RECIPIENT_CD" _
        & ",@RECIPIENT_NM" _
        & ",@RECIPIENT_DSPORDER" _
        & ",@MNGSTATUS_CD" _
        & ",@MNGSTATUS_NM" _
        & ",@MNGSTATUS_RNM" _
        & ",@MNGSTATUS_DSPORDER" _
        & ",@KEEPLCT_CD" _
        & ",@KEEPLCT_NM" _
        & ",@KEEPLCT_RNM" _
        & ",@KEEPLCT_DSPORDER" _
        & ",@DOCTOR_CD" _
        & ",@DOCTOR_NM" _
        & ",@DOCTOR_DSPORDER" _
        & ",@MNGITEMCMB1_CD" _
        & ",@MNGITEMCMB1_NM" _
        & ",@MNGITEMCMB1_RNM" _
        & ",@MNGITEMCMB1_DSPORDER" _
        & ",@MNGITEMCMB2_CD" _
        & ",@MNGITEMCMB2_NM" _
        & ",@MNGITEMCMB2_RNM" _
        & ",@MNGITEMCMB2_DSPORDER" _
        & ",@MNGITEMTEXT1" _
        & ",@MNGITEMTEXT2" _
        & ",@MNGITEMCHK1" _
        & ",@MNGITEMCHK2" _
        & ",@MNGITEMCHK3" _
        & ",@MNGITEMCHK4" _
        & ",@VOLUMEKEY_NM" _
        & ",@MNGITEM_REMARKS" _
        & ",@SLIP_CD" _
        & ",@LENDAIM_CD" _
        & ",@LENDAIM_NM" _
        & ",@LENDAIM_RNM" _
        & ",@LENDAIM_DSPORDER" _
        & ",@LCT_CD" _
        & ",@LCT_NM" _
        & ",@LCT_DSPORDER" _
        & ",@ISSUE_DT" _
        & ",@EXPECTBACK_DT" _
        & ",@URGEDBACK_DT" _
        & ",@BACK_DT" _
        & ",@BORROWER_DIV_CD" _
        & ",@BORROWER_DIV_NM" _
        & ",@BORROWER_DIV_RNM" _
        & ",@BORROWER_DIV_DSPORDER" _
        & ",@BORROWER_CD" _
        & ",@BORROWER_NM" _
        & ",@BORROWER_DSPORDER" _
        & ",@TAKER_DIV_CD" _
        & ",@TAKER_DIV_NM" _
        & ",@TAKER_DIV_RNM" _
        & ",@TAKER_DIV_DSPORDER" _
        & ",@TAKER_CD" _
        & ",@TAKER_NM" _
        & ",@TAKER_DSPORDER" _
        & ",@LENDCLERK_CD" _
        & ",@LENDCLERK_NM" _
        & ",@LENDCLERK_DSPORDER" _
        & ",@PERSONOFBACK_CD" _
        & ",@PERSONOFBACK_NM" _
        & ",@PERSONOFBACK_DSPORDER" _
        & ",@BACKCLERK_CD" _
        & ",@BACKCLERK_NM" _
        & ",@BACKCLERK_DSPORDER" _
        & ",@LENDCMB1_CD" _
        & ",@LENDCMB1_NM" _
        & ",@LENDCMB1_RNM" _
        & ",@LENDCMB1_DSPORDER" _
        & ",@LENDCMB2_CD" _
        & ",@LENDCMB2_NM" _
        & ",@LENDCMB2_RNM" _
        & ",@LENDCMB2_DSPORDER" _
        & ",@LENDTEXT1" _
        & ",@LENDTEXT2" _
        & ",@LENDCHK1" _
        & ",@LENDCHK2" _
        & ",@LEND_REMARKS" _
        & ",@LASTUPDUSER_CD" _
        & ",@LASTUPD_DT" _
        & ")"
#End Region
#Region "Work削除用"
    '''<summary>Work削除</summary>
    Public Const sqlDelWork As String = _
          "DELETE FROM LTW_MNGITEMLIST_WORK WHERE" _
        & " HOST_NM=@HOST_NM" _
        & " AND PRT_ID=@PRT_ID"
#End Region
#End Region

End Class

Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic

Public NotInheritable Class sqlLSR010R090

    '==============================================================================
    ' LTW_LENDLIST_WORKテーブル(貸出カード一覧表ワークテーブル) INSERT
    ' 　　　(作成日　: 2012/03/21)
    ' 　　　(修正日　:2013/5/15)
    '==============================================================================
    Public Const sqlInsWork As String = _
          "INSERT INTO LTW_LENDLIST_WORK" & _
          "(" & _
          "HOST_NM" & _
          ",PRT_ID" & _
          ",SORTKEY1" & _
          ",PATIENT_NO" & _
          ",BYOREKI_NO" & _
          ",PATIENT_NM" & _
          ",PATIENT_KNM" & _
          ",GENDER_CD" & _
          ",GENDER_NM" & _
          ",BIRTH_DT" & _
          ",FIRSTHSPVST_DT" & _
          ",LASTHSPVST_DT" & _
          ",LASTLEFTHSP_DT" & _
          ",PATIENT_REMARKS" & _
          ",MNGITEM_CD" & _
          ",MNGITEM_NM" & _
          ",MNGITEM_RNM" & _
          ",MNGITEM_DSPORDER" & _
          ",DIV1_CD" & _
          ",DIV1_NM" & _
          ",DIV1_RNM" & _
          ",DIV1_DSPORDER" & _
          ",DIV2_CD" & _
          ",DIV2_NM" & _
          ",DIV2_RNM" & _
          ",DIV2_DSPORDER" & _
          ",DATE1" & _
          ",DATE2" & _
          ",FIRSTRECEIVING_DT" & _
          ",LASTRECEIVING_DT" & _
          ",RECIPIENT_CD" & _
          ",RECIPIENT_NM" & _
          ",RECIPIENT_DSPORDER" & _
          ",MNGSTATUS_CD" & _
          ",MNGSTATUS_NM" & _
          ",MNGSTATUS_RNM" & _
          ",MNGSTATUS_DSPORDER" & _
          ",KEEPLCT_CD" & _
          ",KEEPLCT_NM" & _
          ",KEEPLCT_RNM" & _
          ",KEEPLCT_DSPORDER" & _
          ",DOCTOR_CD" & _
          ",DOCTOR_NM" & _
          ",DOCTOR_DSPORDER" & _
          ",MNGITEMCMB1_CD" & _
          ",MNGITEMCMB1_NM" & _
          ",MNGITEMCMB1_RNM" & _
          ",MNGITEMCMB1_DSPORDER" & _
          ",MNGITEMCMB2_CD" & _
          ",MNGITEMCMB2_NM" & _
          ",MNGITEMCMB2_RNM" & _
          ",MNGITEMCMB2_DSPORDER" & _
          ",MNGITEMTEXT1" & _
          ",MNGITEMTEXT2" & _
          ",MNGITEMCHK1" & _
          ",MNGITEMCHK2" & _
          ",MNGITEMCHK3" & _
          ",MNGITEMCHK4" & _
          ",MNGITEM_REMARKS" & _
          ",SLIP_CD" & _
          ",LENDAIM_CD" & _
          ",LENDAIM_NM" & _
          ",LENDAIM_RNM" & _
          ",LENDAIM_DSPORDER" & _
          ",LCT_CD" & _
          ",LCT_NM" & _
          ",LCT_DSPORDER" & _
          ",ISSUE_DT" & _
          ",EXPECTBACK_DT" & _
          ",URGEDBACK_DT" & _
          ",BACK_DT" & _
          ",BORROWER_DIV_CD" & _
          ",BORROWER_DIV_NM" & _
          ",BORROWER_DIV_RNM" & _
          ",BORROWER_DIV_DSPORDER" & _
          ",BORROWER_CD" & _
          ",BORROWER_NM" & _
          ",BORROWER_DSPORDER" & _
          ",TAKER_DIV_CD" & _
          ",TAKER_DIV_NM" & _
          ",TAKER_DIV_RNM" & _
          ",TAKER_DIV_DSPORDER" & _
          ",TAKER_CD" & _
          ",TAKER_NM" & _
          ",TAKER_DSPORDER" & _
          ",LENDCLERK_CD" & _
          ",LENDCLERK_NM" & _
          ",LENDCLERK_DSPORDER" & _
          ",PERSONOFBACK_CD" & _
          ",PERSONOFBACK_NM" & _
          ",PERSONOFBACK_DSPORDER" & _
          ",BACKCLERK_CD" & _
          ",BACKCLERK_NM" & _
          ",BACKCLERK_DSPORDER" & _
          ",LENDCMB1_CD" & _
          ",LENDCMB1_NM" & _
          ",LENDCMB1_RNM" & _
          ",LENDCMB1_DSPORDER" & _
          ",LENDCMB2_CD" & _
          ",LENDCMB2_NM" & _
          ",LENDCMB2_RNM" & _
          ",LENDCMB2_DSPORDER" & _
          ",LENDTEXT1" & _
          ",LENDTEXT2" & _
          ",LENDCHK1" & _
          ",LENDCHK2" & _
          ",LEND_REMARKS" & _
          ",LASTUPDUSER_CD" & _
          ",LASTUPD_DT" & _
          ")" & _
          "VALUES" & _
          "(" & _
          "@HOST_NM" & _
          ",@PRT_ID" & _
          ",@SORTKEY1" & _
          ",@PATIENT_NO" & _
          ",@BYOREKI_NO" & _
          ",@PATIENT_NM" & _
          ",@PATIENT_KNM" & _
          ",@GENDER_CD" & _
          ",@GENDER_NM" & _
          ",@BIRTH_DT" & _
          ",@FIRSTHSPVST_DT" & _
          ",@LASTHSPVST_DT" & _
          ",@LASTLEFTHSP_DT" & _
          ",@PATIENT_REMARKS" & _
          ",@MNGITEM_CD" & _
          ",@MNGITEM_NM" & _
          ",@MNGITEM_RNM" & _
          ",@MNGITEM_DSPORDER" & _
          ",@DIV1_CD" & _
          ",@DIV1_NM" & _
          ",@DIV1_RNM" & _
          ",@DIV1_DSPORDER" & _
          ",@DIV2_CD" & _
          ",@DIV2_NM" & _
          ",@DIV2_RNM" & _
          ",@DIV2_DSPORDER" & _
          ",@DATE1" & _
          ",@DATE2" & _
          ",@FIRSTRECEIVING_DT" & _
          ",@LASTRECEIVING_DT" & _
          ",@RECIPIENT_CD" & _
          ",@RECIPIENT_NM" & _
          ",@RECIPIENT_DSPORDER" & _
          ",@MNGSTATUS_CD" & _
          ",@MNGSTATUS_NM" & _
          ",@MNGSTATUS_RNM" & _
          ",@MNGSTATUS_DSPORDER" & _
          ",@KEEPLCT_CD" & _
          ",@KEEPLCT_NM" & _
          ",@KEEPLCT_RNM" & _
          ",@KEEPLCT_DSPORDER" & _
          ",@DOCTOR_CD" & _
          ",@DOCTOR_NM" & _
          ",@DOCTOR_DSPORDER" & _
          ",@MNGITEMCMB1_CD" & _
          ",@MNGITEMCMB1_NM" & _
          ",@MNGITEMCMB1_RNM" & _
          ",@MNGITEMCMB1_DSPORDER" & _
          ",@MNGITEMCMB2_CD" & _
          ",@MNGITEMCMB2_NM" & _
          ",@MNGITEMCMB2_RNM" & _
          ",@MNGITEMCMB2_DSPORDER" & _
          ",@MNGITEMTEXT1" & _
          ",@MNGITEMTEXT2" & _
          ",@MNGITEMCHK1" & _
          ",@MNGITEMCHK2" & _
          ",@MNGITEMCHK3" & _
          ",@MNGITEMCHK4" & _
          ",@MNGITEM_REMARKS" & _
          ",@SLIP_CD" & _
          ",@LENDAIM_CD" & _
          ",@LENDAIM_NM" & _
          ",@LENDAIM_RNM" & _
          ",@LENDAIM_DSPORDER" & _
          ",@LCT_CD" & _
          ",@LCT_NM" & _
          ",@LCT_DSPORDER" & _
          ",@ISSUE_DT" & _
          ",@EXPECTBACK_DT" & _
          ",@URGEDBACK_DT" & _
          ",@BACK_DT" & _
          ",@BORROWER_DIV_CD" & _
          ",@BORROWER_DIV_NM" & _
          ",@BORROWER_DIV_RNM" & _
          ",@BORROWER_DIV_DSPORDER" & _
          ",@BORROWER_CD" & _
          ",@BORROWER_NM" & _
          ",@BORROWER_DSPORDER" & _
          ",@TAKER_DIV_CD" & _
          ",@TAKER_DIV_NM" & _
          ",@TAKER_DIV_RNM" & _
          ",@TAKER_DIV_DSPORDER" & _
          ",@TAKER_CD" & _
          ",@TAKER_NM" & _
          ",@TAKER_DSPORDER" & _
          ",@LENDCLERK_CD" & _
          ",@LENDCLERK_NM" & _
          ",@LENDCLERK_DSPORDER" & _
          ",@PERSONOFBACK_CD" & _
          ",@PERSONOFBACK_NM" & _
          ",@PERSONOFBACK_DSPORDER" & _
          ",@BACKCLERK_CD" & _
          ",@BACKCLERK_NM" & _
          ",@BACKCLERK_DSPORDER" & _
          ",@LENDCMB1_CD" & _
          ",@LENDCMB1_NM" & _
          ",@LENDCMB1_RNM" & _
          ",@LENDCMB1_DSPORDER" & _
          ",@LENDCMB2_CD" & _
          ",@LENDCMB2_NM" & _
          ",@LENDCMB2_RNM" & _
          ",@LENDCMB2_DSPORDER" & _
          ",@LENDTEXT1" & _
          ",@LENDTEXT2" & _
          ",@LENDCHK1" & _
          ",@LENDCHK2" & _
          ",@LEND_REMARKS" & _
          ",@LASTUPDUSER_CD" & _
          ",@LASTUPD_DT" & _
          ")"

    '==============================================================================
    ' LTW_LENDLIST_WORKテーブル(貸出カード一覧表ワークテーブル) DELETE
    '　　　(作成日：2012/03/21)
    '==============================================================================
    Public Const sqlDelWork As String = _
          "DELETE FROM LTW_LENDLIST_WORK" & _
          " WHERE HOST_NM=@HOST_NM" & _
            " AND PRT_ID=@PRT_ID"


    Public Const prmHOST_NM As String = "@HOST_NM"                                  'ホスト名
    Public Const prmPRT_ID As String = "@PRT_ID"                                    'プリント制御区分
    Public Const prmSORTKEY1 As String = "@SORTKEY1"                                'ソートキー１

    Public Const prmPATIENT_NO As String = "@PATIENT_NO"                            'すべてのカルテ番号（患者ＩＤNo.）
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"                            '病歴番号
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"                            'すべての患者名
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"                          '患者名カナ
    Public Const prmGENDER_CD As String = "@GENDER_CD"                              '性別コード
    Public Const prmGENDER_NM As String = "@GENDER_NM"                              '性別名称
    Public Const prmBIRTH_DT As String = "@BIRTH_DT"                                '生年月日
    Public Const prmFIRSTHSPVST_DT As String = "@FIRSTHSPVST_DT"                    '初診日
    Public Const prmLASTHSPVST_DT As String = "@LASTHSPVST_DT"                      '前回診療日
    Public Const prmLASTLEFTHSP_DT As String = "@LASTLEFTHSP_DT"                    '前回退院日
    Public Const prmPATIENT_REMARKS As String = "@PATIENT_REMARKS"                  '患者備考

    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"                            '区分コード
    Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"                            '区分名称
    Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"                          '区分略名称
    Public Const prmMNGITEM_DSPORDER As String = "@MNGITEM_DSPORDER"                '区分表示順（開始）
    Public Const prmDIV1_CD As String = "@DIV1_CD"                                  '区分１コード
    Public Const prmDIV1_NM As String = "@DIV1_NM"                                  '区分１名称
    Public Const prmDIV1_RNM As String = "@DIV1_RNM"                                '区分１略名称
    Public Const prmDIV1_DSPORDER As String = "@DIV1_DSPORDER"                      '区分１表示順（開始）
    Public Const prmDIV2_CD As String = "@DIV2_CD"                                  '区分２コード
    Public Const prmDIV2_NM As String = "@DIV2_NM"                                  '区分２名称
    Public Const prmDIV2_RNM As String = "@DIV2_RNM"                                '区分２略名称
    Public Const prmDIV2_DSPORDER As String = "@DIV2_DSPORDER"                      '区分２表示順（開始）
    Public Const prmDATE1 As String = "@DATE1"                                      '日付１
    Public Const prmDATE2 As String = "@DATE2"                                      '日付２
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"              '初貸出日
    Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"                '前回貸出日
    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"                        '受領者コード
    Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"                        '受領者名称
    Public Const prmRECIPIENT_DSPORDER As String = "@RECIPIENT_DSPORDER"            '受領者表示順（開始）
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"                        '管理状態コード
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"                        '管理状態名称
    Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"                      '管理状態略名称
    Public Const prmMNGSTATUS_DSPORDER As String = "@MNGSTATUS_DSPORDER"            '管理状態表示順（開始）
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"                            '保管場所コード
    Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"                            '保管場所名称
    Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"                          '保管場所略名称
    Public Const prmKEEPLCT_DSPORDER As String = "@KEEPLCT_DSPORDER"                '保管場所表示順（開始）
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"                              '医師コード
    Public Const prmDOCTOR_NM As String = "@DOCTOR_NM"                              '医師名称
    Public Const prmDOCTOR_DSPORDER As String = "@DOCTOR_DSPORDER"                  '医師表示順（開始）

    Public Const prmMNGITEMCMB1_CD As String = "@MNGITEMCMB1_CD"                    '区分コンボ１コード
    Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"                    '区分コンボ１名称
    Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"                  '区分コンボ１略名称
    Public Const prmMNGITEMCMB1_DSPORDER As String = "@MNGITEMCMB1_DSPORDER"        '区分コンボ１表示順（開始）
    Public Const prmMNGITEMCMB2_CD As String = "@MNGITEMCMB2_CD"                    '区分コンボ２コード
    Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"                    '区分コンボ２名称
    Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"                  '区分コンボ２略名称
    Public Const prmMNGITEMCMB2_DSPORDER As String = "@MNGITEMCMB2_DSPORDER"        '区分コンボ２表示順（開始）
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"                        '区分テキスト１
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"                        '区分テキスト２
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"                          '区分チェック１
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"                          '区分チェック２
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"                          '区分チェック３
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"                          '区分チェック４
    Public Const prmMNGITEM_REMARKS As String = "@MNGITEM_REMARKS"                  '管理項目備考
    Public Const prmSLIP_CD As String = "@SLIP_CD"                                  '伝票コード

    Public Const prmLENDAIM_CD As String = "@LENDAIM_CD"                            '貸出目的コード
    Public Const prmLENDAIM_NM As String = "@LENDAIM_NM"                            '貸出目的名称
    Public Const prmLENDAIM_RNM As String = "@LENDAIM_RNM"                          '貸出目的略名称
    Public Const prmLENDAIM_DSPORDER As String = "@LENDAIM_DSPORDER"                '貸出目的表示順（開始）
    Public Const prmLCT_CD As String = "@LCT_CD"                                    '貸出場所コード
    Public Const prmLCT_NM As String = "@LCT_NM"                                    '貸出場所名称
    Public Const prmLCT_DSPORDER As String = "@LCT_DSPORDER"                        '貸出場所表示順（開始）
    Public Const prmISSUE_DT As String = "@ISSUE_DT"                                '貸出日時
    Public Const prmEXPECTBACK_DT As String = "@EXPECTBACK_DT"                      '返却予定日時
    Public Const prmURGEDBACK_DT As String = "@URGEDBACK_DT"                        '返却督促日時
    Public Const prmBACK_DT As String = "@BACK_DT"                                  '返却日時
    Public Const prmBORROWER_DIV_CD As String = "@BORROWER_DIV_CD"                  '借用者区分コード
    Public Const prmBORROWER_DIV_NM As String = "@BORROWER_DIV_NM"                  '借用者区分名称
    Public Const prmBORROWER_DIV_RNM As String = "@BORROWER_DIV_RNM"                '借用者区分略名称
    Public Const prmBORROWER_DIV_DSPORDER As String = "@BORROWER_DIV_DSPORDER"      '借用者区分表示順（開始）
    Public Const prmBORROWER_CD As String = "@BORROWER_CD"                          '借用者コード
    Public Const prmBORROWER_NM As String = "@BORROWER_NM"                          '借用者名称
    Public Const prmBORROWER_DSPORDER As String = "@BORROWER_DSPORDER"              '借用者表示順（開始）
    Public Const prmTAKER_DIV_CD As String = "@TAKER_DIV_CD"                        '持出職員区分コード
    Public Const prmTAKER_DIV_NM As String = "@TAKER_DIV_NM"                        '持出職員区分名称
    Public Const prmTAKER_DIV_RNM As String = "@TAKER_DIV_RNM"                      '持出職員区分略名称
    Public Const prmTAKER_DIV_DSPORDER As String = "@TAKER_DIV_DSPORDER"            '持出職員区分表示順（開始）
    Public Const prmTAKER_CD As String = "@TAKER_CD"                                '持出者コード
    Public Const prmTAKER_NM As String = "@TAKER_NM"                                '持出者名称
    Public Const prmTAKER_DSPORDER As String = "@TAKER_DSPORDER"                    '持出者表示順（開始）
    Public Const prmLENDCLERK_CD As String = "@LENDCLERK_CD"                        '貸出職員コード
    Public Const prmLENDCLERK_NM As String = "@LENDCLERK_NM"                        '貸出職員名称
    Public Const prmLENDCLERK_DSPORDER As String = "@LENDCLERK_DSPORDER"            '貸出職員表示順（開始）
    Public Const prmPERSONOFBACK_CD As String = "@PERSONOFBACK_CD"                  '返却者コード
    Public Const prmPERSONOFBACK_NM As String = "@PERSONOFBACK_NM"                  '返却者名称
    Public Const prmPERSONOFBACK_DSPORDER As String = "@PERSONOFBACK_DSPORDER"      '返却者表示順（開始）
    Public Const prmBACKCLERK_CD As String = "@BACKCLERK_CD"                        '返却受付者コード
    Public Const prmBACKCLERK_NM As String = "@BACKCLERK_NM"                        '返却受付者名称
    Public Const prmBACKCLERK_DSPORDER As String = "@BACKCLERK_DSPORDER"            '返却受付者表示順（開始）

    Public Const prmLENDCMB1_CD As String = "@LENDCMB1_CD"                          '貸出コンボ１コード
    Public Const prmLENDCMB1_NM As String = "@LENDCMB1_NM"                          '貸出コンボ１名称
    Public Const prmLENDCMB1_RNM As String = "@LENDCMB1_RNM"                        '貸出コンボ１略名称
    Public Const prmLENDCMB1_DSPORDER As String = "@LENDCMB1_DSPORDER"              '貸出コンボ１表示順（開始）
    Public Const prmLENDCMB2_CD As String = "@LENDCMB2_CD"                          '貸出コンボ２コード
    Public Const prmLENDCMB2_NM As String = "@LENDCMB2_NM"                          '貸出コンボ２名称
    Public Const prmLENDCMB2_RNM As String = "@LENDCMB2_RNM"                        '貸出コンボ２略名称
    Public Const prmLENDCMB2_DSPORDER As String = "@LENDCMB2_DSPORDER"              '貸出コンボ２表示順（開始）
    Public Const prmLENDTEXT1 As String = "@LENDTEXT1"                              '貸出テキスト１
    Public Const prmLENDTEXT2 As String = "@LENDTEXT2"                              '貸出テキスト２
    Public Const prmLENDCHK1 As String = "@LENDCHK1"                                '貸出チェック１
    Public Const prmLENDCHK2 As String = "@LENDCHK2"                                '貸出チェック２
    Public Const prmLEND_REMARKS As String = "@LEND_REMARKS"                        '貸出備考

    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"                    '最終更新者コード
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"                            '最終更新日時
End Class

Public NotInheritable Class sqlBCP020R000

#Region "SQL文定義"
    'テーブル列
    Public Const itmSELECTED As String = "SELECTED"
    ''' <summary>
    ''' Each itm value is a bare column name with no prefix, and most of them also appear in the
    ''' column list of sqlIns_Data. Renaming one here without changing that SQL text leaves the two
    ''' out of step.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    Public Const itmPATIENT_KNM As String = "PATIENT_KNM"
    ''' <summary>
    ''' Code and name columns come in pairs, _CD with _NM, and sqlIns_Data writes both halves as
    ''' separate values, so a row keeps the name text alongside its code.
    ''' </summary>
    Public Const itmGENDER_CD As String = "GENDER_CD"
    Public Const itmGENDER_NM As String = "GENDER_NM"
    Public Const itmBIRTH_DT As String = "BIRTH_DT"
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    ''' <summary>
    ''' DIV1TEXT_FLG and DIV2TEXT_FLG have no matching prm constant and appear nowhere in
    ''' sqlIns_Data, so this class never writes them to LTW_PRINT_TABLE.
    ''' </summary>
    Public Const itmDIV1TEXT_FLG As String = "DIV1TEXT_FLG"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    Public Const itmDIV1_NM As String = "DIV1_NM"
    Public Const itmDIV2TEXT_FLG As String = "DIV2TEXT_FLG"
    Public Const itmDIV2_CD As String = "DIV2_CD"
    Public Const itmDIV2_NM As String = "DIV2_NM"
    Public Const itmDATE1 As String = "DATE1"
    Public Const itmDATE2 As String = "DATE2"
    Public Const itmFIRSTRECEIVING_DT As String = "FIRSTRECEIVING_DT"
    Public Const itmLASTRECEIVING_DT As String = "LASTRECEIVING_DT"
    Public Const itmRECIPIENT_CD As String = "RECIPIENT_CD"
    Public Const itmRECIPIENT_NM As String = "RECIPIENT_NM"
    ''' <summary>
    ''' Status and storage location follow the same code and name pairing, and both halves are
    ''' passed to the insert as separate parameters.
    ''' </summary>
    Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"
    Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"
    Public Const itmKEEPLCT_CD As String = "KEEPLCT_CD"
    Public Const itmKEEPLCT_NM As String = "KEEPLCT_NM"
    Public Const itmDOCTOR_CD As String = "DOCTOR_CD"
    Public Const itmDOCTOR_NM As String = "DOCTOR_NM"
    Public Const itmMNGITEMCMB1_CD As String = "MNGITEMCMB1_CD"
    Public Const itmMNGITEMCMB1_NM As String = "MNGITEMCMB1_NM"
    Public Const itmMNGITEMCMB2_CD As String = "MNGITEMCMB2_CD"
    Public Const itmMNGITEMCMB2_NM As String = "MNGITEMCMB2_NM"
    ''' <summary>
    ''' The two text columns and the four check columns below are each bound to a placeholder of
    ''' their own, with no combined value.
    ''' </summary>
    Public Const itmMNGITEMTEXT1 As String = "MNGITEMTEXT1"
    Public Const itmMNGITEMTEXT2 As String = "MNGITEMTEXT2"
    Public Const itmMNGITEMCHK1 As String = "MNGITEMCHK1"
    Public Const itmMNGITEMCHK2 As String = "MNGITEMCHK2"
    Public Const itmMNGITEMCHK3 As String = "MNGITEMCHK3"
    Public Const itmMNGITEMCHK4 As String = "MNGITEMCHK4"
    Public Const itmVOLUMEKEY_NM As String = "VOLUMEKEY_NM"
    ''' <summary>
    ''' MNGITEM_REMARKS is the last itm name that also appears in the INSERT column list, where it
    ''' sits just before BARCODE.
    ''' </summary>
    Public Const itmMNGITEM_REMARKS As String = "MNGITEM_REMARKS"

    'パラメータ
    Public Const prmSELECTED As String = "@SELECTED" 'パラメータ
    Public Const prmHOST_NM As String = "@HOST_NM" 'パラメータ
    Public Const prmPRT_ID As String = "@PRT_ID" 'パラメータ
    Public Const prmPATIENT_NO As String = "@PATIENT_NO" 'パラメータ
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO" 'パラメータ
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM" 'パラメータ
    Public Const prmPATIENT_NM As String = "@PATIENT_NM" 'パラメータ
    Public Const prmGENDER_CD As String = "@GENDER_CD" 'パラメータ
    Public Const prmGENDER_NM As String = "@GENDER_NM" 'パラメータ
    Public Const prmBIRTH_DT As String = "@BIRTH_DT" 'パラメータ
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD" 'パラメータ
    Public Const prmMNGITEM_NM As String = "@MNGITEM_NM" 'パラメータ
    ''' <summary>
    ''' The DIV parameters carry only code and name, because the two TEXT_FLG columns are not
    ''' written.
    ''' </summary>
    Public Const prmDIV1_CD As String = "@DIV1_CD" 'パラメータ
    Public Const prmDIV1_NM As String = "@DIV1_NM" 'パラメータ
    Public Const prmDIV2_CD As String = "@DIV2_CD" 'パラメータ
    Public Const prmDIV2_NM As String = "@DIV2_NM" 'パラメータ
    Public Const prmDATE1 As String = "@DATE1" 'パラメータ
    Public Const prmDATE2 As String = "@DATE2" 'パラメータ
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT" 'パラメータ
    Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT" 'パラメータ
    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD" 'パラメータ
    Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM" 'パラメータ
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD" 'パラメータ
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM" 'パラメータ
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD" 'パラメータ
    Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM" 'パラメータ
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD" 'パラメータ
    Public Const prmDOCTOR_NM As String = "@DOCTOR_NM" 'パラメータ
    ''' <summary>
    ''' The CMB1 and CMB2 parameters follow the same code and name pairing as the itm constants for
    ''' those columns.
    ''' </summary>
    Public Const prmMNGITEMCMB1_CD As String = "@MNGITEMCMB1_CD" 'パラメータ
    Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM" 'パラメータ
    Public Const prmMNGITEMCMB2_CD As String = "@MNGITEMCMB2_CD" 'パラメータ
    Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM" 'パラメータ
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1" 'パラメータ
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2" 'パラメータ
    ''' <summary>
    ''' Each of the four check parameters maps one to one onto its own placeholder in sqlIns_Data,
    ''' in the order CHK1 to CHK4.
    ''' </summary>
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1" 'パラメータ
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2" 'パラメータ
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3" 'パラメータ
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4" 'パラメータ
    Public Const prmVOLUMEKEY_NM As String = "@VOLUMEKEY_NM" 'パラメータ
    Public Const prmMNGITEM_REMARKS As String = "@MNGITEM_REMARKS" 'パラメータ
    Public Const prmBARCODE As String = "@BARCODE" 'パラメータ
    Public Const prmCHECK_FLG As String = "@CHECK_FLG" 'パラメータ
    Public Const prmDSPORDER As String = "@DSPORDER" 'パラメータ
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD" 'パラメータ
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT" 'パラメータ


    'プリントテーブルに登録
    Public Const sqlIns_Data As String = _
        "INSERT INTO LTW_PRINT_TABLE(" & _
            "HOST_NM" & _
            ",PATIENT_NO" & _
            ",BYOREKI_NO" & _
            ",PATIENT_KNM" & _
            ",PATIENT_NM" & _
            ",GENDER_CD" & _
            ",GENDER_NM" & _
            ",BIRTH_DT" & _
            ",MNGITEM_CD" & _
            ",MNGITEM_NM" & _
            ",DIV1_CD" & _
            ",DIV1_NM" & _
            ",DIV2_CD" & _
            ",DIV2_NM" & _
            ",DATE1" & _
            ",DATE2" & _
            ",FIRSTRECEIVING_DT" & _
            ",LASTRECEIVING_DT" & _
            ",RECIPIENT_CD" & _
            ",RECIPIENT_NM" & _
            ",MNGSTATUS_CD" & _
            ",MNGSTATUS_NM" & _
            ",KEEPLCT_CD" & _
            ",KEEPLCT_NM" & _
            ",DOCTOR_CD" & _
            ",DOCTOR_NM" & _
            ",MNGITEMCMB1_CD" & _
            ",MNGITEMCMB1_NM" & _
            ",MNGITEMCMB2_CD" & _
            ",MNGITEMCMB2_NM" & _
            ",MNGITEMTEXT1" & _
            ",MNGITEMTEXT2" & _
            ",MNGITEMCHK1" & _
            ",MNGITEMCHK2" & _
            ",MNGITEMCHK3" & _
            ",MNGITEMCHK4" & _
            ",VOLUMEKEY_NM" & _
            ",MNGITEM_REMARKS" & _
            ",BARCODE" & _
            ",CHECK_FLG" & _
            ",DSPORDER" & _
            ",LASTUPDUSER_CD" & _
            ",LASTUPD_DT" & _
        ") VALUES(  " & _
            "@HOST_NM" & _
            ",@PATIENT_NO" & _
            ",@BYOREKI_NO" & _
            ",@PATIENT_KNM" & _
            ",@PATIENT_NM" & _
            ",@GENDER_CD" & _
            ",@GENDER_NM" & _
            ",@BIRTH_DT" & _
            ",@MNGITEM_CD" & _
            ",@MNGITEM_NM" & _
            ",@DIV1_CD" & _
            ",@DIV1_NM" & _
            ",@DIV2_CD" & _
            ",@DIV2_NM" & _
            ",@DATE1" & _
            ",@DATE2" & _
            ",@FIRSTRECEIVING_DT" & _
            ",@LASTRECEIVING_DT" & _
            ",@RECIPIENT_CD" & _
            ",@RECIPIENT_NM" & _
            ",@MNGSTATUS_CD" & _
            ",@MNGSTATUS_NM" & _
            ",@KEEPLCT_CD" & _
            ",@KEEPLCT_NM" & _
            ",@DOCTOR_CD" & _
            ",@DOCTOR_NM" & _
            ",@MNGITEMCMB1_CD" & _
            ",@MNGITEMCMB1_NM" & _
            ",@MNGITEMCMB2_CD" & _
            ",@MNGITEMCMB2_NM" & _
            ",@MNGITEMTEXT1" & _
            ",@MNGITEMTEXT2" & _
            ",@MNGITEMCHK1" & _
            ",@MNGITEMCHK2" & _
            ",@MNGITEMCHK3" & _
            ",@MNGITEMCHK4" & _
            ",@VOLUMEKEY_NM" & _
            ",@MNGITEM_REMARKS" & _
            ",@BARCODE" & _
            ",@CHECK_FLG" & _
            ",@DSPORDER" & _
            ",@LASTUPDUSER_CD" & _
            ",@LASTUPD_DT" & _
        ")"

    'プリントテーブルを削除
    Public Const sqlDel_Data As String = _
        "DELETE FROM LTW_PRINT_TABLE WHERE " & _
            "(HOST_NM = @HOST_NM) "

#End Region

End Class

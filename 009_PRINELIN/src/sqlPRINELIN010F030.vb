''' -------------------------------------------------------------------------------
''' <summary>
'''     管理項目情報画面の共通SQLクラス。</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class sqlPRINELIN010F030

#Region "Parameter"

    '患者番号
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    '管理項目コード
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    '連番
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"
    '病歴ＮＯ
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    '区分１コード
    Public Const prmDIV1_CD As String = "@DIV1_CD"
    '区分２コード
    Public Const prmDIV2_CD As String = "@DIV2_CD"
    '初回受診日
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
    '最終受診日
    Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
    'コード(受領者コード)
    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"
    '保管場所コード
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"
    '管理状態コード
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"
    '備考
    Public Const prmREMARKS As String = "@REMARKS"
    '日付1
    Public Const prmDATE1 As String = "@DATE1"
    '日付2
    Public Const prmDATE2 As String = "@DATE2"
    '医師コード
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"
    'コンボボックス1
    Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"
    'コンボボックス2
    Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"
    'テキスト1
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    'テキスト2
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
    'チェック1
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"
    'チェック2
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"
    'チェック3
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"
    'チェック4
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"
    '分冊キー
    Public Const prmVOLUMEKEY As String = "@VOLUMEKEY"
    '最終更新者
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    '最終更新日時
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

#End Region

#Region "SQL"

    ''' <summary>
    ''' This returns at most one row, keyed by patient, item and serial, with five display names
    ''' drawn from the masters. LEFT JOIN keeps the row, with NULL names, when a master entry is
    ''' missing. The DIV1, DIV2, status and location masters are also joined on MNGITEM_CD, so a
    ''' code resolves only within its own item. prmSERIAl_NO is the same constant as prmSERIAL_NO,
    ''' since VB names ignore case. The columns match the fields of datPRINELIN010F030_MngInfo.
    ''' </summary>
    Public Const sqlPRINELIN010F030_MngInfo As String =
   " SELECT A.PATIENT_NO" _
        & " ,A.MNGITEM_CD" _
        & " ,A.SERIAL_NO" _
        & ", A.BYOREKI_NO" _
        & " ,A.DIV1_CD" _
        & " ,A.DIV2_CD" _
        & " ,A.FIRSTRECEIVING_DT" _
        & " ,A.LASTRECEIVING_DT" _
        & " ,A.RECIPIENT_CD" _
        & " ,A.KEEPLCT_CD" _
        & " ,A.MNGSTATUS_CD" _
        & " ,A.REMARKS" _
        & " ,A.DATE1" _
        & " ,A.DATE2" _
        & " ,A.DOCTOR_CD" _
        & " ,A.MNGITEMCMB1" _
        & " ,A.MNGITEMCMB2" _
        & " ,A.MNGITEMTEXT1" _
        & " ,A.MNGITEMTEXT2" _
        & " ,A.MNGITEMCHK1" _
        & " ,A.MNGITEMCHK2" _
        & " ,A.MNGITEMCHK3" _
        & " ,A.MNGITEMCHK4" _
        & " ,A.VOLUMEKEY" _
        & " ,A.LASTUPDUSER_CD" _
        & " ,A.LASTUPD_DT" _
        & " ,B.MNGITEM_NM" _
        & " ,C.DIV1_NM" _
        & " ,D.DIV2_NM" _
        & " ,E.MNGSTATUS_NM" _
        & " ,F.KEEPLCT_NM" _
      & " FROM LTI_MNGITEMINFO A" _
      & " LEFT JOIN LTM_MNGITEM B ON A.MNGITEM_CD = B.MNGITEM_CD" _
      & " LEFT JOIN LTM_DIV1 C ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD" _
      & " LEFT JOIN LTM_DIV2 D ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD" _
      & " LEFT JOIN LTM_MNGITEMMNGSTATUS E ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD" _
      & " LEFT JOIN LTM_MNGITEMKEEPLCT F ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD" _
      & " WHERE " _
      & " A.PATIENT_NO =  " & prmPATIENT_NO _
      & " AND A.MNGITEM_CD = " & prmMNGITEM_CD _
      & " AND A.SERIAL_NO =" & prmSERIAl_NO

    '管理項目情報 更新時排他チェック用SELECT文
    Public Const sqlPRINELIN010F030_MngInfo_Lock As String =
    " SELECT PATIENT_NO" _
      & " , MNGITEM_CD" _
      & " ,  SERIAL_NO" _
      & " , BYOREKI_NO" _
      & ", DIV1_CD" _
      & " , DIV2_CD" _
      & " ,  FIRSTRECEIVING_DT" _
      & " ,LASTRECEIVING_DT" _
      & " , RECIPIENT_CD" _
      & " ,  KEEPLCT_CD" _
      & " , MNGSTATUS_CD" _
      & " , REMARKS" _
      & " ,  DATE1" _
      & " , DATE2" _
      & " ,  DOCTOR_CD" _
      & " ,  MNGITEMCMB1" _
      & " , MNGITEMCMB2" _
      & " ,  MNGITEMTEXT1" _
      & " , MNGITEMTEXT2" _
      & " ,  MNGITEMCHK1" _
      & " , MNGITEMCHK2" _
      & " , MNGITEMCHK3" _
      & " , MNGITEMCHK4" _
      & " ,  VOLUMEKEY" _
      & " ,  LASTUPDUSER_CD" _
      & " , LASTUPD_DT" _
      & "   FROM LTI_MNGITEMINFO " _
      & " WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
      & " WHERE  PATIENT_NO =  " & prmPATIENT_NO _
      & " AND MNGITEM_CD = " & prmMNGITEM_CD _
      & " AND SERIAL_NO =" & prmSERIAl_NO

    '更新SQL
    Public Const sqlPRINELIN010F030_UpdMngInfo As String =
     " UPDATE LTI_MNGITEMINFO " _
       & " SET" _
          & " FIRSTRECEIVING_DT = " & prmFIRSTRECEIVING_DT _
          & " ,LASTRECEIVING_DT = " & prmLASTRECEIVING_DT _
          & " ,RECIPIENT_CD = " & prmRECIPIENT_CD _
          & " ,KEEPLCT_CD = " & prmKEEPLCT_CD _
          & " ,MNGSTATUS_CD = " & prmMNGSTATUS_CD _
          & " ,REMARKS = " & prmREMARKS _
          & " ,DATE1 = " & prmDATE1 _
          & " ,DATE2 = " & prmDATE2 _
          & " ,DOCTOR_CD = " & prmDOCTOR_CD _
          & " ,MNGITEMCMB1 = " & prmMNGITEMCMB1 _
          & " ,MNGITEMCMB2 = " & prmMNGITEMCMB2 _
          & " ,MNGITEMTEXT1 = " & prmMNGITEMTEXT1 _
          & " ,MNGITEMTEXT2 = " & prmMNGITEMTEXT2 _
          & " ,MNGITEMCHK1 = " & prmMNGITEMCHK1 _
          & " ,MNGITEMCHK2 = " & prmMNGITEMCHK2 _
          & " ,MNGITEMCHK3 = " & prmMNGITEMCHK3 _
          & " ,MNGITEMCHK4 = " & prmMNGITEMCHK4 _
          & " ,VOLUMEKEY = " & prmVOLUMEKEY _
          & " ,LASTUPDUSER_CD = " & prmLASTUPDUSER_CD _
          & " ,LASTUPD_DT = " & prmLASTUPD_DT _
       & " WHERE PATIENT_NO =" & prmPATIENT_NO _
          & " AND MNGITEM_CD =" & prmMNGITEM_CD _
          & " AND SERIAL_NO =" & prmSERIAl_NO

    '管理項目 連番最大値取得SQL
    Public Const sqlPRINELIN010F030_ChkMaxMngSerial As String =
       " SELECT TOP 1 SERIAL_NO" _
       & " FROM LTI_MNGITEMINFO" _
          & " WHERE PATIENT_NO =" & prmPATIENT_NO _
          & " AND MNGITEM_CD =" & prmMNGITEM_CD _
       & " ORDER BY SERIAL_NO DESC"

    '登録SQL
    Public Const sqlPRINELIN010F030_InsMngInfo As String =
                " INSERT INTO LTI_MNGITEMINFO (" _
                    & "PATIENT_NO," _
                    & "MNGITEM_CD," _
                    & "SERIAL_NO," _
                    & "BYOREKI_NO ," _
                    & "DIV1_CD," _
                    & "DIV2_CD ," _
                    & "FIRSTRECEIVING_DT," _
                    & "LASTRECEIVING_DT," _
                    & "RECIPIENT_CD ," _
                    & "KEEPLCT_CD," _
                    & "MNGSTATUS_CD ," _
                    & "REMARKS ," _
                    & "DATE1," _
                    & "DATE2 ," _
                    & "DOCTOR_CD ," _
                    & "MNGITEMCMB1," _
                    & "MNGITEMCMB2 ," _
                    & "MNGITEMTEXT1," _
                    & "MNGITEMTEXT2 ," _
                    & "MNGITEMCHK1," _
                    & "MNGITEMCHK2," _
                    & "MNGITEMCHK3," _
                    & "MNGITEMCHK4 ," _
                    & "VOLUMEKEY," _
                    & "LASTUPDUSER_CD," _
                    & "LASTUPD_DT)" _
                & " VALUES (" _
                    & prmPATIENT_NO _
                    & " ," & prmMNGITEM_CD _
                    & " ," & prmSERIAl_NO _
                    & " ," & prmBYOREKI_NO _
                    & " ," & prmDIV1_CD _
                    & " ," & prmDIV2_CD _
                    & " ," & prmFIRSTRECEIVING_DT _
                    & " ," & prmLASTRECEIVING_DT _
                    & " ," & prmRECIPIENT_CD _
                    & " ," & prmKEEPLCT_CD _
                    & " ," & prmMNGSTATUS_CD _
                    & " ," & prmREMARKS _
                    & " ," & prmDATE1 _
                    & " ," & prmDATE2 _
                    & " ," & prmDOCTOR_CD _
                    & " ," & prmMNGITEMCMB1 _
                    & " ," & prmMNGITEMCMB2 _
                    & " ," & prmMNGITEMTEXT1 _
                    & " ," & prmMNGITEMTEXT2 _
                    & " ," & prmMNGITEMCHK1 _
                    & " ," & prmMNGITEMCHK2 _
                    & " ," & prmMNGITEMCHK3 _
                    & " ," & prmMNGITEMCHK4 _
                    & " ," & prmVOLUMEKEY _
                    & " ," & prmLASTUPDUSER_CD _
                    & " ," & prmLASTUPD_DT _
                & ")"

    '同時チェック 管理項目情報件数取得SQL
    Public Const sqlPRINELIN010F030_CNTBUNSATUGRP As String =
   " SELECT COUNT(*) AS CNT" _
      & " FROM LTI_MNGITEMINFO" _
      & " WHERE" _
      & " PATIENT_NO=" & prmPATIENT_NO _
      & " AND MNGITEM_CD=" & prmMNGITEM_CD _
      & " AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END" _
          & " IN (" _
                & " SELECT VOLUMEKEY" _
                & " FROM LTI_MNGITEMINFO" _
                & " WHERE" _
                & " PATIENT_NO=" & prmPATIENT_NO _
                & " AND MNGITEM_CD=" & prmMNGITEM_CD _
                & " AND SERIAL_NO=" & prmSERIAL_NO _
          & " )"

    '貸出し情報返却情報取得用SQL
    Public Const sqlPRINELIN010F030_LendInfo_BackDt_Find As String =
     " SELECT PATIENT_NO" _
           & " , MNGITEM_CD" _
           & " , SERIAL_NO," _
           & " LENDSERIAL_NO" _
      & " FROM LTI_LENDINFO" _
      & " WHERE" _
         & " PATIENT_NO=" & prmPATIENT_NO _
         & " AND MNGITEM_CD=" & prmMNGITEM_CD _
         & " AND SERIAL_NO=" & prmSERIAl_NO _
         & " AND BACK_DT IS NULL"

#End Region

End Class

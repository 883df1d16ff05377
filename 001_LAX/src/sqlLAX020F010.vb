Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports XCM

'****************************************
'SQL定義(LAX020F010)
'****************************************
Public NotInheritable Class sqlLAX020F010

    '***********************
    'メインSQL用項目定義
    '***********************

    '患者スタッフ番号
    Public Const itmPATIENT_NO As String = "PATIENT_NO"

    '管理項目コード
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"

    '一連No.
    Public Const itmSERIAL_NO As String = "SERIAL_NO"

    '貸出一連No.
    Public Const itmLENDSERIAL_NO As String = "LENDSERIAL_NO"

    '返却日付
    Public Const itmBACK_DT As String = "BACK_DT"

    '***********************
    'SQLparameter定数
    '***********************

    '患者スタッフ番号
    Public Const prmPATIENTNO As String = "@PATIENTNO"

    '管理項目コード
    Public Const prmMNGITEM_CD As String = "@" & itmMNGITEM_CD

    '一連No.
    Public Const prmSERIAL_NO As String = "@" & itmSERIAL_NO

    '貸出一連No.
    Public Const prmLENDSERIAL_NO As String = "@" & itmLENDSERIAL_NO

    '************************************************************************************************************
    '振り戻しデータのSELECT
    '************************************************************************************************************
    Public Const sqlLAX020F010_SelMain As String = _
          " SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, BACK_DT" & _
          " FROM LTI_LENDINFO " & _
          " WHERE NOT BACK_DT IS NULL" & _
          " ORDER BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO DESC"

    '************************************************************************************************************
    '振り戻しデータのDELETE
    '************************************************************************************************************
    '貸出データロック処理SQL
    Public Const sqlLAX020F010_LendInfo_Lock As String = _
          " SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, SLIP_CD, LENDAIM_CD, LCT_CD" & _
          ", ISSUE_DT, EXPECTBACK_DT, URGEDBACK_DT, BACK_DT, BORROWER_CD, BORROWER_NM" & _
          ", TAKER_CD, TAKER_NM, LENDCLERK_CD, PERSONOFBACK_CD, BACKCLERK_CD" & _
          ", REMARKS, LENDCMB1, LENDCMB2, LENDTEXT1, LENDTEXT2" & _
          ", LENDCHK1, LENDCHK2, LASTUPDUSER_CD, LASTUPD_DT" & _
          " FROM LTI_LENDINFO " & _
          " WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
          " WHERE PATIENT_NO =" & prmPATIENTNO & _
          " AND MNGITEM_CD =" & prmMNGITEM_CD & _
          " AND SERIAL_NO =" & prmSERIAL_NO & _
          " AND LENDSERIAL_NO =" & prmLENDSERIAL_NO

    Public Const sqlLAX020F010_DelLendInfo As String = _
          " DELETE FROM LTI_LENDINFO " & _
          " WHERE PATIENT_NO =" & prmPATIENTNO & _
          " AND MNGITEM_CD =" & prmMNGITEM_CD & _
          " AND SERIAL_NO =" & prmSERIAL_NO & _
          " AND LENDSERIAL_NO =" & prmLENDSERIAL_NO

End Class

'****************************************
'データ保持クラス(LAX020F010)
'****************************************
Public NotInheritable Class datLAX020F010_LendInfo_Lock
    '患者番号
    Public PATIENT_NO As String = Nothing
    '管理項目コード
    Public MNGITEM_CD As String = Nothing
    '一連番号
    Public SERIAL_NO As Integer = 0
    '連番号
    Public LENDSERIAL_NO As Integer = 0
    '発行区分
    Public SLIP_CD As String = Nothing
    '貸出目的
    Public LENDAIM_CD As String = Nothing
    '現在保管場所
    Public LCT_CD As String = Nothing
    '発行日付
    Public ISSUE_DT As Date = Nothing
    '返却予定日付
    Public EXPECTBACK_DT As Date = Nothing
    '返却催促日付
    Public URGEDBACK_DT As Date = Nothing
    '返却日付
    Public BACK_DT As Date = Nothing
    '依頼元科
    Public BORROWER_CD As String = Nothing
    '依頼元名（自由入力）
    Public BORROWER_NM As String = Nothing
    '取りに来た人コード
    Public TAKER_CD As String = Nothing
    '取りに来た人名（自由入力）
    Public TAKER_NM As String = Nothing
    '貸出作業者コード
    Public LENDCLERK_CD As String = Nothing
    '返却者コード
    Public PERSONOFBACK_CD As String = Nothing
    '返却確認者
    Public BACKCLERK_CD As String = Nothing
    '備考
    Public REMARKS As String = Nothing
    'コンボボックス区分１
    Public LENDCMB1 As String = Nothing
    'コンボボックス区分２
    Public LENDCMB2 As String = Nothing
    'テキスト項目１
    Public LENDTEXT1 As String = Nothing
    'テキスト項目２
    Public LENDTEXT2 As String = Nothing
    'チェック項目１
    Public LENDCHK1 As Integer = 0
    'チェック項目２
    Public LENDCHK2 As Integer = 0
    '最終更新者コード
    Public LASTUPDUSER_CD As String = Nothing
    '最終更新日付
    Public LASTUPD_DT As Date = Nothing
End Class

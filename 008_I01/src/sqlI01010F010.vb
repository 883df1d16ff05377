Public NotInheritable Class sqlI01010F010


    ''' <summary> PATIENT_NO </summary>
    Public Const itmPatient_no As String = "PATIENT_NO"
    ''' <summary> MNGITEM_CD </summary>
    Public Const itmMngitem_cd As String = "MNGITEM_CD"
    ''' <summary> SERIAL_NO </summary>
    Public Const itmSerial_no As String = "SERIAL_NO"
    ''' <summary> HstSerial_No </summary>
    Public Const itmLendSerialNo As String = "履歴通番"

    ''' <summary> PATIENTNO </summary>
    Public Const prmPATIENTNO As String = "@PATIENTNO"
    ''' <summary> MNGITEM_CD </summary>
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    ''' <summary> JKNSERIAL_NO </summary>
    Public Const JKNSERIAL_NO As String = "#JKNSERIAL_NO#"
    ''' <summary> MNGITEMTEXT1 </summary>
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    ''' <summary> BYOREKI_NO </summary>
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"

    ''' <summary> 
    ''' 貸出歴履歴情報取得SQL(患者情報用)
    ''' </summary>
    Public Const sqlI01010F010_LendInfo_Patient As String = "SELECT PATIENT_NO,MNGITEM_CD,SERIAL_NO,患者番号,CONVERT(INT, [履歴通番]) AS 履歴通番," &
                                 "選択区分,診療科コード,区分,カルテ番号,状態,貸出先診療科コード,貸出先医師,目的コード,貸出先区分,貸出先コード," &
                                 "入出庫日,入庫場所,削除区分,更新者ID,作成日,作成時間,更新日,更新時間,退院日,入外区分," &
                                 "H_選択区分,H_診療科,H_状態,H_目的,H_貸出先医師,H_貸出先診療科,H_貸出先,H_入外区分,H_更新者 " &
                                 "FROM KARTE_HST_ALL " &
                                 "WHERE PATIENT_NO =@PATIENTNO AND MNGITEM_CD =@MNGITEM_CD " &
                                 "AND SERIAL_NO IN(#JKNSERIAL_NO#) AND 削除区分<>'1' " &
                                 "ORDER BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, 履歴通番 DESC"
    ''' <summary>
    ''' リストの並び順は必ずシリアル番号とすること
    ''' </summary>
    Public Const sqlI01010F010_MngItemSerialGrp As String = "SELECT SERIAL_NO FROM LTI_MNGITEMINFO " &
                                         "WHERE PATIENT_NO =@PATIENTNO AND MNGITEM_CD =@MNGITEM_CD " &
                                         "AND DIV1_CD IN(#JKNSERIAL_NO#) AND MNGITEMTEXT1 =@MNGITEMTEXT1 AND BYOREKI_NO =@BYOREKI_NO " &
                                         "ORDER BY SERIAL_NO"
End Class

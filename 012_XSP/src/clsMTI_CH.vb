''' <summary>
''' 科歴（MTI_CH）の参照。診療科・入退経路・転帰・主治医・登録状況の名称と患者名、入院・主科・退院の表示を結合します。
''' </summary>
Public Class clsMTI_CH
    Implements IDisposable

    '有無の表示（-1 のとき）
    Private Const CST_CHK_ON As String = "○"

    ''' <summary>
    ''' 患者の科歴（入退院歴番号・科歴番号の順）
    ''' </summary>
    Public Function getChPlusPatientDa(ByVal db As clsDB, ByVal patientNo As String) As DataTable
        ' Every join is LEFT, so a history row survives a missing master or patient and shows NULL
        ' names. The COMBO_ID filter sits in the ON clause for the same reason; in WHERE it would
        ' drop rows with no status. The flags compare numerically with -1, so -1 shows "○" and 0
        ' or NULL shows ''.
        Return getTable(db,
            "SELECT C.PATIENT_NO, B.PATIENT_NM, C.HSP_HISTORY_NO, C.CH_NO, C.BYOREKI_NO, C.DEPT_CD, DP.DEPT_RNM, " &
            "C.START_DT, C.END_DT, C.START_CNL_CD, HC.HSP_CNL_RNM AS START_CNL_RNM, C.END_CNL_CD, OC.OUT_HSP_CNL_RNM AS END_CNL_RNM, " &
            "C.END_OUTCOME_CD, OO.OUT_HSP_OUTCOME_RNM AS END_OUTCOME_RNM, C.HSP_DAYS, C.DOCTOR_CD, DR.STAFF_NM AS DOCTOR_NM, " &
            "C.HSP_FLG, CASE WHEN C.HSP_FLG = -1 THEN @CHK_ON ELSE '' END AS HSP_FLG_DSP, " &
            "C.MAIN_DPM_FLG, CASE WHEN C.MAIN_DPM_FLG = -1 THEN @CHK_ON ELSE '' END AS MAIN_DPM_FLG_DSP, " &
            "C.OUT_HSP_FLG, CASE WHEN C.OUT_HSP_FLG = -1 THEN @CHK_ON ELSE '' END AS OUT_HSP_FLG_DSP, " &
            "C.REG_STATUS_CD, RS.ITEM_RNM AS REG_STATUS_RNM " &
            "FROM MTI_CH C " &
            "LEFT JOIN XTI_BASICINFO B ON C.PATIENT_NO = B.PATIENT_NO " &
            "LEFT JOIN MTM_DEPT DP ON C.DEPT_CD = DP.DEPT_CD " &
            "LEFT JOIN MTM_HSP_CNL HC ON C.START_CNL_CD = HC.HSP_CNL_CD " &
            "LEFT JOIN MTM_OUT_HSP_CNL OC ON C.END_CNL_CD = OC.OUT_HSP_CNL_CD " &
            "LEFT JOIN MTM_OUT_HSP_OUTCOME OO ON C.END_OUTCOME_CD = OO.OUT_HSP_OUTCOME_CD " &
            "LEFT JOIN XTM_STAFF DR ON C.DOCTOR_CD = DR.STAFF_CD " &
            "LEFT JOIN XTM_COMBO RS ON RS.COMBO_ID = @COMBO_ID AND C.REG_STATUS_CD = RS.ITEM_CD " &
            "WHERE C.PATIENT_NO = @PATIENT_NO ORDER BY C.HSP_HISTORY_NO, C.CH_NO",
            "@CHK_ON", CST_CHK_ON, "@COMBO_ID", "REG_STATUS", "@PATIENT_NO", patientNo)
    End Function

    ''' <summary>
    ''' Holds no resources; Dispose only suppresses finalization so the class fits a Using block.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class

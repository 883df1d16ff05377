''' <summary>
''' 入退院歴（MTI_HSP）の参照。診療科・病棟・入退院経路・転帰・主治医の名称と患者名を結合します。
''' </summary>
Public Class clsMTI_HSP
    Implements IDisposable

    '有無の表示（-1 のとき）
    Private Const CST_CHK_ON As String = "○"

    ''' <summary>
    ''' 患者の入退院歴（入退院歴番号の順）
    ''' </summary>
    Public Function getHspPlusPatientDa(ByVal db As clsDB, ByVal patientNo As String) As DataTable
        ' The LEFT joins keep each admission row even when a master, ward or patient row is
        ' missing. Here the two check columns compare with the text '-1', so only that exact value
        ' shows "○".
        Return getTable(db,
            "SELECT H.PATIENT_NO, B.PATIENT_NM, H.HSP_HISTORY_NO, H.BYOREKI_NO, H.DEPT_CD, DP.DEPT_RNM, H.WARD_CD, WD.WARD_RNM, " &
            "H.HSP_DT, H.OUT_HSP_DT, H.HSP_CNL_CD, HC.HSP_CNL_RNM, H.OUT_HSP_CNL_CD, OC.OUT_HSP_CNL_RNM, " &
            "H.OUT_HSP_OUTCOME_CD, OO.OUT_HSP_OUTCOME_RNM, H.HSP_DAYS, H.DOCTOR_CD, DR.STAFF_NM AS DOCTOR_NM, " &
            "H.CHANGE_DEPT_CHK, CASE WHEN H.CHANGE_DEPT_CHK = '-1' THEN @CHK_ON ELSE '' END AS CHANGE_DEPT_CHK_NM, " &
            "H.HOLD_DEPT_CHK, CASE WHEN H.HOLD_DEPT_CHK = '-1' THEN @CHK_ON ELSE '' END AS HOLD_DEPT_CHK_NM " &
            "FROM MTI_HSP H " &
            "LEFT JOIN XTI_BASICINFO B ON H.PATIENT_NO = B.PATIENT_NO " &
            "LEFT JOIN MTM_DEPT DP ON H.DEPT_CD = DP.DEPT_CD " &
            "LEFT JOIN MTM_WARD WD ON H.WARD_CD = WD.WARD_CD " &
            "LEFT JOIN MTM_HSP_CNL HC ON H.HSP_CNL_CD = HC.HSP_CNL_CD " &
            "LEFT JOIN MTM_OUT_HSP_CNL OC ON H.OUT_HSP_CNL_CD = OC.OUT_HSP_CNL_CD " &
            "LEFT JOIN MTM_OUT_HSP_OUTCOME OO ON H.OUT_HSP_OUTCOME_CD = OO.OUT_HSP_OUTCOME_CD " &
            "LEFT JOIN XTM_STAFF DR ON H.DOCTOR_CD = DR.STAFF_CD " &
            "WHERE H.PATIENT_NO = @PATIENT_NO ORDER BY H.HSP_HISTORY_NO",
            "@CHK_ON", CST_CHK_ON, "@PATIENT_NO", patientNo)
    End Function

    ''' <summary>
    ''' Holds no resources; Dispose only suppresses finalization.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class

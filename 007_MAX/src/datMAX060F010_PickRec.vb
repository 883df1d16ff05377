''' <summary>
''' Plain record with public fields and no logic; unset String fields stay Nothing, Integer fields
''' 0, and DateTime fields DateTime.MinValue.
''' </summary>
Friend NotInheritable Class datMAX060F010_CHECKDATMST_HSP_Rec
    Public PATIENT_NO As String
    Public HSP_HISTORY_NO As Integer
    Public CH_NO As Integer
    Public HSP_DT As DateTime
    Public OUT_HSP_DT As DateTime
End Class

''' <summary>
''' Shares the PATIENT_NO, HSP_HISTORY_NO and CH_NO fields with the record above and with the last
''' record here.
''' </summary>
Friend NotInheritable Class datMAX060F010_CHECKDATMST_CH_Rec
    Public PATIENT_NO As String
    Public HSP_HISTORY_NO As Integer
    Public CH_NO As Integer
    Public START_DT As DateTime
    Public END_DT As DateTime
End Class

''' <summary>
''' Has PATIENT_NO but no HSP_HISTORY_NO or CH_NO.
''' </summary>
Friend NotInheritable Class datMAX060F010_CHECKDATWRK_Rec
    Public PATIENT_NO As String
    Public MED_COST_DATE As DateTime
    Public SERIAL_NO As Integer
End Class

Friend NotInheritable Class datMAX060F010_MTM_MED_COST_ITM_Rec
    Public MED_COST_CD As String
    Public MED_COST_NM As String
    Public TOTAL_OBJECT_FLG As Integer
End Class

''' <summary>
''' COST and CNT are Integer, so totals are whole numbers.
''' </summary>
Friend NotInheritable Class datMAX060F010_TOTALCOST_Rec
    Public PATIENT_NO As String
    Public HSP_HISTORY_NO As Integer
    Public CH_NO As Integer
    Public COST As Integer
    Public CNT As Integer
End Class

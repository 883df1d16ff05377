''' <summary>
''' MAX100F010_PATIENT_NO
''' </summary>
Public NotInheritable Class datMAX100F010_PATIENT_NO
    ''' <summary>
    ''' Starts as Nothing, so callers must check before using it.
    ''' </summary>
    Public PATIENT_NO As String = Nothing
    ''' <summary>
    ''' Does nothing, so PATIENT_NO stays Nothing until assigned.
    ''' </summary>
    Public Sub New()
    End Sub
End Class

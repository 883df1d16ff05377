''' <summary>
''' Holds one patient ID per record and has no logic of its own.
''' </summary>
Friend NotInheritable Class datMAX090F010_CHKDEAD_Rec
    Public PATIENT_NO As String
End Class

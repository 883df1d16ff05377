''' <summary>
''' Holds one update as plain public fields with no methods or checks, so any unset string stays
''' Nothing, the two Integer check fields stay 0 and both Date fields stay Date.MinValue.
''' </summary>
Public NotInheritable Class datPRINELIN010F010_KasidasiUpd

    Public LendAim As String
    Public LendLct As String
    Public LendLctUpdNm As String
    Public LendCmb1 As String
    Public LendCmb2 As String
    Public Issu_Dt As Date
    Public Expectback_Dt As Date
    Public LendText1 As String
    Public LendText2 As String
    Public BorrCd As String
    Public BorrUpdNm As String
    Public TakeCd As String
    Public TakeUpdNm As String
    Public Check1 As Integer
    Public Check2 As Integer
    Public Remarks As String
    Public LendCreak As String
    Public SlipCd As String

End Class

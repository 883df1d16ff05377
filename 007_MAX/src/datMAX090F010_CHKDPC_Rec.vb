''' <summary>
''' Holds a hospital stay date, a department code and a year string, with no logic.
''' </summary>
Friend NotInheritable Class datMAX090F010_CHKDPC_Rec    ' DPC・診療科確認レコードクラス
    Public HSP_DT As DateTime
    Public DEPT_CD As String
    Public MODEL_YEAR As String
End Class

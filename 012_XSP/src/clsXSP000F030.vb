''' <summary>
''' 患者情報画面（XSP000F030）・患者一覧画面（XSP070F010）の処理結果。
''' XSP070F010 が閉じるとき、呼出し元の rcvData に de.Value として渡します（呼出し元が Dispose します）。
''' pExeMode は処理区分（Enum_ExeMode）の値の文字列（"0"：何もしていない、"2"：選択・更新した、"3"：削除した）です。
''' </summary>
Public Class clsXSP000F030
    Implements IDisposable

    ''' <summary>
    ''' 処理区分（値は XSP000F030.Enum_XSP000F030_ExeMode と同じ）
    ''' </summary>
    Public Enum Enum_ExeMode
        eClose = 0              '何もしていない（閉じた）
        eUpdate = 2             '患者を選択した・患者情報を更新した
        eDelete = 3             '患者を削除した
    End Enum

    Private _exeMode As String = CStr(CInt(Enum_ExeMode.eClose))
    Private _patientNo As String = Nothing

    ''' <summary>
    ''' 処理結果を作ります。
    ''' </summary>
    ''' <param name="exeMode">処理区分</param>
    ''' <param name="patientNo">患者番号</param>
    Public Sub New(ByVal exeMode As Enum_ExeMode, ByVal patientNo As String)
        _exeMode = CStr(CInt(exeMode))
        _patientNo = patientNo
    End Sub

    ''' <summary>
    ''' 処理区分（Enum_ExeMode の値の文字列）
    ''' </summary>
    Public ReadOnly Property pExeMode() As String
        Get
            Return _exeMode
        End Get
    End Property

    ''' <summary>
    ''' 患者番号
    ''' </summary>
    Public ReadOnly Property pPatientNo() As String
        Get
            Return _patientNo
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        _patientNo = Nothing
        GC.SuppressFinalize(Me)
    End Sub

End Class

''' <summary>
''' 画面の前回入力値（XTI_LASTVALUE）の対象画面。
''' </summary>
Public Class clsXTI_LASTVALUE

    '対象の画面
    Private _form As Form = Nothing

    ''' <param name="frm">対象の画面</param>
    Public Sub New(ByVal frm As Form)
        _form = frm
    End Sub

End Class

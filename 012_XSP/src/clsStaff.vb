''' <summary>
''' 職員検索画面（XSP030F010）の表示。選んだ職員は、検索画面が呼出し元のコンボ（名前で指定）と名称の表示先に書き込みます。
''' </summary>
Public Class clsStaff

#Region "列挙"
    ''' <summary>
    ''' 表示モード
    ''' </summary>
    Public Enum Enum_DspMode
        DSPMODE_SEARCH = 0      '職員を検索してコンボに選ぶ
    End Enum
#End Region

    ''' <summary>
    ''' 職員検索画面を開きます。
    ''' </summary>
    ''' <param name="owner">呼出し元の画面（frmBase、またはそれを親に持つコントロール）</param>
    ''' <param name="comboName">職員コードを入れるコンボの名前</param>
    ''' <param name="linkName">職員名を表示するコントロールの名前</param>
    ''' <param name="mode">表示モード</param>
    ''' <param name="doctorFlg">医師だけを検索する場合は True</param>
    Public Sub dspStaffForm(ByVal owner As Control, ByVal comboName As String, ByVal linkName As String,
                            ByVal mode As Enum_DspMode, ByVal doctorFlg As Boolean)
        ' owner may be the frmBase itself or any control on it. FindForm walks up to the
        ' containing form.
        Dim frm As frmBase = TryCast(owner, frmBase)
        If frm Is Nothing AndAlso owner IsNot Nothing Then
            frm = TryCast(owner.FindForm(), frmBase)
        End If
        ' Raised both when owner is Nothing and when its form is not a frmBase.
        If frm Is Nothing Then
            Throw New ArgumentException("呼出し元の画面がありません", "owner")
        End If
        ' The search form always opens in Dialog mode and receives the combo and name-control
        ' names; it is opened through nextForm on the caller's form.
        frm.nextForm(New XSP030F010(comboName, linkName, XSP030F010.Enum_ExeMode.Dialog, doctorFlg))
    End Sub

End Class

Partial Public Class PRINELIN010F060
    Inherits PRINELIN.PRINELIN000F010

#Region "コンストラクタ"
    ''' <summary>
    ''' 明細情報画面を作成します。
    ''' </summary>
    ''' <param name="pMode">表示モード</param>
    ''' <param name="pPatientNo">患者番号</param>
    ''' <param name="pMngItemCd">管理物コード</param>
    ''' <param name="pSerialNo">シリアルNo</param>
    ''' <param name="pLastReceiving">True の場合、最終受領日に本日を表示する</param>
    ''' <param name="pStatus">True の場合、この画面で患者の起動状況を登録する（呼出し元が登録していない場合）</param>
    Public Sub New(ByVal pMode As Enum_ShowMode, ByVal pPatientNo As String, ByVal pMngItemCd As String, _
                   ByVal pSerialNo As Integer, ByVal pLastReceiving As Boolean, ByVal pStatus As Boolean)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pValueFuncFlg = pMode
        ' Patient number, item code and serial number together key the record whose existence Load
        ' checks; FormClosing clears them.
        pValuePatientNo = pPatientNo
        pValueMngInfo = pMngItemCd
        pValueSerialNo = pSerialNo
        flgLastReceiving = pLastReceiving
        ' When True, Load registers the start status and sets pbExclusive, so FormClosing later
        ' releases it through delStartStatus.
        flgStatus = pStatus

        '初期表示の色と大きさを退避（必須表示の解除と貸出情報の表示切替で戻す）
        CST_DEFAULT_COLOR = lbl031PRINELIN010F060.ForeColor
        CST_DEFAULT_FRMSIZE = Me.Size

        ' Load copies Me.Owner into pFrm and calls setCancelFlg on it when it fails, so the form
        ' must be shown with an owner.
        AddHandler Me.Load, AddressOf PRINELIN010F060_Load
        AddHandler Me.Shown, AddressOf PRINELIN010F060_Shown
        AddHandler Me.FormClosing, AddressOf PRINELIN010F060_FormClosing
    End Sub
#End Region

End Class

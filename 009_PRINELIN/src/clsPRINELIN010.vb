''' <summary>
''' 画面間で受け渡す管理物１件分の情報（患者番号・管理物コード・シリアルNo と、その貸出情報など）。
''' PRINELIN の各画面、LSR、I01 が clsPRINELIN010_FLG.pArMngItem に入れて呼出し元へ返します。
''' </summary>
Public Class clsPRINELIN010
    Implements IDisposable

    ''' <summary>
    ''' Set to True by Dispose(Boolean) after its first run, so any later Dispose call leaves the
    ''' fields as they are.
    ''' </summary>
    Protected disposed As Boolean = False

    '患者番号
    Public PATIENT_NO As String = Nothing
    '管理物コード
    Public MNGITEM_CD As String = Nothing
    'シリアルNo
    Public SERIAL_NO As Integer = 0
    '物番号
    Public BYOREKI_NO As String = Nothing
    '伝票番号
    Public SLIP_CD As String = Nothing
    '入退院歴No（入退院・科歴一覧から）
    Public HSP_NO As Object = Nothing
    '科歴No（入退院・科歴一覧から）
    Public CH_NO As Object = Nothing
    '患者基本情報
    Public datPATIENT As XCM.datXTI_BASICINFO_OneRec = Nothing
    '貸出シリアルNo の一覧（Integer）
    Public arLendSerialNo As ArrayList = Nothing
    '貸出情報の一覧（arLendSerialNo と同じ順の XSP.datLTI_LENDINFO_OneRec）
    Public arLendData As ArrayList = Nothing
    '管理状況
    Public datLTM_MNGITEMMNGSTATUS As XSP.datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

    ''' <summary>
    ''' Both lists are created here, so Copy can add to the new instance's lists straight away and
    ''' callers can Add before filling any other field.
    ''' </summary>
    Public Sub New()
        arLendSerialNo = New ArrayList
        arLendData = New ArrayList
    End Sub

    ''' <summary>
    ''' 同じ値を持つ新しいインスタンスを返します（一覧は要素ごとに複写します）。
    ''' </summary>
    Public Function Copy() As clsPRINELIN010
        ' The constructor of the new instance has already made its two empty lists, and the loops
        ' below fill them.
        Dim cpClass As New clsPRINELIN010

        With cpClass
            .PATIENT_NO = Me.PATIENT_NO
            .MNGITEM_CD = Me.MNGITEM_CD
            .SERIAL_NO = Me.SERIAL_NO
            .BYOREKI_NO = Me.BYOREKI_NO
            .SLIP_CD = Me.SLIP_CD
            .HSP_NO = Me.HSP_NO
            .CH_NO = Me.CH_NO
            ' Left as Nothing in the copy when the source has no patient record; otherwise the
            ' record's own Copy is used.
            If Not Me.datPATIENT Is Nothing Then
                .datPATIENT = Me.datPATIENT.Copy
            End If
            If Not Me.arLendSerialNo Is Nothing Then
                ' Items are added one by one into the copy's own list, so adding to or removing
                ' from either list later does not change the other.
                For Each obj As Object In Me.arLendSerialNo
                    .arLendSerialNo.Add(obj)
                Next
            End If
            If Not Me.arLendData Is Nothing Then
                For Each obj As Object In Me.arLendData
                    ' Lend records are copied through their own Copy; any other element is added
                    ' as the same reference. Order is kept, so index n still pairs arLendData with
                    ' arLendSerialNo.
                    If TypeOf obj Is XSP.datLTI_LENDINFO_OneRec Then
                        .arLendData.Add(CType(obj, XSP.datLTI_LENDINFO_OneRec).Copy)
                    Else
                        .arLendData.Add(obj)
                    End If
                Next
            End If
            If Not Me.datLTM_MNGITEMMNGSTATUS Is Nothing Then
                .datLTM_MNGITEMMNGSTATUS = Me.datLTM_MNGITEMMNGSTATUS.Copy
            End If
        End With

        Return cpClass
    End Function

    ''' <summary>
    ''' The disposing argument is not read: the fields are cleared the same way whether it is True
    ''' or False.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            PATIENT_NO = Nothing
            MNGITEM_CD = Nothing
            SERIAL_NO = 0
            BYOREKI_NO = Nothing
            SLIP_CD = Nothing
            HSP_NO = Nothing
            CH_NO = Nothing
            datPATIENT = Nothing
            arLendSerialNo = Nothing
            arLendData = Nothing
            datLTM_MNGITEMMNGSTATUS = Nothing
        End If
        Me.disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' After an explicit Dispose, this tells the runtime not to call a finalizer for the
        ' object.
        GC.SuppressFinalize(Me)
    End Sub

End Class

''' <summary>
''' 画面間で受け渡す処理結果１種類分（処理フラグ pExeFlg と、その対象の管理物 clsPRINELIN010 の一覧）。
''' 呼出し元は pExeFlg ごとに１件にまとめて受け取ります。
''' pExeFlg の値：
'''   "0" 患者が削除された（呼出し元を閉じる）  "1" 管理物が削除された・存在しない
'''   "2" 貸出を削除した  "3" 患者が変わった  "4" 管理物を更新した
'''   "5" 管理状況を変えた（返却取消）  "6" 貸出情報を更新した  "9" 再検索が必要  "99" 分冊を登録した
''' </summary>
Public Class clsPRINELIN010_FLG
    Implements IDisposable

    Protected disposed As Boolean = False

    ''' <summary>管理物を削除した（他端末で削除されていた）</summary>
    Public Const PG_EXE_DELETE As String = "1"
    ''' <summary>管理物を更新した</summary>
    Public Const PG_EXE_UPDATE As String = "4"
    ''' <summary>対象が無くなったため呼出し元で再検索する</summary>
    Public Const PG_EXE_SAIKENSAKU As String = "9"

    '処理フラグ
    Public pExeFlg As String = Nothing
    '対象の管理物（clsPRINELIN010）
    Public pArMngItem As ArrayList = Nothing

    Public Sub New()
        ' Created empty here so that Copy and callers can Add items without checking for Nothing.
        pArMngItem = New ArrayList
    End Sub

    ''' <summary>
    ''' 同じ値を持つ新しいインスタンスを返します（管理物は１件ずつ複写します）。
    ''' </summary>
    Public Function Copy() As clsPRINELIN010_FLG
        Dim cpClass As New clsPRINELIN010_FLG

        cpClass.pExeFlg = Me.pExeFlg
        If Not Me.pArMngItem Is Nothing Then
            For Each obj As Object In Me.pArMngItem
                ' Each clsPRINELIN010 is copied through its own Copy, so its lend lists are
                ' duplicated too; any other element is added as the same reference.
                If TypeOf obj Is clsPRINELIN010 Then
                    cpClass.pArMngItem.Add(CType(obj, clsPRINELIN010).Copy)
                Else
                    cpClass.pArMngItem.Add(obj)
                End If
            Next
        End If

        Return cpClass
    End Function

    ''' <summary>
    ''' As in clsPRINELIN010, disposing is not read and the clearing runs only once.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            pExeFlg = Nothing
            pArMngItem = Nothing
        End If
        Me.disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class

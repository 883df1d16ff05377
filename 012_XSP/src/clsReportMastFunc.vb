Option Strict Off

''' <summary>
''' マスタ一覧の帳票出力（LMS のマスタ画面、XMS000F020/F030 の ReportID）。
''' 帳票IDの帳票出力設定を読み、この端末の帳票ヘッダー（XTW_HEADER_WORK）を登録してから、
''' clsReportFunc.AcPrint で Access のレポートを印刷またはプレビューします。
''' レポートはマスタ（LMS110F010 は呼出し元が書いた LTW_MNGITEM_DEFINITION_WORK）を読みます。
''' </summary>
Public Class clsReportMastFunc
    Implements IDisposable

#Region "列挙"
    ''' <summary>
    ''' マスタ一覧の帳票（画面ごとに 1 つ）
    ''' </summary>
    Public Enum Enum_ReportId
        管理物マスタ            'LMS020F010 管理物
        ''' <summary>
        ''' getPrtId maps members by name, not by numeric value, so adding or reordering members
        ''' needs only a matching Case there.
        ''' </summary>
        LMS_MNGITEM_GRP         'LMS020F020 管理物グループ
        REP080LCT               'LMS040F010 保管場所
        MngItemLctRep           'LMS060F010 所在場所
        LMS070R010              'LMS070F010 貸出コンボ
        RPTID_012               'LMS080F010 区分コンボ
        F020                    'LMS080F020 区分１グループ
        LMS180R                 'LMS080F030 区分２グループ
        ID_LMS100F010           'LMS100F010 貸出自由項目
        LMS011C002              'LMS110F010 管理項目定義
        LMS120R01               'LMS120F010 目的別保管場所
        F014_FILE               'LMS130F010 目的別所在場所
        LMS030R010              'LMS030F010 管理状況
        LMS050R010              'LMS050F010 貸出目的
    End Enum
#End Region

#Region "変数"
    ''' <summary>
    ''' Used as the window whose Text becomes the report title and passed on to clsReportFunc; it
    ''' must not be Nothing when exeReport runs.
    ''' </summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>
    ''' Kept so exeReport can find the report ID and print settings.
    ''' </summary>
    Private pReportId As Enum_ReportId
    ''' <summary>
    ''' Screen ID used together with the report ID to find the print settings row.
    ''' </summary>
    Private pFormName As String = Nothing
    Private pPrintFlg As Boolean = True
    Private disposed As Boolean = False
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' マスタ一覧の帳票を指定します。
    ''' </summary>
    ''' <param name="frm">呼出し元フォーム</param>
    ''' <param name="reportId">帳票</param>
    ''' <param name="formName">画面ID（帳票出力設定の SCREEN_CD）</param>
    ''' <param name="printFlg">True:印刷　False:プレビュー</param>
    Public Sub New(ByVal frm As frmBase, ByVal reportId As Enum_ReportId, ByVal formName As String, ByVal printFlg As Boolean)
        ' Only stores the arguments; the settings are read when exeReport runs.
        pFrm = frm
        pReportId = reportId
        pFormName = formName
        pPrintFlg = printFlg
    End Sub
#End Region

#Region "印刷"
    ''' <summary>
    ''' マスタ一覧を印刷またはプレビューします。帳票出力設定が無い場合は何もせず False を返します。
    ''' </summary>
    ''' <returns>True:正常　False:異常</returns>
    Public Function exeReport() As Boolean
        ' An unmapped member yields Nothing here, and that value is passed to the settings lookup.
        Dim prtId As String = getPrtId(pReportId)
        Dim setting As datXTM_PRINTSETTING_ACCESS_OneRec = New clsXTM_PRINTSETTING_ACCESS().getAccessSettingOneRec(pFormName, prtId)
        ' A missing settings row returns the same False as a failed print, so callers cannot tell
        ' the two apart from the result.
        If setting Is Nothing Then
            Return False
        End If

        Dim header As New datHeader
        header.PRT_ID = prtId
        ' The report title is the calling form's caption; only PRT_ID and TITLE_NM are filled, and
        ' exeHeaderIns fills the host, user and time.
        header.TITLE_NM = pFrm.Text

        Using rpt As New clsReportFunc(pFrm, New clsCom().setReportPath(setting.FILE_NM), setting.REPORT_NM, pPrintFlg)
            ' The inner Using closes the connection before AcPrint. The header row is committed
            ' through autoTran True, so Access can read it from a separate connection.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                rpt.exeHeaderIns(db, header, True)
            End Using
            ' NUMBERPRINTED becomes the copy count, and values below 1 print once. Returning
            ' inside Using still disposes rpt after the print.
            Return rpt.AcPrint(setting.NUMBERPRINTED)
        End Using
    End Function

    ''' <summary>
    ''' 帳票の帳票ID（帳票出力設定の PRT_ID、XTW_HEADER_WORK の PRT_ID）。画面IDの F を R にした名前です。
    ''' </summary>
    Private Shared Function getPrtId(ByVal reportId As Enum_ReportId) As String
        ' Example: REP080LCT, the LMS040F010 screen, gives "LMS040R010". A member without a Case
        ' falls through to Nothing.
        Select Case reportId
            Case Enum_ReportId.管理物マスタ
                Return "LMS020R010"
            Case Enum_ReportId.LMS_MNGITEM_GRP
                Return "LMS020R020"
            Case Enum_ReportId.LMS030R010
                Return "LMS030R010"
            Case Enum_ReportId.REP080LCT
                Return "LMS040R010"
            Case Enum_ReportId.LMS050R010
                Return "LMS050R010"
            Case Enum_ReportId.MngItemLctRep
                Return "LMS060R010"
            Case Enum_ReportId.LMS070R010
                Return "LMS070R010"
            Case Enum_ReportId.RPTID_012
                Return "LMS080R010"
            Case Enum_ReportId.F020
                Return "LMS080R020"
            Case Enum_ReportId.LMS180R
                Return "LMS080R030"
            Case Enum_ReportId.ID_LMS100F010
                Return "LMS100R010"
            Case Enum_ReportId.LMS011C002
                Return "LMS110R010"
            Case Enum_ReportId.LMS120R01
                Return "LMS120R010"
            Case Enum_ReportId.F014_FILE
                Return "LMS130R010"
        End Select
        Return Nothing
    End Function
#End Region

#Region "破棄"
    ''' <summary>
    ''' Only drops the form reference; later calls do nothing more than suppress finalization.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposed Then
            pFrm = Nothing
        End If
        disposed = True
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

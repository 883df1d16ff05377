' Produces an Excel report of the rows checked in the form's grid, either as a preview or sent to
' a printer. exePrint asks clsPRINELIN010F010 for the selection, the print rows and the header
' values, then loads the Excel print settings for the report id this class sets. SetPrmShtInfo
' turns those header values into parameter-sheet cells. Both the fixed data-column layout and
' those cells are then handed to exePutExcel. The order matters: strCndInfo must be filled by
' exePrint before SetPrmShtInfo reads it, and sParmShtInfo only exists after SetPrmShtInfo runs.
Imports XCM.clsCommon
Imports XCM.clsDataCommon
Imports XSP.clsExcelFunc
Imports XSP.clsExcelFunc.ExcelPrmInfo
Imports XCM.clsAppInfo

Public NotInheritable Class PRINELIN010E061
    Inherits Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    ''' <summary>
    ''' Owning form, set only by the constructor; exePrint reads its grid, its name radio button and
    ''' its logger from it, so it must not be Nothing.
    ''' </summary>
    Private pFrm As PRINELIN.PRINELIN010F010 = Nothing
    ''' <summary>
    ''' Helper created anew on every exePrint call and bound to pFrm.
    ''' </summary>
    Private cliPRINELIN010F010 As clsPRINELIN010F010
    ''' <summary>
    ''' Header values from GetPrintParm; SetPrmShtInfo reads many of its members, so it must be
    ''' filled before that method runs.
    ''' </summary>
    Private strCndInfo As clsPRINELIN010F010.UpdInfo

    ''' <summary>
    ''' Parameter-sheet cells built by SetPrmShtInfo; Nothing until then.
    ''' </summary>
    Private sParmShtInfo() As clsPRINELIN010F010.ExcelPrmInfo
    ''' <summary>
    ''' Position in this array decides the output column, A through AI (35 entries, as the trailing
    ''' notes show). Inserting or removing an entry shifts every later column, so the template has
    ''' to change with it. "@" is Excel's text format, so codes and names are not reinterpreted as
    ''' numbers; date fields use yyyy/MM/dd.
    ''' </summary>
    Private ReadOnly DataShtInfo() As clsPRINELIN010F010.ExcelDataColInfo =
      {
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_CD", "@"),       'A
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_NM", "@"),       'B
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_RNM", "@"),      'C
        New clsPRINELIN010F010.ExcelDataColInfo("BYOREKI_NO", "@"),       'D
        New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NO", "@"),       'E
        New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NM", "@"),       'F
        New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_KNM", "@"),      'G
        New clsPRINELIN010F010.ExcelDataColInfo("GENDER_NM", "@"),        'H
        New clsPRINELIN010F010.ExcelDataColInfo("DIV1_NM", "@"),          'I
        New clsPRINELIN010F010.ExcelDataColInfo("DIV1_RNM", "@"),         'J
        New clsPRINELIN010F010.ExcelDataColInfo("DIV2_NM", "@"),          'K
        New clsPRINELIN010F010.ExcelDataColInfo("DIV2_RNM", "@"),         'L
        New clsPRINELIN010F010.ExcelDataColInfo("DATE1", "yyyy/MM/dd"),   'M
        New clsPRINELIN010F010.ExcelDataColInfo("DATE2", "yyyy/MM/dd"),   'N
        New clsPRINELIN010F010.ExcelDataColInfo("DOC_STAFF_NM", "@"),     'O
        New clsPRINELIN010F010.ExcelDataColInfo("FIRSTRECEIVING_DT", "yyyy/MM/dd"),  'P
        New clsPRINELIN010F010.ExcelDataColInfo("LASTRECEIVING_DT", "yyyy/MM/dd"),   'Q
        New clsPRINELIN010F010.ExcelDataColInfo("RECIPIENT_NM", "@"),     'R
        New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_NM", "@"),     'S
        New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_RNM", "@"),    'T
        New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_NM", "@"),       'U
        New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_RNM", "@"),      'V
        New clsPRINELIN010F010.ExcelDataColInfo("VOLUMEKEY_NM", "@"),     'W
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_NM", "@"),   'X
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_RNM", "@"),  'Y
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_NM", "@"),   'Z
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_RNM", "@"),  'AA
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT1", "@"),     'AB
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT2", "@"),     'AC
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK1_NM", "@"),   'AD
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK2_NM", "@"),   'AE
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK3_NM", "@"),   'AF
        New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK4_NM", "@"),   'AG
        New clsPRINELIN010F010.ExcelDataColInfo("REMARKS", "@"),          'AH
        New clsPRINELIN010F010.ExcelDataColInfo("USER_NM", "@")           'AI
      }

#Region "印刷時：定数"
    'ワークシート関連：列
    Const Col_A As Integer = 1
    Const Col_B As Integer = 2
    Const Col_C As Integer = 3
    Const Col_D As Integer = 4
    ''' <summary>
    ''' Column H (8) holds the count, department and output date on the parameter sheet.
    ''' </summary>
    Const Col_H As Integer = 8

    'ワークシート関連：行
    Const Row_1 As Integer = 1
    Const Row_2 As Integer = 2
    Const Row_3 As Integer = 3
    Const Row_4 As Integer = 4
    Const Row_5 As Integer = 5
    Const Row_6 As Integer = 6
    Const Row_7 As Integer = 7
    Const Row_8 As Integer = 8
    Const Row_9 As Integer = 9
    Const Row_10 As Integer = 10
    Const Row_11 As Integer = 11
    Const Row_12 As Integer = 12
    Const Row_13 As Integer = 13
    Const Row_14 As Integer = 14
    Const Row_15 As Integer = 15
    Const Row_16 As Integer = 16
    Const Row_17 As Integer = 17
    Const Row_18 As Integer = 18
    Const Row_19 As Integer = 19
    Const Row_20 As Integer = 20
    Const Row_21 As Integer = 21
    Const Row_22 As Integer = 22
    Const Row_23 As Integer = 23
    Const Row_24 As Integer = 24
    Const Row_25 As Integer = 25
    Const Row_26 As Integer = 26
    Const Row_27 As Integer = 27
    Const Row_28 As Integer = 28
    Const Row_29 As Integer = 29
    Const Row_30 As Integer = 30
    Const Row_31 As Integer = 31
    Const Row_32 As Integer = 32
#End Region

#Region "Disposeの実装"
    ''' <summary>
    ''' リソースの解放
    ''' </summary>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Only references are dropped here; the class holds no unmanaged handles of its own.
        If disposing Then
            pFrm = Nothing
            cliPRINELIN010F010 = Nothing
            strCndInfo = Nothing
            sParmShtInfo = Nothing
            strCndInfo = Nothing
        End If
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Releases the fields first, then stops the finalizer from running again for this object.
        Me.Dispose(disposing:=True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Only the form is stored; the helper and all print state are created in exePrint.
    ''' </summary>
    Public Sub New(ByVal pForm As PRINELIN.PRINELIN010F010)
        pFrm = pForm

    End Sub

    ''' <summary>
    ''' 印刷・プレビュー処理
    ''' </summary>
    ''' <param name="pPrintFlg">印刷(False:プレビュー or True:印刷（プリンター名指定）)</param>
    ''' <returns>True:正常終了、False:異常終了、エラーあり</returns>
    Public Function exePrint(ByVal pPrintFlg As Boolean) As Boolean
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "exePrint", "印刷・プレビュー処理（更新一覧） Start")

        Dim objExceSheet As XSP.clsExcelFunc = Nothing      'Excel制御クラス
        Dim PrtMstList As XSP.datXTM_PRINTSETTING_EXCEL_OneRec = Nothing
        Dim rstPrintSettings As DataTable = Nothing

        'Excel情報
        Dim GetData_selectInfo As ArrayList = Nothing   '選択行情報格納
        Dim GetData As ArrayList = Nothing              '印刷・プレビュー対象データ格納

        Dim intSelCnt As Integer
        Dim hsMngItemCd As HashSet(Of String)
        Dim strWhere As String
        Dim dgv As DataGridView
        Dim blnNamePut As Boolean
        Dim blnSelUpd As Boolean
        Dim getPrmType As clsPRINELIN010F010.Enum_GetParmType

        Dim strExcelTemplate As String = Nothing     'Excelテンプレートパス

        Try
            objExceSheet = New XSP.clsExcelFunc
            cliPRINELIN010F010 = New PRINELIN.clsPRINELIN010F010(pFrm)

            '選択されている行の情報を取得
            dgv = pFrm.dgv420PRINELIN010F010
            ' GetPrintData takes only the checked, newly updated rows. The name radio button
            ' decides whether patient names are printed unmasked.
            blnSelUpd = True
            blnNamePut = pFrm.rdo486PRINELIN010F010.Checked

            ' RcvMult makes GetPrintParm fill UpdValues_RcvMult, which SetPrmShtInfo places in
            ' rows 3 to 5.
            getPrmType = clsPRINELIN010F010.Enum_GetParmType.RcvMult
            ' A Nothing result ends printing with False before any data or settings are read.
            GetData_selectInfo = cliPRINELIN010F010.GetSelectedInfo(dgv, True)
            If GetData_selectInfo Is Nothing Then Return False

            '選択されている行の情報を取得
            intSelCnt = CType(GetData_selectInfo(0).ToString, Integer)
            ' The selection list is positional: element 0 is the selected count as text parsed to
            ' Integer, 1 the set of item codes and 2 the filter string. Reordering it in
            ' GetSelectedInfo breaks these casts.
            hsMngItemCd = DirectCast(GetData_selectInfo(1), HashSet(Of String))
            strWhere = GetData_selectInfo(2).ToString

            '印刷データの取得
            GetData = cliPRINELIN010F010.GetPrintData(dgv, blnSelUpd, blnNamePut, strWhere, Nothing)

            '共通情報（タイトル、実施期間)の取得
            strCndInfo = cliPRINELIN010F010.GetPrintParm(getPrmType, hsMngItemCd, intSelCnt)
            ' This id is set after GetPrintParm returns, and it is the key used to look up this
            ' report's Excel settings.
            strCndInfo.PrtId_Excel = "PRINELIN010E061"

            'EXCEL印刷設定の取得
            PrtMstList = cliPRINELIN010F010.GetPrintSettingExcel(strCndInfo.PrtId_Excel, strExcelTemplate)
            ' Without print settings nothing is output and False is returned. strExcelTemplate,
            ' which started as Nothing, is passed on to exePutExcel after this lookup.
            If PrtMstList Is Nothing Then Return False

            ' Must follow GetPrintParm, because every cell value comes from strCndInfo.
            SetPrmShtInfo()

            ' The completion message is shown only when exePutExcel reports success, but exePrint
            ' returns True either way; False comes only from the two early exits.
            If cliPRINELIN010F010.exePutExcel(pPrintFlg, PrtMstList, strExcelTemplate, GetData, DataShtInfo, sParmShtInfo, "Run_PageSet", 1, 2) Then
                objExceSheet.putCompleateMsg(pPrintFlg)
            End If
            Return True

        Catch ex As Exception
            ' Rethrows with the original stack, and the Finally block still clears the locals.
            Throw
        Finally
            ' Runs on success, on early return and on exceptions alike.
            PrtMstList = Nothing
            If Not rstPrintSettings Is Nothing Then rstPrintSettings.Dispose()
            rstPrintSettings = Nothing
            GetData = Nothing
            objExceSheet = Nothing


        End Try
    End Function

#Region "印刷時：関数"

    ''' <summary>
    ''' パラメータシート情報設定
    ''' </summary>
    Public Sub SetPrmShtInfo()
        ' Each ExcelPrmInfo below is column, row, cell format and value.
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "SetPrmShtInfo", "パラメータシート情報設定 Start")

        Try
            ' Column and row constants map straight to cells. For example, Col_C (3) with Row_1
            ' (1) writes the title to C1, and Col_H (8) with Row_7 (7) writes PutDate to H7. Rows
            ' 6 to 9 pair a title in B with its short form in C. The count in H1 uses "General"
            ' instead of "@" so Excel can treat it as a number. A member of strCndInfo that is
            ' Nothing would throw here.
            sParmShtInfo = _
            {
                New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_1, "@", strCndInfo.MngItemInfo.BYOREKITITLE),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_1, "@", strCndInfo.MngItemInfo.BYOREKITITLE_RNM),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_A, Row_2, "@", strCndInfo.DoctorTitle),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_3, "@", strCndInfo.UpdValues_RcvMult.Receiving_Dt),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_4, "@", strCndInfo.UpdValues_RcvMult.RecipientDiv_Nm),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_4, "@", strCndInfo.UpdValues_RcvMult.RecipientDiv_Rnm),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_5, "@", strCndInfo.UpdValues_RcvMult.Recipient_Nm),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_6, "@", strCndInfo.MngItemInfo.DIV1TITLE),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_6, "@", strCndInfo.MngItemInfo.DIV1TITLE_RNM),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_7, "@", strCndInfo.MngItemInfo.DIV2TITLE),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_7, "@", strCndInfo.MngItemInfo.DIV2TITLE_RNM),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_8, "@", strCndInfo.MngItemInfo.DATE1TITLE),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_8, "@", strCndInfo.MngItemInfo.DATE1TITLE_RNM),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_9, "@", strCndInfo.MngItemInfo.DATE2TITLE),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_9, "@", strCndInfo.MngItemInfo.DATE2TITLE_RNM),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_1, "General", strCndInfo.PutCount.ToString),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_6, "@", strCndInfo.Dpm_Nm),
                New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_7, "@", strCndInfo.PutDate)
            }

        Catch ex As Exception
            ' Passed on unchanged to exePrint, which rethrows it in turn.
            Throw
        End Try
    End Sub

#End Region
End Class

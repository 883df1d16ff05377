' Builds one Excel report from the rows selected on the PRINELIN010F010 form, using
' clsPRINELIN010F010 for every data and Excel step. exePrint takes the selected grid rows and gets
' a count, a set of management item codes and a WHERE clause. It then fetches the sheet data, the
' condition and update-value structure, and the print settings, in that order. SetPrmShtInfo turns
' that structure, kept in the strCndInfo field, into parameter-sheet cells, so it must run after
' GetPrintParm. Those cells and the fixed data-column list go to exePutExcel together, which
' writes the workbook and prints or previews it.
Imports XCM
Imports XSP

''' <summary>
''' Builds the update-list report for the PRINELIN010F010 screen. It reads the selected grid rows and the
''' update values, fills the template's parameter sheet and data columns, then prints or previews.
''' Only references are held, and Dispose clears them.
''' </summary>
Public NotInheritable Class PRINELIN010E050
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region "メンバー変数"

    ''' <summary>
    ''' Set only in the constructor and read by every method for logging, the grid and the radio
    ''' button; Dispose sets it to Nothing, so a later exePrint call fails at its first pFrm.log
    ''' with a NullReferenceException.
    ''' </summary>
    Private pFrm As PRINELIN010F010 = Nothing  '呼び元フォーム
    ''' <summary>
    ''' Replaced with a new instance on each exePrint call and kept in the field after the call
    ''' returns, until Dispose clears it.
    ''' </summary>
    Private cliPRINELIN010F010 As clsPRINELIN010F010
    ''' <summary>
    ''' Filled by GetPrintParm inside exePrint and read only by SetPrmShtInfo, which is why
    ''' SetPrmShtInfo is called after that step and not before.
    ''' </summary>
    Private strCndInfo As clsPRINELIN010F010.UpdInfo
    ''' <summary>
    ''' Rebuilt as a whole by each SetPrmShtInfo call; each entry names a parameter-sheet cell by
    ''' column and row, a number format and the text to write there.
    ''' </summary>
    Private sParmShtInfo() As clsPRINELIN010F010.ExcelPrmInfo
    ''' <summary>
    ''' Being ReadOnly, this can be assigned only in the constructor, so the data-column list is
    ''' fixed for the object's lifetime. Each entry pairs a field name with a number format: "@" for
    ''' text columns and "yyyy/MM/dd" for the date columns. The array goes to exePutExcel unchanged
    ''' on every run.
    ''' </summary>
    ReadOnly DataShtInfo() As clsPRINELIN010F010.ExcelDataColInfo

#End Region

    ' //////////////////////////////////////////////////////////////////////
    ' 定数
    ' //////////////////////////////////////////////////////////////////////

#Region "定数 - 列 / 行番号"

    ' 列
    Private Const Col_A As Integer = 1
    ''' <summary>
    ''' Column numbers count from 1 at A, so Col_B = 2 and Col_H = 8; Col_H holds the count, the
    ''' department name and the output date at the right of the parameter sheet.
    ''' </summary>
    Private Const Col_B As Integer = 2
    Private Const Col_C As Integer = 3
    Private Const Col_D As Integer = 4
    Private Const Col_H As Integer = 8

    ' 行
    Private Const Row_1 As Integer = 1
    ''' <summary>
    ''' Each row constant equals its own number; Row_2 together with Col_A is also passed to
    ''' exePutExcel in exePrint.
    ''' </summary>
    Private Const Row_2 As Integer = 2
    Private Const Row_3 As Integer = 3
    Private Const Row_4 As Integer = 4
    Private Const Row_5 As Integer = 5
    Private Const Row_6 As Integer = 6
    Private Const Row_7 As Integer = 7
    Private Const Row_8 As Integer = 8
    Private Const Row_9 As Integer = 9
    Private Const Row_10 As Integer = 10
    Private Const Row_11 As Integer = 11
    Private Const Row_12 As Integer = 12
    Private Const Row_13 As Integer = 13
    Private Const Row_14 As Integer = 14
    Private Const Row_15 As Integer = 15
    Private Const Row_16 As Integer = 16
    Private Const Row_17 As Integer = 17
    Private Const Row_18 As Integer = 18
    Private Const Row_19 As Integer = 19
    Private Const Row_20 As Integer = 20
    Private Const Row_21 As Integer = 21
    Private Const Row_22 As Integer = 22
    Private Const Row_23 As Integer = 23
    Private Const Row_24 As Integer = 24
    Private Const Row_25 As Integer = 25
    Private Const Row_26 As Integer = 26
    Private Const Row_27 As Integer = 27
    Private Const Row_28 As Integer = 28
    Private Const Row_29 As Integer = 29
    Private Const Row_30 As Integer = 30
    Private Const Row_31 As Integer = 31
    Private Const Row_32 As Integer = 32

#End Region

    ' //////////////////////////////////////////////////////////////////////
    ' ユーティリティー関数
    ' //////////////////////////////////////////////////////////////////////

#Region " IDisposable メンバー"

    ' リソースを再利用意図を示すため、GC.SuppressFinalize の呼び出しを追加します

    Protected Sub Dispose(ByVal disposing As Boolean)
        ' Only references are released here; no object is disposed. This branch runs on both
        ' paths, because Finalize also reaches it through Dispose(), which always passes True.
        If (disposing) Then

            ' フォームの参照
            pFrm = Nothing

            ' ClsPRINELIN010F010の参照
            cliPRINELIN010F010 = Nothing

            ' 共通項目用構造体を初期化する
            strCndInfo = Nothing

            '新規出力 パラメータシート情報構造体()
            sParmShtInfo = Nothing

            ' 更新値用項目用構造体の初期化
            strCndInfo = Nothing

        End If
        'ReadOnly配列について
        'Dispose(ByVal disposing As Boolean)関数内ではNothing代入されず
        'Class終了時のFinalize()処理にて、自動的に解放されます
    End Sub

    ''' <summary>
    ''' Public entry point that releases the held references. SuppressFinalize at its end means the
    ''' Finalize override below does not also run for an object that was disposed explicitly.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean)
        ' のクリーンアップ コードについては上書きしないでください。Dispose(ByVal disposing As Boolean) に記述してください
        Dispose(True)
        MyBase.Finalize()
        ' After this call the garbage collector skips this object's finalizer, so the references
        ' are cleared only once.
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs only when Dispose was never called. It goes through Dispose(), and therefore through
    ''' Dispose(True), so the same reference clearing takes place. As a CriticalFinalizerObject
    ''' subclass, the runtime treats this finalizer as critical.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Dispose()
        MyBase.Finalize()
    End Sub

#End Region

#Region " コンストラクタ "

    ''------------------------------------------------------------------------------------------------------
    ''機能：コンストラクタ（初期化処理）
    ''------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal pForm As PRINELIN010F010)

        '新規出力 データ出力シート情報構造体 初期化
        DataShtInfo = New clsPRINELIN010F010.ExcelDataColInfo() {New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_CD", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_RNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("BYOREKI_NO", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NO", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_KNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("GENDER_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("DIV1_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("DIV1_RNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("DIV2_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("DIV2_RNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("DATE1", "yyyy/MM/dd"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("DATE2", "yyyy/MM/dd"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("DOC_STAFF_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("FIRSTRECEIVING_DT", "yyyy/MM/dd"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("LASTRECEIVING_DT", "yyyy/MM/dd"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("RECIPIENT_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_RNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_RNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("VOLUMEKEY_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_RNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_RNM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT1", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT2", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK1_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK2_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK3_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK4_NM", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("REMARKS", "@"),
                                                            New clsPRINELIN010F010.ExcelDataColInfo("USER_NM", "@")}

        ' フォームの参照
        pFrm = pForm

    End Sub

#End Region

#Region "EXCEL出力処理関連"

    '------------------------------------------------------------------------------------------------------
    '機能：更新出力処理
    '引数：pPrintFlg　0: 印刷 1: プレビュー
    '戻値：True:成功　False:失敗
    '------------------------------------------------------------------------------------------------------
    Public Function exePrint(pPrintFlg As Boolean) As Boolean
        ' pFrm must still be set when this runs; exePrint cannot be used after Dispose.
        pFrm.log(clsSysMst.logLevel.logNML, "exePrint", "印刷・プレビュー処理（更新一覧） Start")

        ' Print-setting record from GetPrintSettingExcel; if it comes back as Nothing, exePrint
        ' returns False before anything is written to Excel.
        Dim stPSTEx As datXTM_PRINTSETTING_EXCEL_OneRec = Nothing  '帳票設定Excel
        ' Starts as Nothing and is passed first to GetPrintSettingExcel and then to exePutExcel
        ' along with the setting record.
        Dim strLoc As String = Nothing

        ' Used only to show the completion message after a successful exePutExcel.
        Dim cliExcelApp As clsExcelFunc
        Dim ktDtl As System.Data.DataTable = Nothing

        ' The form grid whose selected rows define what is printed; it is passed both to
        ' GetSelectedInfo and to GetPrintData.
        Dim grdVIew As DataGridView
        Dim intNumber As Integer = Nothing
        ' Management item codes of the selected rows; together with intNumber, they are passed to
        ' GetPrintParm.
        Dim hsMngItemCd As HashSet(Of String) = Nothing
        Dim strWhere As String = Nothing
        ' Sheet data from GetPrintData, handed as is to exePutExcel.
        Dim arrFunctionSht As ArrayList = Nothing

        ' blnSelUpd is always set to True before use. It is passed to GetPrintData unchanged.
        Dim blnSelUpd As Boolean
        ' Taken from the radio button rdo276PRINELIN010F010 and passed to GetPrintData; it
        ' controls whether patient names are printed.
        Dim blnNamePut As Boolean

        ' Every exit from this block runs the Finally block, including the early Return False
        ' paths and a rethrown exception, so the local references are always cleared.
        Try
            ' A new helper is created on each call and dropped in Finally without being disposed.
            cliExcelApp = New clsExcelFunc()    'Excelクラス(framework)

            ' Built with the calling form so it can read the form's controls; it stays in the
            ' field after this call.
            cliPRINELIN010F010 = New clsPRINELIN010F010(pFrm)

            ' The grid is read directly from the form, so whatever selection is on screen at this
            ' moment is what gets printed.
            grdVIew = pFrm.dgv220PRINELIN010F010

            ' Set before the Try body uses it, so GetPrintData always receives True from this
            ' method.
            blnSelUpd = True

            '患者氏名印字フラグ取得
            blnNamePut = pFrm.rdo276PRINELIN010F010.Checked

            ' Upd selects the parameter type for GetPrintParm; SetPrmShtInfo then reads the
            ' UpdValues_Upd part of the returned structure.
            Dim pParamType As clsPRINELIN010F010.Enum_GetParmType
            pParamType = clsPRINELIN010F010.Enum_GetParmType.Upd

            ' Nothing means there is nothing to print; exePrint then returns False with no message
            ' and no Excel output.
            Dim arrInfo As ArrayList = cliPRINELIN010F010.GetSelectedInfo(grdVIew, True)

            ' This check comes before the positional reads below, which would throw on a Nothing
            ' list.
            If arrInfo Is Nothing Then
                Return False
            End If

            ' The result is read by position: element 0 is the count text, element 1 is the
            ' management item code set, and element 2 is the WHERE clause for the selected rows.
            ' Element 0 must convert to Integer, or CInt throws.
            intNumber = CInt(arrInfo(0).ToString)
            ' CType throws InvalidCastException if element 1 is not a HashSet(Of String).
            hsMngItemCd = CType(arrInfo(1), HashSet(Of String))
            ' This WHERE clause restricts GetPrintData to the selected rows.
            strWhere = arrInfo(2).ToString

            'Excel用データ取得処理(登録データ)の呼び出し
            arrFunctionSht = cliPRINELIN010F010.GetPrintData(grdVIew, blnSelUpd, blnNamePut, strWhere, Nothing)

            '構造体に条件データを取得
            strCndInfo = cliPRINELIN010F010.GetPrintParm(pParamType, hsMngItemCd, intNumber)

            '帳票設定Excel
            stPSTEx = cliPRINELIN010F010.GetPrintSettingExcel(strCndInfo.PrtId_Excel, strLoc)
            ' At this point arrFunctionSht and strCndInfo are already filled; a missing setting
            ' returns False, and strCndInfo keeps the values just read.
            If stPSTEx Is Nothing Then Return False     '帳票設定Excel

            'パラメータシート情報設定
            Call SetPrmShtInfo()
            'Excel出力処理の呼び出し
            If cliPRINELIN010F010.exePutExcel(pPrintFlg, stPSTEx, strLoc, arrFunctionSht, DataShtInfo, sParmShtInfo, "Run_PageSet", Col_A, Row_2) = True Then
                ' Runs only when exePutExcel returns True, and passes the same print flag that was
                ' used for output.
                cliExcelApp.putCompleateMsg(pPrintFlg)
            End If
            ' This True is returned whether exePutExcel reported success or not; only the
            ' completion message depends on that result.
            Return True

        Catch ex As Exception
            ' A bare Throw passes the exception on with its stack trace unchanged; the Finally
            ' block still runs first.
            Throw
        Finally
            '構造体の参照を削除
            stPSTEx = Nothing

            If ktDtl IsNot Nothing Then ktDtl.Dispose()
            ktDtl = Nothing

            ' This only drops the local reference; the sheet data list is not cleared.
            arrFunctionSht = Nothing

            ' The Excel helper is released by dropping its reference; no cleanup method is called
            ' on it.
            cliExcelApp = Nothing
        End Try

    End Function

    '新規出力:パラメータシート情報構造体:初期化
    Public Sub SetPrmShtInfo()
        ' Like exePrint, this logs through pFrm and so needs a form reference that has not been
        ' released by Dispose.
        pFrm.log(clsSysMst.logLevel.logNML, "SetPrmShtInfo", "パラメータシート情報設定 Start")

        ' The whole array is built before it is assigned, so an exception while reading strCndInfo
        ' leaves sParmShtInfo holding its previous value.
        Try
            ' Each entry is column, row, format, value. Titles and their short names sit side by
            ' side in columns B and C, sometimes with a third title in D, and the matching update
            ' value sits in the row below. For example, row 5 holds the combo 1 title in B5 and
            ' its short title in C5, and row 6 holds the chosen name in B6 and its short name in
            ' C6. All entries use text format "@" except the count in H1, which is converted with
            ' ToString and given "General" format.
            sParmShtInfo = New clsPRINELIN010F010.ExcelPrmInfo() {New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_1, "@", strCndInfo.UpdValues_Upd.ByorekiNo),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_1, "@", strCndInfo.MngItemInfo.BYOREKITITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_1, "@", strCndInfo.MngItemInfo.BYOREKITITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_2, "@", strCndInfo.UpdValues_Upd.Date1),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_3, "@", strCndInfo.UpdValues_Upd.Date2),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_A, Row_4, "@", strCndInfo.DoctorTitle),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_4, "@", strCndInfo.UpdValues_Upd.DoctorNm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_5, "@", strCndInfo.MngItemInfo.MNGITEMCMB1TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_5, "@", strCndInfo.MngItemInfo.MNGITEMCMB1TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_6, "@", strCndInfo.UpdValues_Upd.Cmb1Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_6, "@", strCndInfo.UpdValues_Upd.Cmb1Rnm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_7, "@", strCndInfo.MngItemInfo.MNGITEMCMB2TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_7, "@", strCndInfo.MngItemInfo.MNGITEMCMB2TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_8, "@", strCndInfo.UpdValues_Upd.Cmb2Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_8, "@", strCndInfo.UpdValues_Upd.Cmb2Rnm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_9, "@", strCndInfo.MngItemInfo.MNGITEMTEXT1TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_9, "@", strCndInfo.MngItemInfo.MNGITEMTEXT1TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_10, "@", strCndInfo.UpdValues_Upd.Txt1Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_11, "@", strCndInfo.MngItemInfo.MNGITEMTEXT2TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_11, "@", strCndInfo.MngItemInfo.MNGITEMTEXT2TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_12, "@", strCndInfo.UpdValues_Upd.Txt2Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_13, "@", strCndInfo.MngItemInfo.MNGITEMCHK1TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_13, "@", strCndInfo.MngItemInfo.MNGITEMCHK1TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_13, "@", strCndInfo.MngItemInfo.MNGITEMCHK1TITLE1),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_14, "@", strCndInfo.UpdValues_Upd.Chk1Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_15, "@", strCndInfo.MngItemInfo.MNGITEMCHK2TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_15, "@", strCndInfo.MngItemInfo.MNGITEMCHK2TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_15, "@", strCndInfo.MngItemInfo.MNGITEMCHK2TITLE1),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_16, "@", strCndInfo.UpdValues_Upd.Chk2Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_17, "@", strCndInfo.MngItemInfo.MNGITEMCHK3TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_17, "@", strCndInfo.MngItemInfo.MNGITEMCHK3TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_17, "@", strCndInfo.MngItemInfo.MNGITEMCHK3TITLE1),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_18, "@", strCndInfo.UpdValues_Upd.Chk3Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_19, "@", strCndInfo.MngItemInfo.MNGITEMCHK4TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_19, "@", strCndInfo.MngItemInfo.MNGITEMCHK4TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_19, "@", strCndInfo.MngItemInfo.MNGITEMCHK4TITLE1),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_20, "@", strCndInfo.UpdValues_Upd.Chk4Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_21, "@", strCndInfo.MngItemInfo.MNGITEMTEXT3TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_21, "@", strCndInfo.MngItemInfo.MNGITEMTEXT3TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_22, "@", strCndInfo.UpdValues_Upd.Txt3Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_23, "@", strCndInfo.UpdValues_Upd.MngStatus_Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_23, "@", strCndInfo.UpdValues_Upd.MngStatus_Rnm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_24, "@", strCndInfo.UpdValues_Upd.KeepLct_Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_24, "@", strCndInfo.UpdValues_Upd.KeepLct_Rnm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_25, "@", strCndInfo.UpdValues_Upd.FirstReceiving_Dt),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_26, "@", strCndInfo.UpdValues_Upd.LastReceiving_Dt),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_27, "@", strCndInfo.UpdValues_Upd.RecipientDiv_Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_27, "@", strCndInfo.UpdValues_Upd.RecipientDiv_Rnm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_28, "@", strCndInfo.UpdValues_Upd.Recipient_Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_29, "@", strCndInfo.MngItemInfo.DIV1TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_29, "@", strCndInfo.MngItemInfo.DIV1TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_30, "@", strCndInfo.MngItemInfo.DIV2TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_30, "@", strCndInfo.MngItemInfo.DIV2TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_31, "@", strCndInfo.MngItemInfo.DATE1TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_31, "@", strCndInfo.MngItemInfo.DATE1TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_32, "@", strCndInfo.MngItemInfo.DATE2TITLE),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_32, "@", strCndInfo.MngItemInfo.DATE2TITLE_RNM),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_1, "General", strCndInfo.PutCount.ToString),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_6, "@", strCndInfo.Dpm_Nm),
                                                            New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_7, "@", strCndInfo.PutDate)}
        Catch ex As Exception
            ' Rethrows unchanged to exePrint, which rethrows it again after its Finally block has
            ' run.
            Throw
        End Try
    End Sub

#End Region

End Class

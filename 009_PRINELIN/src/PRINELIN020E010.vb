' Produces the return-reminder list as an Excel workbook and then either prints it or shows a
' preview. The one public method reads the grid rows that are both selected and updated and loads
' their management-item and lending records. It flattens each pair of records into one 134-column
' data row and counts rows per reminder target: location, borrower division, borrower, or none.
' SetIndex assigns each row to a target group through the shared list arr and the helper
' cliPRINELIN020E010, and SetFormat sets number formats on data-sheet column ranges. The results
' go to the データ and パラメータ sheets of a copied template book before the Run_PageSet macro runs, and
' Dispose releases the helpers that the print method created.
#Region "インポート"
Imports XSP
Imports XCM
#End Region

Public NotInheritable Class PRINELIN020E010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region " Private 定数 "

    'Excelパラメータ数
    Private Const CST_IntExcel_ParamaterCnt As Integer = 2
    Private Const CST_TokuPutCnt As Integer = 3
    'Excelデータ出力数
    Private Const CST_IntExcel_DataCnt As Integer = 134
    'Excelマクロ名
    Private Const CST_PRINELIN010E020_Macro As String = "Run_PageSet"
    '督促先出力列
    Private Const CST_COL_TOKUSAKI1 As Integer = 10
    ''' <summary>
    ''' Columns 10, 11 and 12 of the パラメータ sheet receive columns 0, 1 and 2 of arrOut2. These hold
    ''' the first target name, the borrower name when grouping by borrower, and the row count of
    ''' each target.
    ''' </summary>
    Private Const CST_COL_TOKUSAKI2 As Integer = 11
    Private Const CST_COL_TOKUKENSU As Integer = 12
    '区分タイトル
    Private Const CST_DIV1 As String = "区分１"
    ''' <summary>
    ''' Short titles that replace the per-item division titles when the printed rows span more than
    ''' one management item code.
    ''' </summary>
    Private Const CST_DIV2 As String = "区分２"

    ''# Dispose済みフラグ
    Protected disposed As Boolean = False

    ''# メンバー変数
    Private pFrm As XCM.frmBase = Nothing

    ''# Methodクラス
    Private cliLFI As XSP.clsLTM_LENDFREEITEM
    ''' <summary>
    ''' These data-access helpers are created at the start of each print call, not in the
    ''' constructor, so they stay Nothing until then. Dispose checks each one before releasing it.
    ''' </summary>
    Private cliMngItemInfo As XSP.clsLTI_MNGITEMINFO
    Private cliLendInfo As XSP.clsLTI_LENDINFO

    Private cliHspName As XSP.clsXTM_HSPNAME
    ''' <summary>
    ''' Supplies chkMating to SetIndex, so SetIndex may only run after the print method has created
    ''' this object.
    ''' </summary>
    Private cliPRINELIN020E010 As clsPRINELIN020E010

    Private cliPrintSetting_Excel As XSP.clsXTM_PRINTSETTING_EXCEL

    Private cliCom As XSP.clsCom

    Private cliExcelFunc As XSP.clsExcelFunc

#End Region


#Region " Private 関数 "


    ''' <summary>
    ''' The disposing argument is not consulted, so both paths release the same members. The
    ''' disposed flag turns any later call into a no-op.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)

        If Not Me.disposed Then

            ' Only these four helpers are disposed; the remaining references are simply set to
            ' Nothing.
            If Not cliLFI Is Nothing Then cliLFI.Dispose()
            If Not cliMngItemInfo Is Nothing Then cliMngItemInfo.Dispose()
            If Not cliLendInfo Is Nothing Then cliLendInfo.Dispose()
            If Not cliPRINELIN020E010 Is Nothing Then cliPRINELIN020E010.Dispose()

            pFrm = Nothing
            cliPrintSetting_Excel = Nothing
            cliCom = Nothing
            cliExcelFunc = Nothing

            cliLFI = Nothing
            cliMngItemInfo = Nothing
            cliLendInfo = Nothing

            cliHspName = Nothing
            cliPRINELIN020E010 = Nothing

            blnNamePut = False

        End If

        ' Set outside the If, so the flag is True after any call, including the first one.
        disposed = True

    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose

        Call Dispose(True)
        ' Dispose has already released everything, so the finalizer pass is suppressed.
        System.GC.SuppressFinalize(Me)

    End Sub
    ''' <summary>
    ''' pFrm is typed XCM.frmBase, so passing a Form of any other type fails at this assignment with
    ''' an invalid cast. pNamePutFlg False masks patient names on the list.
    ''' </summary>
    Public Sub New(ByVal pForm As System.Windows.Forms.Form, ByVal pNamePutFlg As Boolean)

        pFrm = pForm
        blnNamePut = pNamePutFlg

    End Sub

    ''' <summary>
    ''' Starts as True, but the constructor always overwrites it. When False, PATIENT_NM and
    ''' PATIENT_KNM are written as fixed asterisk masks instead of the stored names.
    ''' </summary>
    Private blnNamePut As Boolean = True


    ''' <summary>
    ''' 印刷・プレビュー処理（返却督促一覧）
    ''' </summary>
    ''' <param name="da"></param>
    ''' <param name="pPrintFlg">True:印刷 False:プレビュー</param>
    ''' <remarks></remarks>
    Public Function exePrint_Henkyakutokusoku_itiran(ByVal da As System.Windows.Forms.DataGridView, ByVal pPrintFlg As Boolean, ByVal datHenkaykuUpd As datPRINELIN020F010_HenkyakuUpd, ByVal eTokusaki As PRINELIN020F010.Enum_Tokusaki) As Boolean

        ' Returns False with no output in three cases: no Excel setting exists; no row qualifies
        ' or datHenkaykuUpd is Nothing; or no row finds both of its records. eTokusaki chooses the
        ' grouping key, and exceptions are rethrown after the Excel wrappers are marked with
        ' setError.
        pFrm.log(clsSysMst.logLevel.logNML, "exePrint_Henkyakutokusoku_itiran", "印刷・プレビュー処理（返却督促一覧） START")

        Dim rsMng As System.Data.DataTable = Nothing

        Dim rsLend As System.Data.DataTable = Nothing

        Dim dtFILEND As System.Data.DataTable = Nothing

        Dim datHspName_OneRec As XSP.datHspName_OneRec = Nothing

        'Excelシートを保存するArrayList定義
        Dim arr As System.Collections.ArrayList = Nothing
        ' Ends up holding the group index of the last processed row. That index sets the last row
        ' of the target area on the パラメータ sheet, which is row ArrWork + 2.
        Dim ArrWork As Integer = -1

        ' Collects the distinct MNGITEM_CD values of the output rows. More than one value switches
        ' the division titles to the short generic labels.
        Dim ptMatch As System.Collections.Generic.HashSet(Of String)
        '帳票へのセット値定義
        Dim putVal As New XSP.clsExcel.PosInfo(1, 1)

        ' Number of copies printed per report sheet. It stays 1 unless the setting's NUMBERPRINTED
        ' is numeric.
        Dim lngCount As Integer = 1

        Dim strStyle As String = Nothing

        Dim blnOtherFound As Boolean = False
        ' Counted in the first pass over the grid. It sizes both output arrays for the second
        ' pass.
        Dim intOtherCnt As Integer = 0

        Dim dr() As System.Data.DataRow
        Dim dr2() As System.Data.DataRow

        Dim strPatientNO As String = Nothing
        Dim strMngItemCD As String = Nothing
        Dim intSerialNO As Integer = 0
        Dim intLENDSerialNO As Integer = 0
        Dim strSTDDIV1_CD As String = Nothing
        Dim strSTDDIV2_CD As String = Nothing
        Dim strSTDLCT_CD As String = Nothing
        Dim iTokusaki As Integer = 0
        Dim intIndex As Integer = 0

        Dim wMng_Where As String = Nothing
        Dim wLend_Where As String = Nothing

        ' Rows for the データ sheet, one per accepted grid row. Columns 0 to 80 follow arrHead and
        ' columns 81 to 133 follow arrHead2.
        Dim arrOut(,) As String

        ' One row per target group, addressed by intIndex from SetIndex rather than by output row.
        Dim arrOut2(,) As String

        ' Makes SetIndex look up a group for the first row even when the keys equal their initial
        ' Nothing values.
        Dim blnFirst As Boolean

        ' drCnt1 is the next free output row and finally the count of written rows. drCnt2 is the
        ' running output column while the lending fields are appended.
        Dim drCnt1 As Integer = 0
        Dim drCnt2 As Integer = 0

        'Excelシートコピー用パラメータ
        Dim arg() As String = Nothing

        ' Ensures that a preview selects only the first report sheet; later sheets are not
        ' selected.
        Dim blnSelect As Boolean

        ' This order fixes the column order from A onward on the データ sheet, and the column formats
        ' set later rely on these positions. Inserting or moving a name shifts every later column;
        ' for example, DATE1 is the 25th name and lands in column Y.
        Dim arrHead() As String

        Dim arrHead2() As String

        ' Division titles taken from the most recently processed record. They are written to
        ' column 2, rows 2 to 5, of the パラメータ sheet.
        Dim strOth1TitleNM As String = Nothing
        Dim strOth1TitleRNM As String = Nothing
        Dim strOth2TitleNM As String = Nothing
        Dim strOth2TitleRNM As String = Nothing

        arrHead = {"MNGITEM_CD", "MNGITEM_NM", "MNGITEM_RNM", "MNGITEM_DSPORDER", "BYOREKI_NO", "PATIENT_NO", "PATIENT_NM", "PATIENT_KNM", "GENDER_CD", "GENDER_NM", "DIV1TITLE", _
                   "DIV1TITLE_RNM", "DIV1_CD", "DIV1_NM", "DIV1_RNM", "DIV1_DSPORDER", "DIV2TITLE", _
                   "DIV2TITLE_RNM", "DIV2_CD", "DIV2_NM", "DIV2_RNM", "DIV2_DSPORDER", "DATE1TITLE", _
                   "DATE1TITLE_RNM", "DATE1", "DATE2TITLE", "DATE2TITLE_RNM", "DATE2", "DOCTOR_CD", "DOC_STAFF_NM", "DOC_DSPORDER", "FIRSTRECEIVING_DT", "LASTRECEIVING_DT", "RECIPIENT_CD", "REP_STAFF_NM", "REP_DSPORDER", _
                   "MNGSTATUS_CD", "MNGSTATUS_NM", "MNGSTATUS_RNM", "STATUS_DSPORDER", _
                   "KEEPLCT_CD", "KEEPLCT_NM", "KEEPLCT_RNM", "KEEPLCT_DSPORDER", "VOLUMEKEY", "VOLUMEKEY_PARENT", _
                   "MNGITEMCMB1TITLE", "MNGITEMCMB1TITLE_RNM", "MNGITEMCMB1", "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER", _
                   "MNGITEMCMB2TITLE", "MNGITEMCMB2TITLE_RNM", "MNGITEMCMB2", "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER", "MNGITEMTEXT1TITLE", _
                   "MNGITEMTEXT1TITLE_RNM", "MNGITEMTEXT1", "MNGITEMTEXT2TITLE", "MNGITEMTEXT2TITLE_RNM", "MNGITEMTEXT2", _
                   "MNGITEMCHK1TITLE", "MNGITEMCHK1TITLE_RNM", "MNGITEMCHK1TITLE1", "MNGITEMCHK1", _
                   "MNGITEMCHK2TITLE", "MNGITEMCHK2TITLE_RNM", "MNGITEMCHK2TITLE1", "MNGITEMCHK2", _
                   "MNGITEMCHK3TITLE", "MNGITEMCHK3TITLE_RNM", "MNGITEMCHK3TITLE1", "MNGITEMCHK3", _
                   "MNGITEMCHK4TITLE", "MNGITEMCHK4TITLE_RNM", "MNGITEMCHK4TITLE1", "MNGITEMCHK4", "REMARKS"}

        ' Appended after the 81 management fields, so SLIP_CD lands at column index 81. ISSUE_DT,
        ' the 10th name here, lands at index 90, which is column CM.
        arrHead2 = {"SLIP_CD", "LENDAIM_CD", "LENDAIM_NM", "LENDAIM_RNM", "LDAIM_DSPORDER", "LCT_CD", "LCT_NM", "LCT_RNM", "LCT_DSPORDER", "ISSUE_DT", "EXPECTBACK_DT", "BORROWER_CD", "BORROWER_NM", "ST_BOR_DSPORDER", "ST_BOR_STAFFDIV_CD", "STD_BOR_STAFFDIV_NM", "STD_BOR_STAFFDIV_RNM", "STD_BOR_DSPORDER", "TAKER_CD", "TAKER_NM", "ST_TAK_DSPORDER", "ST_TAK_STAFFDIV_CD", "STD_TAK_STAFFDIV_NM", "STD_TAK_STAFFDIV_RNM", "STD_TAK_DSPORDER", "LENDCLERK_CD", "ST_LDC_STAFF_NM", "ST_LDC_DSPORDER", "REMARKS", _
"LENDCMB1TITLE_NM", "LENDCMB1TITLE_RNM", "LENDCMB1", "LDCMB1_CMBCNT_NM", "LDCMB1_CMBCNT_RNM", "LDCMB1_DSPORDER", "LENDCMB2TITLE_NM", "LENDCMB2TITLE_RNM", "LENDCMB2", "LDCMB2_CMBCNT_NM", "LDCMB2_CMBCNT_RNM", "LDCMB2_DSPORDER", _
                   "LENDTEXT1TITLE_NM", "LENDTEXT1TITLE_RNM", "LENDTEXT1", "LENDTEXT2TITLE_NM", "LENDTEXT2TITLE_RNM", "LENDTEXT2", "LENDCHK1TITLE_NM", "LENDCHK1TITLE_RNM", "LENDCHK1", "LENDCHK2TITLE_NM", "LENDCHK2TITLE_RNM", "LENDCHK2"}

        Dim ex_SettingInfo As datXTM_PRINTSETTING_EXCEL_OneRec = Nothing
        ' Passed to the settings lookup and later used to open the template book that supplies the
        ' report sheets.
        Dim strPrintID As String = Nothing

        Dim ptCur As XSP.clsExcel.PosInfo

        Try

            cliLFI = New XSP.clsLTM_LENDFREEITEM
            cliMngItemInfo = New XSP.clsLTI_MNGITEMINFO
            cliLendInfo = New XSP.clsLTI_LENDINFO
            cliHspName = New XSP.clsXTM_HSPNAME
            cliPRINELIN020E010 = New clsPRINELIN020E010
            cliPrintSetting_Excel = New XSP.clsXTM_PRINTSETTING_EXCEL
            cliCom = New XSP.clsCom
            cliExcelFunc = New XSP.clsExcelFunc

            ' Both collections start empty on every call, so group lookups and the item-code check
            ' never see data from an earlier call.
            arr = New System.Collections.ArrayList
            ptMatch = New System.Collections.Generic.HashSet(Of String)

            ' Looked up by the calling form's name and this class's name. A missing setting ends
            ' the call with no report.
            ex_SettingInfo = cliPrintSetting_Excel.getChkExcelSettingOneRec(pFrm.Name, Me.GetType.Name, strPrintID, cliExcelFunc)
            If ex_SettingInfo Is Nothing Then
                Return False
            End If

            If IsNumeric(ex_SettingInfo.NUMBERPRINTED) Then
                lngCount = ex_SettingInfo.NUMBERPRINTED
            End If

            ' The first pass only counts qualifying rows and builds the two WHERE clauses, so each
            ' table is read with a single query.
            For Each dgvRow As System.Windows.Forms.DataGridViewRow In da.Rows

                With CType(dgvRow.DataBoundItem, System.Data.DataRowView).Row

                    ''伝票が削除された場合、挿入処理をスルーする
                    If .RowState = DataRowState.Deleted Then
                        ' A deleted row's current values cannot be read, so it is skipped before
                        ' any Item access. The second pass applies the same filters, which keeps
                        ' its row count within intOtherCnt.
                        Continue For
                    End If

                    ' A row qualifies only when SELECTED reads "-1" and UPDATED reads "1",
                    ' compared as strings.
                    If .Item("SELECTED").ToString = CStr(-1) AndAlso _
                            .Item("UPDATED").ToString = CStr(1) Then


                        ' The first qualifying row opens each clause with WHERE, and each later
                        ' row appends an OR term. For example, two rows give "WHERE (row 1) OR
                        ' (row 2)" for both tables; the lending clause also matches LENDSERIAL_NO.
                        If wMng_Where Is Nothing Then

                            wMng_Where = wMng_Where & "WHERE (A.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "' AND A.MNGITEM_CD='" & _
                                cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "' AND A.SERIAL_NO='" & .Item("SERIAL_NO").ToString & "') "

                            wLend_Where = wLend_Where & "WHERE (LDINFO.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "' AND LDINFO.MNGITEM_CD='" & _
                                cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "' AND LDINFO.SERIAL_NO='" & .Item("SERIAL_NO").ToString & _
                                "' AND LDINFO.LENDSERIAL_NO='" & .Item("LENDSERIAL_NO").ToString & "') "

                        Else

                            wMng_Where = wMng_Where & "OR (A.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "' AND A.MNGITEM_CD='" & _
                                cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "' AND A.SERIAL_NO='" & .Item("SERIAL_NO").ToString & "') "

                            wLend_Where = wLend_Where & "OR (LDINFO.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "' AND LDINFO.MNGITEM_CD='" & _
                                cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "' AND LDINFO.SERIAL_NO='" & .Item("SERIAL_NO").ToString & _
                                "' AND LDINFO.LENDSERIAL_NO='" & .Item("LENDSERIAL_NO").ToString & "') "

                        End If

                        intOtherCnt += 1
                        blnOtherFound = True

                    End If

                End With

            Next

            ' datHenkaykuUpd is needed later for the urge-back date, so its absence is handled
            ' like an empty selection.
            If blnOtherFound = False OrElse datHenkaykuUpd Is Nothing Then

                Call clsSysMst.showMsgEx("E0004")

                Return False

            End If

            ' Both tables hold only the records matched by the clauses. The second pass finds each
            ' grid row's records in them with DataTable.Select.
            rsMng = cliMngItemInfo.getALL_MngInfo(wMng_Where)

            rsLend = cliLendInfo.getALL_LendInfo(wLend_Where)

            ' Supplies the lending free-item titles. Only the first row of this table is read, for
            ' the TITLE_NM and TITLE_RNM columns.
            dtFILEND = cliLFI.getLendFreeItem()

            datHspName_OneRec = cliHspName.getHspName_OneRec_DataClass()

            ' With these upper bounds the array has intOtherCnt + 1 rows and 135 columns; field
            ' data fills columns 0 to 133.
            arrOut = New String(intOtherCnt, 134) {}

            ' Four columns per group (0 to 3); the code fills columns 0 to 2.
            arrOut2 = New String(intOtherCnt, 3) {}

            blnFirst = True

            ' The second pass applies the same filters, fills arrOut and arrOut2 row by row, and
            ' carries the grouping keys across rows for SetIndex.
            For Each dgvRow As System.Windows.Forms.DataGridViewRow In da.Rows

                With CType(dgvRow.DataBoundItem, System.Data.DataRowView).Row
                    ''伝票が削除された場合、挿入処理をスルーする
                    If .RowState = DataRowState.Deleted Then
                        Continue For
                    End If

                    If .Item("SELECTED").ToString = CStr(-1) AndAlso _
                            .Item("UPDATED").ToString = CStr(1) Then


                        strPatientNO = .Item("PATIENT_NO").ToString
                        strMngItemCD = .Item("MNGITEM_CD").ToString
                        ' CInt throws if SERIAL_NO or LENDSERIAL_NO is not numeric, and the
                        ' exception ends the whole print.
                        intSerialNO = CInt(.Item("SERIAL_NO").ToString)
                        intLENDSerialNO = CInt(.Item("LENDSERIAL_NO").ToString)

                        ' Chooses the grouping keys: the staff division code; the borrower name,
                        ' code and staff division; the location code; or none. SetIndex runs
                        ' before the record lookups, so a row skipped below still moves the keys
                        ' but adds nothing to any count.
                        Select Case eTokusaki

                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Div
                                Call SetIndex(strSTDDIV1_CD, strSTDDIV2_CD, strSTDLCT_CD, intIndex, .Item("STAFFDIV_CD").ToString, Nothing, Nothing, arr, blnFirst)
                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Nm
                                Call SetIndex(strSTDDIV1_CD, strSTDDIV2_CD, strSTDLCT_CD, intIndex, .Item("BORROWER_NM").ToString, .Item("BORROWER_CD").ToString, .Item("STAFFDIV_CD").ToString, arr, blnFirst)
                            Case PRINELIN020F010.Enum_Tokusaki.eLct
                                Call SetIndex(strSTDDIV1_CD, strSTDDIV2_CD, strSTDLCT_CD, intIndex, .Item("LCT_CD").ToString, Nothing, Nothing, arr, blnFirst)
                            Case PRINELIN020F010.Enum_Tokusaki.eNone
                                Call SetIndex(strSTDDIV1_CD, strSTDDIV2_CD, strSTDLCT_CD, intIndex, Nothing, Nothing, Nothing, arr, blnFirst)

                        End Select

                        ' From the second row on, SetIndex keeps the current index whenever the
                        ' keys repeat.
                        blnFirst = False

                        ' Only the first matching record of each lookup is used.
                        dr2 = rsMng.Select("PATIENT_NO='" & cliCom.getDtItmValue(strPatientNO) & _
                                   "' AND MNGITEM_CD='" & cliCom.getDtItmValue(strMngItemCD) & _
                                   "' AND SERIAL_NO=" & CStr(intSerialNO) & "")

                        dr = rsLend.Select("PATIENT_NO='" & cliCom.getDtItmValue(strPatientNO) & _
                                   "' AND MNGITEM_CD='" & cliCom.getDtItmValue(strMngItemCD) & _
                                   "' AND SERIAL_NO='" & CStr(intSerialNO) & _
                                   "' AND LENDSERIAL_NO=" & CStr(intLENDSerialNO) & "")

                        ' Without a management record the row is dropped. drCnt1 does not advance,
                        ' so the next row writes into the same output slot.
                        If dr2.Length > 0 Then

                            ' wCnt doubles as the output column, so management field i goes to
                            ' column i.
                            For wCnt As Integer = 0 To CInt(arrHead.Length - 1)

                                Select Case arrHead(wCnt)

                                    ' Marks the record's volume role. With no VOLUMEKEY, the
                                    ' record gets the parent marker from the environment settings
                                    ' when chkMngItem_Children reports children, otherwise an
                                    ' empty string. With a VOLUMEKEY, it gets the child marker.
                                    Case "VOLUMEKEY_PARENT"

                                        If String.IsNullOrEmpty(dr2(0).Item("VOLUMEKEY").ToString) Then

                                            If cliMngItemInfo.chkMngItem_Children(strPatientNO, strMngItemCD, CInt(dr2(0).Item("SERIAL_NO").ToString)) Then

                                                arrOut(drCnt1, wCnt) = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT)

                                            Else

                                                arrOut(drCnt1, wCnt) = ""

                                            End If

                                        Else

                                            arrOut(drCnt1, wCnt) = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD)

                                        End If

                                    Case "PATIENT_NM"

                                        ' When names are to be hidden, a fixed masked text is
                                        ' written in place of the name.
                                        If blnNamePut = True Then
                                            arrOut(drCnt1, wCnt) = dr2(0)(arrHead(wCnt)).ToString
                                        Else
                                            arrOut(drCnt1, wCnt) = "＊＊　＊＊＊"
                                        End If

                                    Case "PATIENT_KNM"
                                        If blnNamePut = True Then
                                            arrOut(drCnt1, wCnt) = dr2(0)(arrHead(wCnt)).ToString
                                        Else
                                            arrOut(drCnt1, wCnt) = "** ***"
                                        End If
                                    ' Written as yyyy/MM/dd only when the value is non-empty and
                                    ' parses as a date; otherwise the cell stays Nothing. Of these
                                    ' names, only DATE1, DATE2 and the two receiving dates appear
                                    ' in arrHead.
                                    Case "BIRTH_DT", "DATE1", "DATE2", "FIRSTRECEIVING_DT", "LASTHSPVST_DT", "LASTLEFTHSP_DT", "LASTRECEIVING_DT"

                                        If String.IsNullOrEmpty(dr2(0)(arrHead(wCnt)).ToString) = False AndAlso IsDate(dr2(0)(arrHead(wCnt))) = True Then
                                            arrOut(drCnt1, wCnt) = CDate(dr2(0)(arrHead(wCnt))).ToString("yyyy/MM/dd")
                                        End If

                                    Case "MNGITEM_CD"
                                        ' Recorded for the distinct-item check that chooses the
                                        ' division titles.
                                        ptMatch.Add(dr2(0)(arrHead(wCnt)).ToString)
                                        arrOut(drCnt1, wCnt) = dr2(0)(arrHead(wCnt)).ToString
                                    ' Title fields go to variables instead of the row, so their
                                    ' columns stay empty on the データ sheet. Each record overwrites
                                    ' the titles taken from the one before it.
                                    Case "DIV1TITLE"
                                        strOth1TitleNM = dr2(0)(arrHead(wCnt)).ToString
                                    Case "DIV1TITLE_RNM"
                                        strOth1TitleRNM = dr2(0)(arrHead(wCnt)).ToString
                                    Case "DIV2TITLE"
                                        strOth2TitleNM = dr2(0)(arrHead(wCnt)).ToString
                                    Case "DIV2TITLE_RNM"
                                        strOth2TitleRNM = dr2(0)(arrHead(wCnt)).ToString
                                    Case Else

                                        arrOut(drCnt1, wCnt) = dr2(0)(arrHead(wCnt)).ToString
                                End Select

                                ' Holds 80, the last management column, when the loop ends.
                                drCnt2 = wCnt

                            Next

                        Else

                            Continue For

                        End If

                        ' Without a lending record the row is also dropped. Its slot, which
                        ' already holds management fields, is reused by the next row.
                        If dr.Length > 0 Then

                            ' Moves from 80 to 81, the first lending column.
                            drCnt2 += 1

                            For wCnt As Integer = 0 To CInt(arrHead2.Length - 1)

                                Select Case arrHead2(wCnt)

                                    Case "ISSUE_DT", "EXPECTBACK_DT"

                                        If String.IsNullOrEmpty(dr(0)(arrHead2(wCnt)).ToString) = False AndAlso IsDate(dr(0)(arrHead2(wCnt))) = True Then

                                            arrOut(drCnt1, drCnt2) = CDate(dr(0)(arrHead2(wCnt))).ToString("yyyy/MM/dd")

                                        End If
                                    ' When grouping by borrower, the borrower name also goes to
                                    ' column 1 of the group row.
                                    Case "BORROWER_NM"

                                        Select Case eTokusaki
                                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Nm
                                                arrOut2(intIndex, 1) = dr(0)(arrHead2(wCnt)).ToString
                                        End Select

                                        arrOut(drCnt1, drCnt2) = dr(0)(arrHead2(wCnt)).ToString

                                    ' When grouping by location, the location name goes to column
                                    ' 0 of the group row.
                                    Case "LCT_NM"

                                        If eTokusaki = PRINELIN020F010.Enum_Tokusaki.eLct Then
                                            arrOut2(intIndex, 0) = dr(0)(arrHead2(wCnt)).ToString
                                        End If

                                        arrOut(drCnt1, drCnt2) = dr(0)(arrHead2(wCnt)).ToString

                                    ' Both borrower groupings put the staff division name in
                                    ' column 0 of the group row.
                                    Case "STD_BOR_STAFFDIV_NM"

                                        Select Case eTokusaki
                                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Div
                                                arrOut2(intIndex, 0) = dr(0)(arrHead2(wCnt)).ToString
                                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Nm
                                                arrOut2(intIndex, 0) = dr(0)(arrHead2(wCnt)).ToString
                                        End Select

                                        arrOut(drCnt1, drCnt2) = dr(0)(arrHead2(wCnt)).ToString

                                    ' These titles come from the first free-item row rather than
                                    ' the lending record, so every output row gets the same
                                    ' titles.
                                    Case "LENDCHK1TITLE_NM", "LENDCHK1TITLE_RNM", "LENDCHK2TITLE_NM", "LENDCHK2TITLE_RNM", "LENDCMB1TITLE_NM", "LENDCMB1TITLE_RNM", "LENDCMB2TITLE_NM", "LENDCMB2TITLE_RNM", "LENDTEXT1TITLE_NM", "LENDTEXT1TITLE_RNM", "LENDTEXT2TITLE_NM", "LENDTEXT2TITLE_RNM"

                                        arrOut(drCnt1, drCnt2) = dtFILEND.Rows(0)(arrHead2(wCnt)).ToString

                                    Case Else

                                        arrOut(drCnt1, drCnt2) = dr(0)(arrHead2(wCnt)).ToString

                                End Select

                                ' Advanced for every field, including dates left empty, so later
                                ' columns never shift.
                                drCnt2 += 1

                            Next

                        Else

                            Continue For

                        End If

                        ' The count cell starts empty and is set to "0" before incrementing. For
                        ' example, under eLct three consecutive rows with one location keep one
                        ' intIndex, and the cell goes "1", "2", "3".
                        If String.IsNullOrEmpty(arrOut2(intIndex, 2)) Then
                            arrOut2(intIndex, 2) = "0"
                        End If

                        arrOut2(intIndex, 2) = CStr(CInt(arrOut2(intIndex, 2)) + 1)

                        ' Only rows that found both of their records reach this point and take a
                        ' data row.
                        drCnt1 += 1

                    End If

                End With

            Next

            ArrWork = intIndex

            ' Zero means that no selected row matched both tables.
            If drCnt1 = 0 Then

                Call XCM.clsSysMst.showMsgEx("E0004")

                Return False

            ElseIf drCnt1 > 10000 Then

                ' Above 10000 rows this only shows message I0023 with 10000 and 10001; output
                ' continues with all rows.
                pFrm.showMsg("I0023", CStr(10000), CStr(10001), Nothing)

            End If

            ' The macro receives a single argument, the number of data rows.
            ReDim arg(0)

            ' Str puts a leading space before non-negative numbers, so 25 rows pass " 25" to the
            ' macro.
            arg(0) = Str(drCnt1)

            'Excelシートコピー用オブジェクトの作成
            Using exPRINELIN020E010 As New XSP.clsExcel(pPrintFlg)

                '帳票へのセット値定義
                ptCur = New XSP.clsExcel.PosInfo(1, 1)

                ' Lets the .MacroRun and .setVisible calls further down reach the application
                ' wrapper.
                With exPRINELIN020E010
                    'CREATE.v4.10 Modif Start
                    'Get Instance of Excel Book
                    Using xlObooks As New XSP.clsExcelBooks(exPRINELIN020E010, pPrintFlg)
                        ' The Using blocks nest, so the wrappers are disposed in reverse order of
                        ' creation: sheets, then book, books and finally the application.
                        Using xlObook As New XSP.clsExcelBook(xlObooks, pPrintFlg)

                            Try

                                'Get Instance of Excel Sheet
                                Using xlOSheets As New XSP.clsExcelSheets(xlObook)
                                    Using xlOSheet As New XSP.clsExcelSheet

                                        ' Reduces the new book to one sheet. It adds one if the
                                        ' book has none; otherwise it deletes sheets from the last
                                        ' down to 2, so the remaining indices stay valid while
                                        ' deleting.
                                        If xlOSheets.Count = 0 Then
                                            xlOSheets.Add()
                                        Else
                                            For cnt As Integer = xlOSheets.Count To 2 Step -1
                                                'Set Excel Sheet
                                                xlOSheet.SetSheet(xlOSheets, cnt)
                                                'Delete Excel Sheet
                                                xlOSheet.Delete()
                                            Next
                                        End If

                                        'Set Excel Sheet
                                        xlOSheet.SetSheet(xlOSheets, 1)

                                        'Set Excel Book
                                        Using xlCopyBook As New XSP.clsExcelBook(xlObooks, strPrintID, True)
                                            ' Copies every sheet of the template book after the
                                            ' single placeholder sheet. On failure the copy book
                                            ' is marked with setError before the exception moves
                                            ' on.
                                            Try
                                                Using xlCopySheets As New XSP.clsExcelSheets(xlCopyBook)
                                                    xlCopySheets.CopyAfterSheets(xlOSheet)
                                                End Using

                                            Catch ex As Exception
                                                xlCopyBook.setError()
                                                Throw
                                            End Try
                                        End Using


                                        'Instance Area
                                        Using xlRange As New XSP.clsExcelRange
                                            Using xlRow As New XSP.clsExcelRow

                                                'Set sheet and cell then SetValue
                                                With xlOSheet
                                                    ' PosInfo values act as (column, row) here. The
                                                    ' urge-back date goes to (2,1), the hospital name to
                                                    ' (8,6), and the target list to columns 10 to 12
                                                    ' from row 2.
                                                    .SetSheet(xlOSheets, "パラメータ")

                                                    strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(2, 1))
                                                    xlRange.SetMultiFormat(xlOSheet, strStyle, "yyyy/MM/dd")

                                                    ' Text format "@" keeps the hospital name exactly as
                                                    ' written.
                                                    strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(8, 6))
                                                    xlRange.SetMultiFormat(xlOSheet, strStyle, "@")

                                                    '1行目に出力日、2行目から出力する
                                                    strStyle = exPRINELIN020E010.getMultiCellStyle(putVal, New XSP.clsExcel.PosInfo(CST_COL_TOKUKENSU, 2), New XSP.clsExcel.PosInfo(CST_COL_TOKUKENSU, ArrWork + 2))
                                                    ' Formats the count column as General for rows 2 to
                                                    ' ArrWork + 2.
                                                    xlRange.SetMultiFormat(xlOSheet, strStyle, "General")

                                                    ' With several item codes the per-item titles would
                                                    ' mix. The full titles are therefore cleared, and
                                                    ' the short titles become 区分１ and 区分２.
                                                    If ptMatch.Count > 1 Then
                                                        strOth1TitleNM = Nothing
                                                        strOth1TitleRNM = CST_DIV1
                                                        strOth2TitleNM = Nothing
                                                        strOth2TitleRNM = CST_DIV2
                                                    End If

                                                    ' DateTime.MinValue means no urge-back date was set,
                                                    ' so that cell is left unwritten.
                                                    If Not datHenkaykuUpd.Urgedback_dt.Equals(DateTime.MinValue) Then
                                                        strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(2, 1))
                                                        xlRange.SetRangeValue(xlOSheet, strStyle, datHenkaykuUpd.Urgedback_dt.ToString("yyyy/MM/dd"))
                                                    End If

                                                    ' The hospital name cell is left unwritten when no
                                                    ' hospital name record exists.
                                                    If Not datHspName_OneRec Is Nothing Then

                                                        strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(8, 6))
                                                        xlRange.SetRangeValue(xlOSheet, strStyle, datHspName_OneRec.DPM_NM)

                                                    End If

                                                    '2014.11.27 Modif Start
                                                    xlRange.SetAreaValue(xlOSheet.Worksheet, CST_COL_TOKUSAKI1, 2, CST_COL_TOKUKENSU, ArrWork + 2, CType(arrOut2, Object(,)))
                                                    '2014.11.27 Modif End

                                                    strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(2, 2))
                                                    xlRange.SetRangeValue(xlOSheet, strStyle, strOth1TitleNM)

                                                    strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(2, 3))
                                                    xlRange.SetRangeValue(xlOSheet, strStyle, strOth1TitleRNM)

                                                    strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(2, 4))
                                                    xlRange.SetRangeValue(xlOSheet, strStyle, strOth2TitleNM)

                                                    strStyle = exPRINELIN020E010.getCellStyle(putVal, New XSP.clsExcel.PosInfo(2, 5))
                                                    xlRange.SetRangeValue(xlOSheet, strStyle, strOth2TitleRNM)

                                                    ' Formats are applied before the values are written.
                                                    ' Every column first gets text format, then later
                                                    ' calls override the date and General columns, so
                                                    ' the order of these calls matters.
                                                    .SetSheet(xlOSheets, "データ")

                                                    ' Each call covers rows 2 to drCnt1 + 2 (see
                                                    ' SetFormat).
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.A, clsExcelFunc.Enum_PosX.ED, drCnt1, "@")
                                                    ' Y, AB, AF–AG and CM–CN hold DATE1, DATE2, the two
                                                    ' receiving dates, ISSUE_DT and EXPECTBACK_DT in the
                                                    ' combined field order.
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.Y, clsExcelFunc.Enum_PosX.Y, drCnt1, "yyyy/MM/dd")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.AB, clsExcelFunc.Enum_PosX.AB, drCnt1, "yyyy/MM/dd")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.AF, clsExcelFunc.Enum_PosX.AG, drCnt1, "yyyy/MM/dd")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.CM, clsExcelFunc.Enum_PosX.CN, drCnt1, "yyyy/MM/dd")
                                                    ' The General columns include display-order fields;
                                                    ' for example, D is MNGITEM_DSPORDER and P is
                                                    ' DIV1_DSPORDER.
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.D, clsExcelFunc.Enum_PosX.D, drCnt1, "General")

                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.P, clsExcelFunc.Enum_PosX.P, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.V, clsExcelFunc.Enum_PosX.V, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.AE, clsExcelFunc.Enum_PosX.AE, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.AJ, clsExcelFunc.Enum_PosX.AJ, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.AN, clsExcelFunc.Enum_PosX.AN, drCnt1, "General")

                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.AR, clsExcelFunc.Enum_PosX.AS, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.AZ, clsExcelFunc.Enum_PosX.AZ, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.BF, clsExcelFunc.Enum_PosX.BF, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.BP, clsExcelFunc.Enum_PosX.BP, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.BT, clsExcelFunc.Enum_PosX.BT, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.BX, clsExcelFunc.Enum_PosX.BX, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.CB, clsExcelFunc.Enum_PosX.CB, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.CH, clsExcelFunc.Enum_PosX.CH, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.CL, clsExcelFunc.Enum_PosX.CL, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.CQ, clsExcelFunc.Enum_PosX.CQ, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.CU, clsExcelFunc.Enum_PosX.CU, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.CX, clsExcelFunc.Enum_PosX.CX, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.DB, clsExcelFunc.Enum_PosX.DB, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.DE, clsExcelFunc.Enum_PosX.DE, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.DL, clsExcelFunc.Enum_PosX.DL, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.DR, clsExcelFunc.Enum_PosX.DR, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.EA, clsExcelFunc.Enum_PosX.EA, drCnt1, "General")
                                                    SetFormat(exPRINELIN020E010, xlRange, xlOSheet, clsExcelFunc.Enum_PosX.ED, clsExcelFunc.Enum_PosX.ED, drCnt1, "General")


                                                    ' Writes the whole array into columns 1 to 134
                                                    ' starting at row 2; row 1 of the data sheet is not
                                                    ' written.
                                                    xlRange.SetAreaValue(xlOSheet.Worksheet, 1, 2, CST_IntExcel_DataCnt, drCnt1 + 2, CType(arrOut, Object(,)))

                                                End With

                                            End Using
                                        End Using

                                        'Set Excel Sheet
                                        xlOSheet.SetSheet(xlOSheets, 1)

                                        'Delete Excel Sheet
                                        xlOSheet.Delete()

                                        'Set Excel Sheet
                                        xlOSheet.SetSheet(xlOSheets, ex_SettingInfo.SHEET_NM)

                                        'Sheet Select
                                        xlOSheet.SheetSelect()

                                        'right footer clear 2012/11/27
                                        xlOSheet.setRightFooter()

                                        ' Both branches run Run_PageSet on the selected setting
                                        ' sheet with the row count. They differ only in printing
                                        ' versus showing the sheets.
                                        If pPrintFlg Then
                                            'Excelマクロ実行
                                            .MacroRun(xlObook.getName & "!" & xlOSheet.getName & "." & CST_PRINELIN010E020_Macro, arg)
                                            For cnt As Integer = 1 To xlOSheets.Count
                                                'Set Excel Sheet
                                                xlOSheet.SetSheet(xlOSheets, cnt)

                                                'right footer clear 2012/11/27
                                                xlOSheet.setRightFooter()

                                                'BugNo643対応 2015.03.31 Add Start
                                                Select Case xlOSheet.getSheetName
                                                    ' The data, setting and parameter sheets fall into
                                                    ' the empty branch. Only the other sheets are
                                                    ' printed, lngCount copies each.
                                                    Case "データ", ex_SettingInfo.SHEET_NM, "パラメータ"
                                                    Case Else
                                                        xlOSheet.putPrintOut(lngCount)
                                                End Select
                                                'BugNo643対応 2015.03.31 Add End

                                            Next
                                        Else

                                            'Excelマクロ実行
                                            .MacroRun(xlObook.getName & "!" & xlOSheet.getName & "." & CST_PRINELIN010E020_Macro, arg)

                                            'preview
                                            blnSelect = False

                                            ' Only sheets other than the data, setting and
                                            ' parameter sheets get their footer cleared, and the
                                            ' first of them is selected for the preview.
                                            For cnt As Integer = 1 To xlOSheets.Count
                                                'Set Excel Sheet
                                                xlOSheet.SetSheet(xlOSheets, cnt)

                                                'BugNo643対応 2015.03.31 Add Start
                                                Select Case xlOSheet.getSheetName
                                                    Case "データ", ex_SettingInfo.SHEET_NM, "パラメータ"
                                                    Case Else

                                                        'right footer clear 2012/11/27
                                                        xlOSheet.setRightFooter()
                                                        If blnSelect = False Then
                                                            xlOSheet.SheetSelect()
                                                            blnSelect = True
                                                        End If

                                                End Select
                                                'BugNo643対応 2015.03.31 Add End

                                            Next

                                            ' Makes Excel visible, with pFrm passed to the
                                            ' wrapper.
                                            .setVisible(True, pFrm)

                                        End If

                                    End Using
                                End Using

                            Catch ex As Exception

                                ' Each wrapper is marked with setError before the exception is
                                ' rethrown and before the Using blocks dispose them.
                                exPRINELIN020E010.setError()
                                xlObooks.setError()
                                xlObook.setError()
                                Throw

                            End Try

                        End Using
                    End Using
                    'CREATE.v4.10 Modif End

                End With

            End Using

            ' Reached only after output finished without an exception; pPrintFlg selects print or
            ' preview mode for the message.
            Call cliExcelFunc.putCompleateMsg(pPrintFlg)

            Return True

        Catch ex As Exception

            ' Rethrown unchanged; the Finally block still disposes the three DataTables.
            Throw

        Finally
            'Release resources
            If Not rsMng Is Nothing Then rsMng.Dispose()
            If Not rsLend Is Nothing Then rsLend.Dispose()
            If Not dtFILEND Is Nothing Then dtFILEND.Dispose()

            putVal = Nothing
            strStyle = Nothing

            rsMng = Nothing
            rsLend = Nothing
            dtFILEND = Nothing
            'BugNo643対応 2015.03.31 Add Start
            datHspName_OneRec = Nothing
            'BugNo643対応 2015.03.31 Add End
            ex_SettingInfo = Nothing
            blnOtherFound = False
            dr2 = Nothing
            dr = Nothing
            intOtherCnt = Nothing
            drCnt1 = Nothing
            drCnt2 = Nothing
            strPatientNO = Nothing
            strMngItemCD = Nothing
            intSerialNO = Nothing
            intLENDSerialNO = Nothing
            strSTDDIV1_CD = Nothing
            strSTDDIV2_CD = Nothing
            iTokusaki = Nothing
            intIndex = Nothing
            strPrintID = Nothing
            lngCount = Nothing
            wMng_Where = Nothing
            wLend_Where = Nothing
            arrHead = Nothing
            arrHead2 = Nothing
            arr = Nothing
            ArrWork = Nothing
            strOth1TitleNM = Nothing
            strOth1TitleRNM = Nothing
            strOth2TitleNM = Nothing
            strOth2TitleRNM = Nothing
            ptMatch = Nothing
            arg = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Applies one number format to columns Fromx through Tox over rows 2 to Toy + 2, measured from
    ''' base position (1,1). For example, Toy 3 with Y to Y formats rows 2 to 5 of column Y. The
    ''' ByRef parameters are only read.
    ''' </summary>
    Private Sub SetFormat(ByRef xlApp As XSP.clsExcel, ByRef xlRange As XSP.clsExcelRange, ByRef xlOSheet As XSP.clsExcelSheet, ByVal Fromx As XSP.clsExcelFunc.Enum_PosX, ByVal Tox As XSP.clsExcelFunc.Enum_PosX, ByVal Toy As Integer, ByVal strFormat As String)

        pFrm.log(clsSysMst.logLevel.logNML, "SetFormat", "書式設定 START")

        Dim strStyle As String = Nothing

        Try


            'Set Cell Format
            strStyle = xlApp.getMultiCellStyle(New XSP.clsExcel.PosInfo(1, 1), _
                                                       New XSP.clsExcel.PosInfo(Fromx, 2), _
                                                       New XSP.clsExcel.PosInfo(Tox, (Toy + 2)))
            xlRange.SetMultiFormat(xlOSheet, strStyle, strFormat)

        Catch ex As Exception

            ' Exceptions pass on unchanged, so a failure here aborts the whole print.
            Throw

        Finally

            strStyle = Nothing

        End Try
    End Sub

    'clsPRINELIN020E010をArrayListから探してインデックスを返す
    Private Sub SetIndex(ByRef wTokusaki1 As String, ByRef wTokusaki2 As String, ByRef wTokusaki3 As String, ByRef wIndex As Integer, ByVal w1 As String, ByVal w2 As String, ByVal w3 As String, _
                         ByRef wArray As System.Collections.ArrayList, _
                         ByVal firstFlg As Boolean)

        ' A new entry is built for each change of keys.
        Dim Ptr_PRINELIN020E010 As clsPRINELIN020E010

        Try

            ' The ByRef keys hold the previous row's values, and equal keys after the first row
            ' leave wIndex unchanged, so consecutive rows of one target share a group row. VB's
            ' string = treats Nothing as an empty string, so under eNone every row after the first
            ' keeps the first row's index.
            If wTokusaki1 = w1 AndAlso wTokusaki2 = w2 AndAlso wTokusaki3 = w3 AndAlso firstFlg = False Then
                Return
            Else

                ' The new keys are written back to the caller before the lookup, so the next row
                ' compares against them.
                wTokusaki1 = w1
                wTokusaki2 = w2
                wTokusaki3 = w3

                ' Needs cliPRINELIN020E010, which exists only after the print method has created
                ' the helpers.
                wIndex = cliPRINELIN020E010.chkMating(wArray, wTokusaki1, wTokusaki2, wTokusaki3)

                ' The entry records the first two keys and the index returned by chkMating.
                Ptr_PRINELIN020E010 = New clsPRINELIN020E010
                With Ptr_PRINELIN020E010
                    .pToku1 = wTokusaki1
                    .pToku2 = wTokusaki2
                    .pIndex = wIndex
                    ' A copy is appended on every key change, and arr is the list that chkMating
                    ' receives on the next lookup.
                    wArray.Add(.Copy)
                End With
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub


#End Region


End Class

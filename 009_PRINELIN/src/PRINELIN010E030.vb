' Prints or previews lending slips by filling a copy of an Excel template, one slip for each
' selected grid row that has a matching management record. exePrint_Kasidasi_Itiran first turns
' the checked, newly updated rows into a query filter. It then loads the matching records and the
' lookup tables, and turns each record into an 83-value row tied to its slip code. Next it copies
' the template sheets into a new workbook and writes the lending details from datLendUpd onto the
' "パラメータ" sheet. For each slip it writes the slip code there and the slip's values onto row 2 of
' the "データ" sheet, then prints or shows the configured output sheet. The helper objects made
' during a call are kept in fields so that Dispose can release them.
Option Explicit On
Imports XSP
Imports XSP.clsExcel
Imports XSP.clsExcelFunc


Partial Public NotInheritable Class PRINELIN010E030
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region "member"
    ''' <summary>
    ''' The owning form is used for logging and as the owner when a preview makes Excel visible. It
    ''' must be set by the constructor before exePrint_Kasidasi_Itiran runs, because that method's
    ''' first line logs through it.
    ''' </summary>
    Private pFrm As XCM.frmBase = Nothing
    ''' <summary>
    ''' The data-access helpers below are created again at the start of each
    ''' exePrint_Kasidasi_Itiran call. Dispose calls Dispose only on cliLFI and cliMngItemInfo and
    ''' simply drops the others.
    ''' </summary>
    Private cliXTMStaff As XSP.clsXTM_STAFF
    Private cliLFI As XSP.clsLTM_LENDFREEITEM
    Private cliLendCmb As XSP.clsLTM_LENDCMB
    Private cliLendAim As XSP.clsLTM_LENDAIM
    Private cliMngItemInfo As XSP.clsLTI_MNGITEMINFO
    Private cliHspName As XSP.clsXTM_HSPNAME
    Private cliMngItemLct As XSP.clsLTM_MNGITEMLCT
    Private cliPrintSetting_Excel As XSP.clsXTM_PRINTSETTING_EXCEL

    ''' <summary>
    ''' getDtItmValue on this helper is applied to every value placed in the record query or in a
    ''' DataTable Select filter.
    ''' </summary>
    Private cliCom As XSP.clsCom
    Private cliExcelFunc As XSP.clsExcelFunc


    ''' <summary>
    ''' When this is False, the patient name and kana name columns get fixed asterisk placeholders
    ''' instead of the record values. The constructor sets it.
    ''' </summary>
    Private blnNamePut As Boolean = True

    ''' <summary>
    ''' This is the number of rows in column C of the "パラメータ" sheet that are formatted as text, one
    ''' for each Enum_PosParam member (Slip = 1 through Remark = 11).
    ''' </summary>
    Private Const CST_IntExcel_ParamaterCnt As Int32 = 11
    ''' <summary>
    ''' This is the upper bound of the second dimension of each slip's value array, which gives 86
    ''' slots (0 to 85). Indices 0 to 82 are filled from xlParamaterArr, and columns 1 to 83 are
    ''' written to the sheet.
    ''' </summary>
    Private Const CST_IntExcel_DataCnt As Int32 = 85

#End Region

    ''' <summary>
    ''' Disposes the two helpers that need it, then drops every field reference and resets
    ''' blnNamePut. When disposing is False, nothing is done.
    ''' </summary>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not cliLFI Is Nothing Then
                cliLFI.Dispose()
            End If
            If Not cliMngItemInfo Is Nothing Then
                cliMngItemInfo.Dispose()
            End If
            pFrm = Nothing
            cliXTMStaff = Nothing
            cliLFI = Nothing
            cliLendCmb = Nothing
            cliLendAim = Nothing
            cliMngItemInfo = Nothing
            cliHspName = Nothing
            cliMngItemLct = Nothing
            cliPrintSetting_Excel = Nothing
            cliCom = Nothing
            cliExcelFunc = Nothing

            blnNamePut = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the managed cleanup, then calls the base Finalize and stops later finalization of this
    ''' instance.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        MyBase.Finalize()
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Stores the owning form and the name-output flag. No helper objects are created until a print
    ''' call.
    ''' </summary>
    Public Sub New(ByVal pForm As XCM.frmBase, ByVal pNamePutFlg As Boolean)
        pFrm = pForm
        blnNamePut = pNamePutFlg
    End Sub

#Region "処理（exePrint_Kasidasi_Itiran）"
    ''' <summary>
    ''' 印刷・プレビュー処理（管理記録（貸出票）プレビュー）
    ''' </summary>
    ''' <param name="da"></param>
    ''' <param name="pPrintFlg"></param>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Public Function exePrint_Kasidasi_Itiran(ByVal da As DataGridView, ByVal pPrintFlg As Boolean _
                                         , ByVal datLendUpd As datPRINELIN010F010_KasidasiUpd, Optional ByVal putmsg As Boolean = True) As Boolean
        ' The method returns False with no message when no print setting is found. It returns
        ' False after message E0004 when nothing qualifies or datLendUpd is Nothing, and True once
        ' output is done. Exceptions are rethrown after the Finally cleanup. pPrintFlg True prints
        ' every qualifying slip; False previews only the first. putmsg controls the completion
        ' message.
        pFrm.log(2, "exePrint_Kasidasi_Itiran", "印刷・プレビュー処理（貸出票） START")

#Region "Dim"
        Dim xlApp_PosInfoParamt As clsExcel.PosInfo = Nothing
        Dim strFileName As String = Nothing
        Dim objRows() As DataRow
        Dim tblMngitem As DataTable = Nothing
        Dim tblStaff As DataTable = Nothing
        Dim tblFree As datLTM_LENDFREEITEMOneRec = Nothing
        Dim tblMngLct As DataTable = Nothing
        Dim tblAim As DataTable = Nothing
        Dim tblCmb As DataTable = Nothing
        Dim dtlHspName As datHspName_OneRec = Nothing

        Dim blnDataOK As Boolean = False
        Dim intRowCounter As Integer = 0
        Dim strSlipcd As String
        Dim strPatientno As String = Nothing
        Dim strMngItemCd As String = Nothing
        Dim intSerialNo As Integer = Nothing

        Dim intDtCnt As Integer = 0

        Dim clsPutData As clsPRINELIN010E030_PutData
        Dim intExcelRows() As clsExcel.PosInfo
        Dim strExcelRowVal(,) As String

        Dim i As Integer

        Dim intPrintNum As Integer = 1

        Dim strExcelFlStorage As String = Nothing
        Dim strSelect As String = Nothing
        Dim dtlPrintSettingRec As datXTM_PRINTSETTING_EXCEL_OneRec = Nothing
        Dim arrClsPutData As ArrayList = Nothing
#End Region

        'Excelパラメーターテーブル定数
        Dim xlParamaterArr() As String = New String() {"MNGITEM_CD", "MNGITEM_NM", "MNGITEM_RNM", "MNGITEM_DSPORDER", "BYOREKI_NO", _
                                                       "PATIENT_NO", "PATIENT_NM", "PATIENT_KNM", "GENDER_CD", "GENDER_NM", _
                                                       "DIV1TITLE", "DIV1TITLE_RNM", "DIV1_CD", "DIV1_NM", "DIV1_RNM", "DIV1_DSPORDER", _
                                                       "DIV2TITLE", "DIV2TITLE_RNM", "DIV2_CD", "DIV2_NM", "DIV2_RNM", "DIV2_DSPORDER", _
                                                       "DATE1TITLE", "DATE1TITLE_RNM", "DATE1", "DATE2TITLE", "DATE2TITLE_RNM", "DATE2", _
                                                       "DOCTOR_CD", "DOC_STAFF_NM", "DOC_DSPORDER", "FIRSTRECEIVING_DT", "LASTRECEIVING_DT", _
                                                       "RECIPIENT_CD", "REP_STAFF_NM", "REP_DSPORDER", "MNGSTATUS_CD", "MNGSTATUS_NM", "MNGSTATUS_RNM", _
                                                       "KEEPLCT_CD", "KEEPLCT_NM", "KEEPLCT_RNM", "VOLUMEKEY", "VOLUMEKEY_PARENT", _
                                                       "MNGITEMCMB1TITLE", "MNGITEMCMB1TITLE_RNM", "MNGITEMCMB1", _
                                                       "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER", _
                                                       "MNGITEMCMB2TITLE", "MNGITEMCMB2TITLE_RNM", "MNGITEMCMB2", _
                                                       "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER", _
                                                       "MNGITEMTEXT1TITLE", "MNGITEMTEXT1TITLE_RNM", "MNGITEMTEXT1", _
                                                       "MNGITEMTEXT2TITLE", "MNGITEMTEXT2TITLE_RNM", "MNGITEMTEXT2", _
                                                       "MNGITEMCHK1TITLE", "MNGITEMCHK1TITLE_RNM", "MNGITEMCHK1TITLE1", "MNGITEMCHK1", _
                                                       "MNGITEMCHK2TITLE", "MNGITEMCHK2TITLE_RNM", "MNGITEMCHK2TITLE1", "MNGITEMCHK2", _
                                                       "MNGITEMCHK3TITLE", "MNGITEMCHK3TITLE_RNM", "MNGITEMCHK3TITLE1", "MNGITEMCHK3", _
                                                       "MNGITEMCHK4TITLE", "MNGITEMCHK4TITLE_RNM", "MNGITEMCHK4TITLE1", "MNGITEMCHK4", _
                                                       "REMARKS", _
                                                       "BYOREKITITLE", "BYOREKITITLE_RNM", _
                                                       "MNGITEMTEXT3TITLE", "MNGITEMTEXT3TITLE_RNM"}

        ' The helpers are created fresh here on every call and kept in fields, so Dispose acts on
        ' the ones left by the last call.
        Try
            cliXTMStaff = New XSP.clsXTM_STAFF
            cliLFI = New XSP.clsLTM_LENDFREEITEM
            cliLendCmb = New XSP.clsLTM_LENDCMB
            cliLendAim = New XSP.clsLTM_LENDAIM
            cliMngItemInfo = New XSP.clsLTI_MNGITEMINFO
            cliHspName = New XSP.clsXTM_HSPNAME
            cliMngItemLct = New XSP.clsLTM_MNGITEMLCT

            cliPrintSetting_Excel = New XSP.clsXTM_PRINTSETTING_EXCEL
            cliCom = New XSP.clsCom
            cliExcelFunc = New XSP.clsExcelFunc


            ' This base position (1, 1) is what getCellStyle and getMultiCellStyle use to resolve
            ' cell references on the parameter sheet.
            xlApp_PosInfoParamt = New clsExcel.PosInfo(1, 1)

            arrClsPutData = New ArrayList

            'Excel印刷テーブルから該当レコードの取得
            dtlPrintSettingRec = cliPrintSetting_Excel.getChkExcelSettingOneRec(pFrm.Name, Me.GetType.Name, strExcelFlStorage, cliExcelFunc)
            ' The settings lookup is keyed by the owning form's name and this class's type name.
            ' strExcelFlStorage is passed in here and is later used as the template path; nothing
            ' else in this method assigns it.
            If dtlPrintSettingRec Is Nothing Then
                Return False
            End If
            ' A blank or non-numeric NUMBERPRINTED keeps the default of one copy.
            If IsNumeric(dtlPrintSettingRec.NUMBERPRINTED) = True Then
                intPrintNum = dtlPrintSettingRec.NUMBERPRINTED
            End If

#Region "貸出票一覧（貸出票）の条件成立データ数を調べる"
            ' This first pass only finds qualifying rows and builds the WHERE clause. A row
            ' qualifies when it is not deleted, its SELECTED text equals the Checked flag and its
            ' UPDATED text equals the NewUpdate flag, each compared as the enum's numeric text.
            For Each objRow As DataGridViewRow In da.Rows
                Dim drwRow As DataRow = DirectCast(objRow.DataBoundItem, DataRowView).Row
                If drwRow.RowState <> DataRowState.Deleted Then
                    If drwRow("SELECTED").ToString() = CStr(clsConst.Enum_CheckBox_Flg.Checked) AndAlso drwRow("UPDATED").ToString() = CStr(clsConst.Enum_UpdNew_Flg.NewUpdate) Then
                        If strSelect Is Nothing Then
                            ' The first qualifying row opens the clause with WHERE and each later
                            ' one appends an OR group. For example, two rows give "WHERE
                            ' (A.PATIENT_NO='p1' AND A.MNGITEM_CD='m1' AND A.SERIAL_NO='1') OR
                            ' (...) ". Each value passes through getDtItmValue before it is
                            ' quoted.
                            strSelect &= "WHERE (A.PATIENT_NO='" & cliCom.getDtItmValue(drwRow("PATIENT_NO").ToString) & "' AND A.MNGITEM_CD='" & cliCom.getDtItmValue(drwRow("MNGITEM_CD").ToString) & "' AND A.SERIAL_NO='" & cliCom.getDtItmValue(drwRow("SERIAL_NO").ToString) & "') "
                        Else
                            strSelect &= "OR (A.PATIENT_NO='" & cliCom.getDtItmValue(drwRow("PATIENT_NO").ToString) & "' AND A.MNGITEM_CD='" & cliCom.getDtItmValue(drwRow("MNGITEM_CD").ToString) & "' AND A.SERIAL_NO='" & cliCom.getDtItmValue(drwRow("SERIAL_NO").ToString) & "') "
                        End If
                        intDtCnt += 1
                        blnDataOK = True
                        ' In preview mode the scan stops at the first qualifying row, so the query
                        ' returns only that item. The second pass then keeps only that row,
                        ' because the other rows find no record.
                        If pPrintFlg = False AndAlso intDtCnt = 1 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            ' E0004 covers both no qualifying row and no lending details. In the first case
            ' strSelect is still Nothing, and the return here means the record query never runs
            ' without a filter.
            If blnDataOK = False OrElse datLendUpd Is Nothing Then
                XCM.clsSysMst.showMsgEx("E0004")
                Return False
            End If
#End Region

#Region "Excel出力ファイルパスの設定"
            'Excel印刷側から印刷物振分行を取得
            intExcelRows = getPos_Paramater()

            'パラメーター情報を取得
            tblMngitem = cliMngItemInfo.getALL_MngInfo(strSelect)

            ' These lookup tables are loaded in full. tblStaff and tblAim supply the names and
            ' divisions written to the parameter sheet.
            tblStaff = cliXTMStaff.getALL_Staff()
            tblFree = cliLFI.getLendFreeItemOneRec()
            tblMngLct = cliMngItemLct.getAll_MngLct
            tblAim = cliLendAim.getLendAimList()
            tblCmb = cliLendCmb.getAll_LendCmb
            dtlHspName = cliHspName.getHspName_OneRec_DataClass
#End Region

#Region "Excelシート出力データ設定"
            'Excelシート出力データ設定
            For Each objRow As DataGridViewRow In da.Rows
                ' The second pass repeats the same qualification test and builds one output row
                ' for each qualifying grid row that has a matching management record. Rows without
                ' a match are skipped and not counted.
                Dim drwRow As DataRow = DirectCast(objRow.DataBoundItem, DataRowView).Row
                '件数チェック
                If drwRow.RowState <> DataRowState.Deleted Then
                    ' 削除行以外
                    If drwRow("SELECTED").ToString() = CStr(clsConst.Enum_CheckBox_Flg.Checked) AndAlso drwRow("UPDATED").ToString() = CStr(clsConst.Enum_UpdNew_Flg.NewUpdate) Then

                        ' 選択行
                        strPatientno = drwRow("PATIENT_NO").ToString
                        strMngItemCd = drwRow("MNGITEM_CD").ToString
                        ' SERIAL_NO is converted to Integer implicitly, so a non-numeric value
                        ' raises an error here. The Select filter uses it unquoted, unlike the
                        ' string key columns.
                        intSerialNo = drwRow("SERIAL_NO").ToString
                        '実印刷行チェック
                        objRows = tblMngitem.Select("PATIENT_NO='" & cliCom.getDtItmValue(strPatientno) & "' AND MNGITEM_CD='" & cliCom.getDtItmValue(strMngItemCd) & "' AND SERIAL_NO=" & intSerialNo & "")
                        ' Only the first matching record is used. A row with no match goes to the
                        ' next row without incrementing intRowCounter.
                        If objRows.Length > 0 Then

                            strSlipcd = drwRow("SLIP_CD").ToString
                            ' The array is reallocated for each slip as a single row of 86 slots,
                            ' so no values carry over from the previous slip.
                            ReDim strExcelRowVal(0, CST_IntExcel_DataCnt)
                            clsPutData = New clsPRINELIN010E030_PutData
                            Try
                                ' The index in xlParamaterArr decides both which record column is
                                ' read and where the value goes. The value at index i is later
                                ' written to column i + 1 of row 2 on the "データ" sheet; for
                                ' example, DATE1 at index 24 lands in column Y.
                                For i = 0 To xlParamaterArr.Length - 1
                                    Select Case xlParamaterArr(i)
                                        Case "VOLUMEKEY_PARENT" '数字
                                            ' When VOLUMEKEY is empty, the cell gets the
                                            ' SheetaSerialSign environment value only if
                                            ' chkMngItem_Children reports child items for this
                                            ' patient, item and serial number; otherwise it is
                                            ' empty. When VOLUMEKEY is not empty, the cell always
                                            ' gets SheetbSerialSign.
                                            If String.IsNullOrEmpty(objRows(0)("VOLUMEKEY").ToString) Then
                                                If cliMngItemInfo.chkMngItem_Children(strPatientno, strMngItemCd, objRows(0)("SERIAL_NO").ToString) = True Then
                                                    strExcelRowVal(0, i) = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.SheetaSerialSign)
                                                Else
                                                    strExcelRowVal(0, i) = ""
                                                End If
                                            Else
                                                strExcelRowVal(0, i) = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.SheetbSerialSign)
                                            End If

                                        Case "PATIENT_NM" '患者氏名
                                            ' When blnNamePut is False, the name becomes a fixed
                                            ' full-width placeholder and the kana name below
                                            ' becomes a half-width one, so the real names never
                                            ' reach the sheet.
                                            If blnNamePut = True Then
                                                strExcelRowVal(0, i) = objRows(0).Item(xlParamaterArr(i)).ToString
                                            Else
                                                strExcelRowVal(0, i) = "＊＊　＊＊＊"
                                            End If
                                        Case "PATIENT_KNM" '患者氏名
                                            If blnNamePut = True Then
                                                strExcelRowVal(0, i) = objRows(0).Item(xlParamaterArr(i)).ToString
                                            Else
                                                strExcelRowVal(0, i) = "** ***"
                                            End If
                                        Case "BIRTH_DT", _
                                                "DATE1", _
                                               "DATE2", _
                                                "FIRSTRECEIVING_DT", _
                                               "LASTHSPVST_DT", _
                                               "LASTLEFTHSP_DT", _
                                               "LASTRECEIVING_DT" '日付
                                            ' A value that is empty or not a date leaves the slot
                                            ' Nothing instead of writing the raw text. A valid
                                            ' date is written in yyyy/MM/dd form.
                                            If String.IsNullOrEmpty(objRows(0).Item(xlParamaterArr(i)).ToString) = False _
                                                       AndAlso IsDate(objRows(0).Item(xlParamaterArr(i))) = True Then
                                                strExcelRowVal(0, i) = CType(objRows(0).Item(xlParamaterArr(i)), Date).ToString("yyyy/MM/dd")
                                            End If
                                        Case Else
                                            ' Every other name is read from the record column of
                                            ' the same name, so each name must exist as a column
                                            ' of tblMngitem or this lookup throws.
                                            strExcelRowVal(0, i) = objRows(0).Item(xlParamaterArr(i)).ToString
                                    End Select
                                Next
                                clsPutData.pSlipCd = strSlipcd
                                ' A clone of the array is stored, and the list keeps what copy
                                ' returns, because clsPutData itself is disposed in the Finally
                                ' block below.
                                clsPutData.strVal = CType(strExcelRowVal.Clone, String(,))
                                arrClsPutData.Add(clsPutData.copy)
                            Catch ex As Exception
                                ' An error while building a slip is rethrown after the Finally
                                ' clears the per-slip variables, which stops the whole print.
                                Throw
                            Finally
                                If clsPutData Is Nothing = False Then
                                    clsPutData.Dispose()
                                End If
                                strExcelRowVal = Nothing
                                clsPutData = Nothing
                                strSlipcd = Nothing
                            End Try
                        Else
                            Continue For
                        End If
                        ' This counts the slips actually built. The count sizes the formatted data
                        ' range and decides whether anything is output.
                        intRowCounter += 1
                    End If
                End If
            Next
            '件数チェック
            If intRowCounter = 0 Then
                ' This is reached when rows qualified but none of them had a management record.
                XCM.clsSysMst.showMsgEx("E0004")
                Return False

            End If

#End Region

#Region "Excel"
            ' Each Using block disposes its Excel wrapper in reverse order of creation. pPrintFlg
            ' is passed to the application, the workbook collection and the new workbook.
            Using xlApp As New clsExcel(pPrintFlg)
                Dim xlPosInfo As New clsExcel.PosInfo(1, 1)
                Using xlBs As New clsExcelBooks(xlApp, pPrintFlg)
                    Using xlB As New clsExcelBook(xlBs, pPrintFlg)
                        Try
                            Using xlSs As New clsExcelSheets(xlB)
                                Using xlS As New clsExcelSheet
                                    ' The new workbook is cut down to sheet 1 only. That sheet is
                                    ' just the anchor the template sheets are copied after, and it
                                    ' is deleted once the formats are set.
                                    If xlSs.Count = 0 Then
                                        'ｼｰﾄがなければ追加
                                        xlSs.Add()
                                    Else
                                        'ｼｰﾄの削除(最後の2つ以外)
                                        '元々3つあるシート全て消去すると
                                        'Excel97環境で正常に動作しない
                                        'ただし最後の1つまで消去すると
                                        'Excel2003・2007環境で空のシートが
                                        '表示されてしまう。
                                        For intSheetNo As Integer = xlSs.Count To 2 Step -1
                                            ' Deleting from the highest index down keeps the lower
                                            ' sheet numbers stable while the loop runs; for
                                            ' example, with three sheets it deletes 3 and then 2.
                                            xlS.SetSheet(xlSs, intSheetNo)
                                            xlS.Delete()
                                        Next
                                    End If
                                    xlS.SetSheet(xlSs, 1)
                                    ' The template workbook at strExcelFlStorage is open only long
                                    ' enough to copy all its sheets after sheet 1. If the copy
                                    ' fails, the template book is marked with setError and the
                                    ' error is rethrown.
                                    Using xlBtmp As New clsExcelBook(xlBs, strExcelFlStorage, True)
                                        Try
                                            Using xlSstmp As New clsExcelSheets(xlBtmp)
                                                xlSstmp.CopyAfterSheets(xlS)
                                            End Using
                                        Catch ex As Exception
                                            xlBtmp.setError()
                                            Throw
                                        End Try
                                    End Using
                                    Using xlR As New clsExcelRange
                                        Using xlRow As New clsExcelRow
#Region "パラメータ"
                                            ' The 11 parameter cells, column C rows 1 to 11, are
                                            ' formatted as text before any values are written.
                                            xlS.SetSheet(xlSs, "パラメータ")
                                            strFileName = xlApp.getMultiCellStyle(xlApp_PosInfoParamt, New XSP.clsExcel.PosInfo(3, 1), New XSP.clsExcel.PosInfo(3, CST_IntExcel_ParamaterCnt))
                                            xlR.SetMultiFormat(xlS, strFileName, "@")

                                            ' Index 0 of intExcelRows is skipped. Indices 1 to
                                            ' Length - 1 match the Enum_PosParam values, so each
                                            ' parameter's cell comes from intExcelRows at its enum
                                            ' value.
                                            For intParam As Integer = 1 To intExcelRows.Length - 1
                                                strFileName = xlApp.getCellStyle(xlApp_PosInfoParamt, intExcelRows(intParam))
                                                With datLendUpd
                                                    Select Case intParam
                                                        ' The slip code cell is left empty here; it is
                                                        ' written for each slip in the output loop.
                                                        Case Enum_PosParam.Slip '"伝票CD"
                                                        ' Code-based parameters are turned into names
                                                        ' through tblStaff or tblAim. A code that is
                                                        ' Nothing, or one with no match, leaves the cell
                                                        ' untouched.
                                                        Case Enum_PosParam.LCreakNm '"貸出担当者(NAME)"
                                                            If Not .LendCreak Is Nothing Then
                                                                objRows = tblStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(.LendCreak) & "'")
                                                                If objRows.Length > 0 Then xlR.SetRangeValue(xlS, strFileName, objRows(0)("STAFF_NM").ToString)
                                                            End If
                                                        Case Enum_PosParam.LAimNm '"貸出目的(NAME)"
                                                            If Not .LendAim Is Nothing Then
                                                                objRows = tblAim.Select("LENDAIM_CD='" & cliCom.getDtItmValue(.LendAim) & "'")
                                                                If objRows.Length > 0 Then xlR.SetRangeValue(xlS, strFileName, objRows(0)("LENDAIM_NM").ToString)
                                                            End If
                                                        Case Enum_PosParam.LLctNm '"貸出場所(NAME)"
                                                            xlR.SetRangeValue(xlS, strFileName, .LendLctUpdNm)
                                                        Case Enum_PosParam.ISsueDt '"貸出日"
                                                            ' Date.MinValue counts as an unset date, so those
                                                            ' cells are left blank.
                                                            If Not .Issu_Dt.Equals(Date.MinValue) Then xlR.SetRangeValue(xlS, strFileName, .Issu_Dt.ToString("yyyy/MM/dd"))

                                                        Case Enum_PosParam.ExpectDt '"返却予定日"
                                                            If Not .Expectback_Dt.Equals(Date.MinValue) Then xlR.SetRangeValue(xlS, strFileName, .Expectback_Dt.ToString("yyyy/MM/dd"))

                                                        ' Borrower and receiver divisions come from
                                                        ' STAFFDIV_NM in the staff table for the given code.
                                                        ' Their names are written directly from BorrUpdNm
                                                        ' and TakeUpdNm.
                                                        Case Enum_PosParam.BorrDivNm
                                                            If Not .BorrCd Is Nothing Then
                                                                objRows = tblStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(.BorrCd) & "'")
                                                                If objRows.Length > 0 Then xlR.SetRangeValue(xlS, strFileName, objRows(0)("STAFFDIV_NM").ToString)
                                                            End If
                                                        Case Enum_PosParam.BorrNm '"借用者(NAME)"
                                                            xlR.SetRangeValue(xlS, strFileName, .BorrUpdNm)
                                                        Case Enum_PosParam.TakeDivNm '"受取者(NAME)"
                                                            If Not .TakeCd Is Nothing Then
                                                                objRows = tblStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(.TakeCd) & "'")
                                                                If objRows.Length > 0 Then xlR.SetRangeValue(xlS, strFileName, objRows(0)("STAFFDIV_NM").ToString)
                                                            End If
                                                        Case Enum_PosParam.TakeNm '"受取者(NAME)"
                                                            xlR.SetRangeValue(xlS, strFileName, .TakeUpdNm)
                                                        Case Enum_PosParam.Remark '"備考"
                                                            xlR.SetRangeValue(xlS, strFileName, .Remarks)
                                                    End Select
                                                End With
                                            Next
#End Region

#Region "データ"
                                            xlS.SetSheet(xlSs, "データ")
                                            ' Every data column from A to CE (83 columns) is first
                                            ' set to text, and the later calls override it with
                                            ' date or General formats on single columns. Because
                                            ' index i goes to column i + 1, DATE1, DATE2 and the
                                            ' two receiving dates fall in Y, AB, AF and AG, and
                                            ' MNGITEM_DSPORDER falls in D.
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.A, Enum_PosX.CE, intRowCounter, "@")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.Y, Enum_PosX.Y, intRowCounter, "yyyy/MM/dd")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.AB, Enum_PosX.AB, intRowCounter, "yyyy/MM/dd")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.AF, Enum_PosX.AG, intRowCounter, "yyyy/MM/dd")

                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.D, Enum_PosX.D, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.P, Enum_PosX.P, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.V, Enum_PosX.V, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.AE, Enum_PosX.AE, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.AJ, Enum_PosX.AJ, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.AN, Enum_PosX.AN, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.AR, Enum_PosX.AS, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.AZ, Enum_PosX.AZ, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.BF, Enum_PosX.BF, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.BP, Enum_PosX.BP, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.BT, Enum_PosX.BT, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.BX, Enum_PosX.BX, intRowCounter, "General")
                                            SetFormat(xlApp, xlR, xlS, Enum_PosX.CB, Enum_PosX.CB, intRowCounter, "General")
#End Region

                                            '１ページ目を削除
                                            xlS.SetSheet(xlSs, 1)
                                            ' Sheet 1 is the anchor kept before copying. Deleting
                                            ' it only after the template sheets exist means the
                                            ' workbook always has at least one sheet.
                                            xlS.Delete()
                                            ' intOutCnt is never incremented, so in preview the
                                            ' loop always ends after the first slip.
                                            Dim intOutCnt As Integer = 0
                                            For Each objPutData As clsPRINELIN010E030_PutData In arrClsPutData

#Region "伝票CD出力"
                                                '抽出条件
                                                xlS.SetSheet(xlSs, "パラメータ")

                                                '伝票CD
                                                strFileName = xlApp.getCellStyle(xlApp_PosInfoParamt, intExcelRows(1))
                                                ' Each slip overwrites the same cells: the Slip cell
                                                ' on the parameter sheet and row 2, columns 1 to 83,
                                                ' on the data sheet. This happens before its output
                                                ' sheet is printed or shown.
                                                xlR.SetRangeValue(xlS, strFileName, objPutData.pSlipCd)


#End Region

#Region "データ部"
                                                'データ部
                                                xlS.SetSheet(xlSs, "データ")

                                                ' The area written is columns 1 to 83 of row 2,
                                                ' matching the 83 names in xlParamaterArr.
                                                xlR.SetAreaValue(xlS.Worksheet, 1, 2, 83, 2, objPutData.strVal)
#End Region

                                                ' The sheet printed or previewed is the one named by
                                                ' SHEET_NM in the print setting, not the parameter
                                                ' or data sheet.
                                                xlS.SetSheet(xlSs, dtlPrintSettingRec.SHEET_NM)
                                                xlS.SheetSelect()
                                                ' フッター設定
                                                xlS.setRightFooter(Nothing)

                                                ' Printing sends intPrintNum copies for each slip.
                                                ' Preview makes Excel visible with pFrm passed as
                                                ' the owner.
                                                If pPrintFlg Then
                                                    ' 印刷
                                                    xlS.putPrintOut(intPrintNum)
                                                Else
                                                    ' プレビュー
                                                    xlApp.setVisible(True, pFrm)
                                                    If intOutCnt = 0 Then
                                                        Exit For
                                                    End If
                                                End If

                                            Next
                                        End Using
                                    End Using
                                End Using
                            End Using
                        Catch ex As Exception
                            ' Each wrapper is marked with setError before the exception is
                            ' rethrown and the Using blocks dispose them.
                            xlApp.setError()
                            xlBs.setError()
                            xlB.setError()
                            Throw
                        End Try
                    End Using
                End Using
            End Using
#End Region
            ' This is reached only after every slip has been printed, or after the first slip has
            ' been shown in preview.
            If putmsg = True Then
                cliExcelFunc.putCompleateMsg(pPrintFlg)
            End If
            Return True
        Catch ex As Exception
            Throw
        Finally
            '領域の解放
            xlApp_PosInfoParamt = Nothing
            Erase intExcelRows
            strFileName = Nothing
            If tblMngitem Is Nothing = False Then
                tblMngitem.Dispose()
            End If
            If tblStaff Is Nothing = False Then
                tblStaff.Dispose()
            End If
            If tblAim Is Nothing = False Then
                tblAim.Dispose()
            End If
            If tblMngLct Is Nothing = False Then
                tblMngLct.Dispose()
            End If

            If tblCmb Is Nothing = False Then
                tblCmb.Dispose()
            End If
            If arrClsPutData Is Nothing = False Then
                arrClsPutData.Clear()
            End If

            tblMngitem = Nothing
            tblStaff = Nothing
            tblFree = Nothing
            tblAim = Nothing
            tblMngLct = Nothing
            tblCmb = Nothing
            dtlHspName = Nothing
            dtlPrintSettingRec = Nothing

            blnDataOK = False
            objRows = Nothing
            intDtCnt = Nothing
            intRowCounter = Nothing
            strPatientno = Nothing
            strMngItemCd = Nothing
            intSerialNo = 0
            strExcelFlStorage = Nothing
            intPrintNum = Nothing
            strSelect = Nothing
            arrClsPutData = Nothing
            xlParamaterArr = Nothing
        End Try
    End Function

#End Region

#Region "Excel内部処理"
    ''' <summary>
    ''' 書式設定
    ''' </summary>
    ''' <param name="xlApp"></param>
    ''' <param name="xlRange"></param>
    ''' <param name="xlOSheet"></param>
    ''' <param name="Fromx"></param>
    ''' <param name="Tox"></param>
    ''' <param name="Toy"></param>
    ''' <param name="strFormat"></param>
    ''' <remarks></remarks>
    Private Sub SetFormat(ByRef xlApp As XSP.clsExcel, ByRef xlRange As XSP.clsExcelRange, ByRef xlOSheet As XSP.clsExcelSheet _
                         , ByVal Fromx As XSP.clsExcelFunc.Enum_PosX, ByVal Tox As XSP.clsExcelFunc.Enum_PosX, ByVal Toy As Integer _
                         , ByVal strFormat As String)
        ' Applies one number format to columns Fromx through Tox, from row 2 down to row Toy + 2;
        ' for example, Toy 3 covers rows 2 to 5. The range string comes from getMultiCellStyle,
        ' relative to position (1, 1).
        pFrm.log(2, "SetFormat", "書式設定 START")

        Dim strMulti As String = Nothing

        Try
            strMulti = xlApp.getMultiCellStyle(New XSP.clsExcel.PosInfo(1, 1), _
                                               New XSP.clsExcel.PosInfo(Fromx, 2), _
                                               New XSP.clsExcel.PosInfo(Tox, Toy + 2))
            xlRange.SetMultiFormat(xlOSheet, strMulti, strFormat)
        Catch ex As Exception
            Throw
        Finally
            strMulti = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' These values are positions of the lending parameters on the parameter sheet and are used as
    ''' indexes into intExcelRows. They start at 1 to match the loop that skips index 0, and the 11
    ''' members match CST_IntExcel_ParamaterCnt.
    ''' </summary>
    Private Enum Enum_PosParam
        Slip = 1 '伝票CD
        LCreakNm '貸出担当者(NAME)
        LAimNm      '貸出目的(NAME)
        LLctNm '貸出場所(NAME)
        ISsueDt '貸出日
        ExpectDt '返却予定日
        BorrDivNm '借用者(NAME)
        BorrNm '借用者(NAME)
        TakeDivNm '受取者(NAME)
        TakeNm '受取者(NAME)
        Remark '備考
    End Enum
#End Region

End Class

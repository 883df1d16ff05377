Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports XCM
Imports XSP

''' <summary>
''' 登録／貸出：貸出タブ・返却タブ・貸出更新タブ
''' </summary>
Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

    '他端末が行をロック中（SQL Server のロック待ちタイムアウト）
    Private Const CST_SQLERR_LOCKTIMEOUT As Integer = 1222
    '管理状況の固定コード１（保管中・貸出中）
    Private Const CST_FIXED_CD1_KEEP As String = "1"
    ''' <summary>
    ''' Codes in this block are matched against the FIXED_CD1 and FIXED_CD2 columns of pdtMngStatus,
    ''' not against MNGSTATUS_CD. exeLend uses the lend code to find the status a lent item moves
    ''' to, and exeBack uses the same code to spot an item that is still marked as lent.
    ''' CST_FIXED_CD2_NOLEND is also sent to the lend list SQL as prmFIXED_CD2, so the list and the
    ''' lend check share one meaning of "cannot be lent".
    ''' </summary>
    Private Const CST_FIXED_CD1_LEND As String = "2"
    '管理状況の固定コード２（貸出不可）
    Private Const CST_FIXED_CD2_NOLEND As String = "1"

#Region "検索（貸出）"

    ''' <summary>
    ''' 貸出一覧の検索（Enter）
    ''' </summary>
    Private Sub srcLend()
        ' Handles Enter in the lend tab's number box: it checks the input, decodes a ticket
        ' barcode if needed, runs the normal lend search and adds the hits to the lend grid.
        log(clsSysMst.logLevel.logDBG, "srcLend", "（貸出）検索処理")
        Try
            ' An empty number box is allowed only when the item filter checkbox is on, so a search
            ' always has at least one condition. Otherwise E0001 is queued against the number box,
            ' labelled with the caption of whichever radio button is selected.
            If String.IsNullOrEmpty(msk090PRINELIN010F010.Text) AndAlso Not chk078PRINELIN010F010.Checked Then
                addErrList("E0001", msk090PRINELIN010F010.Name, rdoText(rdo089PRINELIN010F010, rdo391PRINELIN010F010, rdo394PRINELIN010F010))
                nextErrForm()
                ' Exit Sub inside Try still runs the Finally block, so the cursor reset below also
                ' happens on this early return.
                Exit Sub
            End If
            ' The decoded ticket goes into the shared field pdatLendBarcode, which getLendWhere
            ' and setSearchParamDa read later during getLend. It must be parsed before the search
            ' runs. When another radio is chosen the field keeps its old value, but those readers
            ' only use it while the barcode radio is checked.
            If rdo394PRINELIN010F010.Checked Then
                pdatLendBarcode = parseLendBarcode(msk090PRINELIN010F010.Text)
            End If
            Me.Cursor = Cursors.WaitCursor
            ' NormalSelect makes getLend build its conditions from this tab's checkboxes, radios
            ' and number box.
            Dim dt As DataTable = getLend(clsPRINELIN010F020.Enum_SelType.NormalSelect)
            If dt.Rows.Count = 0 Then
                showMsg("E0004")
            Else
                ' blnClear False merges the hits into the rows already shown, so successive scans
                ' build up one list instead of replacing it.
                setLendData(dt, False)
            End If
            ' The box is cleared and refocused whether or not anything matched, so the next scan
            ' or entry starts from an empty field.
            msk090PRINELIN010F010.Text = ""
            msk090PRINELIN010F010.Focus()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 貸出一覧に表示する
    ''' </summary>
    Private Sub setLendData(ByVal dt As DataTable, ByVal blnClear As Boolean)
        ' Shared by srcLend and the "to lend" button, which both hand over freshly queried tables.
        ' After merging, it recolours the rows, updates the counters and resets the button states,
        ' in that order, so the buttons reflect the merged rows.
        mergeGridData(dgv104PRINELIN010F010, setPrimaryKeyMngInfo(dt), blnClear)
        setUpdatedColor(dgv104PRINELIN010F010)
        ' Recounts the rows using the COL_LEND_SELECTED column of the grid and writes the totals
        ' into the two lend-tab labels.
        updDisplayCount(COL_LEND_SELECTED, dgv104PRINELIN010F010, lbl100PRINELIN010F010, lbl102PRINELIN010F010)
        setControlStyleLend()
    End Sub

    ''' <summary>
    ''' 貸出検索SQL処理（通常・詳細条件・検索結果）
    ''' </summary>
    Public Function getLend(ByVal SelType As clsPRINELIN010F020.Enum_SelType) As DataTable
        ' Builds one SELECT from fixed fragments in this order: base select, an extra FROM part
        ' only for a saved search result, the WHERE head, the conditions for the chosen mode, then
        ' ORDER BY. It then binds parameters for that same mode. Every fragment that names a
        ' parameter must get a matching setParamDa call below, so the two Select Case blocks have
        ' to be changed together.
        log(clsSysMst.logLevel.logNML, "getLend", "（貸出）検索処理")
        Dim dt As New DataTable
        Try
            Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                Dim strSql As String = sqlPRINELIN010F010.strSqlSelLend
                ' Only SearchSelect joins the saved search result set; the other modes query the
                ' lend data directly.
                If SelType = clsPRINELIN010F020.Enum_SelType.SearchSelect Then
                    strSql &= sqlPRINELIN010F010.strSqlSelLend_FromSearch
                End If
                strSql &= sqlPRINELIN010F010.strSqlSelLend_Where
                Select Case SelType
                    Case clsPRINELIN010F020.Enum_SelType.NormalSelect
                        strSql &= getLendWhere()
                    Case clsPRINELIN010F020.Enum_SelType.SearchSelect
                        strSql &= sqlPRINELIN010F010.strSqlSelLend_FromSearchWhere
                    Case Else
                        ' Any other mode takes its conditions from the detailed search form held
                        ' in frmPRINELIN010F020, which exeShownPRINELIN010F020 creates. getBack
                        ' passes True for the last flag where this call passes False.
                        strSql &= cliPRINELIN010F020.setDetailSql(frmPRINELIN010F020, True, True, False)
                End Select
                strSql &= sqlPRINELIN010F010.strSqlSelLend_ORDER

                db.setSQLDa(strSql, False)
                setListParamDa(db)
                db.setParamDa(sqlPRINELIN010F010.prmSELECTED, clsDB.Enum_dbType.INTEGER)
                ' Checkbox states are sent as -1 for checked and 0 for unchecked, the Visual Basic
                ' value of True, and all the tabs use the same form.
                db.setValDa(sqlPRINELIN010F010.prmSELECTED, IIf(chk094PRINELIN010F010.Checked, -1, 0), False)
                db.setParamDa(sqlPRINELIN010F010.prmCHK_LEND, clsDB.Enum_dbType.INTEGER)
                db.setValDa(sqlPRINELIN010F010.prmCHK_LEND, IIf(chk093PRINELIN010F010.Checked, -1, 0), False)
                db.setParamDa(sqlPRINELIN010F010.prmFIXED_CD2, clsDB.Enum_dbType.STRING)
                ' Passes the "cannot be lent" FIXED_CD2 code so the SQL can compare item statuses
                ' with it.
                db.setValDa(sqlPRINELIN010F010.prmFIXED_CD2, CST_FIXED_CD2_NOLEND)
                Select Case SelType
                    Case clsPRINELIN010F020.Enum_SelType.NormalSelect
                        ' Nothing is passed for the slip radio because the lend tab has none, so
                        ' setSearchParamDa skips that branch. Its checks follow the same order as
                        ' getLendWhere, so each fragment gets its parameter.
                        setSearchParamDa(db, chk078PRINELIN010F010, cmb079PRINELIN010F010, chk081PRINELIN010F010, chk085PRINELIN010F010, _
                                         rdo089PRINELIN010F010, rdo391PRINELIN010F010, Nothing, rdo394PRINELIN010F010, msk090PRINELIN010F010)
                    Case clsPRINELIN010F020.Enum_SelType.SearchSelect
                        setSearchResultParamDa(db)
                    Case Else
                        cliPRINELIN010F020.setDetailParameters(frmPRINELIN010F020, db, True, True, False)
                End Select
                ' Uses the data-adapter path (setSQLDa, setParamDa, execQueryDa) that the
                ' parameters above were bound to.
                db.execQueryDa(dt)
            End Using
            Return setPrimaryKeyMngInfo(dt)
        Catch ex As Exception
            ' Rethrows the exception as it is, so srcLend or the detailed-search caller reports it
            ' through ErrorProc.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 貸出検索の条件（管理物・区分・患者番号・物番号・貸出券）
    ''' </summary>
    Private Function getLendWhere() As String
        ' Each condition is appended only when its control is on, and setSearchParamDa binds a
        ' parameter under exactly the same tests. Example: item checkbox on, patient radio on, box
        ' "123" gives the MNGITEM_CD and PATIENT_NO fragments here and the prmMNGITEM_CD and
        ' prmPATIENT_NO parameters there.
        Dim str As String = ""
        If chk078PRINELIN010F010.Checked Then str &= sqlPRINELIN010F010.strSqlSelLend_MNGITEM_CD
        If chk081PRINELIN010F010.Checked Then str &= sqlPRINELIN010F010.strSqlSelLend_DIV1_CD
        If chk085PRINELIN010F010.Checked Then str &= sqlPRINELIN010F010.strSqlSelLend_DIV2_CD
        ' An empty box adds no number condition, which matches srcLend accepting an empty box only
        ' when the item filter is on.
        If Not String.IsNullOrEmpty(msk090PRINELIN010F010.Text) Then
            If rdo089PRINELIN010F010.Checked Then
                str &= sqlPRINELIN010F010.strSqlSelLend_PATIENT_NO
            ElseIf rdo391PRINELIN010F010.Checked Then
                str &= sqlPRINELIN010F010.strSqlSelLend_BYOREKI_NO
            ElseIf rdo394PRINELIN010F010.Checked Then
                ' The barcode condition is built from whichever ticket fields were decoded, and it
                ' qualifies the columns with the alias MII used in the lend SQL.
                str &= getBarcodeWhere(pdatLendBarcode, "MII")
            End If
        End If
        Return str
    End Function

#End Region

#Region "検索（返却）"

    ''' <summary>
    ''' 返却一覧の検索（Enter）
    ''' </summary>
    Private Sub srcBack()
        ' Return-tab counterpart of srcLend. Here a number is always required because this tab has
        ' no item filter to fall back on.
        log(clsSysMst.logLevel.logDBG, "srcBack", "（返却）検索処理")
        Try
            If String.IsNullOrEmpty(msk163PRINELIN010F010.Text) Then
                addErrList("E0001", msk163PRINELIN010F010.Name, rdoText(rdo161PRINELIN010F010, rdo162PRINELIN010F010, rdo392PRINELIN010F010, rdo395PRINELIN010F010))
                nextErrForm()
                Exit Sub
            End If
            ' As on the lend tab, the ticket must be decoded into pdatLendBarcode before getBack
            ' builds its condition and parameters from it.
            If rdo395PRINELIN010F010.Checked Then
                pdatLendBarcode = parseLendBarcode(msk163PRINELIN010F010.Text)
            End If
            Me.Cursor = Cursors.WaitCursor
            ' getBack runs the query; setBackData merges the hits into the return grid instead of
            ' replacing its rows.
            Dim dt As DataTable = getBack(clsPRINELIN010F020.Enum_SelType.NormalSelect)
            If dt.Rows.Count = 0 Then
                showMsg("E0004")
            Else
                setBackData(dt, False)
            End If
            msk163PRINELIN010F010.Text = ""
            msk163PRINELIN010F010.Focus()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 返却一覧に表示する
    ''' </summary>
    Private Sub setBackData(ByVal dt As DataTable, ByVal blnClear As Boolean)
        ' Same merge, recolour, count and button-state steps as setLendData, applied to the return
        ' grid and its labels.
        mergeGridData(dgv178PRINELIN010F010, setPrimaryKeyMngInfo(dt), blnClear)
        setUpdatedColor(dgv178PRINELIN010F010)
        updDisplayCount(COL_BACK_SELECTED, dgv178PRINELIN010F010, lbl174PRINELIN010F010, lbl176PRINELIN010F010)
        setControlStyleBack()
    End Sub

    ''' <summary>
    ''' 返却検索SQL処理（通常・詳細条件・検索結果）
    ''' </summary>
    Public Function getBack(ByVal SelType As clsPRINELIN010F020.Enum_SelType) As DataTable
        ' Same fragment-building scheme as getLend, but the number conditions and their parameters
        ' are written out inline here. Each branch of the first Select Case needs its twin in the
        ' second.
        log(clsSysMst.logLevel.logNML, "getBack", "（返却）検索処理")
        Dim dt As New DataTable
        Try
            Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                Dim strSql As String = sqlPRINELIN010F010.strSqlSelBack
                If SelType = clsPRINELIN010F020.Enum_SelType.SearchSelect Then
                    strSql &= sqlPRINELIN010F010.strSqlSelBack_FromSearch
                End If
                strSql &= sqlPRINELIN010F010.strSqlSelBack_Where
                Select Case SelType
                    Case clsPRINELIN010F020.Enum_SelType.NormalSelect
                        ' The first checked radio wins. chgVisibleSearchItemBack makes sure at
                        ' least one is checked; if none were, no number condition would be added.
                        If rdo161PRINELIN010F010.Checked Then
                            strSql &= sqlPRINELIN010F010.strSqlSelBack_PATIENT_NO
                        ElseIf rdo162PRINELIN010F010.Checked Then
                            strSql &= sqlPRINELIN010F010.strSqlSelBack_SLIP_CD
                        ElseIf rdo392PRINELIN010F010.Checked Then
                            strSql &= sqlPRINELIN010F010.strSqlSelBack_BYOREKI_NO
                        ElseIf rdo395PRINELIN010F010.Checked Then
                            strSql &= getBarcodeWhere(pdatLendBarcode, "MII")
                        End If
                    Case clsPRINELIN010F020.Enum_SelType.SearchSelect
                        strSql &= sqlPRINELIN010F010.strSqlSelBack_FromSearchWhere
                    Case Else
                        strSql &= cliPRINELIN010F020.setDetailSql(frmPRINELIN010F020, True, True, True)
                End Select
                strSql &= sqlPRINELIN010F010.strSqlSelBack_ORDER

                db.setSQLDa(strSql, False)
                setListParamDa(db)
                db.setParamDa(sqlPRINELIN010F010.prmSELECTED, clsDB.Enum_dbType.INTEGER)
                ' The checkbox that sets the SELECTED parameter for this list is sent as -1 or 0,
                ' as on the other tabs.
                db.setValDa(sqlPRINELIN010F010.prmSELECTED, IIf(chk168PRINELIN010F010.Checked, -1, 0), False)
                Select Case SelType
                    Case clsPRINELIN010F020.Enum_SelType.NormalSelect
                        ' This chain of checks must stay in the same order as the fragment chain
                        ' above, so the parameter bound is the one the chosen fragment refers to.
                        If rdo161PRINELIN010F010.Checked Then
                            db.setParamDa(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
                            db.setValDa(sqlPRINELIN010F010.prmPATIENT_NO, msk163PRINELIN010F010.Text)
                        ElseIf rdo162PRINELIN010F010.Checked Then
                            db.setParamDa(sqlPRINELIN010F010.prmSLIP_CD, clsDB.Enum_dbType.STRING)
                            db.setValDa(sqlPRINELIN010F010.prmSLIP_CD, msk163PRINELIN010F010.Text)
                        ElseIf rdo392PRINELIN010F010.Checked Then
                            db.setParamDa(sqlPRINELIN010F010.prmBYOREKI_NO, clsDB.Enum_dbType.STRING)
                            db.setValDa(sqlPRINELIN010F010.prmBYOREKI_NO, msk163PRINELIN010F010.Text)
                        ElseIf rdo395PRINELIN010F010.Checked Then
                            setBarcodeParamDa(db, pdatLendBarcode)
                        End If
                    Case clsPRINELIN010F020.Enum_SelType.SearchSelect
                        ' A saved result set is identified by the current user and piSearch_No,
                        ' the same two values setSearchResultParamDa binds for the lend list.
                        db.setParamDa(sqlPRINELIN010F010.prmUSER_CD, clsDB.Enum_dbType.STRING)
                        db.setValDa(sqlPRINELIN010F010.prmUSER_CD, _userID)
                        db.setParamDa(sqlPRINELIN010F010.prmSEARCH_NO, clsDB.Enum_dbType.INTEGER)
                        db.setValDa(sqlPRINELIN010F010.prmSEARCH_NO, piSearch_No, False)
                    Case Else
                        cliPRINELIN010F020.setDetailParameters(frmPRINELIN010F020, db, True, True, True)
                End Select
                ' Fills dt through the data adapter; the caller checks Rows.Count to decide
                ' between the "no data" message and a merge.
                db.execQueryDa(dt)
            End Using
            Return setPrimaryKeyMngInfo(dt)
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "検索（貸出更新）"

    ''' <summary>
    ''' 貸出更新一覧の検索（Enter）
    ''' </summary>
    Private Sub srcLendUpd()
        ' Lend-update tab search: it only lists lends found by getLendUpd and merges them into
        ' that tab's grid, with the same validation and barcode steps as the other two tabs.
        log(clsSysMst.logLevel.logDBG, "srcLendUpd", "（貸出更新）検索処理")
        Try
            If String.IsNullOrEmpty(msk282PRINELIN010F010.Text) Then
                addErrList("E0001", msk282PRINELIN010F010.Name, rdoText(rdo280PRINELIN010F010, rdo281PRINELIN010F010, rdo397PRINELIN010F010))
                nextErrForm()
                Exit Sub
            End If
            If rdo397PRINELIN010F010.Checked Then
                pdatLendBarcode = parseLendBarcode(msk282PRINELIN010F010.Text)
            End If
            Me.Cursor = Cursors.WaitCursor
            ' There is no search mode here; getLendUpd always uses this tab's radios and number
            ' box.
            Dim dt As DataTable = getLendUpd()
            If dt.Rows.Count = 0 Then
                showMsg("E0004")
            Else
                ' The table from getLendUpd has already been through setPrimaryKeyMngInfo, so it
                ' is merged directly.
                mergeGridData(dgv297PRINELIN010F010, dt, False)
                setUpdatedColor(dgv297PRINELIN010F010)
                updDisplayCount(COL_LUPD_SELECTED, dgv297PRINELIN010F010, lbl293PRINELIN010F010, lbl295PRINELIN010F010)
                setControlStyleLendUpd()
            End If
            msk282PRINELIN010F010.Text = ""
            msk282PRINELIN010F010.Focus()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 貸出更新検索SQL処理（返却されていない貸出）
    ''' </summary>
    Private Function getLendUpd() As DataTable
        ' Has no Try block. Any database error passes through the Using block, which disposes the
        ' connection object, up to srcLendUpd's Catch.
        Dim dt As New DataTable
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            Dim strSql As String = sqlPRINELIN010F010.strSqlSelLendUpd
            ' If no radio were checked, no number condition would be added.
            ' chgVisibleSearchItemLendUpd ensures rdo280 is checked by default.
            If rdo280PRINELIN010F010.Checked Then
                strSql &= sqlPRINELIN010F010.strSqlSelLendUpd_PATIENT_NO
            ElseIf rdo281PRINELIN010F010.Checked Then
                strSql &= sqlPRINELIN010F010.strSqlSelLendUpd_SLIP_CD
            ElseIf rdo397PRINELIN010F010.Checked Then
                strSql &= getBarcodeWhere(pdatLendBarcode, "MII")
            End If
            strSql &= sqlPRINELIN010F010.strSqlSelLendUpd_ORDER
            db.setSQLDa(strSql, False)
            setListParamDa(db)
            db.setParamDa(sqlPRINELIN010F010.prmSELECTED, clsDB.Enum_dbType.INTEGER)
            db.setValDa(sqlPRINELIN010F010.prmSELECTED, IIf(chk287PRINELIN010F010.Checked, -1, 0), False)
            ' Parameter binding mirrors the fragment chain above, one branch per radio.
            If rdo280PRINELIN010F010.Checked Then
                db.setParamDa(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmPATIENT_NO, msk282PRINELIN010F010.Text)
            ElseIf rdo281PRINELIN010F010.Checked Then
                db.setParamDa(sqlPRINELIN010F010.prmSLIP_CD, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmSLIP_CD, msk282PRINELIN010F010.Text)
            ElseIf rdo397PRINELIN010F010.Checked Then
                setBarcodeParamDa(db, pdatLendBarcode)
            End If
            db.execQueryDa(dt)
        End Using
        Return setPrimaryKeyMngInfo(dt)
    End Function

#End Region

#Region "検索の共通処理"

    ''' <summary>
    ''' 一覧SQL に共通のパラメータ（区分の表示・分冊記号・管理物コンボ）
    ''' </summary>
    Private Sub setListParamDa(ByVal db As XCM.clsDB)
        ' Binds the parameters that the list SQL of every tab needs, whatever the search mode.
        ' getLend, getBack, getLendUpd and getLendOne all call it before their own parameters. The
        ' volume-key values come from the environment settings; the other values are fixed
        ' strings.
        db.setParamDa(sqlPRINELIN010F010.prmTEXTDISP_FLG, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmTEXTDISP_FLG, "1")
        db.setParamDa(sqlPRINELIN010F010.prmTEXTDISP_FLG_Date, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmTEXTDISP_FLG_Date, "2")
        db.setParamDa(sqlPRINELIN010F010.prmVOLUMEKEY_PARENT, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmVOLUMEKEY_PARENT, clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT), False)
        db.setParamDa(sqlPRINELIN010F010.prmVOLUMEKEY_CHILD, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmVOLUMEKEY_CHILD, clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD), False)
        db.setParamDa(sqlPRINELIN010F010.prmVOLUMEKEY_NONE, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmVOLUMEKEY_NONE, "", False)
        db.setParamDa(sqlPRINELIN010F010.prmITEMFREECMB1, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmITEMFREECMB1, "1")
        db.setParamDa(sqlPRINELIN010F010.prmITEMFREECMB2, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmITEMFREECMB2, "2")
    End Sub

    ''' <summary>
    ''' 通常検索のパラメータ（管理物・区分・番号）
    ''' </summary>
    Private Sub setSearchParamDa(ByVal db As XCM.clsDB, ByVal chkItem As CheckBox, ByVal cmbItem As XCM.BT_MultiComboBox, _
                                 ByVal chkDiv1 As CheckBox, ByVal chkDiv2 As CheckBox, _
                                 ByVal rdoPatient As RadioButton, ByVal rdoByoreki As RadioButton, ByVal rdoSlip As RadioButton, _
                                 ByVal rdoBarcode As RadioButton, ByVal mskNo As XCM.BT_Mask)
        ' Each parameter is bound under the same condition that made getLendWhere add its
        ' fragment. A control passed as Nothing is treated as off.
        If chkItem IsNot Nothing AndAlso chkItem.Checked Then
            db.setParamDa(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmMNGITEM_CD, cmbItem.Text)
        End If
        If chkDiv1 IsNot Nothing AndAlso chkDiv1.Checked Then
            db.setParamDa(sqlPRINELIN010F010.prmDIV1_CD, clsDB.Enum_dbType.STRING)
            ' The value to compare is read from the lend tab's own combo, text and date controls
            ' (cmb082/txt084/dte379 and cmb086/txt088/dte380), not from arguments. getDivValue
            ' picks whichever of them is visible.
            db.setValDa(sqlPRINELIN010F010.prmDIV1_CD, getDivValue(cmb082PRINELIN010F010, txt084PRINELIN010F010, dte379PRINELIN010F010), False)
        End If
        If chkDiv2 IsNot Nothing AndAlso chkDiv2.Checked Then
            db.setParamDa(sqlPRINELIN010F010.prmDIV2_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmDIV2_CD, getDivValue(cmb086PRINELIN010F010, txt088PRINELIN010F010, dte380PRINELIN010F010), False)
        End If
        ' mskNo is used without a null check, so callers must pass a real control. An empty box
        ' binds no number parameter, which matches getLendWhere adding no number fragment.
        If String.IsNullOrEmpty(mskNo.Text) Then Exit Sub
        If rdoPatient IsNot Nothing AndAlso rdoPatient.Checked Then
            db.setParamDa(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmPATIENT_NO, mskNo.Text)
        ElseIf rdoByoreki IsNot Nothing AndAlso rdoByoreki.Checked Then
            db.setParamDa(sqlPRINELIN010F010.prmBYOREKI_NO, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmBYOREKI_NO, mskNo.Text)
        ElseIf rdoSlip IsNot Nothing AndAlso rdoSlip.Checked Then
            db.setParamDa(sqlPRINELIN010F010.prmSLIP_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmSLIP_CD, mskNo.Text)
        ElseIf rdoBarcode IsNot Nothing AndAlso rdoBarcode.Checked Then
            ' Uses the ticket that srcLend decoded into pdatLendBarcode, so parsing must come
            ' before the search.
            setBarcodeParamDa(db, pdatLendBarcode)
        End If
    End Sub

    ''' <summary>
    ''' 検索結果（LTT_RESULT_INFO）から開いた場合のパラメータ
    ''' </summary>
    Private Sub setSearchResultParamDa(ByVal db As XCM.clsDB)
        ' Used by getLend in SearchSelect mode to pick the current user's saved search result
        ' numbered piSearch_No.
        db.setParamDa(sqlPRINELIN010F010.prmUSER_CD, clsDB.Enum_dbType.STRING)
        db.setValDa(sqlPRINELIN010F010.prmUSER_CD, _userID)
        db.setParamDa(sqlPRINELIN010F010.prmSEARCH_NO, clsDB.Enum_dbType.INTEGER)
        db.setValDa(sqlPRINELIN010F010.prmSEARCH_NO, piSearch_No, False)
    End Sub

    ''' <summary>
    ''' 区分の値（管理物の区分の種類によってコンボ・テキスト・日付のどれか）
    ''' </summary>
    Private Function getDivValue(ByVal cmb As ComboBox, ByVal txt As TextBox, ByVal dte As XCM.BT_Date) As String
        ' Order matters: a visible combo wins, then a visible date, otherwise the text box. An
        ' unset date (Date.MinValue) gives "", and a set date is sent as text in yyyy/MM/dd form
        ' to match the string-typed parameter.
        If cmb.Visible Then Return cmb.Text
        If dte.Visible Then
            If dte.DateValue = Date.MinValue Then Return ""
            Return dte.DateValue.ToString("yyyy/MM/dd")
        End If
        Return txt.Text
    End Function

    ''' <summary>
    ''' 選ばれているラジオボタンの見出し
    ''' </summary>
    Private Function rdoText(ByVal ParamArray rdos() As RadioButton) As String
        ' Returns the caption of the first checked radio, for use in "required" messages. If none
        ' is checked it falls back to the first radio's caption, so at least one radio must be
        ' passed or rdos(0) fails.
        For Each r As RadioButton In rdos
            If r.Checked Then Return r.Text
        Next
        Return rdos(0).Text
    End Function

    ''' <summary>
    ''' 貸出券バーコードを読み取ります。
    ''' 貸出バーコード区分が "I" の場合は患者番号のみ、それ以外は先頭が管理物コード、続きが患者番号です。
    ''' </summary>
    Private Function parseLendBarcode(ByVal strCode As String) As XSP.datLENDBARCODE
        ' Splits a scanned lend ticket into an item code and a patient number, depending on the
        ' BARCODE_DIV environment setting. An empty code returns the new object without setting
        ' any field, and getBarcodeWhere then turns that into a condition that matches nothing.
        Dim dat As New XSP.datLENDBARCODE
        If String.IsNullOrEmpty(strCode) Then Return dat
        ' With BARCODE_DIV "I" the whole scan is the patient number, and no item code is looked
        ' up.
        If XCM.clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.BARCODE_DIV) = "I" Then
            dat.Patient_No = strCode
            Return dat
        End If
        '管理物コードは最も長く一致するもの
        Dim best As String = Nothing
        ' Finds the longest item code in pdtMngItem that the scan starts with and that is strictly
        ' shorter than the scan, so some patient number is always left over. Example: with codes
        ' "A" and "AB", scan "AB123" gives item "AB" and patient "123"; scan "AB" gives item "A"
        ' and patient "B", because "AB" is not shorter than the scan.
        For Each dr As DataRow In pdtMngItem.Rows
            Dim cd As String = dr("MNGITEM_CD").ToString
            If cd.Length < strCode.Length AndAlso strCode.StartsWith(cd) AndAlso (best Is Nothing OrElse cd.Length > best.Length) Then
                best = cd
            End If
        Next
        ' When no item code matches, the scan is taken as a bare patient number.
        If best Is Nothing Then
            dat.Patient_No = strCode
        Else
            dat.MngItem_Cd = best
            dat.Patient_No = strCode.Substring(best.Length)
        End If
        Return dat
    End Function

    ''' <summary>
    ''' 貸出券バーコードの条件（値のある項目だけ）
    ''' </summary>
    Private Function getBarcodeWhere(ByVal dat As XSP.datLENDBARCODE, ByVal strAlias As String) As String
        ' Builds "AND alias.column = @param" for each ticket field that has a value, using the
        ' literal parameter names @PATIENT_NO, @MNGITEM_CD, @DIV1_CD and @DIV2_CD.
        ' setBarcodeParamDa binds parameters under the same tests through the prm constants, so
        ' the two methods must stay in step.
        Dim str As String = ""
        ' A missing ticket gives " AND 1 = 0" instead of no condition, so a failed decode lists
        ' nothing instead of every row.
        If dat Is Nothing Then Return " AND 1 = 0"
        If Not String.IsNullOrEmpty(dat.Patient_No) Then str &= " AND " & strAlias & ".PATIENT_NO = @PATIENT_NO"
        If Not String.IsNullOrEmpty(dat.MngItem_Cd) Then str &= " AND " & strAlias & ".MNGITEM_CD = @MNGITEM_CD"
        If Not String.IsNullOrEmpty(dat.Div1_Cd) Then str &= " AND " & strAlias & ".DIV1_CD = @DIV1_CD"
        If Not String.IsNullOrEmpty(dat.Div2_Cd) Then str &= " AND " & strAlias & ".DIV2_CD = @DIV2_CD"
        ' The same guard applies when the ticket exists but all its fields are empty.
        If str = "" Then str = " AND 1 = 0"
        Return str
    End Function

    ''' <summary>
    ''' 貸出券バーコードのパラメータ（値のある項目だけ）
    ''' </summary>
    Private Sub setBarcodeParamDa(ByVal db As XCM.clsDB, ByVal dat As XSP.datLENDBARCODE)
        ' Binds only the fields getBarcodeWhere turned into conditions. With no ticket, the "1 =
        ' 0" condition needs no parameters, so returning early keeps the two methods in step.
        If dat Is Nothing Then Exit Sub
        If Not String.IsNullOrEmpty(dat.Patient_No) Then
            db.setParamDa(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmPATIENT_NO, dat.Patient_No)
        End If
        If Not String.IsNullOrEmpty(dat.MngItem_Cd) Then
            db.setParamDa(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmMNGITEM_CD, dat.MngItem_Cd)
        End If
        If Not String.IsNullOrEmpty(dat.Div1_Cd) Then
            db.setParamDa(sqlPRINELIN010F010.prmDIV1_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmDIV1_CD, dat.Div1_Cd)
        End If
        If Not String.IsNullOrEmpty(dat.Div2_Cd) Then
            db.setParamDa(sqlPRINELIN010F010.prmDIV2_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmDIV2_CD, dat.Div2_Cd)
        End If
    End Sub

#End Region

#Region "貸出"

    ''' <summary>
    ''' 貸出(F7)
    ''' </summary>
    Private Sub btn139PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn139PRINELIN010F010.Click
        ' Lend button (F7): commits pending grid edits, validates, asks for confirmation, runs
        ' exeLend, then refreshes the grid colours, counters and buttons and shows the new slip
        ' number.
        log(clsSysMst.logLevel.logNML, "btn139PRINELIN010F010_Click", "貸出ボタンクリックイベント")
        Try
            ' EndEdit commits a checkbox that is still being edited, so countSelected and exeLend
            ' see the user's last tick.
            dgv104PRINELIN010F010.EndEdit()
            If Not chkLend() Then Exit Sub
            If confMsg("Q0005", New String() {"貸出", Nothing}) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' exeLend returns False only after a database error it has already reported. The
            ' refresh and success message are skipped then, because the grid changes were
            ' rejected.
            If exeLend() Then
                setUpdatedColor(dgv104PRINELIN010F010)
                updDisplayCount(COL_LEND_SELECTED, dgv104PRINELIN010F010, lbl100PRINELIN010F010, lbl102PRINELIN010F010)
                setControlStyleLend()
                ' datLendUpd is filled by exeLend after its commit, so SlipCd is the slip shared
                ' by every row lent in this run.
                showMsg("I0006", New String() {"貸出", "伝票番号：" & datLendUpd.SlipCd})
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 貸出の入力チェック
    ''' </summary>
    Private Function chkLend() As Boolean
        ' With nothing to lend the check stops at once with E0005. Otherwise every failed rule is
        ' queued and shown together by nextErrForm.
        If countSelected(dgv104PRINELIN010F010, True) = 0 Then
            showMsg("E0005")
            Return False
        End If
        If String.IsNullOrEmpty(cmb106PRINELIN010F010.Text) Then
            addErrList("E0001", cmb106PRINELIN010F010.Name, lbl105PRINELIN010F010.Text)
        End If
        If dte118PRINELIN010F010.DateValue = Date.MinValue Then
            addErrList("E0001", dte118PRINELIN010F010.Name, lbl117PRINELIN010F010.Text)
        End If
        ' The location is required only when pstrLct_Cd_Require is "1", and either a selected code
        ' or free text satisfies it. The borrower check below follows the same pattern.
        If pstrLct_Cd_Require = "1" AndAlso String.IsNullOrEmpty(cmb109PRINELIN010F010.Text) AndAlso String.IsNullOrEmpty(txt110PRINELIN010F010.Text) Then
            addErrList("E0001", cmb109PRINELIN010F010.Name, lbl108PRINELIN010F010.Text)
        End If
        If pstrBorrower_Cd_Require = "1" AndAlso String.IsNullOrEmpty(cmb126PRINELIN010F010.Text) AndAlso String.IsNullOrEmpty(txt127PRINELIN010F010.Text) Then
            addErrList("E0001", cmb126PRINELIN010F010.Name, btn125PRINELIN010F010.Text)
        End If
        ' Runs only when both dates are set. An expected-return date equal to the lend date
        ' passes; only an earlier one is an error.
        If dte120PRINELIN010F010.DateValue <> Date.MinValue AndAlso dte118PRINELIN010F010.DateValue <> Date.MinValue _
           AndAlso dte120PRINELIN010F010.DateValue < dte118PRINELIN010F010.DateValue Then
            addErrList("E0003", dte120PRINELIN010F010.Name, lbl119PRINELIN010F010.Text, New String() {"返却予定日が貸出日より前の", "貸出"})
        End If
        If getErrCount() > 0 Then
            nextErrForm()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 選択されている未処理の行の件数
    ''' </summary>
    Private Function countSelected(ByVal dgv As DataGridView, ByVal blnUnUpdatedOnly As Boolean) As Integer
        ' Counts ticked rows in the grid's bound DataTable; any other kind of DataSource counts as
        ' zero. With blnUnUpdatedOnly, rows already processed (Updated or UpdateError) are left
        ' out, which is how a second click avoids re-sending rows.
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        Dim cnt As Integer = 0
        If dt Is Nothing Then Return 0
        For Each dr As DataRow In dt.Rows
            ' Deleted rows are skipped because reading their fields throws.
            If dr.RowState = DataRowState.Deleted Then Continue For
            If isChecked(dr("SELECTED")) AndAlso (Not blnUnUpdatedOnly OrElse CInt(dr("UPDATED")) = ENUM_UPDATED.UnUpdated) Then
                cnt += 1
            End If
        Next
        Return cnt
    End Function

    ''' <summary>
    ''' 新しい伝票番号（"E" ＋ 年月（yyMM）＋ "-" ＋ 連番４桁、年月ごとに 1 から。伝票番号欄のマスク E0000-0000 の形）
    ''' </summary>
    Private Function getNewSlipCd(ByVal db As XCM.clsDB, ByVal dtIssue As Date) As String
        ' A slip is the prefix C_SLIP_CD_1 plus the issue date as yyMM plus "-", followed by a
        ' four-digit sequence that starts again for each month. strSqlMaxSlipCD is given the
        ' pattern prefix & "%" and returns the highest slip code already stored under that prefix.
        Dim strPrefix As String = C_SLIP_CD_1 & dtIssue.ToString("yyMM") & "-"
        Dim ar As New ArrayList
        db.setSQL(sqlPRINELIN010F010.strSqlMaxSlipCD)
        db.setParam(sqlPRINELIN010F010.prmSLIP_CD_YYMM, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmSLIP_CD_YYMM, strPrefix & "%")
        db.execQuery(GetType(datSlipCd), ar, False)
        ' The first returned row is read as a datSlipCd, whose SLIP_CD starts as Nothing.
        Dim strMax As String = CType(ar(0), datSlipCd).SLIP_CD
        Dim intSeq As Integer = 0
        ' The digits after the prefix become the sequence. A missing code, a code no longer than
        ' the prefix or a non-numeric tail leaves intSeq at 0, so the result ends in "0001".
        ' Example: a highest stored code ending "0041" gives a new code ending "0042".
        If Not String.IsNullOrEmpty(strMax) AndAlso strMax.Length > strPrefix.Length Then
            Integer.TryParse(strMax.Substring(strPrefix.Length), intSeq)
        End If
        ' ToString("0000") pads to four digits; from 10000 on the number is written in full.
        Return strPrefix & (intSeq + 1).ToString("0000")
    End Function

    ''' <summary>
    ''' 貸出シリアルNo の最大値
    ''' </summary>
    Private Function getMaxLendSerialNo(ByVal db As XCM.clsDB, ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer) As Integer
        ' Returns the highest lend serial number stored for one item key (patient, item code,
        ' serial). exeLend adds 1 to get the serial for a new lend record.
        Dim ar As New ArrayList
        db.setSQL(sqlPRINELIN010F010.strSqlMaxLendSerialNo)
        setKeyParam(db, strPatient_No, strMngItem_Cd, intSerial_No)
        db.execQuery(GetType(datLendSerialNo), ar, False)
        Return CType(ar(0), datLendSerialNo).LENDSERIAL_NO
    End Function

    ''' <summary>
    ''' 管理物の管理状況を変更します。
    ''' </summary>
    Private Sub updMngStatus(ByVal db As XCM.clsDB, ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer, ByVal strStatus As String)
        ' Writes a new status code for one item key and stamps the current user and Now. The time
        ' comes from Now at this call, not from the dtNow the calling loop uses for its other
        ' writes.
        db.setSQL(sqlPRINELIN010F010.strSqlUpdMngStatus_CD)
        setKeyParam(db, strPatient_No, strMngItem_Cd, intSerial_No)
        db.setParam(sqlPRINELIN010F010.prmMNGSTATUS_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGSTATUS_CD, strStatus)
        db.setParam(sqlPRINELIN010F010.prmLASTUPDUSER_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLASTUPDUSER_CD, _userID)
        db.setParam(sqlPRINELIN010F010.prmLASTUPD_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmLASTUPD_DT, Now)
        db.execNonQuery(False)
    End Sub

    ''' <summary>
    ''' 管理物を更新ロック付きで読みます（無ければ Nothing）。他端末がロック中なら例外（1222）。
    ''' </summary>
    Private Function lockMngItemInfo(ByVal db As XCM.clsDB, ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer) As datPRINELIN010F010_MNGITEMINFO
        ' Reads one item record by its key inside the caller's transaction. Zero rows returns
        ' Nothing, which exeLend reports as a deleted item. A lock-wait timeout surfaces as an
        ' SqlException numbered 1222, which exeLend and exeBack catch.
        Dim ar As New ArrayList
        db.setSQL(sqlPRINELIN010F010.strSqlSelMngItemInfoOneRec)
        setKeyParam(db, strPatient_No, strMngItem_Cd, intSerial_No)
        If db.execQuery(GetType(datPRINELIN010F010_MNGITEMINFO), ar, False) < 1 Then
            Return Nothing
        End If
        Return CType(ar(0), datPRINELIN010F010_MNGITEMINFO)
    End Function

    ''' <summary>
    ''' 貸出処理（選択行ごとに LTI_LENDINFO を追加し、管理状況を貸出中にする。全件で１トランザクション）
    ''' </summary>
    Private Function exeLend() As Boolean
        ' Lends every ticked, unprocessed row in one transaction under a single new slip. A row
        ' that fails a check is marked UpdateError and queued as a message, while the other rows
        ' go ahead. Only an SqlException or other exception rolls back the whole run and undoes
        ' the grid edits.
        log(clsSysMst.logLevel.logDBG, "exeLend", "（貸出）貸出処理")
        Dim dt As DataTable = CType(dgv104PRINELIN010F010.DataSource, DataTable)
        Dim dtNow As Date = Now
        ' Accepting pending changes first means the RejectChanges in the Catch blocks restores the
        ' grid exactly as it was before this run, including the UPDATED flags set below.
        dt.AcceptChanges()
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            Try
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                ' The slip number is made once per run, inside the transaction, and every row lent
                ' in this run shares it.
                Dim strSlip As String = getNewSlipCd(db, dte118PRINELIN010F010.DateValue)
                For Each dr As DataRow In dt.Rows
                    ' Rows already marked Updated or UpdateError are skipped, so pressing the
                    ' button again cannot lend the same row twice.
                    If Not isChecked(dr("SELECTED")) OrElse CInt(dr("UPDATED")) <> ENUM_UPDATED.UnUpdated Then Continue For
                    Dim strPatient As String = dr("PATIENT_NO").ToString
                    Dim strMngItem As String = dr("MNGITEM_CD").ToString
                    Dim intSerial As Integer = CInt(dr("SERIAL_NO"))
                    ' The row is marked Updated before the checks. Each failed check below
                    ' overwrites this with UpdateError before moving to the next row.
                    dr("UPDATED") = ENUM_UPDATED.Updated

                    ' A missing item record is reported with E0007 and the word "削除"; the row is
                    ' skipped and the transaction stays open for the rest.
                    Dim rec As datPRINELIN010F010_MNGITEMINFO = lockMngItemInfo(db, strPatient, strMngItem, intSerial)
                    If rec Is Nothing Then
                        addPRINELIN_ErrList("E0007", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "削除", Nothing)
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If
                    '貸出中のもの・貸出できない管理状況のものは貸し出さない
                    Dim arLend As New ArrayList
                    ' If strSqlSelLendInfo_LendingOneRec finds any record for this item, it is
                    ' refused as already lent.
                    db.setSQL(sqlPRINELIN010F010.strSqlSelLendInfo_LendingOneRec)
                    setKeyParam(db, strPatient, strMngItem, intSerial)
                    db.execQuery(GetType(datPRINELIN010F010_LENDINFO), arLend, False)
                    If arLend.Count > 0 Then
                        addPRINELIN_ErrList("E0003", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "貸出中の", "貸出")
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If
                    ' Looks up the item's current status in the cached pdtMngStatus table. A
                    ' status that is not in the table is not treated as "cannot be lent", so the
                    ' item can be lent.
                    Dim rows() As DataRow = pdtMngStatus.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem) & "' AND MNGSTATUS_CD = '" & cliCom.getDtItmValue(rec.MNGSTATUS_CD) & "'")
                    If rows.Length > 0 AndAlso rows(0)("FIXED_CD2").ToString = CST_FIXED_CD2_NOLEND Then
                        addPRINELIN_ErrList("E0003", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "管理状況が貸出不可の", "貸出")
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If

                    ' The new lend serial is the stored maximum for this item plus 1.
                    Dim intLendSerial As Integer = getMaxLendSerialNo(db, strPatient, strMngItem, intSerial) + 1
                    db.setSQL(sqlPRINELIN010F010.strSqlInsLend)
                    setKeyParam(db, strPatient, strMngItem, intSerial)
                    ' The lend tab's controls supply every column of the new record; dtNow gives
                    ' all rows in this run the same timestamp.
                    setLendParam(db, intLendSerial, strSlip, cmb106PRINELIN010F010, cmb109PRINELIN010F010, txt110PRINELIN010F010, _
                                 dte118PRINELIN010F010, dte120PRINELIN010F010, cmb126PRINELIN010F010, txt127PRINELIN010F010, _
                                 cmb129PRINELIN010F010, txt130PRINELIN010F010, cmb136PRINELIN010F010, txt134PRINELIN010F010, _
                                 cmb112PRINELIN010F010, cmb115PRINELIN010F010, txt122PRINELIN010F010, txt124PRINELIN010F010, _
                                 chk131PRINELIN010F010, chk132PRINELIN010F010, dtNow)
                    db.execNonQuery(False)

                    '管理状況を貸出中に
                    Dim strLendStatus As String = getStatusByFixedCd1(strMngItem, CST_FIXED_CD1_LEND)
                    If Not String.IsNullOrEmpty(strLendStatus) Then
                        updMngStatus(db, strPatient, strMngItem, intSerial, strLendStatus)
                        dr("MNGSTATUS_CD") = strLendStatus
                        ' The display name of the new status is copied into the grid row so it
                        ' shows the change without a new search.
                        Dim st() As DataRow = pdtMngStatus.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem) & "' AND MNGSTATUS_CD = '" & strLendStatus & "'")
                        If st.Length > 0 Then dr("MNGSTATUS_RNM") = st(0)("MNGSTATUS_RNM")
                    End If
                    ' The slip, lend serial and LENDCAP are written into the row so the grid and
                    ' later output match what was stored.
                    dr("SLIP_CD") = strSlip
                    dr("LENDSERIAL_NO") = intLendSerial
                    dr("LENDCAP") = 0
                Next
                ' Commit comes before AcceptChanges. After this point a later RejectChanges cannot
                ' undo the grid updates for the committed rows.
                db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                dt.AcceptChanges()

                '貸出票・貸出一覧の出力用
                datLendUpd = getLendUpdData(strSlip, cmb106PRINELIN010F010, cmb109PRINELIN010F010, txt110PRINELIN010F010, _
                                            dte118PRINELIN010F010, dte120PRINELIN010F010, cmb126PRINELIN010F010, txt127PRINELIN010F010, _
                                            cmb129PRINELIN010F010, txt130PRINELIN010F010, cmb136PRINELIN010F010, txt134PRINELIN010F010, _
                                            cmb112PRINELIN010F010, cmb115PRINELIN010F010, txt122PRINELIN010F010, txt124PRINELIN010F010, _
                                            chk131PRINELIN010F010, chk132PRINELIN010F010)
                ' Per-row errors are shown only after the commit. The rows that passed stay lent
                ' even when others failed.
                If getPRINELIN_ErrCount() > 0 Then
                    nextPRINELIN_ErrForm()
                End If
                ' True also when every row failed its checks; the caller then refreshes and shows
                ' the success message with the slip.
                Return True
            Catch ex As SqlException
                ' On any SQL error the grid edits of this run are undone and an open transaction
                ' is rolled back, so grid and database agree.
                dt.RejectChanges()
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                ' A lock timeout means another terminal holds an item. It gets a plain message and
                ' False, so the caller skips its refresh.
                If ex.Number = CST_SQLERR_LOCKTIMEOUT Then
                    showMsg("E0003", New String() {"他の端末で更新中の管理物がある", "貸出"})
                    Return False
                End If
                ErrorProc(ex, True)
                Return False
            Catch ex As Exception
                ' Any other exception also undoes and rolls back, then is rethrown to the click
                ' handler's Catch.
                dt.RejectChanges()
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                Throw
            End Try
        End Using
    End Function

    ''' <summary>
    ''' 貸出情報のパラメータ（貸出・貸出更新で共通）
    ''' </summary>
    Private Sub setLendParam(ByVal db As XCM.clsDB, ByVal intLendSerial As Integer, ByVal strSlip As String, _
                             ByVal cmbAim As ComboBox, ByVal cmbLct As ComboBox, ByVal txtLct As TextBox, _
                             ByVal dteIssue As XCM.BT_Date, ByVal dteExpect As XCM.BT_Date, _
                             ByVal cmbBorrower As ComboBox, ByVal txtBorrower As TextBox, _
                             ByVal cmbTaker As ComboBox, ByVal txtTaker As TextBox, _
                             ByVal cmbClerk As ComboBox, ByVal txtRemarks As TextBox, _
                             ByVal cmbCmb1 As ComboBox, ByVal cmbCmb2 As ComboBox, _
                             ByVal txtText1 As TextBox, ByVal txtText2 As TextBox, _
                             ByVal chkChk1 As CheckBox, ByVal chkChk2 As CheckBox, ByVal dtNow As Date)
        ' Binds every column of the lend insert (strSqlInsLend) from the given controls.
        db.setParam(sqlPRINELIN010F010.prmLENDSERIAL_NO, clsDB.Enum_dbType.INTEGER)
        db.setVal(sqlPRINELIN010F010.prmLENDSERIAL_NO, intLendSerial, False)
        db.setParam(sqlPRINELIN010F010.prmSLIP_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmSLIP_CD, strSlip)
        db.setParam(sqlPRINELIN010F010.prmLENDAIM_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLENDAIM_CD, cmbAim.Text)
        db.setParam(sqlPRINELIN010F010.prmLCT_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLCT_CD, cmbLct.Text)
        db.setParam(sqlPRINELIN010F010.prmLCT_NM, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLCT_NM, getLctName(cmbLct, txtLct))
        db.setParam(sqlPRINELIN010F010.prmISSUE_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmISSUE_DT, dteIssue.DateValue)
        db.setParam(sqlPRINELIN010F010.prmEXPECTBACK_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmEXPECTBACK_DT, dteExpect.DateValue)
        db.setParam(sqlPRINELIN010F010.prmURGEDBACK_DT, clsDB.Enum_dbType.DATE)
        ' The urged-back date, return date, return person and return clerk are given no value
        ' argument, since a new lend has no return data yet.
        db.setVal(sqlPRINELIN010F010.prmURGEDBACK_DT)
        db.setParam(sqlPRINELIN010F010.prmBACK_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmBACK_DT)
        db.setParam(sqlPRINELIN010F010.prmBORROWER_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmBORROWER_CD, cmbBorrower.Text)
        db.setParam(sqlPRINELIN010F010.prmBORROWER_NM, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmBORROWER_NM, getStaffName(cmbBorrower, txtBorrower))
        db.setParam(sqlPRINELIN010F010.prmTAKER_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmTAKER_CD, cmbTaker.Text)
        db.setParam(sqlPRINELIN010F010.prmTAKER_NM, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmTAKER_NM, getStaffName(cmbTaker, txtTaker))
        db.setParam(sqlPRINELIN010F010.prmLENDCLERK_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLENDCLERK_CD, cmbClerk.Text)
        db.setParam(sqlPRINELIN010F010.prmPERSONOFBACK_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmPERSONOFBACK_CD)
        db.setParam(sqlPRINELIN010F010.prmBACKCLERK_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmBACKCLERK_CD)
        db.setParam(sqlPRINELIN010F010.prmREMARKS, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmREMARKS, txtRemarks.Text)
        db.setParam(sqlPRINELIN010F010.prmLENDCMB1, clsDB.Enum_dbType.STRING)
        ' A hidden free-input control stores Nothing instead of whatever text it still holds; the
        ' two text fields below follow the same rule.
        db.setVal(sqlPRINELIN010F010.prmLENDCMB1, If(cmbCmb1.Visible, cmbCmb1.Text, CStr(Nothing)))
        db.setParam(sqlPRINELIN010F010.prmLENDCMB2, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLENDCMB2, If(cmbCmb2.Visible, cmbCmb2.Text, CStr(Nothing)))
        db.setParam(sqlPRINELIN010F010.prmLENDTEXT1, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLENDTEXT1, If(txtText1.Visible, txtText1.Text, CStr(Nothing)))
        db.setParam(sqlPRINELIN010F010.prmLENDTEXT2, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLENDTEXT2, If(txtText2.Visible, txtText2.Text, CStr(Nothing)))
        db.setParam(sqlPRINELIN010F010.prmLENDCHK1, clsDB.Enum_dbType.INTEGER)
        ' Checkboxes are stored as -1 or 0, like the list parameters.
        db.setVal(sqlPRINELIN010F010.prmLENDCHK1, IIf(chkChk1.Checked, -1, 0), False)
        db.setParam(sqlPRINELIN010F010.prmLENDCHK2, clsDB.Enum_dbType.INTEGER)
        db.setVal(sqlPRINELIN010F010.prmLENDCHK2, IIf(chkChk2.Checked, -1, 0), False)
        db.setParam(sqlPRINELIN010F010.prmLASTUPDUSER_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmLASTUPDUSER_CD, _userID)
        db.setParam(sqlPRINELIN010F010.prmLASTUPD_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmLASTUPD_DT, dtNow)
    End Sub

    ''' <summary>
    ''' 貸出場所の名称（入力があれば入力、無ければ配置場所マスタの名称）
    ''' </summary>
    Private Function getLctName(ByVal cmbLct As ComboBox, ByVal txtLct As TextBox) As String
        ' Free text in txtLct wins. Otherwise the name comes from pdtMngItemLct by the combo's
        ' code. A blank combo, a missing table or an unknown code gives Nothing. Example: empty
        ' text and combo code "L01" found in the table gives that row's LCT_NM.
        If Not String.IsNullOrEmpty(txtLct.Text) Then Return txtLct.Text
        If String.IsNullOrEmpty(cmbLct.Text) OrElse pdtMngItemLct Is Nothing Then Return Nothing
        Dim rows() As DataRow = pdtMngItemLct.Select("LCT_CD = '" & cliCom.getDtItmValue(cmbLct.Text) & "'")
        If rows.Length = 0 Then Return Nothing
        Return rows(0)("LCT_NM").ToString
    End Function

    ''' <summary>
    ''' 職員の名称（入力があれば入力、無ければ職員マスタの氏名）
    ''' </summary>
    Private Function getStaffName(ByVal cmbStaff As ComboBox, ByVal txtName As TextBox) As String
        ' Same rule for staff names: txtName may be Nothing (it is a label for some callers'
        ' pairs). Otherwise the name comes from pdtStaff by code, with Nothing when nothing
        ' matches.
        If txtName IsNot Nothing AndAlso Not String.IsNullOrEmpty(txtName.Text) Then Return txtName.Text
        If String.IsNullOrEmpty(cmbStaff.Text) OrElse pdtStaff Is Nothing Then Return Nothing
        Dim rows() As DataRow = pdtStaff.Select("STAFF_CD = '" & cliCom.getDtItmValue(cmbStaff.Text) & "'")
        If rows.Length = 0 Then Return Nothing
        Return rows(0)("STAFF_NM").ToString
    End Function

    ''' <summary>
    ''' 貸出票・貸出一覧の出力に使う貸出情報
    ''' </summary>
    Private Function getLendUpdData(ByVal strSlip As String, _
                                    ByVal cmbAim As ComboBox, ByVal cmbLct As ComboBox, ByVal txtLct As TextBox, _
                                    ByVal dteIssue As XCM.BT_Date, ByVal dteExpect As XCM.BT_Date, _
                                    ByVal cmbBorrower As ComboBox, ByVal txtBorrower As TextBox, _
                                    ByVal cmbTaker As ComboBox, ByVal txtTaker As TextBox, _
                                    ByVal cmbClerk As ComboBox, ByVal txtRemarks As TextBox, _
                                    ByVal cmbCmb1 As ComboBox, ByVal cmbCmb2 As ComboBox, _
                                    ByVal txtText1 As TextBox, ByVal txtText2 As TextBox, _
                                    ByVal chkChk1 As CheckBox, ByVal chkChk2 As CheckBox) As datPRINELIN010F010_KasidasiUpd
        ' Builds the record used for lend slip and list output after a lend or lend update. Empty
        ' inputs become Nothing, and the location and staff names are resolved with the same
        ' helpers used when storing.
        Dim dat As New datPRINELIN010F010_KasidasiUpd
        With dat
            .SlipCd = strSlip
            .LendAim = emptyToNothing(cmbAim.Text)
            .LendLct = emptyToNothing(cmbLct.Text)
            .LendLctUpdNm = getLctName(cmbLct, txtLct)
            .LendCmb1 = emptyToNothing(cmbCmb1.Text)
            .LendCmb2 = emptyToNothing(cmbCmb2.Text)
            .Issu_Dt = dteIssue.DateValue
            .Expectback_Dt = dteExpect.DateValue
            .LendText1 = emptyToNothing(txtText1.Text)
            .LendText2 = emptyToNothing(txtText2.Text)
            .BorrCd = emptyToNothing(cmbBorrower.Text)
            .BorrUpdNm = getStaffName(cmbBorrower, txtBorrower)
            .TakeCd = emptyToNothing(cmbTaker.Text)
            .TakeUpdNm = getStaffName(cmbTaker, txtTaker)
            ' Checkboxes use the same -1 / 0 form as the stored columns.
            .Check1 = IIf(chkChk1.Checked, -1, 0)
            .Check2 = IIf(chkChk2.Checked, -1, 0)
            .Remarks = emptyToNothing(txtRemarks.Text)
            .LendCreak = emptyToNothing(cmbClerk.Text)
        End With
        Return dat
    End Function

    ''' <summary>
    ''' Turns "" into Nothing so empty inputs reach the output record as no value.
    ''' </summary>
    Private Shared Function emptyToNothing(ByVal str As String) As String
        If String.IsNullOrEmpty(str) Then Return Nothing
        Return str
    End Function

    ''' <summary>
    ''' 貸出目的・貸出日の変更で返却予定日を求め直す
    ''' </summary>
    Private Sub cmb106PRINELIN010F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cmb106PRINELIN010F010.SelectedIndexChanged, dte118PRINELIN010F010.Validated
        Try
            If pdtLendAim Is Nothing Then Exit Sub
            ' Runs when the purpose changes and after the lend date is validated. It overwrites
            ' the expected-return date each time with the value from calcEexpectBack_DT, so a
            ' hand-entered date is replaced. It does nothing until pdtLendAim is loaded.
            dte120PRINELIN010F010.DateValue = calcEexpectBack_DT(dte118PRINELIN010F010, cmb106PRINELIN010F010, pdtLendAim)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出情報クリア
    ''' </summary>
    Private Sub btn138PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn138PRINELIN010F010.Click
        ' Resets the lend input panel: the lend date goes back to Today, the expected-return date
        ' is blanked, and the clerk combo is set to the current user.
        Try
            clearCombo(cmb106PRINELIN010F010)
            clearCombo(cmb109PRINELIN010F010)
            txt110PRINELIN010F010.Text = ""
            cmb112PRINELIN010F010.SelectedIndex = -1
            cmb115PRINELIN010F010.SelectedIndex = -1
            dte118PRINELIN010F010.DateValue = Today
            dte120PRINELIN010F010.DateValue = Date.MinValue
            txt122PRINELIN010F010.Text = ""
            txt124PRINELIN010F010.Text = ""
            clearCombo(cmb126PRINELIN010F010)
            txt127PRINELIN010F010.Text = ""
            clearCombo(cmb129PRINELIN010F010)
            txt130PRINELIN010F010.Text = ""
            chk131PRINELIN010F010.Checked = False
            chk132PRINELIN010F010.Checked = False
            txt134PRINELIN010F010.Text = ""
            ' setComboValue selects _userID in the clerk combo instead of clearing it like the
            ' other staff combos.
            cliCom.setComboValue(cmb136PRINELIN010F010, _userID)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出タブのコントロールの状態
    ''' </summary>
    Private Sub setControlStyleLend()
        ' Before any row is processed, rows must exist for select all, deselect all, delete
        ' unselected and lend to be enabled. Once a row is Updated those buttons lock. Sort and
        ' clear need only rows. The output buttons in the loop unlock only after a successful
        ' lend.
        Dim blnRows As Boolean = dgv104PRINELIN010F010.Rows.Count > 0
        Dim blnUpdated As Boolean = hasUpdatedRow(dgv104PRINELIN010F010)
        btn095PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn096PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn097PRINELIN010F010.Enabled = blnRows
        btn098PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn099PRINELIN010F010.Enabled = blnRows
        btn139PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        For Each b As Button In New Button() {btn142PRINELIN010F010, btn143PRINELIN010F010, btn148PRINELIN010F010, _
                                              btn149PRINELIN010F010, btn150PRINELIN010F010, btn152PRINELIN010F010}
            b.Enabled = blnUpdated
        Next
        ' btn148 stays enabled whatever the grid state, overriding the loop above.
        btn148PRINELIN010F010.Enabled = True
    End Sub

    ''' <summary>
    ''' 一覧に処理済の行があるか
    ''' </summary>
    Private Function hasUpdatedRow(ByVal dgv As DataGridView) As Boolean
        ' Only rows marked Updated count, not UpdateError. A run in which every row failed leaves
        ' the tab's buttons as they were before it.
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing Then Return False
        For Each dr As DataRow In dt.Rows
            If dr.RowState <> DataRowState.Deleted AndAlso CInt(dr("UPDATED")) = ENUM_UPDATED.Updated Then Return True
        Next
        Return False
    End Function

    '一覧の操作ボタン（貸出）
    Private Sub btn095PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn095PRINELIN010F010.Click
        ' Ticks every row of the lend grid; the next button unticks them all.
        setAllSelected(dgv104PRINELIN010F010, True)
    End Sub
    Private Sub btn096PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn096PRINELIN010F010.Click
        setAllSelected(dgv104PRINELIN010F010, False)
    End Sub
    Private Sub btn097PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn097PRINELIN010F010.Click
        sortGrid(dgv104PRINELIN010F010)
    End Sub
    Private Sub btn098PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn098PRINELIN010F010.Click
        ' Removes unticked rows from the lend grid and then recounts.
        delUnSelectRow(dgv104PRINELIN010F010)
        refreshCount(dgv104PRINELIN010F010)
    End Sub
    Private Sub btn099PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn099PRINELIN010F010.Click
        ' Empties the lend grid and recounts.
        clearGrid(dgv104PRINELIN010F010)
        refreshCount(dgv104PRINELIN010F010)
    End Sub

    ''' <summary>
    ''' 並べ替え（既定の順：管理物・シリアルNo 降順・患者番号）
    ''' </summary>
    Private Sub sortGrid(ByVal dgv As DataGridView)
        ' Sorts the grid by item code, serial number (highest first) and patient number. The
        ' return and lend-update grids, which carry SLIP_CD, are sorted by slip first. Example: on
        ' the return grid the order becomes "SLIP_CD, MNGITEM_CD, SERIAL_NO DESC, PATIENT_NO".
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        Dim sort As String = "MNGITEM_CD, SERIAL_NO DESC, PATIENT_NO"
        If dt.Columns.Contains("SLIP_CD") AndAlso (dgv Is dgv178PRINELIN010F010 OrElse dgv Is dgv297PRINELIN010F010) Then
            sort = "SLIP_CD, " & sort
        End If
        dt.DefaultView.Sort = sort
        ' DefaultView.ToTable copies the rows in sorted order into a new table. The grid is
        ' rebound to that copy, so the row colours must be set again.
        Dim dtSorted As DataTable = dt.DefaultView.ToTable
        dgv.DataSource = setPrimaryKeyMngInfo(dtSorted)
        setUpdatedColor(dgv)
    End Sub

    '詳細条件（貸出）
    Private Sub btn092PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn092PRINELIN010F010.Click
        ' False opens the detailed search without the lend-information conditions, while the
        ' return tab passes True.
        exeShownPRINELIN010F020(False, Nothing)
    End Sub

    ''' <summary>
    ''' 詳細条件画面を開きます（表示中のタブへ結果を返します）。
    ''' </summary>
    Private Sub exeShownPRINELIN010F020(ByVal blnLendInfo As Boolean, ByVal strMngItem_Cd As String)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The new form is kept in frmPRINELIN010F020, which getLend and getBack read in their
            ' detailed-search branch, so it must exist before they are called in that mode.
            frmPRINELIN010F020 = New PRINELIN010F020(Me, True, True, blnLendInfo, blnLendInfo, strMngItem_Cd)
            nextForm(frmPRINELIN010F020)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '返却へ・貸出更新へ
    Private Sub btn157PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn157PRINELIN010F010.Click
        ' Jumps to the return tab; the next handler jumps to the lend-update tab.
        tab001PRINELIN010F010.SelectedTab = tpg159PRINELIN010F010
    End Sub
    Private Sub btn158PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn158PRINELIN010F010.Click
        tab001PRINELIN010F010.SelectedTab = tpg278PRINELIN010F010
    End Sub

    ''' <summary>
    ''' 職員選択（借用者・帯出者・貸出取扱者・返却者・返却取扱者・医師・受領者）
    ''' </summary>
    Private Sub btnStaff_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn125PRINELIN010F010.Click, btn128PRINELIN010F010.Click, btn135PRINELIN010F010.Click, _
                btn181PRINELIN010F010.Click, btn184PRINELIN010F010.Click, _
                btn318PRINELIN010F010.Click, btn321PRINELIN010F010.Click, btn328PRINELIN010F010.Click, _
                btn035PRINELIN010F010.Click, btn049PRINELIN010F010.Click, btn234PRINELIN010F010.Click, btn241PRINELIN010F010.Click, _
                btn441PRINELIN010F010.Click, btn455PRINELIN010F010.Click, btn463PRINELIN010F010.Click
        Try
            ' Maps each staff search button to its code combo and name control. The name control
            ' is a text box where a typed name is allowed and a label where it is not. The table
            ' is rebuilt on each click.
            Dim pairs As New Dictionary(Of Control, Control()) From {
                {btn125PRINELIN010F010, {cmb126PRINELIN010F010, txt127PRINELIN010F010}},
                {btn128PRINELIN010F010, {cmb129PRINELIN010F010, txt130PRINELIN010F010}},
                {btn135PRINELIN010F010, {cmb136PRINELIN010F010, lbl137PRINELIN010F010}},
                {btn181PRINELIN010F010, {cmb182PRINELIN010F010, txt183PRINELIN010F010}},
                {btn184PRINELIN010F010, {cmb185PRINELIN010F010, lbl186PRINELIN010F010}},
                {btn318PRINELIN010F010, {cmb319PRINELIN010F010, txt320PRINELIN010F010}},
                {btn321PRINELIN010F010, {cmb322PRINELIN010F010, txt323PRINELIN010F010}},
                {btn328PRINELIN010F010, {cmb329PRINELIN010F010, lbl330PRINELIN010F010}},
                {btn035PRINELIN010F010, {cmb036PRINELIN010F010, lbl037PRINELIN010F010}},
                {btn049PRINELIN010F010, {cmb050PRINELIN010F010, lbl051PRINELIN010F010}},
                {btn234PRINELIN010F010, {cmb235PRINELIN010F010, lbl236PRINELIN010F010}},
                {btn241PRINELIN010F010, {cmb242PRINELIN010F010, lbl243PRINELIN010F010}},
                {btn441PRINELIN010F010, {cmb442PRINELIN010F010, lbl443PRINELIN010F010}},
                {btn455PRINELIN010F010, {cmb456PRINELIN010F010, lbl457PRINELIN010F010}},
                {btn463PRINELIN010F010, {cmb464PRINELIN010F010, lbl465PRINELIN010F010}}}
            ' The sender must be one of the keys. Any other caller gets a lookup exception, which
            ' the Catch reports.
            Dim ctls() As Control = pairs(CType(sender, Control))
            ' The combo is cast to BT_MultiComboBox to read DoctorFlg, which is passed to the
            ' staff form together with the names of the two controls it fills.
            Dim cmb As XCM.BT_MultiComboBox = CType(ctls(0), XCM.BT_MultiComboBox)
            Me.Cursor = Cursors.WaitCursor
            cliStaff.dspStaffForm(Me, cmb.Name, ctls(1).Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, cmb.DoctorFlg)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "返却"

    ''' <summary>
    ''' 返却(F7)
    ''' </summary>
    Private Sub btn187PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn187PRINELIN010F010.Click
        ' Return button (F7): commits grid edits, requires at least one ticked unprocessed row and
        ' a return date, asks for confirmation, then runs exeBack and refreshes the tab.
        log(clsSysMst.logLevel.logNML, "btn187PRINELIN010F010_Click", "返却ボタンクリックイベント")
        Try
            dgv178PRINELIN010F010.EndEdit()
            If countSelected(dgv178PRINELIN010F010, True) = 0 Then
                showMsg("E0005")
                Exit Sub
            End If
            If dte180PRINELIN010F010.DateValue = Date.MinValue Then
                addErrList("E0001", dte180PRINELIN010F010.Name, lbl179PRINELIN010F010.Text)
                nextErrForm()
                Exit Sub
            End If
            If confMsg("Q0005", New String() {"返却", Nothing}) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If exeBack() Then
                setUpdatedColor(dgv178PRINELIN010F010)
                updDisplayCount(COL_BACK_SELECTED, dgv178PRINELIN010F010, lbl174PRINELIN010F010, lbl176PRINELIN010F010)
                setControlStyleBack()
                ' The success message has no slip number, because a return does not create one.
                showMsg("I0006", New String() {"返却", Nothing})
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 返却処理（貸出情報に返却日を記録し、管理状況を保管中に戻す。全件で１トランザクション）
    ''' </summary>
    Private Function exeBack() As Boolean
        ' Records the return on each ticked, unprocessed lend row in one transaction and moves
        ' items still marked as lent back to the keep status. Per-row check failures only mark
        ' that row; SQL errors undo the whole run, as in exeLend.
        log(clsSysMst.logLevel.logDBG, "exeBack", "（返却）返却処理")
        Dim dt As DataTable = CType(dgv178PRINELIN010F010.DataSource, DataTable)
        Dim dtNow As Date = Now
        ' Accepting first lets RejectChanges in the Catch blocks restore the grid to its state
        ' before this run.
        dt.AcceptChanges()
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            Try
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                For Each dr As DataRow In dt.Rows
                    If Not isChecked(dr("SELECTED")) OrElse CInt(dr("UPDATED")) <> ENUM_UPDATED.UnUpdated Then Continue For
                    Dim strPatient As String = dr("PATIENT_NO").ToString
                    Dim strMngItem As String = dr("MNGITEM_CD").ToString
                    Dim intSerial As Integer = CInt(dr("SERIAL_NO"))
                    Dim intLendSerial As Integer = CInt(dr("LENDSERIAL_NO"))
                    dr("UPDATED") = ENUM_UPDATED.Updated

                    Dim ar As New ArrayList
                    ' Re-reads the lend record by item key and lend serial, so a record deleted or
                    ' returned on another terminal since the search is caught here.
                    db.setSQL(sqlPRINELIN010F010.strSqlSelLendInfoOneRec)
                    setKeyParam(db, strPatient, strMngItem, intSerial)
                    db.setParam(sqlPRINELIN010F010.prmLENDSERIAL_NO, clsDB.Enum_dbType.INTEGER)
                    db.setVal(sqlPRINELIN010F010.prmLENDSERIAL_NO, intLendSerial, False)
                    If db.execQuery(GetType(datPRINELIN010F010_LENDINFO), ar, False) < 1 Then
                        addPRINELIN_ErrList("E0007", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "削除", Nothing)
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If
                    Dim lend As datPRINELIN010F010_LENDINFO = CType(ar(0), datPRINELIN010F010_LENDINFO)
                    ' A return date already set means it was returned elsewhere, and this is
                    ' reported with E0007 and "返却".
                    If lend.BACK_DT <> Date.MinValue Then
                        addPRINELIN_ErrList("E0007", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "返却", Nothing)
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If
                    ' Compares with the date part of the stored lend date, so a return on the same
                    ' day passes whatever time was stored.
                    If lend.ISSUE_DT <> Date.MinValue AndAlso dte180PRINELIN010F010.DateValue < lend.ISSUE_DT.Date Then
                        addPRINELIN_ErrList("E0003", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "返却日が貸出日より前の", "返却")
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If
                    ' The item record is read before the update. If it is gone, rec is Nothing:
                    ' the return is still written but the status step below is skipped.
                    Dim rec As datPRINELIN010F010_MNGITEMINFO = lockMngItemInfo(db, strPatient, strMngItem, intSerial)

                    db.setSQL(sqlPRINELIN010F010.strSqlUpdBack)
                    setKeyParam(db, strPatient, strMngItem, intSerial)
                    db.setParam(sqlPRINELIN010F010.prmLENDSERIAL_NO, clsDB.Enum_dbType.INTEGER)
                    db.setVal(sqlPRINELIN010F010.prmLENDSERIAL_NO, intLendSerial, False)
                    db.setParam(sqlPRINELIN010F010.prmBACK_DT, clsDB.Enum_dbType.DATE)
                    db.setVal(sqlPRINELIN010F010.prmBACK_DT, dte180PRINELIN010F010.DateValue)
                    db.setParam(sqlPRINELIN010F010.prmPERSONOFBACK_CD, clsDB.Enum_dbType.STRING)
                    ' The return person's name follows the free text or staff master lookup in
                    ' getStaffName.
                    db.setVal(sqlPRINELIN010F010.prmPERSONOFBACK_CD, cmb182PRINELIN010F010.Text)
                    db.setParam(sqlPRINELIN010F010.prmPERSONOFBACK_NM, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmPERSONOFBACK_NM, getStaffName(cmb182PRINELIN010F010, txt183PRINELIN010F010))
                    db.setParam(sqlPRINELIN010F010.prmBACKCLERK_CD, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmBACKCLERK_CD, cmb185PRINELIN010F010.Text)
                    db.setParam(sqlPRINELIN010F010.prmLASTUPDUSER_CD, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLASTUPDUSER_CD, _userID)
                    db.setParam(sqlPRINELIN010F010.prmLASTUPD_DT, clsDB.Enum_dbType.DATE)
                    db.setVal(sqlPRINELIN010F010.prmLASTUPD_DT, dtNow)
                    db.execNonQuery(False)

                    '貸出中の管理状況は保管中に戻す
                    If rec IsNot Nothing Then
                        Dim st() As DataRow = pdtMngStatus.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem) & "' AND MNGSTATUS_CD = '" & cliCom.getDtItmValue(rec.MNGSTATUS_CD) & "'")
                        ' The status is reset only when the item's current status is the lend
                        ' status or is not found in pdtMngStatus. Any other status that was set on
                        ' purpose stays. Example: a status whose FIXED_CD1 is "2" becomes the keep
                        ' status; one whose FIXED_CD1 is "1" is left alone.
                        If st.Length = 0 OrElse st(0)("FIXED_CD1").ToString = CST_FIXED_CD1_LEND Then
                            Dim strKeep As String = getStatusByFixedCd1(strMngItem, CST_FIXED_CD1_KEEP)
                            ' With no keep status defined for the item, the status is left as it
                            ' is.
                            If Not String.IsNullOrEmpty(strKeep) Then
                                updMngStatus(db, strPatient, strMngItem, intSerial, strKeep)
                                dr("MNGSTATUS_CD") = strKeep
                                Dim st2() As DataRow = pdtMngStatus.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem) & "' AND MNGSTATUS_CD = '" & strKeep & "'")
                                If st2.Length > 0 Then dr("MNGSTATUS_RNM") = st2(0)("MNGSTATUS_RNM")
                            End If
                        End If
                    End If
                Next
                ' Commit, then accept the grid edits, then show per-row errors, the same order as
                ' in exeLend.
                db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                dt.AcceptChanges()
                If getPRINELIN_ErrCount() > 0 Then
                    nextPRINELIN_ErrForm()
                End If
                Return True
            Catch ex As SqlException
                dt.RejectChanges()
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                ' A lock timeout gets a plain message instead of the general error handling.
                If ex.Number = CST_SQLERR_LOCKTIMEOUT Then
                    showMsg("E0003", New String() {"他の端末で更新中の管理物がある", "返却"})
                    Return False
                End If
                ErrorProc(ex, True)
                Return False
            Catch ex As Exception
                dt.RejectChanges()
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                Throw
            End Try
        End Using
    End Function

    ''' <summary>
    ''' 返却タブのコントロールの状態
    ''' </summary>
    Private Sub setControlStyleBack()
        ' Same enable rules as the lend tab: list operations and the return button lock after a
        ' successful return, and the two output buttons unlock only then.
        Dim blnRows As Boolean = dgv178PRINELIN010F010.Rows.Count > 0
        Dim blnUpdated As Boolean = hasUpdatedRow(dgv178PRINELIN010F010)
        btn169PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn170PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn171PRINELIN010F010.Enabled = blnRows
        btn172PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn173PRINELIN010F010.Enabled = blnRows
        btn187PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn194PRINELIN010F010.Enabled = blnUpdated
        btn195PRINELIN010F010.Enabled = blnUpdated
    End Sub

    ''' <summary>
    ''' 返却タブの検索欄の表示（貸出券を使う場合のみバーコード）
    ''' </summary>
    Private Sub chgVisibleSearchItemBack()
        ' The barcode radio is shown only when lend tickets are in use. If no radio is checked,
        ' the patient-number radio is checked so getBack always has a condition to add.
        rdo395PRINELIN010F010.Visible = (pUseLendBarcode = XCM.clsConst.Enum_UseLendBarcode.使用する)
        If Not rdo161PRINELIN010F010.Checked AndAlso Not rdo162PRINELIN010F010.Checked AndAlso Not rdo392PRINELIN010F010.Checked AndAlso Not rdo395PRINELIN010F010.Checked Then
            rdo161PRINELIN010F010.Checked = True
        End If
    End Sub

    '一覧の操作ボタン（返却）
    Private Sub btn169PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn169PRINELIN010F010.Click
        ' Ticks every row of the return grid; the next button unticks them.
        setAllSelected(dgv178PRINELIN010F010, True)
    End Sub
    Private Sub btn170PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn170PRINELIN010F010.Click
        setAllSelected(dgv178PRINELIN010F010, False)
    End Sub
    Private Sub btn171PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn171PRINELIN010F010.Click
        sortGrid(dgv178PRINELIN010F010)
    End Sub
    Private Sub btn172PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn172PRINELIN010F010.Click
        ' Removes unticked rows from the return grid and recounts.
        delUnSelectRow(dgv178PRINELIN010F010)
        refreshCount(dgv178PRINELIN010F010)
    End Sub
    Private Sub btn173PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn173PRINELIN010F010.Click
        ' Empties the return grid and recounts.
        clearGrid(dgv178PRINELIN010F010)
        refreshCount(dgv178PRINELIN010F010)
    End Sub
    '詳細条件（返却）
    Private Sub btn167PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn167PRINELIN010F010.Click
        ' True opens the detailed search with the lend-information conditions for the return list.
        exeShownPRINELIN010F020(True, Nothing)
    End Sub
    '貸出へ
    Private Sub btn200PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn200PRINELIN010F010.Click, btn076PRINELIN010F010.Click, btn493PRINELIN010F010.Click
        ' Shared by three buttons: the sender decides which grid the ticked items come from, and
        ' those items are re-queried one by one into the lend grid.
        Try
            '表示中の一覧の管理物を貸出一覧へ
            Dim dgv As DataGridView = Nothing
            Select Case True
                Case sender Is btn076PRINELIN010F010 : dgv = dgv063PRINELIN010F010
                Case sender Is btn493PRINELIN010F010 : dgv = dgv420PRINELIN010F010
                Case Else : dgv = dgv178PRINELIN010F010
            End Select
            ' The lend tab is selected before the grid is read, so the user sees the lend tab even
            ' when nothing is copied.
            tab001PRINELIN010F010.SelectedTab = tpg077PRINELIN010F010
            Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
            If dt Is Nothing Then Exit Sub
            Dim dtLend As DataTable = Nothing
            For Each dr As DataRow In dt.Rows
                If dr.RowState = DataRowState.Deleted OrElse Not isChecked(dr("SELECTED")) Then Continue For
                ' Each ticked row is fetched again by patient, item code and serial. The first
                ' result becomes dtLend and later ones are merged into it.
                Dim dtOne As DataTable = getLendOne(dr("PATIENT_NO").ToString, dr("MNGITEM_CD").ToString, CInt(dr("SERIAL_NO")))
                If dtLend Is Nothing Then
                    dtLend = dtOne
                Else
                    dtLend.Merge(dtOne)
                End If
            Next
            ' Nothing is added when no row was ticked or no item was found.
            If dtLend IsNot Nothing AndAlso dtLend.Rows.Count > 0 Then
                setLendData(dtLend, False)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理物１件の貸出一覧の行
    ''' </summary>
    Private Function getLendOne(ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer) As DataTable
        ' Runs the lend list query for a single item key, with fixed values instead of the lend
        ' tab's checkboxes.
        Dim dt As New DataTable
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            ' The condition combines the patient and item fragments with an inline serial
            ' condition on alias MII, so exactly one item key is matched.
            db.setSQLDa(sqlPRINELIN010F010.strSqlSelLend & sqlPRINELIN010F010.strSqlSelLend_Where & _
                        sqlPRINELIN010F010.strSqlSelLend_PATIENT_NO & sqlPRINELIN010F010.strSqlSelLend_MNGITEM_CD & " AND MII.SERIAL_NO = @SERIAL_NO" & _
                        sqlPRINELIN010F010.strSqlSelLend_ORDER, False)
            setListParamDa(db)
            db.setParamDa(sqlPRINELIN010F010.prmSELECTED, clsDB.Enum_dbType.INTEGER)
            ' -1 is sent for prmSELECTED where getLend sends the state of chk094, and 0 is sent
            ' for prmCHK_LEND.
            db.setValDa(sqlPRINELIN010F010.prmSELECTED, -1, False)
            db.setParamDa(sqlPRINELIN010F010.prmCHK_LEND, clsDB.Enum_dbType.INTEGER)
            db.setValDa(sqlPRINELIN010F010.prmCHK_LEND, 0, False)
            db.setParamDa(sqlPRINELIN010F010.prmFIXED_CD2, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmFIXED_CD2, CST_FIXED_CD2_NOLEND)
            db.setParamDa(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmPATIENT_NO, strPatient_No)
            db.setParamDa(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmMNGITEM_CD, strMngItem_Cd)
            db.setParamDa(sqlPRINELIN010F010.prmSERIAL_NO, clsDB.Enum_dbType.INTEGER)
            db.setValDa(sqlPRINELIN010F010.prmSERIAL_NO, intSerial_No, False)
            db.execQueryDa(dt)
        End Using
        Return setPrimaryKeyMngInfo(dt)
    End Function

#End Region

#Region "貸出更新"

    ''' <summary>
    ''' 貸出更新(F7)
    ''' </summary>
    Private Sub btn332PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn332PRINELIN010F010.Click
        ' Lend update button (F7): requires ticked unprocessed rows and, when both dates are
        ' entered, an expected-return date not before the lend date. It then confirms and runs
        ' exeLendUpd.
        log(clsSysMst.logLevel.logNML, "btn332PRINELIN010F010_Click", "貸出更新ボタンクリックイベント")
        Try
            dgv297PRINELIN010F010.EndEdit()
            If countSelected(dgv297PRINELIN010F010, True) = 0 Then
                showMsg("E0005")
                Exit Sub
            End If
            If dte313PRINELIN010F010.DateValue <> Date.MinValue AndAlso dte311PRINELIN010F010.DateValue <> Date.MinValue _
               AndAlso dte313PRINELIN010F010.DateValue < dte311PRINELIN010F010.DateValue Then
                addErrList("E0003", dte313PRINELIN010F010.Name, lbl312PRINELIN010F010.Text, New String() {"返却予定日が貸出日より前の", "貸出更新"})
                nextErrForm()
                Exit Sub
            End If
            If confMsg("Q0005", New String() {"貸出更新", Nothing}) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If exeLendUpd() Then
                setUpdatedColor(dgv297PRINELIN010F010)
                ' Unlike the other tabs, the counters are not recalculated here; only the colours
                ' and button states are refreshed.
                setControlStyleLendUpd()
                showMsg("I0006", New String() {"貸出更新", Nothing})
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 貸出更新処理（入力した項目を書き換え、空欄は登録済の値のまま）
    ''' </summary>
    Private Function exeLendUpd() As Boolean
        ' Rewrites the stored lend record of each ticked unreturned row. A blank input keeps the
        ' stored value, because it is replaced by the field from the record read just before. Only
        ' the two checkboxes are always written.
        log(clsSysMst.logLevel.logDBG, "exeLendUpd", "（貸出更新）更新処理")
        Dim dt As DataTable = CType(dgv297PRINELIN010F010.DataSource, DataTable)
        Dim dtNow As Date = Now
        dt.AcceptChanges()
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            Try
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                ' Holds the slip of the last row updated. It stays Nothing when no row got through
                ' its checks, and is then passed to getLendUpdData.
                Dim strSlip As String = Nothing
                For Each dr As DataRow In dt.Rows
                    If Not isChecked(dr("SELECTED")) OrElse CInt(dr("UPDATED")) <> ENUM_UPDATED.UnUpdated Then Continue For
                    Dim strPatient As String = dr("PATIENT_NO").ToString
                    Dim strMngItem As String = dr("MNGITEM_CD").ToString
                    Dim intSerial As Integer = CInt(dr("SERIAL_NO"))
                    Dim intLendSerial As Integer = CInt(dr("LENDSERIAL_NO"))
                    dr("UPDATED") = ENUM_UPDATED.Updated

                    Dim ar As New ArrayList
                    db.setSQL(sqlPRINELIN010F010.strSqlSelLendInfoOneRec)
                    setKeyParam(db, strPatient, strMngItem, intSerial)
                    db.setParam(sqlPRINELIN010F010.prmLENDSERIAL_NO, clsDB.Enum_dbType.INTEGER)
                    db.setVal(sqlPRINELIN010F010.prmLENDSERIAL_NO, intLendSerial, False)
                    ' A missing lend record gets E0007 with "削除", and an already returned one gets
                    ' E0007 with "返却", as in exeBack.
                    If db.execQuery(GetType(datPRINELIN010F010_LENDINFO), ar, False) < 1 Then
                        addPRINELIN_ErrList("E0007", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "削除", Nothing)
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If
                    Dim lend As datPRINELIN010F010_LENDINFO = CType(ar(0), datPRINELIN010F010_LENDINFO)
                    If lend.BACK_DT <> Date.MinValue Then
                        addPRINELIN_ErrList("E0007", strPatient, strMngItem, dr("DIV1_RNM").ToString, dr("DIV2_RNM").ToString, "返却", Nothing)
                        dr("UPDATED") = ENUM_UPDATED.UpdateError
                        Continue For
                    End If
                    strSlip = lend.SLIP_CD

                    db.setSQL(sqlPRINELIN010F010.strSqlUpdLendUpd)
                    setKeyParam(db, strPatient, strMngItem, intSerial)
                    db.setParam(sqlPRINELIN010F010.prmLENDSERIAL_NO, clsDB.Enum_dbType.INTEGER)
                    db.setVal(sqlPRINELIN010F010.prmLENDSERIAL_NO, intLendSerial, False)
                    db.setParam(sqlPRINELIN010F010.prmLENDAIM_CD, clsDB.Enum_dbType.STRING)
                    ' nvl keeps the stored purpose when the combo is empty. Example: an empty
                    ' combo and a stored "A01" write "A01" back unchanged.
                    db.setVal(sqlPRINELIN010F010.prmLENDAIM_CD, nvl(cmb299PRINELIN010F010.Text, lend.LENDAIM_CD))
                    db.setParam(sqlPRINELIN010F010.prmLCT_CD, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLCT_CD, nvl(cmb302PRINELIN010F010.Text, lend.LCT_CD))
                    db.setParam(sqlPRINELIN010F010.prmLCT_NM, clsDB.Enum_dbType.STRING)
                    ' The location name is resolved from the inputs first and falls back to the
                    ' stored name only when that resolves to nothing.
                    db.setVal(sqlPRINELIN010F010.prmLCT_NM, nvl(getLctName(cmb302PRINELIN010F010, txt303PRINELIN010F010), lend.LCT_NM))
                    db.setParam(sqlPRINELIN010F010.prmISSUE_DT, clsDB.Enum_dbType.DATE)
                    ' An unset date control (Date.MinValue) keeps the stored lend date; the
                    ' expected-return date below follows the same rule.
                    db.setVal(sqlPRINELIN010F010.prmISSUE_DT, IIf(dte311PRINELIN010F010.DateValue = Date.MinValue, lend.ISSUE_DT, dte311PRINELIN010F010.DateValue))
                    db.setParam(sqlPRINELIN010F010.prmEXPECTBACK_DT, clsDB.Enum_dbType.DATE)
                    db.setVal(sqlPRINELIN010F010.prmEXPECTBACK_DT, IIf(dte313PRINELIN010F010.DateValue = Date.MinValue, lend.EXPECTBACK_DT, dte313PRINELIN010F010.DateValue))
                    db.setParam(sqlPRINELIN010F010.prmBORROWER_CD, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmBORROWER_CD, nvl(cmb319PRINELIN010F010.Text, lend.BORROWER_CD))
                    db.setParam(sqlPRINELIN010F010.prmBORROWER_NM, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmBORROWER_NM, nvl(getStaffName(cmb319PRINELIN010F010, txt320PRINELIN010F010), lend.BORROWER_NM))
                    db.setParam(sqlPRINELIN010F010.prmTAKER_CD, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmTAKER_CD, nvl(cmb322PRINELIN010F010.Text, lend.TAKER_CD))
                    db.setParam(sqlPRINELIN010F010.prmTAKER_NM, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmTAKER_NM, nvl(getStaffName(cmb322PRINELIN010F010, txt323PRINELIN010F010), lend.TAKER_NM))
                    db.setParam(sqlPRINELIN010F010.prmLENDCLERK_CD, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLENDCLERK_CD, nvl(cmb329PRINELIN010F010.Text, lend.LENDCLERK_CD))
                    db.setParam(sqlPRINELIN010F010.prmREMARKS, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmREMARKS, nvl(txt327PRINELIN010F010.Text, lend.REMARKS))
                    db.setParam(sqlPRINELIN010F010.prmLENDCMB1, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLENDCMB1, nvl(cmb305PRINELIN010F010.Text, lend.LENDCMB1))
                    db.setParam(sqlPRINELIN010F010.prmLENDCMB2, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLENDCMB2, nvl(cmb308PRINELIN010F010.Text, lend.LENDCMB2))
                    db.setParam(sqlPRINELIN010F010.prmLENDTEXT1, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLENDTEXT1, nvl(txt315PRINELIN010F010.Text, lend.LENDTEXT1))
                    db.setParam(sqlPRINELIN010F010.prmLENDTEXT2, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLENDTEXT2, nvl(txt317PRINELIN010F010.Text, lend.LENDTEXT2))
                    db.setParam(sqlPRINELIN010F010.prmLENDCHK1, clsDB.Enum_dbType.INTEGER)
                    ' Checkboxes have no blank state, so their current -1 or 0 always replaces the
                    ' stored value.
                    db.setVal(sqlPRINELIN010F010.prmLENDCHK1, IIf(chk324PRINELIN010F010.Checked, -1, 0), False)
                    db.setParam(sqlPRINELIN010F010.prmLENDCHK2, clsDB.Enum_dbType.INTEGER)
                    db.setVal(sqlPRINELIN010F010.prmLENDCHK2, IIf(chk325PRINELIN010F010.Checked, -1, 0), False)
                    db.setParam(sqlPRINELIN010F010.prmLASTUPDUSER_CD, clsDB.Enum_dbType.STRING)
                    db.setVal(sqlPRINELIN010F010.prmLASTUPDUSER_CD, _userID)
                    db.setParam(sqlPRINELIN010F010.prmLASTUPD_DT, clsDB.Enum_dbType.DATE)
                    db.setVal(sqlPRINELIN010F010.prmLASTUPD_DT, dtNow)
                    db.execNonQuery(False)

                    '一覧に反映
                    If Not String.IsNullOrEmpty(cmb299PRINELIN010F010.Text) Then
                        dr("LENDAIM_CD") = cmb299PRINELIN010F010.Text
                        Dim aim() As DataRow = pdtLendAim.Select("LENDAIM_CD = '" & cliCom.getDtItmValue(cmb299PRINELIN010F010.Text) & "'")
                        If aim.Length > 0 Then dr("LENDAIM_RNM") = aim(0)("LENDAIM_RNM")
                    End If
                    If dte311PRINELIN010F010.DateValue <> Date.MinValue Then dr("ISSUE_DT") = dte311PRINELIN010F010.DateValue.ToString("yyyy/MM/dd")
                    If dte313PRINELIN010F010.DateValue <> Date.MinValue Then dr("EXPECTBACK_DT") = dte313PRINELIN010F010.DateValue.ToString("yyyy/MM/dd")
                    Dim strLctNm As String = getLctName(cmb302PRINELIN010F010, txt303PRINELIN010F010)
                    If Not String.IsNullOrEmpty(strLctNm) Then dr("LCT_NM") = strLctNm
                    Dim strBorNm As String = getStaffName(cmb319PRINELIN010F010, txt320PRINELIN010F010)
                    If Not String.IsNullOrEmpty(strBorNm) Then dr("BORROWER_NM") = strBorNm
                Next
                ' Commit before AcceptChanges, as in exeLend, so the grid edits of a committed run
                ' cannot be rejected later.
                db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                dt.AcceptChanges()
                ' The output record is built from the raw inputs, not from the merged values
                ' stored above, so blank fields are Nothing in it.
                datLendUpd = getLendUpdData(strSlip, cmb299PRINELIN010F010, cmb302PRINELIN010F010, txt303PRINELIN010F010, _
                                            dte311PRINELIN010F010, dte313PRINELIN010F010, cmb319PRINELIN010F010, txt320PRINELIN010F010, _
                                            cmb322PRINELIN010F010, txt323PRINELIN010F010, cmb329PRINELIN010F010, txt327PRINELIN010F010, _
                                            cmb305PRINELIN010F010, cmb308PRINELIN010F010, txt315PRINELIN010F010, txt317PRINELIN010F010, _
                                            chk324PRINELIN010F010, chk325PRINELIN010F010)
                If getPRINELIN_ErrCount() > 0 Then
                    nextPRINELIN_ErrForm()
                End If
                Return True
            Catch ex As SqlException
                dt.RejectChanges()
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                If ex.Number = CST_SQLERR_LOCKTIMEOUT Then
                    ' The lock-timeout message here names the lend information rather than the
                    ' item.
                    showMsg("E0003", New String() {"他の端末で更新中の貸出情報がある", "貸出更新"})
                    Return False
                End If
                ErrorProc(ex, True)
                Return False
            Catch ex As Exception
                dt.RejectChanges()
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                Throw
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns strDefault when str is Nothing or "". Example: nvl("", "A01") gives "A01" and
    ''' nvl("B", "A01") gives "B".
    ''' </summary>
    Private Shared Function nvl(ByVal str As String, ByVal strDefault As String) As String
        If String.IsNullOrEmpty(str) Then Return strDefault
        Return str
    End Function

    ''' <summary>
    ''' 貸出更新タブのコントロールの状態
    ''' </summary>
    Private Sub setControlStyleLendUpd()
        ' Same enable rules as the other tabs, for the lend-update grid and its five output
        ' buttons.
        Dim blnRows As Boolean = dgv297PRINELIN010F010.Rows.Count > 0
        Dim blnUpdated As Boolean = hasUpdatedRow(dgv297PRINELIN010F010)
        btn288PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn289PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn290PRINELIN010F010.Enabled = blnRows
        btn291PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn292PRINELIN010F010.Enabled = blnRows
        btn332PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        For Each b As Button In New Button() {btn335PRINELIN010F010, btn336PRINELIN010F010, btn342PRINELIN010F010, _
                                              btn343PRINELIN010F010, btn345PRINELIN010F010}
            b.Enabled = blnUpdated
        Next
    End Sub

    ''' <summary>
    ''' 貸出更新タブの検索欄の表示（貸出券を使う場合のみバーコード）
    ''' </summary>
    Private Sub chgVisibleSearchItemLendUpd()
        ' The barcode radio is shown only when lend tickets are in use. rdo280 is checked by
        ' default so getLendUpd always has a number condition.
        rdo397PRINELIN010F010.Visible = (pUseLendBarcode = XCM.clsConst.Enum_UseLendBarcode.使用する)
        If Not rdo280PRINELIN010F010.Checked AndAlso Not rdo281PRINELIN010F010.Checked AndAlso Not rdo397PRINELIN010F010.Checked Then
            rdo280PRINELIN010F010.Checked = True
        End If
    End Sub

    '一覧の操作ボタン（貸出更新）
    Private Sub btn288PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn288PRINELIN010F010.Click
        ' Ticks every row of the lend-update grid; the next button unticks them.
        setAllSelected(dgv297PRINELIN010F010, True)
    End Sub
    Private Sub btn289PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn289PRINELIN010F010.Click
        setAllSelected(dgv297PRINELIN010F010, False)
    End Sub
    Private Sub btn290PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn290PRINELIN010F010.Click
        sortGrid(dgv297PRINELIN010F010)
    End Sub
    Private Sub btn291PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn291PRINELIN010F010.Click
        ' Removes unticked rows from the lend-update grid and recounts.
        delUnSelectRow(dgv297PRINELIN010F010)
        refreshCount(dgv297PRINELIN010F010)
    End Sub
    Private Sub btn292PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn292PRINELIN010F010.Click
        ' Empties the lend-update grid and recounts.
        clearGrid(dgv297PRINELIN010F010)
        refreshCount(dgv297PRINELIN010F010)
    End Sub

    ''' <summary>
    ''' 貸出情報クリア（貸出更新）
    ''' </summary>
    Private Sub btn331PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn331PRINELIN010F010.Click
        Try
            ' Blanks every lend-update input. Because blank means "keep the stored value", a run
            ' after this rewrites only the two checkbox columns and the update stamp.
            For Each c As ComboBox In New ComboBox() {cmb299PRINELIN010F010, cmb302PRINELIN010F010, cmb305PRINELIN010F010, cmb308PRINELIN010F010, _
                                                      cmb319PRINELIN010F010, cmb322PRINELIN010F010, cmb329PRINELIN010F010}
                clearCombo(c)
            Next
            For Each t As TextBox In New TextBox() {txt303PRINELIN010F010, txt315PRINELIN010F010, txt317PRINELIN010F010, _
                                                    txt320PRINELIN010F010, txt323PRINELIN010F010, txt327PRINELIN010F010}
                t.Text = ""
            Next
            dte311PRINELIN010F010.DateValue = Date.MinValue
            dte313PRINELIN010F010.DateValue = Date.MinValue
            chk324PRINELIN010F010.Checked = False
            chk325PRINELIN010F010.Checked = False
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出目的の変更で返却予定日を求め直す（貸出更新）
    ''' </summary>
    Private Sub cmb299PRINELIN010F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cmb299PRINELIN010F010.SelectedIndexChanged, dte311PRINELIN010F010.Validated
        Try
            ' Unlike the lend tab, it does nothing while the lend date is blank, and it overwrites
            ' the expected-return date only when a date is calculated, so a blank stays blank and
            ' keeps the stored value.
            If pdtLendAim Is Nothing OrElse dte311PRINELIN010F010.DateValue = Date.MinValue Then Exit Sub
            Dim dt As Date = calcEexpectBack_DT(dte311PRINELIN010F010, cmb299PRINELIN010F010, pdtLendAim)
            If dt <> Date.MinValue Then dte313PRINELIN010F010.DateValue = dt
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

End Class

''' <summary>
''' 伝票番号の最大値（sqlPRINELIN010F010.strSqlMaxSlipCD）
''' </summary>
Public NotInheritable Class datSlipCd
    ''' <summary>
    ''' Starts as Nothing; getNewSlipCd reads Nothing or an empty value as "no slip yet this month"
    ''' and begins at 0001.
    ''' </summary>
    Public SLIP_CD As String = Nothing
End Class

''' <summary>
''' 貸出シリアルNo の最大値（sqlPRINELIN010F010.strSqlMaxLendSerialNo）
''' </summary>
Public NotInheritable Class datLendSerialNo
    ''' <summary>
    ''' Starts at 0; exeLend adds 1 to the value read into this field to get the new lend serial.
    ''' </summary>
    Public LENDSERIAL_NO As Integer = 0
End Class

''' <summary>
''' シリアルNo の最大値（sqlPRINELIN010F010.strSqlMaxSerialNo）
''' </summary>
Public NotInheritable Class datSerialNo
    ''' <summary>
    ''' Starts at 0, like the lend serial holder above.
    ''' </summary>
    Public SERIAL_NO As Integer = 0
End Class

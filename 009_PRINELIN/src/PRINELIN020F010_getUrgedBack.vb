' Loads lending records that have been issued but not yet returned into a reminder grid, and
' writes a reminder date back to the rows the user ticks. getUrgedBack builds its WHERE clause and
' binds its parameters in two separate branch trees on SelType and SearchType, so both trees must
' be changed together. updURGEDBACK_DT works on the grid's bound DataTable inside one transaction,
' relocking and rechecking each ticked row before updating it, and shows per-row problems in an
' error list after the commit. updDisplayCount writes the selected-count label that chkUpdate
' later reads, and chkSearchDate and chkSearchNumber check the search inputs before a search runs.
Imports XSP.clsCom
Imports XCM.clsConst
Imports XCM.clsSysMst
Imports PRINELIN.clsPRINELIN010F020

Partial Public Class PRINELIN020F010
    Inherits PRINELIN000F010

#Region "変数宣言"

#End Region

#Region "定数宣言"

#End Region

#Region "返却督促対象データ取得(getUrgedBack)"
    ''' <summary>
    ''' 返却督促対象データ取得
    ''' </summary>
    ''' <param name="SelType"></param>
    ''' <param name="SearchType"></param>
    ''' <returns>返却督促対象データ</returns>
    ''' <remarks></remarks>
    Public Overloads Function getUrgedBack(ByVal SelType As Enum_SelType, Optional ByVal SearchType As ENUM_SearchType = ENUM_SearchType.DATESelect) As DataTable

        log(logLevel.logDBG, "getUrgedBack", "返却督促対象データ取得")

        ' Starts as Nothing but is replaced by a new empty table before any database work. After a
        ' SqlException is handled by ErrorProc, the caller therefore gets a table object, not
        ' Nothing.
        Dim _DataTable As DataTable = Nothing

        Try
            '取得データを格納するDataTable作成
            _DataTable = New DataTable

            'DB接続クラスインスタンス化
            Using _cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                'SQL文格納エリア初期化
                Dim _strSQL As String

                ' @SELECTED is bound to the Checked flag and UPDATED is a literal 0, so every
                ' fetched row arrives ticked and unwritten. These are exactly the two values
                ' updURGEDBACK_DT requires before it touches a row.
                _strSQL = "SELECT @SELECTED AS SELECTED, "

                _strSQL &= " 0 AS UPDATED, "
                _strSQL &= "  LI.SERIAL_NO, "
                _strSQL &= " LI.LENDSERIAL_NO, "
                _strSQL &= " LI.SLIP_CD, "
                _strSQL &= " LI.MNGITEM_CD, "
                _strSQL &= " MI.MNGITEM_RNM, "
                _strSQL &= " LI.PATIENT_NO, "
                _strSQL &= " BI.PATIENT_NM, "
                _strSQL &= " MII.MNGITEM_CD, "
                _strSQL &= " MII.MNGSTATUS_CD, "
                _strSQL &= " MIMS.MNGSTATUS_RNM, "
                _strSQL &= " MII.BYOREKI_NO, "
                _strSQL &= " MII.DIV1_CD, "
                ' When the item's DIV1TEXT_FLG equals either bound flag ("1" or "2"), the stored
                ' DIV1_CD itself is shown instead of the name looked up in LTM_DIV1. DIV2_RNM
                ' below follows the same rule.
                _strSQL &= " CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, "
                _strSQL &= " MII.DIV2_CD, "
                ' Style 111 gives yyyy/mm/dd text, and a NULL becomes an empty string. The grid
                ' therefore receives these date columns as strings, never as NULL.
                _strSQL &= " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, "
                _strSQL &= " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, "
                _strSQL &= " CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, "
                _strSQL &= " CASE WHEN LI.ISSUE_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.ISSUE_DT, 111) END AS ISSUE_DT, "
                _strSQL &= " LI.LENDAIM_CD, "
                _strSQL &= " LA.LENDAIM_RNM, "
                _strSQL &= " LI.LCT_CD, "
                _strSQL &= " LI.LCT_NM, "
                _strSQL &= " MIL.DSPORDER AS MIL_DSPORDER, "

                _strSQL &= " STD.STAFFDIV_CD, "
                _strSQL &= " STD.STAFFDIV_RNM, "
                _strSQL &= " STD.DSPORDER AS STD_DSPORDER, "
                _strSQL &= " LI.BORROWER_CD, "
                _strSQL &= " LI.BORROWER_NM, "
                _strSQL &= " LI.BORROWER_NM AS BORROWER_NM_SORT, "

                _strSQL &= " STF.DSPORDER AS STF_DSPORDER, "
                _strSQL &= " CASE WHEN LI.EXPECTBACK_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.EXPECTBACK_DT, 111) END AS EXPECTBACK_DT, "
                _strSQL &= " CASE WHEN LI.URGEDBACK_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.URGEDBACK_DT, 111) END AS URGEDBACK_DT, "
                ' Counts the days from the expected return date to @NOW_DT. A loan due ten days
                ' before today gives 10, one due in the future gives a negative number, and a
                ' missing expected date gives 0.
                _strSQL &= " CASE WHEN LI.EXPECTBACK_DT IS NULL THEN 0 ELSE CONVERT(varchar, DATEDIFF(dd, LI.EXPECTBACK_DT, @NOW_DT))  END AS PASTDAY "
                ' The inner joins drop lending rows that have no matching basic-info or
                ' managed-item-info row. All other joins are LEFT, so missing master rows only
                ' leave their name columns NULL.
                _strSQL &= "FROM LTI_LENDINFO LI "
                _strSQL &= "INNER JOIN XTI_BASICINFO BI "
                _strSQL &= " ON LI.PATIENT_NO = BI.PATIENT_NO "
                _strSQL &= "INNER JOIN LTI_MNGITEMINFO MII "
                _strSQL &= " ON LI.PATIENT_NO = MII.PATIENT_NO "
                _strSQL &= " AND LI.MNGITEM_CD = MII.MNGITEM_CD "
                _strSQL &= " AND LI.SERIAL_NO = MII.SERIAL_NO "
                _strSQL &= "LEFT JOIN LTM_MNGITEM MI "
                _strSQL &= " ON MII.MNGITEM_CD = MI.MNGITEM_CD "
                _strSQL &= "LEFT JOIN LTM_LENDAIM LA "
                _strSQL &= " ON LI.LENDAIM_CD = LA.LENDAIM_CD "
                _strSQL &= "LEFT JOIN LTM_MNGITEMLCT AS MIL "
                _strSQL &= " ON LI.LCT_CD = MIL.LCT_CD "
                _strSQL &= "LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS "
                _strSQL &= " ON MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD "
                _strSQL &= " AND MII.MNGITEM_CD = MIMS.MNGITEM_CD "
                _strSQL &= "LEFT JOIN LTM_DIV1 D1 "
                _strSQL &= " ON MII.MNGITEM_CD = D1.MNGITEM_CD "
                _strSQL &= " AND MII.DIV1_CD = D1.DIV1_CD "
                _strSQL &= "LEFT JOIN LTM_DIV2 D2 "
                _strSQL &= " ON MII.MNGITEM_CD = D2.MNGITEM_CD "
                _strSQL &= " AND MII.DIV2_CD = D2.DIV2_CD "
                _strSQL &= "LEFT JOIN XTM_STAFF STF "
                _strSQL &= " ON LI.BORROWER_CD = STF.STAFF_CD "
                _strSQL &= "LEFT JOIN XTM_STAFFDIV STD "
                ' This line ends without a trailing space, so every fragment appended after it
                ' begins with a space.
                _strSQL &= " ON STF.STAFFDIV_CD = STD.STAFFDIV_CD"

                ' Every branch keeps only loans with an issue date and no return date. Each
                ' condition added here needs a matching parameter bound under the identical
                ' condition further down, or the query will fail on an unbound or stray
                ' placeholder.
                If SelType = Enum_SelType.NormalSelect Then
                    If SearchType = ENUM_SearchType.DATESelect Then
                        _strSQL &= " WHERE LI.ISSUE_DT IS NOT NULL "
                        _strSQL &= " AND  LI.BACK_DT IS NULL"
                        If chk005PRINELIN020F010.Checked Then
                            ' Keeps loans whose expected return date is at least @EXPECTBACKDAY
                            ' days before today. With 3, a loan due three days ago qualifies and
                            ' one due two days ago does not.
                            _strSQL &= " AND LI.EXPECTBACK_DT <= @NOW_DT - @EXPECTBACKDAY"
                        End If
                        If chk007PRINELIN020F010.Checked Then
                            ' BETWEEN includes both ends. A blank end is replaced by DATE_MIN or
                            ' DATE_MAX when the parameters are bound, so one filled box gives an
                            ' open-ended range.
                            _strSQL &= " AND LI.ISSUE_DT BETWEEN @ISSUE_DT_FROM AND @ISSUE_DT_TO"
                        End If
                    Else
                        ' One masked box, msk015, holds the search value, and the radio buttons
                        ' pick the column it is compared with. If no radio button is checked, only
                        ' the issued/not-returned filter applies.
                        If SearchType = ENUM_SearchType.NOSelect Then
                            _strSQL &= " WHERE LI.ISSUE_DT IS NOT NULL "
                            _strSQL &= " AND  LI.BACK_DT IS NULL"
                            If rdo013PRINELIN020F010.Checked Then
                                _strSQL &= " AND LI.PATIENT_NO = @PATIENT_NO"
                            ElseIf rdo016PRINELIN020F010.Checked Then
                                _strSQL &= " AND MII.BYOREKI_NO = @BYOREKI_NO"
                            ElseIf rdo014PRINELIN020F010.Checked Then
                                _strSQL &= " AND LI.SLIP_CD = @SLIP_CD"
                            End If
                        Else
                            ' For a NormalSelect with any other SearchType value, no WHERE clause
                            ' is appended at all. The join is placed before the WHERE because it
                            ' extends the FROM list built above.
                            If SearchType = ENUM_SearchType.FromSearch Then
                                _strSQL &= " INNER JOIN "
                                _strSQL &= "( "
                                _strSQL &= "SELECT "
                                _strSQL &= "  USER_CD, "
                                _strSQL &= "  SEARCH_NO, "
                                _strSQL &= "  PATIENT_NO, "
                                _strSQL &= "  MNGITEM_CD, "
                                _strSQL &= "  SERIAL_NO"
                                _strSQL &= " FROM LTT_RESULT_INFO"
                                ' Grouping on user, search number and item key, with rows of
                                ' LENDSERIAL_NO 0 excluded, gives each item key at most one row
                                ' per saved search. The join below then does not multiply lending
                                ' rows. It matches on the item serial only, so every lend serial
                                ' of a matched item is returned.
                                _strSQL &= " WHERE LENDSERIAL_NO <> 0"
                                _strSQL &= " GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO"
                                _strSQL &= " ) RI "
                                _strSQL &= " ON LI.PATIENT_NO = RI.PATIENT_NO "
                                _strSQL &= " AND LI.MNGITEM_CD = RI.MNGITEM_CD "
                                _strSQL &= " AND LI.SERIAL_NO = RI.SERIAL_NO"
                                _strSQL &= " WHERE LI.ISSUE_DT IS NOT NULL "
                                _strSQL &= " AND  LI.BACK_DT IS NULL"
                                _strSQL &= " AND RI.USER_CD = @USER_CD AND RI.SEARCH_NO = @SEARCH_NO"
                            End If
                        End If
                    End If
                Else
                    ' Detail-search mode: setDetailSql adds its own conditions from
                    ' frmPRINELIN010F020. setDetailParameters binds the matching parameters
                    ' further down with the same three True flags, and the two calls must keep
                    ' matching arguments.
                    _strSQL &= " WHERE LI.ISSUE_DT IS NOT NULL "
                    _strSQL &= " AND  LI.BACK_DT IS NULL"
                    _strSQL &= cliPRINELIN010F020.setDetailSql(frmPRINELIN010F020, True, True, True)
                End If

                ' getSqlOrderString supplies the column list that follows ORDER BY, so its result
                ' must begin with a space.
                Dim _strOrederSQL As String = " ORDER BY"
                _strOrederSQL &= getSqlOrderString()

                _strSQL &= _strOrederSQL

                'SQL文格納
                _cliDB.setSQLDa(_strSQL, False)

                ' The enum value is passed as text but declared INTEGER, so the SELECTED column
                ' carries the same value that updURGEDBACK_DT and updDisplayCount compare against.
                _cliDB.setParamDa("@SELECTED", clsDB.Enum_dbType.INTEGER)
                _cliDB.setValDa("@SELECTED", CStr(Enum_CheckBox_Flg.Checked))

                ' These are the two flag values that switch DIV1_RNM and DIV2_RNM to show raw
                ' codes. Both are bound as strings.
                _cliDB.setParamDa("@TEXT_FLG", clsDB.Enum_dbType.STRING)
                _cliDB.setValDa("@TEXT_FLG", CStr(1))
                _cliDB.setParamDa("@TEXT_FLG_DATE", clsDB.Enum_dbType.STRING)
                _cliDB.setValDa("@TEXT_FLG_DATE", CStr(2))

                If SelType = Enum_SelType.NormalSelect Then
                    If SearchType = ENUM_SearchType.DATESelect Then
                        If chk005PRINELIN020F010.Checked Then
                            _cliDB.setParamDa("@EXPECTBACKDAY", clsDB.Enum_dbType.INTEGER)
                            _cliDB.setValDa("@EXPECTBACKDAY", nud006PRINELIN020F010.Text)
                        End If
                        If chk007PRINELIN020F010.Checked Then
                            ' chkSearchDate ensures at least one of the two boxes is filled. A
                            ' side that comes back as DT_EMPTYDATE is widened to DATE_MIN or
                            ' DATE_MAX, formatted yyyy/MM/dd.
                            Dim _strDateArray() As String = cliCom.getFromToValue(dte008PRINELIN020F010.Text, dte010PRINELIN020F010.Text)
                            _cliDB.setParamDa("@ISSUE_DT_FROM", clsDB.Enum_dbType.DATE)
                            _cliDB.setValDa("@ISSUE_DT_FROM", IIf(_strDateArray(0) = DT_EMPTYDATE, DATE_MIN.ToString("yyyy/MM/dd"), _strDateArray(0)))
                            _cliDB.setParamDa("@ISSUE_DT_TO", clsDB.Enum_dbType.DATE)
                            _cliDB.setValDa("@ISSUE_DT_TO", IIf(_strDateArray(1) = DT_EMPTYDATE, DATE_MAX.ToString("yyyy/MM/dd"), _strDateArray(1)))
                        End If
                    Else
                        If SearchType = ENUM_SearchType.NOSelect Then
                            If rdo013PRINELIN020F010.Checked Then
                                _cliDB.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                                _cliDB.setValDa("@PATIENT_NO", msk015PRINELIN020F010.Text)
                            ElseIf rdo016PRINELIN020F010.Checked Then
                                _cliDB.setParamDa("@BYOREKI_NO", clsDB.Enum_dbType.STRING)
                                _cliDB.setValDa("@BYOREKI_NO", msk015PRINELIN020F010.Text)
                            ElseIf rdo014PRINELIN020F010.Checked Then
                                _cliDB.setParamDa("@SLIP_CD", clsDB.Enum_dbType.STRING)
                                _cliDB.setValDa("@SLIP_CD", msk015PRINELIN020F010.Text)
                            End If
                        Else
                            If SearchType = ENUM_SearchType.FromSearch Then
                                _cliDB.setParamDa("@USER_CD", clsDB.Enum_dbType.STRING)
                                ' _userID and piSearch_No select this user's saved search result
                                ' set in LTT_RESULT_INFO.
                                _cliDB.setValDa("@USER_CD", _userID)
                                _cliDB.setParamDa("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                                _cliDB.setValDa("@SEARCH_NO", piSearch_No)
                            End If
                        End If
                    End If
                Else
                    cliPRINELIN010F020.setDetailParameters(frmPRINELIN010F020, _cliDB, True, True, True)
                End If

                'パラメータ設定
                _cliDB.setParamDa("@NOW_DT", clsDB.Enum_dbType.DATE)
                ' Bound in every mode because the PASTDAY column always uses it. It carries
                ' today's date with no time part, so day differences are whole days.
                _cliDB.setValDa("@NOW_DT", Now.ToString("yyyy/MM/dd"))

                'SQL実行
                _cliDB.execQueryDa(_DataTable)

                ' setPrimaryKeyLendInfo returns a table, and that returned table replaces the
                ' fetched one as the method's result.
                _DataTable = setPrimaryKeyLendInfo(_DataTable)
            End Using

        Catch ex As SqlClient.SqlException
            ' SQL errors are reported by ErrorProc and the method still returns. Any other
            ' exception propagates to the caller.
            ErrorProc(ex, True)
        Catch ex As Exception
            Throw
        Finally

        End Try

        Return _DataTable

    End Function
#End Region

    ''' <summary>
    ''' 返却督促更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function updURGEDBACK_DT() As Boolean

        log(logLevel.logDBG, "updURGEDBACK_DT", "返却督促更新処理")

        Dim _alLendInfo As ArrayList
        ' Holds the row count of the locking SELECT, and later the affected-row count of the
        ' UPDATE, for the current row.
        Dim _fstHitCount As Integer = 0
        ' Becomes True only after the loop and the commit finish. Rows rejected by the per-row
        ' checks still allow a True result, because they are only reported in the error list.
        updURGEDBACK_DT = False

        Try

            Using _cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                ' The loop edits the grid's own DataTable, so URGEDBACK_DT and UPDATED changes
                ' show on screen immediately. The cast fails if the grid is bound to anything
                ' other than a DataTable.
                Dim _dtbDataTable As DataTable = DirectCast(dgv035PRINELIN020F010.DataSource, DataTable)

                ' UPDLOCK with NOWAIT makes SQL Server raise an error at once if another session
                ' holds a row. That error lands in the SqlException handler, which rolls back
                ' every row of this run.
                Try
                    '排他のため、トランザクション開始(開始でデータロック)
                    _cliDB.ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                    '返却督促更新
                    For Each _drwDataRow As DataRow In _dtbDataTable.Rows

                        '編集、未更新（更新エラー以外）
                        If _drwDataRow.Item("SELECTED").ToString = CStr(Enum_CheckBox_Flg.Checked) AndAlso CInt(_drwDataRow.Item("UPDATED").ToString) = 0 Then

                            ' Rows reach this point only when they are ticked and UPDATED still
                            ' reads 0. Rows marked Updated or UpdateError earlier are skipped on a
                            ' later run.
                            _alLendInfo = New ArrayList
                            Dim _datLendInfo As datPRINELIN020F010_LENDINFO = Nothing

                            '返却されていないか？（関連返却含む、貸出処理以外からの返却でもチェック）
                            _cliDB.setSQL("SELECT LI.PATIENT_NO, LI.MNGITEM_CD, LI.SERIAL_NO, LI.LENDSERIAL_NO, LI.SLIP_CD, " _
                                        & " LI.LENDAIM_CD, LI.LCT_CD, LI.ISSUE_DT, LI.EXPECTBACK_DT, LI.URGEDBACK_DT, " _
                                        & " LI.BACK_DT, LI.BORROWER_CD, LI.BORROWER_NM, LI.TAKER_CD, LI.TAKER_NM, " _
                                        & " LI.LENDCLERK_CD, LI.PERSONOFBACK_CD, LI.BACKCLERK_CD, LI.REMARKS, LI.LENDCMB1, " _
                                        & " LI.LENDCMB2, LI.LENDTEXT1, LI.LENDTEXT2, LI.LENDCHK1, LI.LENDCHK2, " _
                                        & " LI.LASTUPDUSER_CD, LI.LASTUPD_DT" _
                                   & " FROM LTI_LENDINFO AS LI " _
                                   & " WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
                                   & " WHERE PATIENT_NO = @PATIENT_NO " _
                                   & "  AND MNGITEM_CD = @MNGITEM_CD " _
                                   & "  AND SERIAL_NO = @SERIAL_NO " _
                                   & "  AND LENDSERIAL_NO = @LENDSERIAL_NO", False)
                            _cliDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            _cliDB.setVal("@MNGITEM_CD", _drwDataRow.Item("MNGITEM_CD").ToString)
                            _cliDB.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                            _cliDB.setVal("@PATIENT_NO", _drwDataRow.Item("PATIENT_NO").ToString)
                            _cliDB.setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                            _cliDB.setVal("@SERIAL_NO", _drwDataRow.Item("SERIAL_NO").ToString)
                            _cliDB.setParam("@LENDSERIAL_NO", clsDB.Enum_dbType.INTEGER)
                            _cliDB.setVal("@LENDSERIAL_NO", _drwDataRow.Item("LENDSERIAL_NO").ToString)
                            ' Maps the locked row into datPRINELIN020F010_LENDINFO objects in
                            ' _alLendInfo and returns how many were found. The key fully
                            ' identifies one lending, so the first item is used.
                            _fstHitCount = _cliDB.execQuery(GetType(datPRINELIN020F010_LENDINFO), _alLendInfo, False)

                            ' Each failed check logs an error with the row's patient, item and
                            ' category names, flags UPDATED as UpdateError and continues. Later
                            ' rows are still processed and committed.
                            If _fstHitCount > 0 Then
                                _datLendInfo = DirectCast(_alLendInfo(0), datPRINELIN020F010_LENDINFO)
                                ' A BACK_DT that differs from Date.MinValue counts as already
                                ' returned, whether the return was made on this screen or
                                ' elsewhere.
                                If Not _datLendInfo.BACK_DT.Equals(Date.MinValue) Then
                                    addPRINELIN_ErrList("E0007", _drwDataRow.Item("PATIENT_NO").ToString, _drwDataRow.Item("MNGITEM_CD").ToString, _drwDataRow.Item("DIV1_RNM").ToString, _drwDataRow.Item("DIV2_RNM").ToString, New String() {"返却", Nothing})
                                    _drwDataRow.Item("UPDATED") = ENUM_UPDATED.UpdateError
                                    Continue For
                                End If
                                ' The comparison is strict. A reminder date on the issue day
                                ' passes, while a loan issued one day after the entered reminder
                                ' date is rejected.
                                If _datLendInfo.ISSUE_DT > dte037PRINELIN020F010.DateValue Then
                                    addPRINELIN_ErrList("E0006", _drwDataRow.Item("PATIENT_NO").ToString, _drwDataRow.Item("MNGITEM_CD").ToString, _drwDataRow.Item("DIV1_RNM").ToString, _drwDataRow.Item("DIV2_RNM").ToString, New String() {"貸出日と返却督促日", Nothing})
                                    _drwDataRow.Item("UPDATED") = ENUM_UPDATED.UpdateError
                                    Continue For
                                End If
                            Else
                                ' No row found under the lock is reported with the deletion
                                ' wording.
                                addPRINELIN_ErrList("E0007", _drwDataRow.Item("PATIENT_NO").ToString, _drwDataRow.Item("MNGITEM_CD").ToString, _drwDataRow.Item("DIV1_RNM").ToString, _drwDataRow.Item("DIV2_RNM").ToString, New String() {"削除", Nothing})
                                _drwDataRow.Item("UPDATED") = ENUM_UPDATED.UpdateError
                                Continue For
                            End If

                            ' The grid row is changed before the UPDATE runs. If the transaction
                            ' later rolls back, RejectChanges undoes this edit.
                            _drwDataRow.Item("URGEDBACK_DT") = dte037PRINELIN020F010.Text
                            _drwDataRow.Item("UPDATED") = ENUM_UPDATED.Updated

                            'LTI_LENDINFO行更新
                            _cliDB.setSQL("UPDATE LTI_LENDINFO SET " _
                                        & " URGEDBACK_DT = @URGEDBACK_DT, " _
                                        & "LASTUPDUSER_CD = @LASTUPDUSER_CD, " _
                                        & "LASTUPD_DT = @LASTUPD_DT" _
                                   & " WHERE PATIENT_NO = @PATIENT_NO " _
                                   & "  AND MNGITEM_CD = @MNGITEM_CD " _
                                   & "  AND SERIAL_NO = @SERIAL_NO " _
                                   & "  AND LENDSERIAL_NO = @LENDSERIAL_NO", False)
                            _cliDB.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                            _cliDB.setVal("@PATIENT_NO", _drwDataRow.Item("PATIENT_NO").ToString)
                            _cliDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            _cliDB.setVal("@MNGITEM_CD", _drwDataRow.Item("MNGITEM_CD").ToString)
                            _cliDB.setParam("@SERIAL_NO", clsDB.Enum_dbType.STRING)
                            _cliDB.setVal("@SERIAL_NO", _drwDataRow.Item("SERIAL_NO").ToString)
                            _cliDB.setParam("@LENDSERIAL_NO", clsDB.Enum_dbType.STRING)
                            _cliDB.setVal("@LENDSERIAL_NO", _drwDataRow.Item("LENDSERIAL_NO").ToString)
                            _cliDB.setParam("@URGEDBACK_DT", clsDB.Enum_dbType.DATE)
                            _cliDB.setVal("@URGEDBACK_DT", dte037PRINELIN020F010.Text)
                            _cliDB.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                            _cliDB.setVal("@LASTUPDUSER_CD", _userID)
                            _cliDB.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                            ' LASTUPD_DT gets the full current time, while URGEDBACK_DT takes only
                            ' the date box text.
                            _cliDB.setVal("@LASTUPD_DT", Now)

                            _fstHitCount = _cliDB.execNonQuery(False)

                            ' An UPDATE that touches no row is reported like a missing row and
                            ' leaves the row flagged UpdateError. That flag is committed to the
                            ' grid along with the successful rows.
                            If _fstHitCount = 0 Then
                                addPRINELIN_ErrList("E0007", _drwDataRow.Item("PATIENT_NO").ToString, _drwDataRow.Item("MNGITEM_CD").ToString, _drwDataRow.Item("DIV1_RNM").ToString, _drwDataRow.Item("DIV2_RNM").ToString, New String() {"削除", Nothing})
                                _drwDataRow.Item("UPDATED") = ENUM_UPDATED.UpdateError
                            Else
                                'プロパティに更新データを保持
                                If datHenkyakuUpd Is Nothing Then
                                    ' Created only on the first successful update of a run. It
                                    ' keeps the reminder date from the date box, and later rows do
                                    ' not change it.
                                    datHenkyakuUpd = New datPRINELIN020F010_HenkyakuUpd
                                    datHenkyakuUpd.Urgedback_dt = dte037PRINELIN020F010.DateValue
                                End If
                            End If
                        End If
                    Next

                    '返却督促更新
                    _cliDB.ctlTran(clsDB.Enum_TranCtl.tranCom, False)

                    ' Makes the row edits current after the commit, so a later RejectChanges
                    ' cannot revert them.
                    _dtbDataTable.AcceptChanges()

                    ' The error list is shown only after the commit, so the rows that passed stay
                    ' saved even when others failed.
                    If getPRINELIN_ErrCount() > 0 Then
                        nextPRINELIN_ErrForm()
                    End If

                    updURGEDBACK_DT = True

                Catch ex As SqlClient.SqlException

                    ' Rolls back only if the transaction is still open, for example when the
                    ' failure happened before the commit.
                    If _cliDB.statTran Then
                        _cliDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If

                    ' Reverts every uncommitted row edit of this run, including UpdateError flags,
                    ' so the grid again matches the database.
                    _dtbDataTable.RejectChanges()

                    ' After ErrorProc the function returns False.
                    ErrorProc(ex, True)

                Catch ex As Exception

                    If _cliDB.statTran Then
                        _cliDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If

                    _dtbDataTable.RejectChanges()

                    Throw

                End Try

            End Using

        Catch ex As Exception
            Throw
        Finally
            ' Releases the list of fetched rows on every exit path.
            _alLendInfo = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 選択済件数と全体件数を更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updDisplayCount()

        log(logLevel.logDBG, "updDisplayCount", "選択済件数と全体件数を更新")

        Try
            '件数表示
            If dgv035PRINELIN020F010.Rows IsNot Nothing Then
                ' Counts grid rows whose selection cell holds the Checked flag, the same value
                ' getUrgedBack gives every row.
                Dim _intSelCnt As Integer = 0

                For Each _drwRow As DataGridViewRow In dgv035PRINELIN020F010.Rows
                    If _drwRow.Cells(COL_SELECTED).Value = Enum_CheckBox_Flg.Checked Then
                        _intSelCnt += 1
                    End If
                Next

                ' "#,##0" adds thousands separators, so 1234 shows as "1,234". Zero shows as "0",
                ' which is the text chkUpdate tests for.
                lbl031PRINELIN020F010.Text = CStr(Format(_intSelCnt, "#,##0"))
                ' The total is the grid's row count, not the number of ticked rows.
                lbl033PRINELIN020F010.Text = CStr(Format(dgv035PRINELIN020F010.Rows.Count, "#,##0"))
            End If

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' 検索チェック（日付）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkSearchDate() As Boolean

        log(logLevel.logDBG, "chkSearchDate", "検索チェック（日付）")

        Try
            '入力チェック
            If Not ValidateChildren() Then
                ' Returns at once when control validation fails, without adding to or showing the
                ' error list.
                Return False
            End If

            ' At least one of the two filters must be ticked. A ticked day filter needs a day
            ' count, and a ticked date filter needs at least one of From or To.
            If Not chk005PRINELIN020F010.Checked AndAlso Not chk007PRINELIN020F010.Checked Then
                addErrList("E0001", chk005PRINELIN020F010.Name, chk005PRINELIN020F010.Text & "又は" & chk007PRINELIN020F010.Text, Nothing)
            Else
                If chk005PRINELIN020F010.Checked Then
                    If String.IsNullOrEmpty(nud006PRINELIN020F010.Text) Then
                        addErrList("E0001", nud006PRINELIN020F010.Name, "予定日経過日数", Nothing)
                    End If
                End If
                If chk007PRINELIN020F010.Checked Then
                    If String.IsNullOrEmpty(dte008PRINELIN020F010.Text) AndAlso String.IsNullOrEmpty(dte010PRINELIN020F010.Text) Then
                        addErrList("E0001", dte008PRINELIN020F010.Name, "貸出日From、貸出日To", Nothing)
                    End If
                End If

            End If

            ' Errors are collected first and then shown together through nextErrForm, and the
            ' search is refused.
            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Function
    ''' <summary>
    ''' 検索チェック（番号）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkSearchNumber() As Boolean

        ' Unlike the date check, this check does not call ValidateChildren first.
        log(logLevel.logDBG, "chkSearchNumber", "検索チェック（番号）")
        Try
            '必須チェック
            If rdo013PRINELIN020F010.Checked Then
                If String.IsNullOrEmpty(msk015PRINELIN020F010.Text) Then
                    addErrList("E0001", msk015PRINELIN020F010.Name, rdo013PRINELIN020F010.Text, Nothing)
                End If
            End If

            If rdo014PRINELIN020F010.Checked Then
                ' The slip code must be exactly 10 characters. An empty box has length 0, so it
                ' fails this same test, and a 9-character entry is rejected too.
                If msk015PRINELIN020F010.Text.Length <> 10 Then
                    addErrList("E0001", msk015PRINELIN020F010.Name, rdo014PRINELIN020F010.Text, Nothing)
                End If
            End If

            If rdo016PRINELIN020F010.Checked Then
                If String.IsNullOrEmpty(msk015PRINELIN020F010.Text) Then
                    addErrList("E0001", msk015PRINELIN020F010.Name, rdo016PRINELIN020F010.Text, Nothing)
                End If
            End If

            ' Any collected error is shown and blocks the search. With no radio button checked,
            ' nothing is checked here and the result is True.
            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Function

    ''' <summary>
    ''' 更新時チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkUpdate() As Boolean

        log(logLevel.logDBG, "chkUpdate", "更新時チェック")

        Try
            '入力チェック
            If Not ValidateChildren() Then
                Return False
            End If

            ' The reminder date is required, and the box reports an empty value as DT_EMPTYDATE.
            If dte037PRINELIN020F010.Text = DT_EMPTYDATE Then
                addErrList("E0001", dte037PRINELIN020F010.Name, "返却督促日", Nothing)
            End If

            ' Relies on updDisplayCount having refreshed this label. With no ticked rows it reads
            ' "0", and an error naming the grid is added.
            If lbl031PRINELIN020F010.Text = "0" Then
                addErrList("E0005", dgv035PRINELIN020F010.Name, GRID_TITLE, Nothing)
            End If

            ' Blocks the update when any error was collected, so updURGEDBACK_DT only runs with a
            ' reminder date and at least one ticked row.
            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Function

End Class

' Writes the values entered on the receiving form to each selected, not yet processed managed-item
' row, in one database transaction, and copies the same values into the grid's DataTable. For each
' row it locks and reads the stored record, builds an UPDATE in which each blank form field falls
' back to a value worked out from the stored value and radio button rdo475, edits the grid row,
' and then runs the UPDATE. When rdo475 is checked or a history number is typed, that number is
' also written to every record that shares the row's volume key, or its serial number when it has
' no volume key, both in the grid and in the database. A row whose record cannot be found is added
' to the error list and marked UpdateError, and the loop goes on with the next row. The error list
' is shown after commit. The grid table is accepted before and after the work, so a failure undoes
' all grid edits along with the database rollback.
Option Strict Off
Option Explicit On

Imports XCM

Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

    '------------------------------------------------------------------------------------------
    '   機能：管理物情報更新処理(管理物単数用)
    '   
    '   引数：なし
    '   
    '   戻値：結果
    '   
    '   備考：
    '------------------------------------------------------------------------------------------
    Private Function rcvMngItemInfo_Single() As Boolean
        ' Writes a debug-level trace only. It has no effect on the result.
        log(XCM.clsSysMst.logLevel.logDBG, "rcvMngItemInfo_Single", "（受領）管理物情報更新処理（管理物単数用）")

        ' Holds the row count returned by each query or statement. It is reused for the SELECT,
        ' the main UPDATE and the volume-key UPDATE.
        Dim ret As Integer = 0
        ' The function returns False unless the loop and the commit both finish. A SqlException
        ' handled below therefore returns False.
        rcvMngItemInfo_Single = False

        Try
            ' The connection lives only for this call. Using disposes it even when an exception is
            ' rethrown below.
            Using ldb As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                '-------------------------------------------------
                '   制御項目設定
                '-------------------------------------------------
                Dim dtTgt As DataTable
                ' The grid's bound DataTable is edited in place, so every change made to its rows
                ' shows in the grid at once.
                dtTgt = Me.dgv420PRINELIN010F010.DataSource
                ' Commits any pending grid edits to the table first. This makes the current
                ' contents the baseline that RejectChanges in the Catch blocks returns to, so a
                ' failure undoes only the edits made by this function.
                dtTgt.AcceptChanges()

                Dim arrData As ArrayList

                With ldb

                    Try
                        ' All rows are processed inside one transaction. The locks taken by each
                        ' SELECT are held until the commit or rollback at the end.
                        .ctlTran(XCM.clsDB.Enum_TranCtl.tranStart)

                        '-------------------------------------------------
                        '   選択されている管理物情報をすべて更新
                        '-------------------------------------------------
                        For Each tmpRow As DataRow In dtTgt.Rows
                            ' A row is processed only if its SELECTED value compares equal to True
                            ' and its UPDATED value is 0. Rows already marked by an earlier pass,
                            ' or earlier in this loop, are skipped.
                            If CInt(tmpRow("SELECTED").ToString) = True AndAlso CInt(tmpRow("UPDATED").ToString) = 0 Then
                                ' The row is marked before any database work. A later failure in
                                ' this iteration overwrites the mark with UpdateError.
                                tmpRow("UPDATED") = ENUM_UPDATED.Updated
                                ' A new list is made for each row, so arrData(0) below is always
                                ' the record read for this row.
                                arrData = New ArrayList
                                ' Holds the stored record. Its values are the fallback for every
                                ' blank form field and supply the keys for both UPDATE statements.
                                Dim rcvData As datPRINELIN010F010_MNGITEMINFO = Nothing

                                '-------------------------------------------------
                                '   排他制御をかけてデータを取得
                                '-------------------------------------------------
                                .setSQL("SELECT MII.PATIENT_NO, MII.MNGITEM_CD, MII.SERIAL_NO, MII.BYOREKI_NO, MII.DIV1_CD, MII.DIV2_CD, " & _
                                        " MII.FIRSTRECEIVING_DT, MII.LASTRECEIVING_DT, MII.RECIPIENT_CD, MII.KEEPLCT_CD, MII.MNGSTATUS_CD, MII.REMARKS, " & _
                                        " MII.DATE1, MII.DATE2, MII.DOCTOR_CD, MII.MNGITEMCMB1, MII.MNGITEMCMB2, " & _
                                        " MII.MNGITEMTEXT1, MII.MNGITEMTEXT2, MII.MNGITEMCHK1, MII.MNGITEMCHK2, MII.MNGITEMCHK3, " & _
                                        " MII.MNGITEMCHK4, MII.VOLUMEKEY, MII.LASTUPDUSER_CD, MII.LASTUPD_DT " & _
                                        "FROM LTI_MNGITEMINFO AS MII " & _
                                        " WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                        " WHERE PATIENT_NO = @PATIENT_NO " & _
                                        "  AND MNGITEM_CD = @MNGITEM_CD " & _
                                        "  AND SERIAL_NO = @SERIAL_NO")
                                ' The parameters are set in a different order from their
                                ' appearance in the SQL text. Each one is looked up by its name.
                                .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEM_CD", tmpRow("MNGITEM_CD").ToString)
                                .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                                .setVal("@PATIENT_NO", tmpRow("PATIENT_NO").ToString)
                                .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                                .setVal("@SERIAL_NO", tmpRow("SERIAL_NO").ToString)

                                ' Maps each result row onto the record type and adds it to
                                ' arrData. If another session holds the row, NOWAIT makes SQL
                                ' Server raise an error at once instead of waiting, and that
                                ' SqlException ends the whole batch through the first Catch.
                                ret = .execQuery(GetType(datPRINELIN010F010_MNGITEMINFO), arrData)

                                ' A count below 1 means the record no longer exists. The row is
                                ' reported and skipped, and no UPDATE is built for it.
                                If ret < 1 Then
                                    ' 管理物情報が無い場合、エラー
                                    addPRINELIN_ErrList("E0007", tmpRow("PATIENT_NO").ToString, _
                                                   tmpRow("MNGITEM_CD").ToString, tmpRow("DIV1_RNM").ToString, tmpRow("DIV2_RNM").ToString, "削除", Nothing)
                                    ' The error status replaces the Updated mark set above, so the
                                    ' row stays out of later passes while showing that it failed.
                                    tmpRow("UPDATED") = ENUM_UPDATED.UpdateError
                                    Continue For
                                End If
                                ' 取得データ
                                rcvData = arrData(0)

                                '-------------------------------------------------
                                '   管理物情報更新
                                '-------------------------------------------------
                                .setSQL("UPDATE LTI_MNGITEMINFO SET " & _
                                        " BYOREKI_NO =@BYOREKI_NO, " & _
                                        "  FIRSTRECEIVING_DT =@FIRSTRECEIVING_DT, " & _
                                        "  LASTRECEIVING_DT =@LASTRECEIVING_DT, " & _
                                        "  RECIPIENT_CD =@RECIPIENT_CD, " & _
                                        "  KEEPLCT_CD =@KEEPLCT_CD, " & _
                                        "  MNGSTATUS_CD =@MNGSTATUS_CD, " & _
                                        "  REMARKS =@REMARKS, " & _
                                        "  DATE1 = @DATE1, " & _
                                        "  DATE2 =@DATE2, " & _
                                        "  DOCTOR_CD =@DOCTOR_CD, " & _
                                        "  MNGITEMCMB1 =@MNGITEMCMB1, " & _
                                        "  MNGITEMCMB2 =@MNGITEMCMB2, " & _
                                        "  MNGITEMTEXT1 =@MNGITEMTEXT1, " & _
                                        "  MNGITEMTEXT2 =@MNGITEMTEXT2, " & _
                                        "  MNGITEMCHK1 =@MNGITEMCHK1, " & _
                                        "  MNGITEMCHK2 =@MNGITEMCHK2, " & _
                                        "  MNGITEMCHK3 =@MNGITEMCHK3, " & _
                                        "  MNGITEMCHK4 =@MNGITEMCHK4, " & _
                                        "  LASTUPDUSER_CD =@LASTUPDUSER_CD, " & _
                                        "  LASTUPD_DT = @LASTUPD_DT " & _
                                        "WHERE PATIENT_NO = @PATIENT_NO " & _
                                        "  AND MNGITEM_CD = @MNGITEM_CD " & _
                                        "  AND SERIAL_NO = @SERIAL_NO")
                                ' The key values come from the locked record, not from the grid
                                ' row, so the UPDATE targets exactly the row that was locked.
                                .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                                .setVal("@PATIENT_NO", rcvData.PATIENT_NO)
                                .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEM_CD", rcvData.MNGITEM_CD)
                                .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                                .setVal("@SERIAL_NO", rcvData.SERIAL_NO.ToString)

                                .setParam("@BYOREKI_NO", clsDB.Enum_dbType.STRING)
                                ' IIf evaluates both branches, so getRcvEmpty is called even when
                                ' the text box has a value. Only the chosen result is sent.
                                .setVal("@BYOREKI_NO", IIf(String.IsNullOrEmpty(Me.txt423PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.BYOREKI_NO), Me.txt423PRINELIN010F010.Text))

                                ' 初回確認日
                                .setParam("@FIRSTRECEIVING_DT", clsDB.Enum_dbType.DATE)
                                ' The first-receiving date is replaced only when rdo489 is
                                ' checked. Otherwise the stored date is written back unchanged.
                                If Me.rdo489PRINELIN010F010.Checked Then
                                    ' The same date box, dte452, feeds both the first-receiving
                                    ' and the last-receiving date. When it is blank, each date
                                    ' falls back separately through getRcvEmptyDate.
                                    .setVal("@FIRSTRECEIVING_DT", IIf(String.IsNullOrEmpty(Me.dte452PRINELIN010F010.Text), getRcvEmptyDate(Me.rdo475PRINELIN010F010, rcvData.FIRSTRECEIVING_DT), Me.dte452PRINELIN010F010.Text))
                                Else
                                    .setVal("@FIRSTRECEIVING_DT", rcvData.FIRSTRECEIVING_DT)
                                End If

                                ' 最終確認日
                                .setParam("@LASTRECEIVING_DT", clsDB.Enum_dbType.DATE)
                                ' The last-receiving date is always set from dte452 when it has
                                ' text, whatever rdo489 says.
                                .setVal("@LASTRECEIVING_DT", IIf(String.IsNullOrEmpty(Me.dte452PRINELIN010F010.Text), getRcvEmptyDate(Me.rdo475PRINELIN010F010, rcvData.LASTRECEIVING_DT), Me.dte452PRINELIN010F010.Text))
                                ' 確認職員
                                .setParam("@RECIPIENT_CD", clsDB.Enum_dbType.STRING)
                                ' Unlike the other fields, a blank recipient combo keeps the
                                ' stored code without calling getRcvEmpty. Appending "" turns a
                                ' Nothing code into an empty string.
                                .setVal("@RECIPIENT_CD", IIf(String.IsNullOrEmpty(Me.cmb456PRINELIN010F010.Text), rcvData.RECIPIENT_CD & "", Me.cmb456PRINELIN010F010.Text))
                                ' 保管場所
                                .setParam("@KEEPLCT_CD", clsDB.Enum_dbType.STRING)
                                ' A blank field is not sent as blank. getRcvEmpty receives rdo475
                                ' and the stored value and decides what is written.
                                .setVal("@KEEPLCT_CD", IIf(String.IsNullOrEmpty(Me.cmb432PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.KEEPLCT_CD), Me.cmb432PRINELIN010F010.Text))
                                ' 状態
                                .setParam("@MNGSTATUS_CD", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGSTATUS_CD", IIf(String.IsNullOrEmpty(Me.cmb429PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.MNGSTATUS_CD), Me.cmb429PRINELIN010F010.Text))
                                ' 備考
                                .setParam("@REMARKS", clsDB.Enum_dbType.STRING)
                                .setVal("@REMARKS", IIf(String.IsNullOrEmpty(Me.txt459PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.REMARKS), Me.txt459PRINELIN010F010.Text))
                                ' 出納日～
                                .setParam("@DATE1", clsDB.Enum_dbType.DATE)
                                ' DATE1 and DATE2 are each handled on their own, so the date range
                                ' can be changed at one end only.
                                .setVal("@DATE1", IIf(String.IsNullOrEmpty(Me.dte425PRINELIN010F010.Text), getRcvEmptyDate(Me.rdo475PRINELIN010F010, rcvData.DATE1), Me.dte425PRINELIN010F010.Text))
                                .setParam("@DATE2", clsDB.Enum_dbType.DATE)
                                .setVal("@DATE2", IIf(String.IsNullOrEmpty(Me.dte427PRINELIN010F010.Text), getRcvEmptyDate(Me.rdo475PRINELIN010F010, rcvData.DATE2), Me.dte427PRINELIN010F010.Text))
                                ' 医師(依頼)
                                .setParam("@DOCTOR_CD", clsDB.Enum_dbType.STRING)
                                .setVal("@DOCTOR_CD", IIf(String.IsNullOrEmpty(Me.cmb442PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.DOCTOR_CD), Me.cmb442PRINELIN010F010.Text))
                                ' 拡張項目
                                ' 管理物コンボボックス１
                                .setParam("@MNGITEMCMB1", clsDB.Enum_dbType.STRING)
                                ' The extension combos and text boxes are written to the database
                                ' whether or not the controls are visible. Visibility matters only
                                ' for the grid copy below.
                                .setVal("@MNGITEMCMB1", IIf(String.IsNullOrEmpty(Me.cmb435PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.MNGITEMCMB1), Me.cmb435PRINELIN010F010.Text))
                                ' 管理物コンボボックス２
                                .setParam("@MNGITEMCMB2", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEMCMB2", IIf(String.IsNullOrEmpty(Me.cmb449PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.MNGITEMCMB2), Me.cmb449PRINELIN010F010.Text))
                                ' 管理物テキストボックス１
                                .setParam("@MNGITEMTEXT1", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEMTEXT1", IIf(String.IsNullOrEmpty(Me.txt438PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.MNGITEMTEXT1), Me.txt438PRINELIN010F010.Text))
                                ' 管理物テキストボックス２
                                .setParam("@MNGITEMTEXT2", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEMTEXT2", IIf(String.IsNullOrEmpty(Me.txt440PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.MNGITEMTEXT2), Me.txt440PRINELIN010F010.Text))
                                ' 管理物テキストチェック１
                                .setParam("@MNGITEMCHK1", clsDB.Enum_dbType.STRING)
                                ' Checkbox fields are stored as the strings "-1" when checked and
                                ' "0" when not, always from the current checkbox state. A hidden
                                ' checkbox therefore still overwrites the stored value.
                                .setVal("@MNGITEMCHK1", IIf(Me.chk444PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                ' 管理物テキストチェック２
                                .setParam("@MNGITEMCHK2", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEMCHK2", IIf(Me.chk445PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                ' 管理物テキストチェック３
                                .setParam("@MNGITEMCHK3", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEMCHK3", IIf(Me.chk446PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                ' 管理物テキストチェック４
                                .setParam("@MNGITEMCHK4", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEMCHK4", IIf(Me.chk447PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                ' The user and the client clock are stamped on every updated
                                ' record.
                                .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                                .setVal("@LASTUPDUSER_CD", _userID)
                                .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                                ' From here to execNonQuery only the in-memory grid row changes.
                                ' The UPDATE text and parameters set above are not sent until
                                ' then.
                                .setVal("@LASTUPD_DT", Now)
                                '-------------------------------------------------
                                '   管理物グリッド更新
                                '-------------------------------------------------
                                If Me.rdo475PRINELIN010F010.Checked Then
                                    ' When rdo475 is checked, a blank date box clears the grid
                                    ' date to an empty string.
                                    tmpRow("DATE1") = IIf(String.IsNullOrEmpty(Me.dte425PRINELIN010F010.Text), "", Me.dte425PRINELIN010F010.Text)
                                    tmpRow("DATE2") = IIf(String.IsNullOrEmpty(Me.dte427PRINELIN010F010.Text), "", Me.dte427PRINELIN010F010.Text)
                                Else
                                    ' When rdo475 is not checked, a blank date box shows the
                                    ' stored date as yyyy/MM/dd. A stored date equal to Nothing
                                    ' shows as empty. For example, a stored DATE1 of 2 March 2015
                                    ' with a blank box displays "2015/03/02".
                                    tmpRow("DATE1") = IIf(String.IsNullOrEmpty(Me.dte425PRINELIN010F010.Text), IIf(rcvData.DATE1.Equals(Nothing), "", rcvData.DATE1.ToString("yyyy/MM/dd")), Me.dte425PRINELIN010F010.Text)
                                    tmpRow("DATE2") = IIf(String.IsNullOrEmpty(Me.dte427PRINELIN010F010.Text), IIf(rcvData.DATE2.Equals(Nothing), "", rcvData.DATE2.ToString("yyyy/MM/dd")), Me.dte427PRINELIN010F010.Text)
                                End If

                                ' The grid doctor code follows the same rule as the value sent to
                                ' the database, so the grid matches the written row.
                                tmpRow("DOCTOR_CD") = IIf(String.IsNullOrEmpty(Me.cmb442PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.DOCTOR_CD), Me.cmb442PRINELIN010F010.Text)
                                ' The doctor name comes from label lbl443, which shows the name
                                ' for the chosen combo code. When the combo is blank, the current
                                ' grid name goes through getRcvEmpty.
                                tmpRow("STAFF_NM") = IIf(String.IsNullOrEmpty(Me.cmb442PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, tmpRow("STAFF_NM").ToString), Me.lbl443PRINELIN010F010.Text)

                                ' The status code shown in the grid follows the same fallback as
                                ' the @MNGSTATUS_CD parameter.
                                tmpRow("MNGSTATUS_CD") = IIf(String.IsNullOrEmpty(Me.cmb429PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.MNGSTATUS_CD), Me.cmb429PRINELIN010F010.Text)
                                Dim rcvMngGtatus As String = ""
                                ' The status name is looked up in the combo's own DataTable. It
                                ' stays empty if the combo has no data source, is blank, or has no
                                ' matching row.
                                If Not Me.cmb429PRINELIN010F010.DataSource Is Nothing AndAlso Not String.IsNullOrEmpty(Me.cmb429PRINELIN010F010.Text) Then
                                    ' The filter string is built by getWhereMngItemMngStatus from
                                    ' the chosen code. Only the first matching row's name is used.
                                    Dim dtr() As DataRow = DirectCast(Me.cmb429PRINELIN010F010.DataSource, DataTable).Select(getWhereMngItemMngStatus(Me.cmb429PRINELIN010F010.Text))
                                    If dtr.Length > 0 Then rcvMngGtatus = dtr(0)("MNGSTATUS_RNM").ToString
                                End If
                                ' A chosen code with no matching row writes an empty name. A blank
                                ' combo keeps the current name through getRcvEmpty.
                                tmpRow("MNGSTATUS_RNM") = IIf(String.IsNullOrEmpty(Me.cmb429PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, tmpRow("MNGSTATUS_RNM").ToString), rcvMngGtatus)

                                ' The storage location code and name use the same lookup pattern
                                ' as the status just above.
                                tmpRow("KEEPLCT_CD") = IIf(String.IsNullOrEmpty(Me.cmb432PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.KEEPLCT_CD), Me.cmb432PRINELIN010F010.Text)
                                Dim rcvKeepLct As String = ""
                                If Not Me.cmb432PRINELIN010F010.DataSource Is Nothing AndAlso Not String.IsNullOrEmpty(Me.cmb432PRINELIN010F010.Text) Then
                                    Dim dtr() As DataRow = DirectCast(Me.cmb432PRINELIN010F010.DataSource, DataTable).Select(getWhereKeepLct(Me.cmb432PRINELIN010F010.Text))
                                    If dtr.Length > 0 Then rcvKeepLct = dtr(0)("KEEPLCT_RNM").ToString
                                End If
                                ' The storage location name follows the same rule as the status
                                ' name.
                                tmpRow("KEEPLCT_RNM") = IIf(String.IsNullOrEmpty(Me.cmb432PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, tmpRow("KEEPLCT_RNM").ToString), rcvKeepLct)


                                ' As in the UPDATE, the grid first-receiving date changes only
                                ' when rdo489 is checked.
                                If Me.rdo489PRINELIN010F010.Checked Then
                                    tmpRow("FIRSTRECEIVING_DT") = IIf(String.IsNullOrEmpty(Me.dte452PRINELIN010F010.Text), IIf(rcvData.FIRSTRECEIVING_DT.Equals(Nothing), "", rcvData.FIRSTRECEIVING_DT.ToString("yyyy/MM/dd")), Me.dte452PRINELIN010F010.Text)
                                End If

                                ' A blank date box shows the stored last-receiving date, or an
                                ' empty string if none is stored. Unlike DATE1 and DATE2, rdo475
                                ' is not checked here.
                                tmpRow("LASTRECEIVING_DT") = IIf(String.IsNullOrEmpty(Me.dte452PRINELIN010F010.Text), IIf(rcvData.LASTRECEIVING_DT.Equals(Nothing), "", rcvData.LASTRECEIVING_DT.ToString("yyyy/MM/dd")), Me.dte452PRINELIN010F010.Text)

                                ' The grid recipient code passes through getRcvEmpty, while the
                                ' @RECIPIENT_CD value above keeps the stored code directly.
                                tmpRow("RSF_STAFF_CD") = IIf(String.IsNullOrEmpty(Me.cmb456PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, rcvData.RECIPIENT_CD), Me.cmb456PRINELIN010F010.Text)
                                ' The recipient name comes from label lbl457 when a recipient is
                                ' chosen.
                                tmpRow("RSF_STAFF_NM") = IIf(String.IsNullOrEmpty(Me.cmb456PRINELIN010F010.Text), getRcvEmpty(Me.rdo475PRINELIN010F010, tmpRow("RSF_STAFF_NM").ToString), Me.lbl457PRINELIN010F010.Text)


                                ' When rdo475 is checked, every visible extension control is
                                ' copied to the grid as it is, blanks included. When it is not,
                                ' only non-empty values are copied.
                                If Me.rdo475PRINELIN010F010.Checked Then
                                    ' Hidden controls never touch the grid, so fields not used by
                                    ' this managed item keep their current grid values.
                                    If Me.cmb435PRINELIN010F010.Visible Then
                                        tmpRow("MNGITEMCMB1") = Me.cmb435PRINELIN010F010.Text
                                        ' The display name is found in pdtLendCmb by managed-item
                                        ' code, DIV_CD and the chosen combo code. The managed-item
                                        ' code comes from cmb403 through getDtItmValue. DIV_CD is
                                        ' '1' for the first combo and '2' for the second.
                                        Dim dtr2() As DataRow = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(Me.cmb403PRINELIN010F010.Text) & _
                                                                                  "' AND DIV_CD = '" & CStr(1) & _
                                                                                  "' AND CMB_CD = '" & Me.cmb435PRINELIN010F010.Text & "'")
                                        If dtr2.Length > 0 Then
                                            tmpRow("MNGCMB1_RNM") = dtr2(0).Item("CMBCNT_RNM").ToString()
                                        Else
                                            ' With rdo475 checked, a combo code that has no entry
                                            ' in pdtLendCmb clears the name to DBNull. The
                                            ' non-rdo475 branch leaves the name as it was.
                                            tmpRow("MNGCMB1_RNM") = System.DBNull.Value
                                        End If
                                    End If
                                    If Me.cmb449PRINELIN010F010.Visible Then
                                        tmpRow("MNGITEMCMB2") = Me.cmb449PRINELIN010F010.Text
                                        Dim dtr2() As DataRow = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(Me.cmb403PRINELIN010F010.Text) & _
                                                                                  "' AND DIV_CD = '" & CStr(2) & _
                                                                                  "' AND CMB_CD = '" & Me.cmb449PRINELIN010F010.Text & "'")
                                        If dtr2.Length > 0 Then
                                            tmpRow("MNGCMB2_RNM") = dtr2(0).Item("CMBCNT_RNM").ToString()
                                        Else
                                            tmpRow("MNGCMB2_RNM") = System.DBNull.Value
                                        End If
                                    End If

                                    ' Text boxes and remarks are copied even when empty, which
                                    ' clears the grid value in this branch.
                                    If Me.txt438PRINELIN010F010.Visible Then tmpRow("MNGITEMTEXT1") = Me.txt438PRINELIN010F010.Text
                                    If Me.txt440PRINELIN010F010.Visible Then tmpRow("MNGITEMTEXT2") = Me.txt440PRINELIN010F010.Text
                                    ' Checkbox states are copied as Boolean values to the grid,
                                    ' while the database gets the strings "-1" or "0".
                                    If Me.chk444PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK1") = Me.chk444PRINELIN010F010.Checked
                                    If Me.chk445PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK2") = Me.chk445PRINELIN010F010.Checked
                                    If Me.chk446PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK3") = Me.chk446PRINELIN010F010.Checked
                                    If Me.chk447PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK4") = Me.chk447PRINELIN010F010.Checked
                                    If Me.txt459PRINELIN010F010.Visible Then tmpRow("REMARKS") = Me.txt459PRINELIN010F010.Text
                                Else
                                    ' A blank combo is ignored here, so the current grid code and
                                    ' name stay.
                                    If Me.cmb435PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(Me.cmb435PRINELIN010F010.Text) Then
                                        tmpRow("MNGITEMCMB1") = Me.cmb435PRINELIN010F010.Text
                                        Dim dtr2() As DataRow = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(Me.cmb403PRINELIN010F010.Text) & _
                                                                                  "' AND DIV_CD = '" & CStr(1) & _
                                                                                  "' AND CMB_CD = '" & Me.cmb435PRINELIN010F010.Text & "'")
                                        If dtr2.Length > 0 Then
                                            tmpRow("MNGCMB1_RNM") = dtr2(0).Item("CMBCNT_RNM").ToString()
                                        End If
                                    End If
                                    If Me.cmb449PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(Me.cmb449PRINELIN010F010.Text) Then
                                        tmpRow("MNGITEMCMB2") = Me.cmb449PRINELIN010F010.Text
                                        Dim dtr2() As DataRow = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(Me.cmb403PRINELIN010F010.Text) & _
                                                                                  "' AND DIV_CD = '" & CStr(2) & _
                                                                                  "' AND CMB_CD = '" & Me.cmb449PRINELIN010F010.Text & "'")
                                        If dtr2.Length > 0 Then
                                            tmpRow("MNGCMB2_RNM") = dtr2(0).Item("CMBCNT_RNM").ToString()
                                        End If
                                    End If
                                    If Me.txt438PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(Me.txt438PRINELIN010F010.Text) Then tmpRow("MNGITEMTEXT1") = Me.txt438PRINELIN010F010.Text
                                    If Me.txt440PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(Me.txt440PRINELIN010F010.Text) Then tmpRow("MNGITEMTEXT2") = Me.txt440PRINELIN010F010.Text
                                    ' Checkboxes have no empty state, so each visible one is
                                    ' copied in both branches.
                                    If Me.chk444PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK1") = Me.chk444PRINELIN010F010.Checked
                                    If Me.chk445PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK2") = Me.chk445PRINELIN010F010.Checked
                                    If Me.chk446PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK3") = Me.chk446PRINELIN010F010.Checked
                                    If Me.chk447PRINELIN010F010.Visible Then tmpRow("MNGITEMCHK4") = Me.chk447PRINELIN010F010.Checked
                                    If Me.txt459PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(Me.txt459PRINELIN010F010.Text) Then tmpRow("REMARKS") = Me.txt459PRINELIN010F010.Text
                                End If

                                ' Runs the UPDATE built above with the parameters set before the
                                ' grid edits.
                                ret = .execNonQuery()

                                ' Zero affected rows means the locked record could not be updated.
                                ' The row is reported with the same message as a missing record
                                ' and skipped.
                                If ret = 0 Then
                                    ' YYYY/MM/DD 管理物(XXXXXXXXXX)が存在しません。
                                    addPRINELIN_ErrList("E0007", tmpRow("PATIENT_NO").ToString, _
                                                   tmpRow("MNGITEM_CD").ToString, tmpRow("DIV1_RNM").ToString, tmpRow("DIV2_RNM").ToString, "削除", Nothing)
                                    ' Continue For also skips the history-number update below for
                                    ' this row.
                                    tmpRow("UPDATED") = ENUM_UPDATED.UpdateError
                                    Continue For
                                End If
                                ' The history number is applied to the whole volume group only
                                ' when rdo475 is checked or a history number was typed. Otherwise
                                ' it was written only for this record by the main UPDATE.
                                If rdo475PRINELIN010F010.Checked OrElse Not String.IsNullOrEmpty(Me.txt423PRINELIN010F010.Text) Then

                                    '同じボリュームキーでもっている管理物の病歴事情も変更
                                    Dim betsurekiNo As String = CStr(IIf(String.IsNullOrEmpty(Me.txt423PRINELIN010F010.Text), getEmpty(rcvData.BYOREKI_NO), Me.txt423PRINELIN010F010.Text))
                                    ' The grid value uses getEmpty on the stored number, not
                                    ' getRcvEmpty as the main UPDATE does. The group UPDATE below
                                    ' uses the same getEmpty value, so the final stored number
                                    ' matches this grid value.
                                    tmpRow("BYOREKI_NO") = betsurekiNo
                                    ' Records with a volume key are grouped in the grid by that
                                    ' key. Records without one are grouped by their own serial
                                    ' number.
                                    If Not String.IsNullOrEmpty(rcvData.VOLUMEKEY) Then
                                        ' Two filters are applied in turn, each built by its own
                                        ' helper from the patient, item and volume key. Each row
                                        ' they match gets the same history number.
                                        Dim dtrs() As DataRow = dtTgt.Select(getWhereMngItemInfo(rcvData.PATIENT_NO, rcvData.MNGITEM_CD, rcvData.VOLUMEKEY))
                                        For Each dtr As DataRow In dtrs
                                            dtr("BYOREKI_NO") = betsurekiNo
                                        Next
                                        dtrs = dtTgt.Select(getWhereMngItemInfoVolumeKey(rcvData.PATIENT_NO, rcvData.MNGITEM_CD, rcvData.VOLUMEKEY))
                                        For Each dtr As DataRow In dtrs
                                            dtr("BYOREKI_NO") = betsurekiNo
                                        Next
                                    Else
                                        ' With no volume key, the serial number is passed in the
                                        ' volume-key position, which matches the CASE expression
                                        ' in the SQL below.
                                        Dim dtrs() As DataRow = dtTgt.Select(getWhereMngItemInfoVolumeKey(rcvData.PATIENT_NO, rcvData.MNGITEM_CD, rcvData.SERIAL_NO))
                                        For Each dtr As DataRow In dtrs
                                            dtr("BYOREKI_NO") = betsurekiNo
                                        Next
                                    End If

                                    ' Updates every record of the same patient and item whose
                                    ' volume key, or serial number when the key is NULL, equals
                                    ' that value for this record. For example, serial 3 with a
                                    ' NULL volume key gives group value 3, so rows with volume key
                                    ' 3, and rows with no key whose serial is 3, all receive the
                                    ' number.
                                    .setSQL("UPDATE LTI_MNGITEMINFO " & _
                                        "SET BYOREKI_NO = @BYOREKI_NO, " & _
                                        "LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                        "LASTUPD_DT = @LASTUPD_DT " & _
                                        "FROM LTI_MNGITEMINFO MII " & _
                                            "INNER JOIN ( " & _
                                                " SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
                                                " FROM LTI_MNGITEMINFO " & _
                                                " WHERE PATIENT_NO = @PATIENT_NO " & _
                                                "  AND MNGITEM_CD = @MNGITEM_CD " & _
                                                "  AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END = " & _
                                                "  ( " & _
                                                "  SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END " & _
                                                "  FROM LTI_MNGITEMINFO " & _
                                                "  WHERE PATIENT_NO = @PATIENT_NO " & _
                                                "   AND MNGITEM_CD = @MNGITEM_CD " & _
                                                "   AND SERIAL_NO = @SERIAL_NO" & _
                                                "  ) " & _
                                            ") SEL ON MII.PATIENT_NO = SEL.PATIENT_NO AND MII.MNGITEM_CD = SEL.MNGITEM_CD AND MII.SERIAL_NO = SEL.SERIAL_NO")
                                    .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                                    .setVal("@PATIENT_NO", rcvData.PATIENT_NO)
                                    .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEM_CD", rcvData.MNGITEM_CD)
                                    .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                                    .setVal("@SERIAL_NO", rcvData.SERIAL_NO.ToString)

                                    .setParam("@BYOREKI_NO", clsDB.Enum_dbType.STRING)
                                    ' This group UPDATE includes the current record too, so its
                                    ' history number is written again with the getEmpty fallback.
                                    .setVal("@BYOREKI_NO", IIf(String.IsNullOrEmpty(Me.txt423PRINELIN010F010.Text), getEmpty(rcvData.BYOREKI_NO), Me.txt423PRINELIN010F010.Text))

                                    .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                                    .setVal("@LASTUPDUSER_CD", _userID)
                                    .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                                    .setVal("@LASTUPD_DT", Now)

                                    ' The count from this statement is not checked. A group with
                                    ' no other members still updates at least the current record.
                                    ret = .execNonQuery()

                                End If
                            End If
                        Next

                        '-------------------------------------------------
                        '   終了処理
                        '-------------------------------------------------
                        .ctlTran(XCM.clsDB.Enum_TranCtl.tranCom)
                        ' Makes all grid edits the new baseline after a successful commit, so a
                        ' later RejectChanges cannot undo them.
                        dtTgt.AcceptChanges()

                        ' Rows that failed inside the loop do not roll back the others. Their
                        ' messages are collected and shown only after the commit.
                        If getPRINELIN_ErrCount() > 0 Then
                            nextPRINELIN_ErrForm()
                        End If

                        ' True means the batch committed, even if some rows were marked
                        ' UpdateError.
                        rcvMngItemInfo_Single = True

                    Catch ex As SqlClient.SqlException
                        ' Returns every grid row, including the UPDATED marks, to the state
                        ' accepted at the start, so a retry picks up the same rows again.
                        dtTgt.RejectChanges()
                        ' The rollback is issued only while a transaction is open, so a failure
                        ' before or after the transaction does not roll back twice.
                        If ldb.statTran Then
                            .ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack)
                        End If
                        ' SQL errors, such as a NOWAIT lock conflict, are passed to ErrorProc and
                        ' not rethrown, so the caller sees a False result.
                        Call ErrorProc(ex)
                    Catch ex As Exception
                        ' Any other exception gets the same grid and transaction cleanup and is
                        ' then rethrown to the caller.
                        dtTgt.RejectChanges()
                        If ldb.statTran Then
                            .ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack)
                        End If
                        Throw
                    Finally
                        ' Drops the list of read records whether the batch succeeded or failed.
                        arrData = Nothing
                    End Try

                End With
            End Using
        Catch ex As Exception
            ' Rethrows unchanged. This outer block adds no handling beyond the disposal done by
            ' Using.
            Throw
        End Try

    End Function

End Class

' Saves the form's edit fields onto the grid rows that are selected and not yet processed. Each
' row is written to the LTI_MNGITEMINFO table inside one database transaction, and the new values
' are mirrored back into the grid's DataTable. For each row the stored record is first locked and
' read, then an UPDATE is built in which a blank form field keeps the stored value. The grid row's
' codes and display names are then refreshed and the update is run. When a BYOREKI_NO is applied,
' it is copied to every row in the same volume group, both in the grid and in the table. Rows that
' cannot be read or updated go to an error list that is shown after commit, and the DataTable is
' accepted before and after the transaction so that a failure rolls back the database and the grid
' together.
Option Explicit On

Imports System.Data.SqlClient

Imports LNF.cls
Imports LNF.Scr
Imports LNF.Com
Imports LNF.Obj
Imports LNF.Chg

Imports PRINELIN.com.PRINELINCommonClass
Imports PRINELIN.com.CKCCommonClass
Imports PRINELIN.com.SCHCommonClass

''' <summary>
''' PRINELIN010F010 の クラスの定義を行います。
''' </summary>
''' <remarks></remarks>
Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

    ''' <summary>
    ''' Returns True once the transaction commits, even when some rows were put on the error list.
    ''' Returns False when a SqlException is caught and handed to ErrorProc. Any other exception is
    ''' rethrown after rollback.
    ''' </summary>
    Private Function updMngItemInfo() As Boolean

        log(XCM.clsSysMst.logLevel.logDBG, "updMngItemInfo", "（更新）管理物情報更新処理")

        ' Holds the row count from the locking SELECT and then the affected-row count from each
        ' UPDATE of the current grid row.
        Dim intRtn As Integer = 0
        ' Stays False unless control reaches the end of the inner Try after commit, so the
        ' SqlException path returns False.
        Dim blnRtn As Boolean = False

        Try
            '-- DBオブジェクト＆トランザクション（ｽｺｰﾌﾟ）開始
            Using cdb As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                ' dtbMngItemInfo is the DataTable bound to dgv220PRINELIN010F010, so the rows
                ' changed below are the rows the grid displays. aryMngItemInfoUpdData receives the
                ' records read back by execQuery.
                Dim dtbMngItemInfo As DataTable,
                    aryMngItemInfoUpdData As ArrayList

                ' drwMngItemInfo walks the grid rows. drwMngItemInfoUpd holds the stored record
                ' read under lock, whose values fill in any blank form fields.
                Dim drwMngItemInfo As DataRow,            '◯DB-DataRow変数
                    drwMngItemInfoUpd As datPRINELIN010F010_MNGITEMINFO

                '◯添字順序参照
                Dim drwArray() As DataRow,
                    strMNGSTATUS_RNM As String,
                    strKEEPLCT_RNM As String

                '-- DataTable変数設定
                '<%CNV_DGRID2DTB>-------
                dtbMngItemInfo = dgv220PRINELIN010F010.DataSource
                ' Accepting here makes the current grid contents the baseline, so RejectChanges in
                ' the handlers undoes only what this method changes, including the UPDATED flags
                ' it sets.
                dtbMngItemInfo.AcceptChanges()

                '-- DBオブジェクト＆トランザクション開始
                With cdb
                    ' ctlTran is called with 0 to open the connection and begin the transaction, 1
                    ' to commit and 2 to roll back. All rows share this single transaction.
                    Try
                        '-- DB-Connect open、トランザクション開始
                        .ctlTran(0, False)

                        ' Only rows with SELECTED = -1 and UPDATED = 0 are processed. UPDATED is
                        ' set before any database work, so a later failure for the row overwrites
                        ' it with UpdateError.
                        For Each drwMngItemInfo In dtbMngItemInfo.Rows

                            '★選択チェック
                            If CInt(drwMngItemInfo("SELECTED").ToString()) = -1 _
                                AndAlso CInt(drwMngItemInfo("UPDATED").ToString()) = 0 Then

                                '★更新済み
                                drwMngItemInfo("UPDATED") = ENUM_UPDATED.Updated

                                '-- 「条件一致するデータが１件だけ取得される」ことが条件
                                aryMngItemInfoUpdData = New ArrayList
                                ' Cleared for each row so that a record read for an earlier row
                                ' can never be used for this one.
                                drwMngItemInfoUpd = Nothing

                                ' UPDLOCK with ROWLOCK holds an update lock on the one record
                                ' until commit or rollback, so no other session can change it
                                ' between this read and the UPDATE below. NOWAIT makes SQL Server
                                ' raise an error at once if the row is already locked; that error
                                ' reaches the SqlException handler and rolls back the whole batch.
                                .setSQL("SELECT " &
                                            "MII.PATIENT_NO, " &
                                            "MII.MNGITEM_CD, " &
                                            "MII.SERIAL_NO, " &
                                            "MII.BYOREKI_NO, " &
                                            "MII.DIV1_CD, " &
                                            "MII.DIV2_CD, " &
                                            " MII.FIRSTRECEIVING_DT, " &
                                            "MII.LASTRECEIVING_DT, " &
                                            "MII.RECIPIENT_CD, " &
                                            "MII.KEEPLCT_CD, " &
                                            "MII.MNGSTATUS_CD, " &
                                            "MII.REMARKS, " &
                                            " MII.DATE1, " &
                                            "MII.DATE2, " &
                                            "MII.DOCTOR_CD, " &
                                            "MII.MNGITEMCMB1, " &
                                            "MII.MNGITEMCMB2, " &
                                            " MII.MNGITEMTEXT1, " &
                                            "MII.MNGITEMTEXT2, " &
                                            "MII.MNGITEMCHK1, " &
                                            "MII.MNGITEMCHK2, " &
                                            "MII.MNGITEMCHK3, " &
                                            " MII.MNGITEMCHK4, " &
                                            "MII.VOLUMEKEY, " &
                                            "MII.LASTUPDUSER_CD, " &
                                            "MII.LASTUPD_DT " &
                                            "FROM LTI_MNGITEMINFO AS MII  WITH(UPDLOCK,ROWLOCK,NOWAIT)  WHERE PATIENT_NO = @PATIENT_NO   AND " &
                                            "MNGITEM_CD = @MNGITEM_CD   AND " &
                                            "SERIAL_NO = @SERIAL_NO", False)
                                ' Key values come from the grid row. SERIAL_NO is passed as text
                                ' but declared with the INTEGER type.
                                .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                                .setVal("@MNGITEM_CD", drwMngItemInfo("MNGITEM_CD").ToString())
                                .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                                .setVal("@PATIENT_NO", drwMngItemInfo("PATIENT_NO").ToString())
                                .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                                .setVal("@SERIAL_NO", drwMngItemInfo("SERIAL_NO").ToString())

                                'SQL実行
                                intRtn = .execQuery(GetType(datPRINELIN010F010_MNGITEMINFO), aryMngItemInfoUpdData, False)

                                ' No matching record, for example one removed by another user,
                                ' adds an E0007 entry with the patient number, item code and both
                                ' division names. The row is marked UpdateError and no UPDATE is
                                ' run for it, and the loop goes on to the next row.
                                If intRtn < 1 Then
                                    addPRINELIN_ErrList("E0007", drwMngItemInfo("PATIENT_NO").ToString(), drwMngItemInfo("MNGITEM_CD").ToString(),
                                            drwMngItemInfo("DIV1_RNM").ToString(), drwMngItemInfo("DIV2_RNM").ToString(), {"削除", Nothing})
                                    drwMngItemInfo("UPDATED") = ENUM_UPDATED.UpdateError
                                Else

                                    ' The three key columns are expected to match a single record,
                                    ' so only the first result is used.
                                    drwMngItemInfoUpd = aryMngItemInfoUpdData(0)

                                    '-- SQL設定及び実行
                                    .setSQL("UPDATE " &
                                                "LTI_MNGITEMINFO " &
                                                "SET " &
                                                " BYOREKI_NO =@BYOREKI_NO, " &
                                                "  FIRSTRECEIVING_DT =@FIRSTRECEIVING_DT, " &
                                                "  LASTRECEIVING_DT =@LASTRECEIVING_DT, " &
                                                "  RECIPIENT_CD =@RECIPIENT_CD, " &
                                                "  KEEPLCT_CD =@KEEPLCT_CD, " &
                                                "  MNGSTATUS_CD =@MNGSTATUS_CD, " &
                                                "  REMARKS =@REMARKS, " &
                                                "  DATE1 = @DATE1, " &
                                                "  DATE2 =@DATE2, " &
                                                "  DOCTOR_CD =@DOCTOR_CD, " &
                                                "  MNGITEMCMB1 =@MNGITEMCMB1, " &
                                                "  MNGITEMCMB2 =@MNGITEMCMB2, " &
                                                "  MNGITEMTEXT1 =@MNGITEMTEXT1, " &
                                                "  MNGITEMTEXT2 =@MNGITEMTEXT2, " &
                                                "  MNGITEMCHK1 =@MNGITEMCHK1, " &
                                                "  MNGITEMCHK2 =@MNGITEMCHK2, " &
                                                "  MNGITEMCHK3 =@MNGITEMCHK3, " &
                                                "  MNGITEMCHK4 =@MNGITEMCHK4, " &
                                                "  LASTUPDUSER_CD =@LASTUPDUSER_CD, " &
                                                "  LASTUPD_DT = @LASTUPD_DT " &
                                                "WHERE PATIENT_NO = @PATIENT_NO " &
                                                "  AND MNGITEM_CD = @MNGITEM_CD " &
                                                "  AND SERIAL_NO = @SERIAL_NO", False)
                                    ' The UPDATE keys are taken from the record just read, not
                                    ' from the grid row, so they match the locked record exactly.
                                    .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                                    .setVal("@PATIENT_NO", drwMngItemInfoUpd.PATIENT_NO)
                                    .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEM_CD", drwMngItemInfoUpd.MNGITEM_CD)
                                    .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                                    .setVal("@SERIAL_NO", drwMngItemInfoUpd.SERIAL_NO.ToString())
                                    .setParam("@BYOREKI_NO", clsDB.Enum_dbType.STRING)
                                    ' Each text, combo and date field follows the same rule: an
                                    ' empty control sends the stored value through getEmpty or
                                    ' getEmptyDate, otherwise the control's text is written. For
                                    ' example, an empty remarks box leaves REMARKS built from the
                                    ' stored remarks.
                                    .setVal("@BYOREKI_NO", IIf(String.IsNullOrEmpty(txt223PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.BYOREKI_NO), txt223PRINELIN010F010.Text))
                                    .setParam("@FIRSTRECEIVING_DT", clsDB.Enum_dbType.DATE)
                                    .setVal("@FIRSTRECEIVING_DT", IIf(String.IsNullOrEmpty(dte238PRINELIN010F010.Text), getEmptyDate(drwMngItemInfoUpd.FIRSTRECEIVING_DT), dte238PRINELIN010F010.Text))
                                    .setParam("@LASTRECEIVING_DT", clsDB.Enum_dbType.DATE)
                                    .setVal("@LASTRECEIVING_DT", IIf(String.IsNullOrEmpty(dte240PRINELIN010F010.Text), getEmptyDate(drwMngItemInfoUpd.LASTRECEIVING_DT), dte240PRINELIN010F010.Text))
                                    .setParam("@RECIPIENT_CD", clsDB.Enum_dbType.STRING)
                                    .setVal("@RECIPIENT_CD", IIf(String.IsNullOrEmpty(cmb242PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.RECIPIENT_CD), cmb242PRINELIN010F010.Text))
                                    .setParam("@KEEPLCT_CD", clsDB.Enum_dbType.STRING)
                                    .setVal("@KEEPLCT_CD", IIf(String.IsNullOrEmpty(cmb232PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.KEEPLCT_CD), cmb232PRINELIN010F010.Text))
                                    .setParam("@MNGSTATUS_CD", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGSTATUS_CD", IIf(String.IsNullOrEmpty(cmb229PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.MNGSTATUS_CD), cmb229PRINELIN010F010.Text))
                                    .setParam("@REMARKS", clsDB.Enum_dbType.STRING)
                                    .setVal("@REMARKS", IIf(String.IsNullOrEmpty(txt259PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.REMARKS), txt259PRINELIN010F010.Text))
                                    .setParam("@DATE1", clsDB.Enum_dbType.DATE)
                                    .setVal("@DATE1", IIf(String.IsNullOrEmpty(dte225PRINELIN010F010.Text), getEmptyDate(drwMngItemInfoUpd.DATE1), dte225PRINELIN010F010.Text))
                                    .setParam("@DATE2", clsDB.Enum_dbType.DATE)
                                    .setVal("@DATE2", IIf(String.IsNullOrEmpty(dte227PRINELIN010F010.Text), getEmptyDate(drwMngItemInfoUpd.DATE2), dte227PRINELIN010F010.Text))
                                    .setParam("@DOCTOR_CD", clsDB.Enum_dbType.STRING)
                                    .setVal("@DOCTOR_CD", IIf(String.IsNullOrEmpty(cmb235PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.DOCTOR_CD), cmb235PRINELIN010F010.Text))
                                    .setParam("@MNGITEMCMB1", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEMCMB1", IIf(String.IsNullOrEmpty(cmb245PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.MNGITEMCMB1), cmb245PRINELIN010F010.Text))
                                    .setParam("@MNGITEMCMB2", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEMCMB2", IIf(String.IsNullOrEmpty(cmb248PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.MNGITEMCMB2), cmb248PRINELIN010F010.Text))
                                    .setParam("@MNGITEMTEXT1", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEMTEXT1", IIf(String.IsNullOrEmpty(txt251PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.MNGITEMTEXT1), txt251PRINELIN010F010.Text))
                                    .setParam("@MNGITEMTEXT2", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEMTEXT2", IIf(String.IsNullOrEmpty(txt253PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.MNGITEMTEXT2), txt253PRINELIN010F010.Text))
                                    .setParam("@MNGITEMCHK1", clsDB.Enum_dbType.STRING)
                                    ' Check boxes are written whatever their visibility: checked
                                    ' gives "-1" and unchecked gives "0", so a hidden, unchecked
                                    ' box still writes "0".
                                    .setVal("@MNGITEMCHK1", IIf(chk254PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                    .setParam("@MNGITEMCHK2", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEMCHK2", IIf(chk255PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                    .setParam("@MNGITEMCHK3", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEMCHK3", IIf(chk256PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                    .setParam("@MNGITEMCHK4", clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEMCHK4", IIf(chk257PRINELIN010F010.Checked, CStr(-1), CStr(0)))
                                    .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                                    ' Every UPDATE records the signed-in user and the current
                                    ' local time as the last updater.
                                    .setVal("@LASTUPDUSER_CD", _userID)
                                    .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                                    .setVal("@LASTUPD_DT", Now())

                                    'DataTableへ反映（更新者名称とか諸々ＤＢには存在しないもの、再描画を制御できる場合もあるモノは基本ここにて）
                                    'コンボボックストキーの出力型と取得した通り名（ハーモナイズ済み）

                                    If rdo264PRINELIN010F010.Checked Then
                                        ' With rdo264PRINELIN010F010 checked, an empty date box
                                        ' shows as blank in the grid. The database value is still
                                        ' built from the stored date via getEmptyDate.
                                        drwMngItemInfo("DATE1") = IIf(String.IsNullOrEmpty(dte225PRINELIN010F010.Text), "", dte225PRINELIN010F010.Text)
                                        drwMngItemInfo("DATE2") = IIf(String.IsNullOrEmpty(dte227PRINELIN010F010.Text), "", dte227PRINELIN010F010.Text)
                                    Else
                                        ' Otherwise an empty date box shows the stored date as
                                        ' yyyy/MM/dd. A stored DateTime.MinValue is treated as no
                                        ' date and shows as "".
                                        drwMngItemInfo("DATE1") = IIf(String.IsNullOrEmpty(dte225PRINELIN010F010.Text), IIf(drwMngItemInfoUpd.DATE1.Equals(DateTime.MinValue), "", drwMngItemInfoUpd.DATE1.ToString("yyyy/MM/dd")), dte225PRINELIN010F010.Text)
                                        drwMngItemInfo("DATE2") = IIf(String.IsNullOrEmpty(dte227PRINELIN010F010.Text), IIf(drwMngItemInfoUpd.DATE2.Equals(DateTime.MinValue), "", drwMngItemInfoUpd.DATE2.ToString("yyyy/MM/dd")), dte227PRINELIN010F010.Text)
                                    End If
                                    ' The grid's doctor code follows the same blank-keeps-stored
                                    ' rule as the database value.
                                    drwMngItemInfo("DOCTOR_CD") = IIf(String.IsNullOrEmpty(cmb235PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.DOCTOR_CD), cmb235PRINELIN010F010.Text)
                                    ' The name shown is taken from lbl236PRINELIN010F010, not looked
                                    ' up. A blank doctor entry keeps the name already in the row.
                                    drwMngItemInfo("STAFF_NM") = IIf(String.IsNullOrEmpty(cmb235PRINELIN010F010.Text), getEmpty(drwMngItemInfo("STAFF_NM").ToString()), lbl236PRINELIN010F010.Text)
                                    ' The status code in the grid uses the same fallback as
                                    ' @MNGSTATUS_CD.
                                    drwMngItemInfo("MNGSTATUS_CD") = IIf(String.IsNullOrEmpty(cmb229PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.MNGSTATUS_CD), cmb229PRINELIN010F010.Text)

                                    ' Reset for each row so that a status name found for an
                                    ' earlier row is not reused.
                                    strMNGSTATUS_RNM = ""
                                    If cmb229PRINELIN010F010.DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmb229PRINELIN010F010.Text) Then
                                        ' The name is looked up in the combo's own DataTable using
                                        ' the filter built by getWhereMngItemMngStatus from the
                                        ' entered code.
                                        drwArray = CType(cmb229PRINELIN010F010.DataSource, DataTable).Select(
                                                        getWhereMngItemMngStatus(cmb229PRINELIN010F010.Text))
                                        ' If no list entry matches the entered code, the name
                                        ' stays "".
                                        If drwArray.Length > 0 Then
                                            strMNGSTATUS_RNM = drwArray(0)("MNGSTATUS_RNM").ToString()
                                        End If
                                    End If
                                    ' An empty status combo keeps the name already in the grid
                                    ' row. A code with no list match gives an empty name.
                                    drwMngItemInfo("MNGSTATUS_RNM") = IIf(String.IsNullOrEmpty(cmb229PRINELIN010F010.Text), getEmpty(drwMngItemInfo("MNGSTATUS_RNM").ToString()), strMNGSTATUS_RNM)
                                    ' The keep-location code and name are handled exactly like the
                                    ' status code and name above.
                                    drwMngItemInfo("KEEPLCT_CD") = IIf(String.IsNullOrEmpty(cmb232PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.KEEPLCT_CD), cmb232PRINELIN010F010.Text)

                                    strKEEPLCT_RNM = ""
                                    ' The lookup runs only when the combo has a list and a code
                                    ' was entered, using the filter from getWhereKeepLct.
                                    If cmb232PRINELIN010F010.DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmb232PRINELIN010F010.Text) Then
                                        drwArray = CType(cmb232PRINELIN010F010.DataSource, DataTable).Select(
                                                        getWhereKeepLct(cmb232PRINELIN010F010.Text))
                                        If drwArray.Length > 0 Then
                                            strKEEPLCT_RNM = drwArray(0)("KEEPLCT_RNM").ToString()
                                        End If
                                    End If
                                    ' An empty keep-location combo keeps the grid's current name.
                                    ' A code with no list match gives an empty name.
                                    drwMngItemInfo("KEEPLCT_RNM") = IIf(String.IsNullOrEmpty(cmb232PRINELIN010F010.Text), getEmpty(drwMngItemInfo("KEEPLCT_RNM").ToString()), strKEEPLCT_RNM)
                                    ' With rdo264PRINELIN010F010 checked, every visible optional
                                    ' field is copied into the grid even when blank, and a combo
                                    ' name with no lookup match is cleared to DBNull. The other
                                    ' branch copies only non-empty values. Hidden fields are left
                                    ' untouched in both branches.
                                    If rdo264PRINELIN010F010.Checked Then
                                        If cmb245PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCMB1") = cmb245PRINELIN010F010.Text
                                            ' DIV_CD 1 selects the names for the first combo and 2
                                            ' those for the second. Both are filtered by the item
                                            ' code taken from cmb204PRINELIN010F010.
                                            drwArray = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(cmb204PRINELIN010F010.Text) &
                                               "' AND DIV_CD = '" & 1 & "' AND CMB_CD = '" & cmb245PRINELIN010F010.Text & "'")
                                            ' A match gives the display name from CMBCNT_RNM. With
                                            ' no match the name is cleared, so the grid does not
                                            ' show a name belonging to the old code.
                                            If drwArray.Length > 0 Then
                                                drwMngItemInfo("MNGCMB1_RNM") = drwArray(0)("CMBCNT_RNM").ToString()
                                            Else
                                                drwMngItemInfo("MNGCMB1_RNM") = DBNull.Value
                                            End If
                                        End If
                                        ' The second item combo is looked up with DIV_CD 2 and
                                        ' handled the same way as the first.
                                        If cmb248PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCMB2") = cmb248PRINELIN010F010.Text
                                            drwArray = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(cmb204PRINELIN010F010.Text) &
                                               "' AND DIV_CD = '" & 2 & "' AND CMB_CD = '" & cmb248PRINELIN010F010.Text & "'")
                                            If drwArray.Length > 0 Then
                                                drwMngItemInfo("MNGCMB2_RNM") = drwArray(0)("CMBCNT_RNM").ToString()
                                            Else
                                                drwMngItemInfo("MNGCMB2_RNM") = DBNull.Value
                                            End If
                                        End If
                                        ' Text fields and remarks are copied as entered, even when
                                        ' empty, whenever they are visible.
                                        If txt251PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMTEXT1") = txt251PRINELIN010F010.Text
                                        End If
                                        If txt253PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMTEXT2") = txt253PRINELIN010F010.Text
                                        End If
                                        ' Visible check boxes store their Boolean state in the
                                        ' grid in both branches, while the database receives "-1"
                                        ' or "0".
                                        If chk254PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK1") = chk254PRINELIN010F010.Checked
                                        End If
                                        If chk255PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK2") = chk255PRINELIN010F010.Checked
                                        End If
                                        If chk256PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK3") = chk256PRINELIN010F010.Checked
                                        End If
                                        If chk257PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK4") = chk257PRINELIN010F010.Checked
                                        End If
                                        If txt259PRINELIN010F010.Visible Then
                                            drwMngItemInfo("REMARKS") = txt259PRINELIN010F010.Text
                                        End If
                                    Else
                                        ' Here a blank or hidden combo leaves the grid row as it
                                        ' was, and a code with no match in pdtLendCmb also leaves
                                        ' the old name in place.
                                        If cmb245PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(cmb245PRINELIN010F010.Text) Then
                                            drwMngItemInfo("MNGITEMCMB1") = cmb245PRINELIN010F010.Text
                                            drwArray = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(cmb204PRINELIN010F010.Text) &
                                               "' AND DIV_CD = '" & 1 & "' AND CMB_CD = '" & cmb245PRINELIN010F010.Text & "'")
                                            If drwArray.Length > 0 Then
                                                drwMngItemInfo("MNGCMB1_RNM") = drwArray(0)("CMBCNT_RNM").ToString()
                                            End If
                                        End If
                                        If cmb248PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(cmb248PRINELIN010F010.Text) Then
                                            drwMngItemInfo("MNGITEMCMB2") = cmb248PRINELIN010F010.Text
                                            drwArray = pdtLendCmb.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(cmb204PRINELIN010F010.Text) &
                                               "' AND DIV_CD = '" & 2 & "' AND CMB_CD = '" & cmb248PRINELIN010F010.Text & "'")
                                            If drwArray.Length > 0 Then
                                                drwMngItemInfo("MNGCMB2_RNM") = drwArray(0)("CMBCNT_RNM").ToString()
                                            End If
                                        End If
                                        ' A blank text box keeps the grid's existing text rather
                                        ' than clearing it.
                                        If txt251PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(txt251PRINELIN010F010.Text) Then
                                            drwMngItemInfo("MNGITEMTEXT1") = txt251PRINELIN010F010.Text
                                        End If
                                        If txt253PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(txt253PRINELIN010F010.Text) Then
                                            drwMngItemInfo("MNGITEMTEXT2") = txt253PRINELIN010F010.Text
                                        End If
                                        ' Check boxes have no blank state, so a visible box always
                                        ' overwrites the grid value, matching the other branch.
                                        If chk254PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK1") = chk254PRINELIN010F010.Checked
                                        End If
                                        If chk255PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK2") = chk255PRINELIN010F010.Checked
                                        End If
                                        If chk256PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK3") = chk256PRINELIN010F010.Checked
                                        End If
                                        If chk257PRINELIN010F010.Visible Then
                                            drwMngItemInfo("MNGITEMCHK4") = chk257PRINELIN010F010.Checked
                                        End If
                                        ' A blank remarks box keeps the grid's existing remarks in
                                        ' this branch.
                                        If txt259PRINELIN010F010.Visible AndAlso Not String.IsNullOrEmpty(txt259PRINELIN010F010.Text) Then
                                            drwMngItemInfo("REMARKS") = txt259PRINELIN010F010.Text
                                        End If
                                    End If

                                    '-- SQL実行
                                    intRtn = .execNonQuery(False)
                                    ' An UPDATE that touches no rows is reported like a missing
                                    ' record: E0007 is added and the row is marked UpdateError.
                                    ' The grid values set above stay in place until the batch is
                                    ' accepted or rejected.
                                    If intRtn = 0 Then
                                        addPRINELIN_ErrList("E0007", drwMngItemInfo("PATIENT_NO").ToString(), drwMngItemInfo("MNGITEM_CD").ToString(),
                                                drwMngItemInfo("DIV1_RNM").ToString(), drwMngItemInfo("DIV2_RNM").ToString(), {"削除", Nothing})
                                        drwMngItemInfo("UPDATED") = ENUM_UPDATED.UpdateError
                                    Else
                                        ' BYOREKI_NO is spread to related rows only when
                                        ' rdo264PRINELIN010F010 is checked or a value was entered.
                                        ' The value is the entered text, or else built from the
                                        ' stored one.
                                        If rdo264PRINELIN010F010.Checked OrElse Not String.IsNullOrEmpty(txt223PRINELIN010F010.Text) Then
                                            Dim uptBYOREKI_NO As String = IIf(String.IsNullOrEmpty(txt223PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.BYOREKI_NO), txt223PRINELIN010F010.Text)
                                            drwMngItemInfo.Item("BYOREKI_NO") = uptBYOREKI_NO
                                            ' With a volume key, rows matched by
                                            ' getWhereMngItemInfo and by
                                            ' getWhereMngItemInfoVolumeKey for this patient, item
                                            ' and key all get the new value. Without one, the
                                            ' record's serial number is used as the key.
                                            If Not String.IsNullOrEmpty(drwMngItemInfoUpd.VOLUMEKEY) Then
                                                drwArray = dtbMngItemInfo.Select(getWhereMngItemInfo(drwMngItemInfoUpd.PATIENT_NO, drwMngItemInfoUpd.MNGITEM_CD, drwMngItemInfoUpd.VOLUMEKEY))
                                                For Each drwLlst As DataRow In drwArray
                                                    drwLlst.Item("BYOREKI_NO") = uptBYOREKI_NO
                                                Next
                                                drwArray = dtbMngItemInfo.Select(getWhereMngItemInfoVolumeKey(drwMngItemInfoUpd.PATIENT_NO, drwMngItemInfoUpd.MNGITEM_CD, drwMngItemInfoUpd.VOLUMEKEY))
                                                For Each drwLlst As DataRow In drwArray
                                                    drwLlst.Item("BYOREKI_NO") = uptBYOREKI_NO
                                                Next
                                            Else
                                                drwArray = dtbMngItemInfo.Select(getWhereMngItemInfoVolumeKey(drwMngItemInfoUpd.PATIENT_NO, drwMngItemInfoUpd.MNGITEM_CD, drwMngItemInfoUpd.SERIAL_NO))
                                                For Each drwLlst As DataRow In drwArray
                                                    drwLlst.Item("BYOREKI_NO") = uptBYOREKI_NO
                                                Next
                                            End If

                                            ' Applies the same BYOREKI_NO in the database to every
                                            ' record of the patient and item whose group key
                                            ' equals the target's. The group key is VOLUMEKEY, or
                                            ' SERIAL_NO when VOLUMEKEY is null. For example, a
                                            ' target with serial 7 and no volume key selects
                                            ' itself plus any record whose VOLUMEKEY equals 7.
                                            .setSQL("UPDATE " &
                                                        "LTI_MNGITEMINFO " &
                                                        "SET " &
                                                        "BYOREKI_NO = @BYOREKI_NO, " &
                                                        "LASTUPDUSER_CD = @LASTUPDUSER_CD, " &
                                                        "LASTUPD_DT = @LASTUPD_DT " &
                                                        "FROM LTI_MNGITEMINFO MII " &
                                                        "INNER JOIN " &
                                                        "(  SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO  FROM LTI_MNGITEMINFO  WHERE PATIENT_NO = @PATIENT_NO   AND MNGITEM_CD = @MNGITEM_CD   AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END = " &
                                                              "  (   SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END   " &
                                                              "FROM LTI_MNGITEMINFO   WHERE PATIENT_NO = @PATIENT_NO    AND MNGITEM_CD = @MNGITEM_CD    AND SERIAL_NO = @SERIAL_NO  ) ) SEL " &
                                                        "ON " &
                                                          "MII.PATIENT_NO = SEL.PATIENT_NO " &
                                                          "AND MII.MNGITEM_CD = SEL.MNGITEM_CD " &
                                                          "AND MII.SERIAL_NO = SEL.SERIAL_NO", False)

                                            ' The keys come from the locked record. The inner
                                            ' subquery uses @SERIAL_NO to find the target's group
                                            ' key.
                                            .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                                            .setVal("@PATIENT_NO", drwMngItemInfoUpd.PATIENT_NO)
                                            .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                                            .setVal("@MNGITEM_CD", drwMngItemInfoUpd.MNGITEM_CD)
                                            .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                                            .setVal("@SERIAL_NO", drwMngItemInfoUpd.SERIAL_NO.ToString())
                                            .setParam("@BYOREKI_NO", clsDB.Enum_dbType.STRING)
                                            .setVal("@BYOREKI_NO", IIf(String.IsNullOrEmpty(txt223PRINELIN010F010.Text), getEmpty(drwMngItemInfoUpd.BYOREKI_NO), txt223PRINELIN010F010.Text))
                                            .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                                            .setVal("@LASTUPDUSER_CD", _userID)
                                            .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                                            .setVal("@LASTUPD_DT", Now())

                                            ' The count from this group update is stored but not
                                            ' checked, so it never adds an error entry.
                                            intRtn = .execNonQuery(False)
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        '-- トランザクション終了（コミット）
                        .ctlTran(1, False)

                        '<%<UPDATE_DATATABLE>=---
                        dtbMngItemInfo.AcceptChanges()

                        'エラー出力
                        If getPRINELIN_ErrCount() > 0 Then
                            ' Errors are shown only after the commit, so rows that succeeded stay
                            ' saved even when others failed.
                            nextPRINELIN_ErrForm()
                        End If

                        ' Reached only after the commit and the error display, which makes this
                        ' the success result.
                        blnRtn = True

                    Catch objExp As SqlException
                        ' Restores the grid to the baseline accepted at the start, including the
                        ' UPDATED flags, so the rows can be tried again.
                        dtbMngItemInfo.RejectChanges()

                        ' Rolls back only while the transaction is still open. statTran guards
                        ' against an exception raised before ctlTran(0) took effect.
                        If cdb.statTran Then
                            .ctlTran(2, False)
                        End If

                        ' ErrorProc reports the database error, and blnRtn stays False, so the
                        ' caller gets False instead of an exception.
                        ErrorProc(objExp, True)

                    Catch exp As Exception
                        ' Other exceptions first undo the grid and the transaction in the same way
                        ' as the SqlException path.
                        dtbMngItemInfo.RejectChanges()

                        If cdb.statTran Then
                            .ctlTran(2, False)
                        End If

                        ' Rethrows with the original stack after cleanup, so the caller decides
                        ' how to report the failure.
                        Throw

                    Finally
                        ' Runs on every exit from the inner Try and drops the last record list
                        ' read.
                        aryMngItemInfoUpdData = Nothing

                    End Try
                End With
            End Using

        Catch objEx As Exception
            ' Any exception that leaves the inner handler, or that is raised while creating the
            ' database object, is passed on unchanged.
            Throw
        End Try

        ' True only after a committed pass; False after a handled SqlException.
        Return blnRtn

    End Function

End Class

' Sets up the receiving part of the screen and writes receipt data for the rows selected in the
' grid dgv420. setControlStyleRcv enables or disables the edit controls from the grid's contents
' and the chkUpdated result. It also chooses between the single-item panel grp421 and the
' multi-item panel grp460 by counting distinct MNGITEM_CD values in the grid. rcvMngItemInfo reads
' grp421.Enabled to route the save to rcvMngItemInfo_Single or rcvMngItemInfo_Multi, so
' setControlStyleRcv must have run for the current grid contents before saving.
' rcvMngItemInfo_Multi locks and updates each pending LTI_MNGITEMINFO row inside one transaction,
' flags each grid row in its UPDATED column, and collects per-row errors to show after the commit.
Option Strict Off
Option Explicit On

Imports XCM

Partial Public Class PRINELIN010F010
    Inherits PRINELIN.PRINELIN000F010

    ''' <summary>
    ''' Works in three stages: it enables or disables controls from the grid state, then picks the
    ''' single or multi panel from the distinct item codes, then calls setRcvRequiredControl once
    ''' the panel is settled.
    ''' </summary>
    Private Sub setControlStyleRcv()
        log(clsSysMst.logLevel.logDBG, _
        "setControlStyleRcv", "（受領）コントロールスタイル設定")

        Try

            ' cmb403 follows chk402 only as a starting point; when the grid has rows, both are
            ' disabled below whatever the checkbox says, so this result stands only for an empty
            ' grid.
            If chk402PRINELIN010F010.Checked = True Then
                cmb403PRINELIN010F010.Enabled = True
            Else
                cmb403PRINELIN010F010.Enabled = False
            End If

            ' The Nothing test comes before Count, so a grid without a Rows collection falls into
            ' the empty-grid branch.
            If dgv420PRINELIN010F010.Rows IsNot Nothing AndAlso dgv420PRINELIN010F010.Rows.Count > _
                0 Then

                ' Once rows are loaded, rdo489 and rdo490 are locked; rcvMngItemInfo_Multi reads
                ' rdo489 to decide whether FIRSTRECEIVING_DT is written, so that choice stays
                ' fixed for the loaded rows.
                rdo489PRINELIN010F010.Enabled = False
                rdo490PRINELIN010F010.Enabled = False

                ' When chkUpdated returns True for the selected and updated columns, the edit
                ' inputs are locked and the group rdo480 to btn493 is enabled; otherwise it is the
                ' reverse. btn414 is enabled in both cases.
                If chkUpdated( _
                    dgv420PRINELIN010F010 _
                    , COL_RECV_SELECTED _
                    , COL_RECV_UPDATED) = True Then
                    chk402PRINELIN010F010.Enabled = False
                    cmb403PRINELIN010F010.Enabled = False
                    btn410PRINELIN010F010.Enabled = False
                    btn411PRINELIN010F010.Enabled = False
                    btn412PRINELIN010F010.Enabled = False
                    btn413PRINELIN010F010.Enabled = False
                    btn414PRINELIN010F010.Enabled = True
                    txt423PRINELIN010F010.Enabled = False
                    dte425PRINELIN010F010.Enabled = False
                    dte427PRINELIN010F010.Enabled = False
                    cmb429PRINELIN010F010.Enabled = False
                    cmb432PRINELIN010F010.Enabled = False
                    cmb435PRINELIN010F010.Enabled = False
                    txt438PRINELIN010F010.Enabled = False
                    txt440PRINELIN010F010.Enabled = False
                    btn441PRINELIN010F010.Enabled = False
                    cmb442PRINELIN010F010.Enabled = False
                    chk444PRINELIN010F010.Enabled = False
                    chk445PRINELIN010F010.Enabled = False
                    chk446PRINELIN010F010.Enabled = False
                    chk447PRINELIN010F010.Enabled = False
                    cmb449PRINELIN010F010.Enabled = False
                    dte452PRINELIN010F010.Enabled = False
                    btn455PRINELIN010F010.Enabled = False
                    cmb456PRINELIN010F010.Enabled = False
                    txt459PRINELIN010F010.Enabled = False
                    dte462PRINELIN010F010.Enabled = False
                    btn463PRINELIN010F010.Enabled = False
                    cmb464PRINELIN010F010.Enabled = False
                    rdo474PRINELIN010F010.Enabled = False
                    rdo475PRINELIN010F010.Enabled = False
                    btn476PRINELIN010F010.Enabled = False
                    rdo480PRINELIN010F010.Enabled = True
                    rdo481PRINELIN010F010.Enabled = True
                    btn482PRINELIN010F010.Enabled = True
                    btn483PRINELIN010F010.Enabled = True
                    rdo486PRINELIN010F010.Enabled = True
                    rdo487PRINELIN010F010.Enabled = True
                    btn493PRINELIN010F010.Enabled = True
                Else
                    chk402PRINELIN010F010.Enabled = False
                    cmb403PRINELIN010F010.Enabled = False
                    btn410PRINELIN010F010.Enabled = True
                    btn411PRINELIN010F010.Enabled = True
                    btn412PRINELIN010F010.Enabled = True
                    btn413PRINELIN010F010.Enabled = True
                    btn414PRINELIN010F010.Enabled = True
                    txt423PRINELIN010F010.Enabled = True
                    dte425PRINELIN010F010.Enabled = True
                    dte427PRINELIN010F010.Enabled = True
                    cmb429PRINELIN010F010.Enabled = True
                    cmb432PRINELIN010F010.Enabled = True
                    cmb435PRINELIN010F010.Enabled = True
                    txt438PRINELIN010F010.Enabled = True
                    txt440PRINELIN010F010.Enabled = True
                    btn441PRINELIN010F010.Enabled = True
                    cmb442PRINELIN010F010.Enabled = True
                    chk444PRINELIN010F010.Enabled = True
                    chk445PRINELIN010F010.Enabled = True
                    chk446PRINELIN010F010.Enabled = True
                    chk447PRINELIN010F010.Enabled = True
                    cmb449PRINELIN010F010.Enabled = True
                    dte452PRINELIN010F010.Enabled = True
                    btn455PRINELIN010F010.Enabled = True
                    cmb456PRINELIN010F010.Enabled = True
                    txt459PRINELIN010F010.Enabled = True
                    dte462PRINELIN010F010.Enabled = True
                    btn463PRINELIN010F010.Enabled = True
                    cmb464PRINELIN010F010.Enabled = True
                    rdo474PRINELIN010F010.Enabled = True
                    rdo475PRINELIN010F010.Enabled = True
                    btn476PRINELIN010F010.Enabled = True
                    rdo480PRINELIN010F010.Enabled = False
                    rdo481PRINELIN010F010.Enabled = False
                    btn482PRINELIN010F010.Enabled = False
                    btn483PRINELIN010F010.Enabled = False
                    rdo486PRINELIN010F010.Enabled = False
                    rdo487PRINELIN010F010.Enabled = False
                    btn493PRINELIN010F010.Enabled = False
                End If

            Else
                ' With an empty grid, only rdo489 and rdo490 are enabled among the controls
                ' handled here; btn414 is also disabled, unlike in both branches above.
                rdo489PRINELIN010F010.Enabled = True
                rdo490PRINELIN010F010.Enabled = True

                btn410PRINELIN010F010.Enabled = False
                btn411PRINELIN010F010.Enabled = False
                btn412PRINELIN010F010.Enabled = False
                btn413PRINELIN010F010.Enabled = False
                btn414PRINELIN010F010.Enabled = False
                txt423PRINELIN010F010.Enabled = False
                dte425PRINELIN010F010.Enabled = False
                dte427PRINELIN010F010.Enabled = False
                cmb429PRINELIN010F010.Enabled = False
                cmb432PRINELIN010F010.Enabled = False
                cmb435PRINELIN010F010.Enabled = False
                txt438PRINELIN010F010.Enabled = False
                txt440PRINELIN010F010.Enabled = False
                btn441PRINELIN010F010.Enabled = False
                cmb442PRINELIN010F010.Enabled = False
                chk444PRINELIN010F010.Enabled = False
                chk445PRINELIN010F010.Enabled = False
                chk446PRINELIN010F010.Enabled = False
                chk447PRINELIN010F010.Enabled = False
                cmb449PRINELIN010F010.Enabled = False
                dte452PRINELIN010F010.Enabled = False
                btn455PRINELIN010F010.Enabled = False
                cmb456PRINELIN010F010.Enabled = False
                txt459PRINELIN010F010.Enabled = False
                dte462PRINELIN010F010.Enabled = False
                btn463PRINELIN010F010.Enabled = False
                cmb464PRINELIN010F010.Enabled = False
                rdo474PRINELIN010F010.Enabled = False
                rdo475PRINELIN010F010.Enabled = False
                btn476PRINELIN010F010.Enabled = False
                rdo480PRINELIN010F010.Enabled = False
                rdo481PRINELIN010F010.Enabled = False
                btn482PRINELIN010F010.Enabled = False
                btn483PRINELIN010F010.Enabled = False
                rdo486PRINELIN010F010.Enabled = False
                rdo487PRINELIN010F010.Enabled = False
                btn493PRINELIN010F010.Enabled = False
            End If

            ' Declared As Object, so Contains and count are late-bound under Option Strict Off.
            ' The table serves as a set of distinct item codes; the short names stored as values
            ' are not read later in this method.
            Dim hashList As Object = _
                New Hashtable

            ' strMngitemCd starts as the combo text, so an empty grid looks up the combo's item.
            ' Otherwise it becomes each newly seen code: for codes A, A, B it ends as B, though
            ' the multi branch does not use it; for A, A it ends as A.
            Dim strMngitemCd As String = cmb403PRINELIN010F010.Text
            Dim row As DataGridViewRow
            For Each row In dgv420PRINELIN010F010.Rows
                If hashList.Contains(row.Cells(COL_RECV_MNGITEM_CD).Value) = False Then
                    strMngitemCd = row.Cells(COL_RECV_MNGITEM_CD).Value
                    hashList( _
                        row.Cells(COL_RECV_MNGITEM_CD).Value) = _
                        row.Cells(COL_RECV_MNGITEM_RNM).Value
                    ' The scan stops at the second distinct code because only the difference
                    ' between one code and more than one matters below.
                    If hashList.count >= 2 Then
                        Exit For
                    End If
                End If

            Next

            If hashList.count >= 2 Then
                grp421PRINELIN010F010.Enabled = False
                grp421PRINELIN010F010.Visible = False
                grp460PRINELIN010F010.Enabled = True
                grp460PRINELIN010F010.Visible = True
                ' The grid grows by DGV_HIGH over its base height pDgv420Height to use the space
                ' freed by hiding grp421. The single branch resets it to the base height, so
                ' repeated calls never add up.
                dgv420PRINELIN010F010.Height = _
                    Me.pDgv420Height + Me.DGV_HIGH
                lbl472PRINELIN010F010.Visible = False
                grp473PRINELIN010F010.Visible = False
            Else


                Dim dr As DataRow
                ' The first pdtMngItem row whose MNGITEM_CD matches as a string supplies the
                ' per-item settings through setRcv_MngItem_UpdItem. If no row matches, that call
                ' is skipped and the earlier settings stay in place.
                For Each dr In pdtMngItem.Rows
                    If String.Equals(dr("MNGITEM_CD").ToString, strMngitemCd) = True Then
                        setRcv_MngItem_UpdItem(dr)
                        Exit For
                    End If
                Next
                grp421PRINELIN010F010.Enabled = True
                grp421PRINELIN010F010.Visible = True
                grp460PRINELIN010F010.Enabled = False
                grp460PRINELIN010F010.Visible = False
                dgv420PRINELIN010F010.Height = Me.pDgv420Height
                lbl472PRINELIN010F010.Visible = True
                grp473PRINELIN010F010.Visible = True
            End If
            ' Runs after the panel has been chosen in both branches.
            setRcvRequiredControl()
            hashList = Nothing

        Catch ex As Exception

            Throw

        End Try

    End Sub
    ''' <summary>
    ''' Returns whatever the chosen routine returns, and rethrows any exception unchanged.
    ''' </summary>
    Private Function rcvMngItemInfo() As Boolean
        log(clsSysMst.logLevel.logDBG, _
          "rcvMngItemInfo", "（受領）管理物情報更新処理")

        Dim bRtn As Boolean = False

        Try

            ' grp421.Enabled is set by setControlStyleRcv from the number of distinct item codes,
            ' so this test picks the single-item or multi-item save.
            If grp421PRINELIN010F010.Enabled = True Then
                bRtn = rcvMngItemInfo_Single()
            Else
                bRtn = rcvMngItemInfo_Multi()
            End If


        Catch ex As Exception

            Throw

        End Try

        Return bRtn

    End Function

    ''' <summary>
    ''' Returns True once all rows have been processed and the transaction has ended, even if E0007
    ''' errors were recorded for some rows. Returns False after a SqlException handled by ErrorProc.
    ''' </summary>
    Private Function rcvMngItemInfo_Multi() As Boolean

        log(clsSysMst.logLevel.logDBG, _
         "rcvMngItemInfo_Multi", "（受領）管理物情報更新処理（管理物複数用）")

        Dim rslt As Integer = 0
        Dim bRtn As Boolean = False
        Dim arL As ArrayList

        Try

            ' The Using block disposes clsDB on every exit path, including the rethrows below.
            Using cDB As clsDB = New clsDB(clsSysMst.ctlConfigData, False)

                Dim dt As DataTable
                ' The grid's DataSource must be a DataTable. The rows edited below belong to the
                ' grid itself, so new values show in the grid directly.
                dt = _
                    CType(Me.dgv420PRINELIN010F010.DataSource, DataTable)

                ' Sets the baseline: RejectChanges in the handlers restores the table to this
                ' point, undoing every UPDATED flag and copied value of this run.
                dt.AcceptChanges()

                With cDB

                    ' ctlTran(0) is called before the loop, ctlTran(1) after all rows, and
                    ' ctlTran(2) on failure while statTran is True. Every row's update therefore
                    ' sits in one transaction, and one SqlException discards them all.
                    .ctlTran(0, False)

                    Try
                        ' Only rows whose SELECTED converts to -1 and whose UPDATED converts to 0
                        ' are written. Rows already marked by an earlier run have a nonzero
                        ' UPDATED and are skipped, so a second save does not write them again.
                        For Each dr As DataRow In dt.Rows
                            If CType(dr("SELECTED").ToString, Integer) = -1 AndAlso _
                                CType(dr("UPDATED").ToString, Integer) = 0 _
                                Then

                                Dim dt21 As datPRINELIN010F010_MNGITEMINFO

                                ' The row is flagged Updated up front; each failure branch below
                                ' overwrites the flag with UpdateError.
                                dr("UPDATED") = _
                                    ENUM_UPDATED.Updated

                                arL = New ArrayList()
                                dt21 = Nothing

                                ' With UPDLOCK and ROWLOCK, SQL Server holds an update lock on the
                                ' row until the transaction ends, so the row cannot change between
                                ' this read and the UPDATE. NOWAIT makes a row locked elsewhere
                                ' raise an error at once instead of waiting. That error reaches
                                ' the SqlException handler and rolls back the whole run.
                                .setSQL("SELECT MII.PATIENT_NO, MII.MNGITEM_CD, MII.SERIAL_NO, " & _
                                        "MII.BYOREKI_NO, MII.DIV1_CD, MII.DIV2_CD, " & _
                                        " MII.FIRSTRECEIVING_DT, MII.LASTRECEIVING_DT, " & _
                                        "MII.RECIPIENT_CD, MII.KEEPLCT_CD, MII.MNGSTATUS_CD, " & _
                                        "MII.REMARKS, " & _
                                        " MII.DATE1, MII.DATE2, MII.DOCTOR_CD, " & _
                                        "MII.MNGITEMCMB1, MII.MNGITEMCMB2, " & _
                                        " MII.MNGITEMTEXT1, MII.MNGITEMTEXT2, " & _
                                        "MII.MNGITEMCHK1, MII.MNGITEMCHK2, MII.MNGITEMCHK3, " & _
                                        " MII.MNGITEMCHK4, MII.VOLUMEKEY, MII.LASTUPDUSER_CD, " & _
                                        "MII.LASTUPD_DT FROM LTI_MNGITEMINFO AS MII " & _
                                        " WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                        " WHERE PATIENT_NO = @PATIENT_NO " & _
                                        "  AND MNGITEM_CD = @MNGITEM_CD " & _
                                        "  AND SERIAL_NO = @SERIAL_NO", False)
                                .setParam("@MNGITEM_CD", 5)
                                .setVal("@MNGITEM_CD", dr("MNGITEM_CD").ToString)
                                .setParam("@PATIENT_NO", 5)
                                .setVal("@PATIENT_NO", dr("PATIENT_NO").ToString)
                                .setParam("@SERIAL_NO", 0)
                                .setVal("@SERIAL_NO", dr("SERIAL_NO").ToString)

                                ' The count returned here drives the existence check. A result
                                ' below one means the row is gone from LTI_MNGITEMINFO since the
                                ' grid was loaded.
                                rslt = .execQuery(GetType(datPRINELIN010F010_MNGITEMINFO), arL, False)

                                'レコード存在チェック
                                If rslt < 1 Then
                                    'すでに削除されている

                                    'ワーニングメッセージの設定
                                    addPRINELIN_ErrList( _
                                                    "E0007" _
                                                , dr("PATIENT_NO").ToString _
                                                , dr("MNGITEM_CD").ToString _
                                                , dr("DIV1_RNM").ToString _
                                                , dr("DIV2_RNM").ToString _
                                                , "削除", Nothing)

                                    'データセット： 更新フラグ
                                    dr("UPDATED") = _
                                        ENUM_UPDATED.UpdateError

                                Else
                                    ' Only the first fetched row is used. Its key values, not the
                                    ' grid's strings, feed the UPDATE below.
                                    dt21 = CType(arL(0), datPRINELIN010F010_MNGITEMINFO)

                                    ' With rdo489 checked, FIRSTRECEIVING_DT is also overwritten
                                    ' with the same date as LASTRECEIVING_DT; otherwise only the
                                    ' last receiving date moves.
                                    If rdo489PRINELIN010F010.Checked Then
                                        .setSQL("UPDATE LTI_MNGITEMINFO SET  " & _
                                                "FIRSTRECEIVING_DT =@FIRSTRECEIVING_DT,  " & _
                                                " LASTRECEIVING_DT =@LASTRECEIVING_DT,  " & _
                                                " RECIPIENT_CD =@RECIPIENT_CD,  " & _
                                               " KEEPLCT_CD =@KEEPLCT_CD,  " & _
                                               " MNGSTATUS_CD =@MNGSTATUS_CD,  " & _
                                               " LASTUPDUSER_CD =@LASTUPDUSER_CD,  " & _
                                               " LASTUPD_DT = @LASTUPD_DT" & _
                                               " WHERE PATIENT_NO = @PATIENT_NO " & _
                                               "  AND MNGITEM_CD = @MNGITEM_CD " & _
                                                "  AND SERIAL_NO = @SERIAL_NO", False)

                                    Else
                                        .setSQL("UPDATE LTI_MNGITEMINFO SET  " & _
                                                "LASTRECEIVING_DT =@LASTRECEIVING_DT,  " & _
                                                " RECIPIENT_CD =@RECIPIENT_CD,  " & _
                                                " KEEPLCT_CD =@KEEPLCT_CD,  " & _
                                                " MNGSTATUS_CD =@MNGSTATUS_CD,  " & _
                                                " LASTUPDUSER_CD =@LASTUPDUSER_CD,  " & _
                                                " LASTUPD_DT = @LASTUPD_DT" & _
                                                " WHERE PATIENT_NO = @PATIENT_NO " & _
                                                "  AND MNGITEM_CD = @MNGITEM_CD " & _
                                                "  AND SERIAL_NO = @SERIAL_NO", False)

                                    End If

                                    'パラメタ設定
                                    .setParam("@PATIENT_NO", 5)
                                    .setVal("@PATIENT_NO", dt21.PATIENT_NO)
                                    .setParam("@MNGITEM_CD", 5)
                                    .setVal("@MNGITEM_CD", dt21.MNGITEM_CD)
                                    .setParam("@SERIAL_NO", 0)
                                    .setVal("@SERIAL_NO", dt21.SERIAL_NO.ToString)
                                    ' The FIRSTRECEIVING_DT parameter is added only when the SQL
                                    ' text containing it was chosen. Both tests read the same
                                    ' radio button, which is locked while rows are loaded, so they
                                    ' agree.
                                    If rdo489PRINELIN010F010.Checked Then
                                        .setParam("@FIRSTRECEIVING_DT", 2)
                                        .setVal("@FIRSTRECEIVING_DT", dte462PRINELIN010F010.Text)
                                    End If
                                    .setParam("@LASTRECEIVING_DT", 2)
                                    .setVal("@LASTRECEIVING_DT", dte462PRINELIN010F010.Text)
                                    .setParam("@RECIPIENT_CD", 5)
                                    .setVal("@RECIPIENT_CD", cmb464PRINELIN010F010.Text)

                                    .setParam("@KEEPLCT_CD", 5)
                                    ' Keep location and status come from each row's own item code,
                                    ' so rows with different items can get different values in one
                                    ' run.
                                    .setVal("@KEEPLCT_CD", GetRcvKeepLctCd(dr("MNGITEM_CD").ToString()))
                                    .setParam("@MNGSTATUS_CD", 5)
                                    .setVal("@MNGSTATUS_CD", GetRcvMngStatusCd(dr("MNGITEM_CD").ToString()))

                                    .setParam("@LASTUPDUSER_CD", 5)
                                    .setVal("@LASTUPDUSER_CD", Me._userID)
                                    .setParam("@LASTUPD_DT", 2)
                                    ' The last-update time is the client clock, not the database
                                    ' server's.
                                    .setVal("@LASTUPD_DT", Now())
                                    ' The grid row is updated before the UPDATE runs. If the
                                    ' UPDATE matches nothing, the row keeps these values but is
                                    ' flagged UpdateError. After a SqlException, RejectChanges
                                    ' undoes them.
                                    dr("MNGSTATUS_CD") = GetRcvMngStatusCd(dr("MNGITEM_CD").ToString())
                                    dr("MNGSTATUS_RNM") = GetRcvMngStatusRnm(dr("MNGITEM_CD").ToString())
                                    dr("KEEPLCT_CD") = GetRcvKeepLctCd(dr("MNGITEM_CD").ToString())
                                    dr("KEEPLCT_RNM") = GetRcvKeepLctRnm(dr("MNGITEM_CD").ToString())
                                    If rdo489PRINELIN010F010.Checked Then
                                        dr("FIRSTRECEIVING_DT") = CType(dte462PRINELIN010F010.Text, String)
                                    End If
                                    dr("LASTRECEIVING_DT") = CType(dte462PRINELIN010F010.Text, String)

                                    dr("RSF_STAFF_CD") = cmb464PRINELIN010F010.Text
                                    dr("RSF_STAFF_NM") = lbl465PRINELIN010F010.Text


                                    ' A count of 0 means no row matched the keys, so the row was
                                    ' removed between the locked SELECT and this UPDATE.
                                    rslt = .execNonQuery(False)
                                    'レコード存在チェック
                                    If rslt = 0 Then
                                        'すでに削除されている

                                        'ワーニングメッセージの設定
                                        addPRINELIN_ErrList( _
                                                        "E0007" _
                                                    , dr("PATIENT_NO").ToString _
                                                    , dr("MNGITEM_CD").ToString _
                                                    , dr("DIV1_RNM").ToString _
                                                    , dr("DIV2_RNM").ToString _
                                                    , "削除", Nothing)
                                        'データセット： 更新フラグ
                                        dr("UPDATED") = _
                                            ENUM_UPDATED.UpdateError
                                    Else


                                    End If

                                End If
                            Else

                            End If

                        Next

                        ' The commit covers every row that succeeded; rows flagged UpdateError do
                        ' not stop it.
                        .ctlTran(1, False)

                        ' Makes this run's flags and copied values the new baseline, so a later
                        ' RejectChanges cannot undo committed rows.
                        dt.AcceptChanges()

                        ' Errors collected in the loop are shown only after the commit has
                        ' finished.
                        If Me.getPRINELIN_ErrCount > 0 Then
                            nextPRINELIN_ErrForm()
                        End If

                        ' Reached only when no exception was raised, so the caller gets True even
                        ' if some rows carry UpdateError.
                        bRtn = True

                    Catch ex As SqlClient.SqlException

                        ' Restores the whole table to the baseline from the first AcceptChanges.
                        ' The flags set in the loop vanish, so those rows stay pending and can be
                        ' saved again.
                        dt.RejectChanges()

                        ' The statTran test makes sure ctlTran(2) is called only while a
                        ' transaction is open.
                        If cDB.statTran = True Then
                            .ctlTran(2, False)
                        End If

                        ' SqlExceptions are handled here and not rethrown; bRtn stays False.
                        ErrorProc(ex, True)

                    Catch ex As Exception

                        ' Same rollback as for a SqlException, but this exception is rethrown to
                        ' the caller afterwards.
                        dt.RejectChanges()

                        If cDB.statTran = True Then
                            .ctlTran(2, False)
                        End If

                        Throw

                    Finally

                        ' arL is also replaced with a new list for each processed row, so no
                        ' results carry over from one row to the next.
                        arL = Nothing

                    End Try

                End With

            End Using

        Catch ex As Exception

            Throw

        End Try

        ' False unless the inner Try reached the end of the loop and the commit.
        Return bRtn

    End Function
End Class

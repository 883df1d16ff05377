' Provides the Enter-key and print handling for the management item definition master form.
' Pressing Enter on the grid copies the current row into the input area through setInput, stores
' the resulting cmb002 text in m_preMngItemCd and moves focus to that combo. Printing reads every
' definition through getAllMngItemDefinition. It then deletes this host's rows in
' LTW_MNGITEM_DEFINITION_WORK and re-inserts the fetched rows in one transaction. After a commit
' it hands off to the base printProc.
Imports LMS.clsGrid
Imports XSP
Imports XCM
''' <summary>
'''　[LMS110F] マスタ管理
'''  ［管理項目定義］
''' </summary>
Partial Public Class LMS110F010
    Inherits LMS000F010

#Region "Val"

#End Region
#Region "End"

#Region "エリアEnter"
    ''' <summary>
    ''''   [Enter] エリア Enterイベント
    ''' </summary>
    ''' <returns>True; 成功 False;失敗</returns>
    ''' <remarks></remarks>
    Public Overrides Function EnterProc() As Boolean
        ' Logged at debug level, so it appears only when the system log level includes debug
        ' output.
        Call log(clsSysMst.logLevel.logDBG, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")
        Try
            ' Only the definition grid gets special handling; Enter on any other control keeps the
            ' behaviour of the base form.
            If Me.ActiveControl.Name = dgv140LMS110F010.Name Then
                ' With no current cell, or a header position (index -1), there is no data row to
                ' load, so Enter falls back to the base behaviour.
                If (Me.dgv140LMS110F010.CurrentCell Is Nothing _
                    OrElse Me.dgv140LMS110F010.CurrentCell.ColumnIndex < 0 _
                    OrElse Me.dgv140LMS110F010.CurrentCell.RowIndex < 0) Then
                    Return MyBase.EnterProc()
                End If
                ' The grid must be bound to a DataTable or DataView, because DataBoundItem is cast
                ' to DataRowView and its underlying DataRow goes to setInput.
                Call setInput(CType(Me.dgv140LMS110F010.CurrentRow.DataBoundItem, System.Data.DataRowView).Row)
                ' Stores the code that cmb002 shows after setInput in the form-level
                ' m_preMngItemCd, so the value loaded from the grid stays available to other
                ' members of the class.
                Me.m_preMngItemCd = Me.cmb002LMS110F010.Text
                ' Focus moves to the code combo so editing continues there. Returning True tells
                ' the caller that Enter was handled here.
                Me.cmb002LMS110F010.Select()
                Return True
            Else
                Return MyBase.EnterProc()
            End If
        Catch ex As Exception
            ' Rethrows with the original stack trace; this method does no error recovery of its
            ' own.
            Throw
        End Try

    End Function

#End Region
#End Region

#Region "印刷"
    ''' <summary>
    ''' 印刷
    ''' </summary>
    ''' <param name="prPrintFlg" >    [IN] Boolean</param>
    ''' <returns>True; 成功 False;失敗</returns>
    ''' <remarks></remarks>
    Protected Overrides Function printProc(ByVal prRepid As clsReportMastFunc.Enum_ReportId, ByVal prPrintFlg As Boolean) As Boolean
        ' Logged at normal level, unlike the debug-level Enter log.
        Call log(clsSysMst.logLevel.logNML, "printProc", "プレビュー及び印刷の実行（オーバーライド） START")
        Try
            ' The Using block disposes the connection on every exit path, including the early
            ' return and exceptions.
            Using con As New clsDB(clsSysMst.ctlConfigData, False)
                '管理項目定義マスタからデータを抽出
                Dim tDt As DataTable = getAllMngItemDefinition(con)

                ' Showing I0001 ends processing: the work table is not cleared and the
                ' base print does not run.
                If tDt.Rows.Count = 0 Then
                    '対象データが無い場合、【I0001】を表示
                    Call showMsg("I0001")
                    ' The caller receives False and no preview or print runs.
                    Return False
                End If

                ' Every statement in the With block runs on the same connection, so the delete and
                ' all inserts share one transaction.
                With con
                    ' The inner Try scopes the transaction, so a failure anywhere in the delete or
                    ' insert loop undoes both.
                    Try
                        'トランザクション開始
                        .ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                        '============================
                        ' ワークテーブルの全データを削除
                        '============================
                        .setSQL(" DELETE FROM LTW_MNGITEM_DEFINITION_WORK WHERE HOST_NM=@HOST_NM", False)
                        ' The delete is limited to CST_HOST_NM, so rows that other hosts wrote to
                        ' the shared work table are untouched.
                        .setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                        .setVal("@HOST_NM", clsConst.CST_HOST_NM)

                        ' 削除SQL実行
                        .execNonQuery(False)

                        '==================================================================================================================
                        '取得したデータをワークテーブルに登録
                        '==================================================================================================================
                        .setSQL(" INSERT INTO LTW_MNGITEM_DEFINITION_WORK(HOST_NM,PRT_ID,SORTKEY1,MNGITEM_NM,PRE_NM,UNIT_NM,DATATYPE_NM,COPYSTOP_NM,IMPSTOP_NM,BYOREKI_NM,DIV1_NM,DIV2_NM,FIRSTRECEIVING_DT,RECIPIENT_NM,KEEPLCT_NM,MNGSTATUS_NM,REMARKS,DATE1,DATE2,DOCTOR_NM,MNGITEMCMB1,MNGITEMCMB2,MNGITEMTEXT1,MNGITEMTEXT2,MNGITEMCHK1,MNGITEMCHK2,MNGITEMCHK3,MNGITEMCHK4 " &
                            ",LASTUPDUSER_CD " &
                            ",LASTUPD_DT" &
                            ") VALUES (@HOST_NM,@PRT_ID,@SORTKEY1,@MNGITEM_NM,@PRE_NM,@UNIT_NM,@DATATYPE_NM,@COPYSTOP_NM,@IMPSTOP_NM,@BYOREKI_NM,@DIV1_NM,@DIV2_NM,@FIRSTRECEIVING,@RECIPIENT_NM,@KEEPLCT_NM,@MNGSTATUS_NM,@REMARKS,@DATE1,@DATE2,@DOCTOR,@MNGITEMCMB1,@MNGITEMCMB2,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1,@MNGITEMCHK2,@MNGITEMCHK3,@MNGITEMCHK4 " &
                            ",@LASTUPDUSER_CD " &
                            ",@LASTUPD_DT" &
                            ")", False)
                        ' Parameters are declared once before the loop, and only their values are
                        ' replaced for each row. The placeholders @FIRSTRECEIVING and @DOCTOR feed
                        ' the columns FIRSTRECEIVING_DT and DOCTOR_NM.
                        .setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@PRT_ID", clsDB.Enum_dbType.STRING)
                        .setParam("@SORTKEY1", clsDB.Enum_dbType.INTEGER)
                        .setParam("@MNGITEM_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@PRE_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@UNIT_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@DATATYPE_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@COPYSTOP_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@IMPSTOP_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@BYOREKI_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@DIV1_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@DIV2_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@FIRSTRECEIVING", clsDB.Enum_dbType.STRING)
                        .setParam("@RECIPIENT_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@KEEPLCT_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGSTATUS_NM", clsDB.Enum_dbType.STRING)
                        .setParam("@REMARKS", clsDB.Enum_dbType.STRING)
                        .setParam("@DATE1", clsDB.Enum_dbType.STRING)
                        .setParam("@DATE2", clsDB.Enum_dbType.STRING)
                        .setParam("@DOCTOR", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMCMB1", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMCMB2", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMTEXT1", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMTEXT2", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMCHK1", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMCHK2", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMCHK3", clsDB.Enum_dbType.STRING)
                        .setParam("@MNGITEMCHK4", clsDB.Enum_dbType.STRING)
                        .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                        ' LASTUPD_DT is the only DATE parameter; every other value except SORTKEY1
                        ' is passed as a string.
                        .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                        ' The loop runs at least once, because an empty result already returned
                        ' before the transaction started.
                        For i As Integer = 0 To tDt.Rows.Count - 1
                            .setVal("@HOST_NM", clsConst.CST_HOST_NM)
                            .setVal("@PRT_ID", CST_PRT_ID)
                            ' SORTKEY1 is the 1-based row position, so the order of tDt is kept.
                            ' For example, the third fetched row (i = 2) is stored with SORTKEY1 =
                            ' 3.
                            .setVal("@SORTKEY1", i + 1, False)
                            .setVal("@MNGITEM_NM", tDt.Rows(i).Item("MNGITEM_NM").ToString())
                            .setVal("@PRE_NM", tDt.Rows(i).Item("PRE_NM").ToString())
                            .setVal("@UNIT_NM", tDt.Rows(i).Item("UNIT_NM").ToString())
                            .setVal("@DATATYPE_NM", tDt.Rows(i).Item("DATATYPE_NM").ToString())
                            .setVal("@COPYSTOP_NM", tDt.Rows(i).Item("COPYSTOP_NM").ToString())
                            .setVal("@IMPSTOP_NM", tDt.Rows(i).Item("IMPSTOP_NM").ToString())
                            .setVal("@BYOREKI_NM", tDt.Rows(i).Item("BYOREKI_NM").ToString())
                            .setVal("@DIV1_NM", tDt.Rows(i).Item("DIV1_NM").ToString())
                            .setVal("@DIV2_NM", tDt.Rows(i).Item("DIV2_NM").ToString())
                            ' The source column FIRSTRECEIVING_NM is written through
                            ' @FIRSTRECEIVING into the work column FIRSTRECEIVING_DT.
                            .setVal("@FIRSTRECEIVING", tDt.Rows(i).Item("FIRSTRECEIVING_NM").ToString())
                            .setVal("@RECIPIENT_NM", tDt.Rows(i).Item("RECIPIENT_NM").ToString())
                            .setVal("@KEEPLCT_NM", tDt.Rows(i).Item("KEEPLCT_NM").ToString())
                            .setVal("@MNGSTATUS_NM", tDt.Rows(i).Item("MNGSTATUS_NM").ToString())
                            .setVal("@REMARKS", tDt.Rows(i).Item("REMARKS").ToString())
                            .setVal("@DATE1", tDt.Rows(i).Item("DATE1_NM").ToString())
                            .setVal("@DATE2", tDt.Rows(i).Item("DATE2_NM").ToString())
                            .setVal("@DOCTOR", tDt.Rows(i).Item("DOCTOR_NM").ToString())
                            .setVal("@MNGITEMCMB1", tDt.Rows(i).Item("MNGITEMCMB1_NM").ToString())
                            .setVal("@MNGITEMCMB2", tDt.Rows(i).Item("MNGITEMCMB2_NM").ToString())
                            ' MNGITEMTEXT1, MNGITEMTEXT2 and REMARKS are copied under the same
                            ' names. Most other values come from the *_NM columns of the query
                            ' result.
                            .setVal("@MNGITEMTEXT1", tDt.Rows(i).Item("MNGITEMTEXT1").ToString())
                            .setVal("@MNGITEMTEXT2", tDt.Rows(i).Item("MNGITEMTEXT2").ToString())
                            .setVal("@MNGITEMCHK1", tDt.Rows(i).Item("MNGITEMCHK1_NM").ToString())
                            .setVal("@MNGITEMCHK2", tDt.Rows(i).Item("MNGITEMCHK2_NM").ToString())
                            .setVal("@MNGITEMCHK3", tDt.Rows(i).Item("MNGITEMCHK3_NM").ToString())
                            .setVal("@MNGITEMCHK4", tDt.Rows(i).Item("MNGITEMCHK4_NM").ToString())
                            ' Each row is stamped with the current user. Now() is evaluated per
                            ' row, so the timestamps within one print can differ slightly.
                            .setVal("@LASTUPDUSER_CD", _userID)
                            .setVal("@LASTUPD_DT", Now())

                            '登録SQL実行
                            .execNonQuery(False)
                        Next

                        'コミット
                        If .statTran() Then
                            ' The commit runs only while statTran reports an open transaction.
                            .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        End If

                    Catch ex As Exception
                        'ロールバック
                        If .statTran() Then
                            ' The rollback is likewise guarded by statTran, so a failure before
                            ' the transaction opened does not attempt one.
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        ' Rethrowing sends the failure to the outer Catch, and the base print is
                        ' skipped.
                        Throw
                    End Try
                End With
            End Using

            ' The base print runs only after this host's work rows are committed.
            Return MyBase.printProc(prRepid, prPrintFlg)

        Catch ex As Exception
            ' After ErrorProc the function ends without Return, so it yields False, the default
            ' Boolean value.
            Call ErrorProc(ex, True)
        End Try

    End Function

#End Region
#Region "Enum"

    ''' <summary>
    ''' Private modes with implicit values eUpd = 0 and eDel = 1.
    ''' </summary>
    Private Enum Enum_ExeMode
        eUpd
        eDel
    End Enum

    ''' <summary>
    ''' Private statuses with implicit values eformat = 0 and eAndValue = 1.
    ''' </summary>
    Private Enum Enum_SetStatus
        eformat
        eAndValue
    End Enum
#End Region

End Class

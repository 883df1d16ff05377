' Loads the rows of a saved search result into the form's grid and keeps that grid in step with
' later changes. GridSet runs one large query that widens each searched item with patient, master
' and open-lend data, binds a copy of the result, then refreshes the count label and row colours.
' chkKensu runs a smaller query over the same search keys so that an oversized result can be
' refused before anything is loaded. Both queries take their user and search-number values from
' setSqlparam. setRecordDel and chkFindRecord later remove or look up rows in the table bound to
' the grid, and setDateObject formats single date values.
Option Explicit On
Imports XSP
Imports XCM
Imports PRINELIN

Partial Public Class LSR010F060
    Inherits LSR000F020

#Region "データセット"

    ''' <summary>
    ''' 一覧セット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GridSet() As Boolean
        ' Runs the full search query and rebinds the grid. It returns True once the grid is filled
        ' and any error is rethrown to the caller.
        Const THIS_METHOD_NAME As String = "GridSet"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "一覧セット START")

        ' Layout is suspended for the whole rebuild, and the Finally block resumes it, so it is
        ' restored even when the query or binding throws.
        Me.SuspendLayout()

        Dim dt As DataTable = Nothing
        Try
            dt = New DataTable
            ' The grid is detached from its old table before the new one is loaded, so no stale
            ' rows stay bound while the query runs.
            dgv001LSR010F060.DataSource = Nothing

            ' The subquery A takes the distinct patient, item and serial keys stored for this user
            ' and search number. The inner join to B drops keys that no longer exist in
            ' LTI_MNGITEMINFO. C holds only lend records with no BACK_DT, so an item that is not
            ' on loan still gets one row with NULL lend columns, and an item with several open
            ' lend records appears once for each of them. Every other join is a LEFT JOIN, so a
            ' missing master entry leaves its name and order columns NULL and never removes a row.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                'SQL文
                db.setSQLDa("SELECT " _
                            & "@CHK AS SELECTED, " _
                            & "A.PATIENT_NO," _
                            & "A.MNGITEM_CD," _
                            & "A.SERIAL_NO," _
                            & "C.LENDSERIAL_NO, " _
                            & "B.BYOREKI_NO," _
                            & "D.PATIENT_KNM," _
                            & "D.PATIENT_NM," _
                            & "D.PREVIOUS1_KNM," _
                            & "D.PREVIOUS1_NM," _
                            & "D.PREVIOUS2_KNM," _
                            & "D.PREVIOUS2_NM," _
                            & "D.GENDER_CD," _
                            & "E.GENDER_NM, " _
                            & "CONVERT(VARCHAR,D.BIRTH_DT, 111) AS BIRTH_DT, " _
                            & "CONVERT(VARCHAR,D.BIRTH_DT, 111) AS BIRTH_DT_WST, " _
                            & "CONVERT(VARCHAR,D.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT, " _
                            & "CONVERT(VARCHAR,D.LASTHSPVST_DT,111) AS LASTHSPVST_DT, " _
                            & "CONVERT(VARCHAR,D.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT, " _
                            & "D.REMARKS AS PATIENT_REMARKS, " _
                            & "F.MNGITEM_NM," _
                            & "F.MNGITEM_RNM," _
                            & "F.DSPORDER AS MNG_DSPORDER, " _
                            & "F.COLOR_CD_R AS MNG_COLOR_CD_R," _
                            & "F.COLOR_CD_G AS MNG_COLOR_CD_G," _
                            & "F.COLOR_CD_B AS MNG_COLOR_CD_B, " _
                            & "B.DIV1_CD, " _
                            & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN B.DIV1_CD ELSE I.DIV1_NM END DIV1_NM, " _
                            & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN B.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM, " _
                            & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER, " _
                            & "B.DIV2_CD, " _
                            & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN B.DIV2_CD ELSE J.DIV2_NM END DIV2_NM, " _
                            & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN B.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM, " _
                            & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER, " _
                            & "CONVERT(VARCHAR,B.DATE1,111) DATE1," _
                            & "CONVERT(VARCHAR,B.DATE2,111) DATE2, " _
                            & "CONVERT(VARCHAR,B.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT, " _
                            & "CONVERT(VARCHAR,B.LASTRECEIVING_DT,111) LASTRECEIVING_DT, " _
                            & "B.RECIPIENT_CD," _
                            & "M.STAFF_NM AS RECIPIENT_NM," _
                            & "M.DSPORDER AS RECIPIENT_DSPORDER, " _
                            & "B.MNGSTATUS_CD," _
                            & "G.MNGSTATUS_NM," _
                            & "G.MNGSTATUS_RNM," _
                            & "G.DSPORDER AS MNGSTATUS_DSPORDER, " _
                            & "G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R," _
                            & "G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G," _
                            & "G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B, " _
                            & "B.KEEPLCT_CD," _
                            & "H.KEEPLCT_NM," _
                            & "H.KEEPLCT_RNM," _
                            & "H.DSPORDER AS KEEPLCT_DSPORDER, " _
                            & "B.DOCTOR_CD," _
                            & "N.STAFF_NM AS DOCTOR_NM," _
                            & "N.DSPORDER AS DOCTOR_DSPORDER, " _
                            & "B.MNGITEMCMB1," _
                            & "V.CMBCNT_NM AS MNGCMB1_NM," _
                            & "V.CMBCNT_RNM AS MNGCMB1_RNM," _
                            & "V.DSPORDER AS MNGCMB1_DSPORDER, " _
                            & "B.MNGITEMCMB2," _
                            & "W.CMBCNT_NM AS MNGCMB2_NM," _
                            & "W.CMBCNT_RNM AS MNGCMB2_RNM," _
                            & "W.DSPORDER AS MNGCMB2_DSPORDER, " _
                            & "B.MNGITEMTEXT1,B.MNGITEMTEXT2," _
                            & "B.MNGITEMCHK1,B.MNGITEMCHK2,B.MNGITEMCHK3,B.MNGITEMCHK4,B.REMARKS AS MNG_REMARKS, " _
                            & "B.VOLUMEKEY, " _
                            & "Z.VOLUMEKEY_CNT, " _
                            & "CASE WHEN B.VOLUMEKEY IS NULL THEN (CASE WHEN Z.VOLUMEKEY_CNT IS NULL THEN NULL ELSE @VolumeParent END) ELSE @VolumeChildren END VOLUMEKEY_NM, " _
                            & "C.SLIP_CD," _
                            & "C.LENDAIM_CD," _
                            & "K.LENDAIM_NM," _
                            & "K.LENDAIM_RNM," _
                            & "K.DSPORDER AS LENDAIM_DSPORDER, " _
                            & "C.LCT_CD," _
                            & "C.LCT_NM," _
                            & "L.LCT_RNM," _
                            & "L.DSPORDER AS LCT_DSPORDER, " _
                            & "CONVERT(VARCHAR,C.ISSUE_DT,111) AS ISSUE_DT, " _
                            & "CONVERT(VARCHAR,C.EXPECTBACK_DT,111) AS EXPECTBACK_DT, " _
                            & "CONVERT(VARCHAR,C.URGEDBACK_DT,111) AS URGEDBACK_DT, " _
                            & "CONVERT(VARCHAR,C.BACK_DT,111) AS BACK_DT, " _
                            & "P.STAFFDIV_CD AS BORROWER_DIV_CD," _
                            & "P.STAFFDIV_NM AS BORROWER_DIV_NM," _
                            & "P.STAFFDIV_RNM AS BORROWER_DIV_RNM," _
                            & "P.DSPORDER AS BORROWER_DIV_DSPORDER, " _
                            & "C.BORROWER_CD," _
                            & "C.BORROWER_NM," _
                            & "O.DSPORDER AS BORROWER_DSPORDER, " _
                            & "R.STAFFDIV_CD AS TAKER_DIV_CD," _
                            & "R.STAFFDIV_NM AS TAKER_DIV_NM," _
                            & "R.STAFFDIV_RNM AS TAKER_DIV_RNM," _
                            & "R.DSPORDER AS TAKER_DIV_DSPORDER, " _
                            & "C.TAKER_CD," _
                            & "C.TAKER_NM," _
                            & "Q.DSPORDER AS TAKER_DSPORDER, " _
                            & "C.LENDCLERK_CD," _
                            & "S.STAFF_NM AS LENDCLERK_NM," _
                            & "S.DSPORDER AS LENDCLERK_DSPORDER, " _
                            & "C.PERSONOFBACK_CD," _
                            & "C.PERSONOFBACK_NM," _
                            & "T.DSPORDER AS PERSONOFBACK_DSPORDER, " _
                            & "C.BACKCLERK_CD," _
                            & "U.STAFF_NM AS BACKCLERK_NM," _
                            & "U.DSPORDER AS BACKCLERK_DSPORDER,C.REMARKS AS LEND_REMARKS, " _
                            & "C.LENDCMB1," _
                            & "X.CMBCNT_NM AS LENDCMB1_NM," _
                            & "X.CMBCNT_RNM AS LENDCMB1_RNM," _
                            & "X.DSPORDER AS LENDCMB1_DSPORDER, " _
                            & "C.LENDCMB2," _
                            & "Y.CMBCNT_NM AS LENDCMB2_NM," _
                            & "Y.CMBCNT_RNM AS LENDCMB2_RNM," _
                            & "Y.DSPORDER AS LENDCMB2_DSPORDER, " _
                            & "C.LENDTEXT1,C.LENDTEXT2," _
                            & "C.LENDCHK1,C.LENDCHK2, " _
                            & "F.DIV1TITLE,F.DIV1TITLE_RNM,F.DIV2TITLE,F.DIV2TITLE_RNM, " _
                            & "F.DATE1TITLE,F.DATE1TITLE_RNM,F.DATE2TITLE,F.DATE2TITLE_RNM, " _
                            & "F.MNGITEMCMB1TITLE,F.MNGITEMCMB1TITLE_RNM,F.MNGITEMCMB2TITLE,F.MNGITEMCMB2TITLE_RNM, " _
                            & "F.MNGITEMTEXT1TITLE,F.MNGITEMTEXT1TITLE_RNM,F.MNGITEMTEXT2TITLE,F.MNGITEMTEXT2TITLE_RNM, " _
                            & "F.MNGITEMTEXT3TITLE,F.MNGITEMTEXT3TITLE_RNM,  " _
                            & "F.BYOREKITITLE,F.BYOREKITITLE_RNM, " _
                            & "F.MNGITEMCHK1TITLE,F.MNGITEMCHK1TITLE_RNM,F.MNGITEMCHK1TITLE1, " _
                            & "F.MNGITEMCHK2TITLE,F.MNGITEMCHK2TITLE_RNM,F.MNGITEMCHK2TITLE1, " _
                            & "F.MNGITEMCHK3TITLE,F.MNGITEMCHK3TITLE_RNM,F.MNGITEMCHK3TITLE1, " _
                            & "F.MNGITEMCHK4TITLE,F.MNGITEMCHK4TITLE_RNM,F.MNGITEMCHK4TITLE1 " _
                            & "FROM ( " _
                            & "    SELECT " _
                            & "        PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                            & "    FROM LTT_RESULT_INFO " _
                            & "    WHERE USER_CD=@USER_CD " _
                            & "    AND SEARCH_NO=@SEARCH_NO " _
                            & "    GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                            & ") A INNER JOIN LTI_MNGITEMINFO B " _
                            & "    ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO " _
                            & "LEFT JOIN  ( " _
                            & "    SELECT " _
                            & "        A.PATIENT_NO, A.MNGITEM_CD, A.SERIAL_NO, A.LENDSERIAL_NO " _
                            & "        ,A.SLIP_CD,A.LENDAIM_CD,A.LCT_CD,A.LCT_NM,A.ISSUE_DT,A.EXPECTBACK_DT,A.URGEDBACK_DT,A.BACK_DT " _
                            & "        ,A.BORROWER_CD,A.BORROWER_NM,A.TAKER_CD,A.TAKER_NM " _
                            & "        ,A.LENDCLERK_CD,A.PERSONOFBACK_CD,A.PERSONOFBACK_NM,A.BACKCLERK_CD,A.REMARKS " _
                            & "        ,A.LENDCMB1,A.LENDCMB2,A.LENDTEXT1,A.LENDTEXT2,A.LENDCHK1,A.LENDCHK2,A.LASTUPDUSER_CD,A.LASTUPD_DT " _
                            & "    FROM LTI_LENDINFO A " _
                            & "    WHERE A.BACK_DT IS NULL " _
                            & ") C                              " _
                            & "ON A.PATIENT_NO     =C.PATIENT_NO AND A.MNGITEM_CD=C.MNGITEM_CD AND A.SERIAL_NO=C.SERIAL_NO " _
                            & "LEFT JOIN XTI_BASICINFO D        " _
                            & "ON A.PATIENT_NO     =D.PATIENT_NO " _
                            & "LEFT JOIN XTM_GENDER E           " _
                            & "ON D.GENDER_CD      =E.GENDER_CD " _
                            & "LEFT JOIN LTM_MNGITEM F          " _
                            & "ON A.MNGITEM_CD     =F.MNGITEM_CD " _
                            & "LEFT JOIN LTM_MNGITEMMNGSTATUS G " _
                            & "ON B.MNGITEM_CD     =G.MNGITEM_CD AND B.MNGSTATUS_CD=G.MNGSTATUS_CD " _
                            & "LEFT JOIN LTM_MNGITEMKEEPLCT H   " _
                            & "ON B.MNGITEM_CD     =H.MNGITEM_CD AND B.KEEPLCT_CD  =H.KEEPLCT_CD " _
                            & "LEFT JOIN LTM_DIV1 I             " _
                            & "ON B.MNGITEM_CD     =I.MNGITEM_CD AND B.DIV1_CD     =I.DIV1_CD " _
                            & "LEFT JOIN LTM_DIV2 J             " _
                            & "ON B.MNGITEM_CD     =J.MNGITEM_CD AND B.DIV2_CD     =J.DIV2_CD " _
                            & "LEFT JOIN LTM_LENDAIM K          " _
                            & "ON C.LENDAIM_CD     =K.LENDAIM_CD " _
                            & "LEFT JOIN LTM_MNGITEMLCT L       " _
                            & "ON C.LCT_CD         =L.LCT_CD " _
                            & "LEFT JOIN XTM_STAFF M            " _
                            & "ON B.RECIPIENT_CD   =M.STAFF_CD " _
                            & "LEFT JOIN XTM_STAFF N            " _
                            & "ON B.DOCTOR_CD      =N.STAFF_CD " _
                            & "LEFT JOIN XTM_STAFF O            " _
                            & "ON C.BORROWER_CD    =O.STAFF_CD " _
                            & "LEFT JOIN XTM_STAFFDIV P         " _
                            & "ON O.STAFFDIV_CD    =P.STAFFDIV_CD " _
                            & "LEFT JOIN XTM_STAFF Q            " _
                            & "ON C.TAKER_CD       =Q.STAFF_CD " _
                            & "LEFT JOIN XTM_STAFFDIV R         " _
                            & "ON Q.STAFFDIV_CD    =R.STAFFDIV_CD " _
                            & "LEFT JOIN XTM_STAFF S            " _
                            & "ON C.LENDCLERK_CD   =S.STAFF_CD " _
                            & "LEFT JOIN XTM_STAFF T            " _
                            & "ON C.PERSONOFBACK_CD=T.STAFF_CD " _
                            & "LEFT JOIN XTM_STAFF U            " _
                            & "ON C.BACKCLERK_CD   =U.STAFF_CD " _
                            & "LEFT JOIN LTM_LENDCMB V          " _
                            & "ON B.MNGITEM_CD     =V.MNGITEM_CD AND V.DIV_CD=@LENDCMB1 AND B.MNGITEMCMB1=V.CMB_CD " _
                            & "LEFT JOIN LTM_LENDCMB W          " _
                            & "ON B.MNGITEM_CD     =W.MNGITEM_CD AND W.DIV_CD=@LENDCMB2 AND B.MNGITEMCMB2=W.CMB_CD " _
                            & "LEFT JOIN LTM_LENDCMB X          " _
                            & "ON X.MNGITEM_CD     ='XX'         AND X.DIV_CD=@LENDCMB3 AND C.LENDCMB1=X.CMB_CD " _
                            & "LEFT JOIN LTM_LENDCMB Y          " _
                            & "ON Y.MNGITEM_CD     ='XX'         AND Y.DIV_CD=@LENDCMB4 AND C.LENDCMB2=Y.CMB_CD " _
                            & "LEFT JOIN  ( " _
                            & "    SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY, COUNT(*) AS VOLUMEKEY_CNT " _
                            & "    FROM LTI_MNGITEMINFO " _
                            & "    GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY " _
                            & ") Z                              " _
                            & "ON A.PATIENT_NO     =Z.PATIENT_NO AND A.MNGITEM_CD=Z.MNGITEM_CD AND A.SERIAL_NO=Z.VOLUMEKEY " _
                            & "  ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO", False)
                ' Binds the values the query references. The DIV1/DIV2 CASE columns show the raw
                ' code as the name, with a NULL display order, when the item's text flag is "1" or
                ' "2". Otherwise they take the name from LTM_DIV1/LTM_DIV2. VOLUMEKEY_NM is the
                ' child label when the row has a VOLUMEKEY. It is the parent label when other rows
                ' use this row's SERIAL_NO as their VOLUMEKEY. For example, two such rows give
                ' VOLUMEKEY_CNT 2 and the parent label. In every other case it is NULL.
                setSqlparam(db, Enum_SqlParam.sqlSelMain_All)

                db.execQueryDa(dt)

                ' This is turned off before the count is taken, because the DataGridView's new-row
                ' placeholder would otherwise be included in Rows.Count.
                dgv001LSR010F060.AllowUserToAddRows = False

                ' The birth-date columns are adjusted on the fetched table before the copy is
                ' made, so the bound copy carries the adjusted values.
                setBirthDayFormat(dt)

                ' The grid is bound to a copy, so disposing dt in the Finally block does not
                ' affect what the grid shows. setRecordDel and chkFindRecord later work on this
                ' copy through DataSource.
                dgv001LSR010F060.DataSource = dt.Copy()
            End Using
            '件数セット
            setKensu()
            '行色セット
            setGridColor()
            '一覧にフォーカス
            If dgv001LSR010F060.Rows.Count > 0 Then
                ' When there are rows, the first cell becomes current and the view scrolls back to
                ' the top. An empty result skips this, because Rows(0) would not exist.
                dgv001LSR010F060.CurrentCell = dgv001LSR010F060.Rows(0).Cells(0)
                dgv001LSR010F060.FirstDisplayedScrollingRowIndex = 0
            End If

            Return True

        Catch ex As Exception
            ' Errors are rethrown unchanged, so the Finally block still disposes the table and
            ' resumes layout before the caller sees the exception.
            Throw

        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
            Me.ResumeLayout()
        End Try

    End Function

    ''' <summary>
    ''' 件数セット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setKensu()
        ' Writes the grid's row count to the count label. The format "#,###" adds thousands
        ' separators, so 1234 shows as "1,234". That format yields an empty string for zero, which
        ' is why zero rows are written explicitly as "0".
        Const THIS_METHOD_NAME As String = "setKensu"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "件数セット START")
        Try
            If dgv001LSR010F060.Rows.Count > 0 Then
                lbl017LSR000F020.Text = Format(dgv001LSR010F060.Rows.Count, "#,###")
            Else
                lbl017LSR000F020.Text = "0"
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' 件数チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkKensu() As Boolean
        ' Counts the searched items with the same A/B join as GridSet, but without the wide column
        ' list, and compares the count with the SEARCH_MAXCNT environment value.
        Const THIS_METHOD_NAME As String = "chkKensu"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "表示件数チェック START")

        Dim dt As DataTable = Nothing
        Try
            dt = New DataTable

            ' Returning from inside the Using block still disposes db, and the Finally block
            ' disposes the table on every path.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                With db
                    'SQL文
                    .setSQLDa("SELECT " _
                              & "A.PATIENT_NO," _
                              & "A.MNGITEM_CD," _
                              & "A.SERIAL_NO " _
                              & "FROM ( " _
                              & "    SELECT " _
                              & "        PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                              & "    FROM LTT_RESULT_INFO " _
                              & "    WHERE USER_CD=@USER_CD " _
                              & "    AND SEARCH_NO=@SEARCH_NO " _
                              & "    GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                              & ") A INNER JOIN LTI_MNGITEMINFO B " _
                              & "    ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO " _
                              & "ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO", False)
                    ' The count type binds only @USER_CD and @SEARCH_NO, the two parameters this
                    ' smaller query uses.
                    setSqlparam(db, Enum_SqlParam.sqlSelMain_All_Cnt)
                    .execQueryDa(dt)
                End With

                ' Only a count strictly above the limit is refused. With a limit of 1000, a result
                ' of 1000 rows passes and 1001 rows shows message E0017 and returns False. The
                ' environment value goes through CLng, so a setting that is not numeric throws
                ' here.
                If dt.Rows.Count > CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) Then
                    showMsg("E0017", {"表示件数が" & CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) & "件を", "条件を見直し、再度検索してください。"})
                    Return False
                End If

                Return True

            End Using

        Catch ex As Exception
            Throw

        Finally
            If dt IsNot Nothing Then dt.Dispose()
            dt = Nothing
        End Try

    End Function

    ''' <summary>
    ''' SQLパラメータセット
    ''' </summary>
    ''' <param name="db">DB制御クラス</param>
    ''' <param name="pType">パラメータタイプ</param>
    ''' <remarks></remarks>
    Private Sub setSqlparam(ByVal db As clsDB, ByVal pType As Enum_SqlParam)
        ' Declares and fills the query parameters. GridSet's full query and chkKensu's count query
        ' share the user and search-number pair, and the full query needs nine more.
        Const THIS_METHOD_NAME As String = "setSqlparam"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "SQLパラメータセット START")
        Try
            With db
                ' These two are bound for every parameter type, because both queries filter
                ' LTT_RESULT_INFO by USER_CD and SEARCH_NO.
                .setParamDa("@USER_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParamDa("@SEARCH_NO", XCM.clsDB.Enum_dbType.INTEGER)

                .setValDa("@USER_CD", _userID)
                .setValDa("@SEARCH_NO", pValueSearchNo, False)

                ' The remaining parameters are declared only for the full query, because only its
                ' SQL references them.
                If pType = Enum_SqlParam.sqlSelMain_All Then
                    .setParamDa("@CHK", XCM.clsDB.Enum_dbType.INTEGER)
                    .setParamDa("@LENDCMB1", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@LENDCMB2", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@LENDCMB3", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@LENDCMB4", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@DivText", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@DivTextDate", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@VolumeParent", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@VolumeChildren", XCM.clsDB.Enum_dbType.STRING)

                    ' Checked is -1, CInt(True) in VB, and every row gets it as its SELECTED
                    ' value.
                    .setValDa("@CHK", CInt(XCM.clsConst.Enum_CheckBox_Flg.Checked), False)
                    ' The values "1" to "4" select DIV_CD in the V, W, X and Y joins of
                    ' LTM_LENDCMB. V and W match the row's own MNGITEM_CD. X and Y use the fixed
                    ' item code 'XX'.
                    .setValDa("@LENDCMB1", "1")
                    .setValDa("@LENDCMB2", "2")
                    .setValDa("@LENDCMB3", "3")
                    .setValDa("@LENDCMB4", "4")
                    ' These are the two DIV1TEXT_FLG/DIV2TEXT_FLG values for which the query shows
                    ' the division code itself instead of a master name.
                    .setValDa("@DivText", "1")
                    .setValDa("@DivTextDate", "2")
                    ' The parent and child labels for VOLUMEKEY_NM come from environment settings,
                    ' not from the SQL.
                    .setValDa("@VolumeParent", clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT))
                    .setValDa("@VolumeChildren", clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD))
                End If

            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 一覧を削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setRecordDel(ByVal pPatientNo As String, Optional ByVal pMngitem As String = Nothing, Optional ByVal pSerial As Integer = Nothing, Optional ByVal pLednSerial As Integer = Nothing)
        ' Marks rows of the bound table as deleted when they match the given keys. An omitted or
        ' empty item code, or a serial or lend serial of 0, means that key is not checked. For
        ' example, setRecordDel("P1") removes every row of patient P1, and setRecordDel("P1", "M",
        ' 5) removes serial 5 of item M for any lend serial.
        Const THIS_METHOD_NAME As String = "setRecordDel"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "一覧を削除 START")

        Try
            For Each dr As DataRow In DirectCast(dgv001LSR010F060.DataSource, DataTable).Rows
                ' Rows that are already deleted are skipped, because reading a field of a deleted
                ' DataRow throws a DeletedRowInaccessibleException.
                If dr.RowState = DataRowState.Deleted Then
                    Continue For
                End If
                ' Keys are compared as strings after ToString. A row whose LENDSERIAL_NO is NULL
                ' gives an empty string, so it matches only when the lend serial filter is 0.
                If dr("PATIENT_NO").ToString = pPatientNo AndAlso (String.IsNullOrEmpty(pMngitem) OrElse dr("MNGITEM_CD").ToString = pMngitem) AndAlso _
                    (pSerial.Equals(0) OrElse dr("SERIAL_NO").ToString = pSerial) AndAlso (pLednSerial.Equals(0) OrElse dr("LENDSERIAL_NO").ToString = pLednSerial.ToString) Then
                    ' Delete only marks the row. The grid's default view hides rows in the Deleted
                    ' state, so a marked row no longer appears in the list.
                    dr.Delete()
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 日付を設定
    ''' </summary>
    ''' <param name="pFrom"></param>
    ''' <param name="pSetValue"></param>
    ''' <param name="pFormat"></param>
    ''' <remarks></remarks>
    Private Sub setDateObject(ByRef pFrom As Object, ByVal pSetValue As Object, ByVal pFormat As String)
        ' Writes a date into pFrom by reference. A value that is not a date, or that equals
        ' DateTime.MinValue, sets pFrom to Nothing.
        Const THIS_METHOD_NAME As String = "setDateObject"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "日付を設定 START")

        Dim clsCalender As clsCalender = Nothing
        Dim clsJCal As System.Globalization.JapaneseCalendar = Nothing
        Try
            clsCalender = New clsCalender
            clsJCal = New System.Globalization.JapaneseCalendar
            ' IsDate is checked before any CDate call, so a value that is not a date, such as
            ' DBNull, never reaches the conversion.
            If Not (pSetValue.Equals(Nothing) OrElse Not IsDate(pSetValue) OrElse CDate(pSetValue).Equals(DateTime.MinValue)) Then
                If String.IsNullOrEmpty(pFormat) Then
                    ' With no format given, the result is the text from clsCalender.getGengoHalf,
                    ' then the Japanese-calendar year padded to two digits, then "/" and the month
                    ' and day. For example, era year 5 gives the era text followed by "05/" and
                    ' "MM/dd".
                    pFrom = clsCalender.getGengoHalf(CDate(pSetValue)) & clsJCal.GetYear(CDate(pSetValue)).ToString("00") & "/" & Format(CDate(pSetValue), "MM/dd")
                Else
                    ' A non-empty format is applied directly through DateTime.ToString, using the
                    ' current culture.
                    pFrom = CDate(pSetValue).ToString(pFormat)
                End If
            Else
                pFrom = Nothing
            End If
        Catch ex As Exception
            Throw
        Finally
            ' The calendar helper is disposed in Finally, so it is released even when formatting
            ' throws.
            If clsCalender IsNot Nothing Then clsCalender.Dispose()
            clsCalender = Nothing
            clsJCal = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 件数チェック
    ''' </summary>
    ''' <param name="pPatientNo">患者番号</param>
    ''' <param name="pMngitemCd">管理項目コード</param>
    ''' <param name="pSerialNo">管理番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkFindRecord(ByVal pPatientNo As String, Optional ByVal pMngitemCd As String = Nothing, Optional ByVal pSerialNo As String = Nothing, Optional pLendSerialNo As String = Nothing) As Boolean
        ' Reports whether the bound table still holds a row with the given keys. Each optional key
        ' that is Nothing or empty is left out of the filter.
        Const THIS_METHOD_NAME As String = "chkFindRecord"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "件数チェック START")

        Try
            Dim sFind As String = Nothing
            ' The patient and item codes are passed through cliCom.getDtItmValue and quoted as
            ' string literals. The serial numbers are appended unquoted, so they are compared as
            ' numbers. For example, ("P1", "M", "5") builds PATIENT_NO='…' AND MNGITEM_CD='…' AND
            ' SERIAL_NO=5.
            sFind = "PATIENT_NO='" & cliCom.getDtItmValue(pPatientNo) & "'"
            If Not String.IsNullOrEmpty(pMngitemCd) Then sFind = sFind & " AND MNGITEM_CD='" & cliCom.getDtItmValue(pMngitemCd) & "'"
            If Not String.IsNullOrEmpty(pSerialNo) Then sFind = sFind & " AND SERIAL_NO=" & pSerialNo & ""
            If Not String.IsNullOrEmpty(pLendSerialNo) Then sFind = sFind & " AND LENDSERIAL_NO=" & pLendSerialNo & ""

            ' DataTable.Select with only a filter searches current rows, so rows that setRecordDel
            ' has marked as deleted are not found here.
            If DirectCast(dgv001LSR010F060.DataSource, DataTable).Select(sFind).Length > 0 Then Return True
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function


#End Region

End Class

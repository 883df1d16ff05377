Imports XCM

Partial Public Class LSR010F080 : Inherits LSR000F020

'==========================
'一覧セット
'--------------------------
'機能：各データを一覧にセット
'**************************
'保健ＡＰ対応 2017/6/5
Private Function GridSet() As Boolean

    ' GridSet runs one of three queries, chosen by pValueSearchMode, over the rows saved in
    ' LTT_RESULT_INFO for @USER_CD and @SEARCH_NO. It binds the result to dgv001LSR010F080,
    ' then sets the count and the colours. It returns False only for an unknown mode; any
    ' other failure is thrown on to the caller.
    log(clsSysMst.logLevel.logDBG, "GridSet", "一覧セット START")

    ' Starts as Nothing so the Finally block can tell whether there is a table to dispose.
    Dim dtA As DataTable = Nothing

    ' Layout stays suspended while the grid is emptied, refilled and coloured. The matching
    ' ResumeLayout is in Finally, so it runs on the False return and on an exception as well.
    SuspendLayout()
    ' The Try covers the whole refresh: query, bind, count, colour and first-row selection. The
    ' Using block sits inside it, so the clsDB object is disposed as soon as control leaves End
    ' Using. That includes the Return False in Case Else and any exception, and it happens before
    ' Finally runs. setKensu and setGridColor are called after End Using, so they run once the
    ' database object has already been disposed.
    Try
        ' A new table is made on each call, so dtA itself carries nothing over from an earlier
        ' search or a different mode. Because this is the first statement in the Try, dtA can only
        ' still be Nothing in Finally if this constructor throws.
        dtA = New DataTable
        ' Unbinding before the query means that if the query or the formatting throws, the
        ' grid is left empty rather than showing the results of an earlier search.
        dgv001LSR010F080.DataSource = Nothing

        '===================================
        '検索
        '-----------------------------------

        Using db As New clsDB(clsSysMst.ctlConfigData, False)

            ' SELECT文ここから（対象全件）
            Select Case pValueSearchMode
                ' All mode lists every loan of every item that the search found, not only the
                ' loans the search matched. Example: if the search hit loan 2 of an item with
                ' loans 1, 2 and 3, all three rows are shown.
                Case Enum_LSR010F080_SearchMode.eAll
                    ' All three queries return the same columns. SELECTED gets the @CHK value, the
                    ' same on every row. For DIV1 and DIV2, when the item's text flag equals
                    ' @DivText or @DivTextDate, the stored code is used as both names and the
                    ' display order is NULL. Example: code 'abc' with a matching flag gives
                    ' DIV1_NM = DIV1_RNM = 'abc' and DIV1_DSPORDER NULL; otherwise the names come
                    ' from LTM_DIV1 or LTM_DIV2. Style 111 turns dates into yyyy/mm/dd text. The
                    ' inner GROUP BY keeps one key per item, so an item with two recorded loans
                    ' still lists each of its loans once.
                    db.setSQLDa(" SELECT" & _
                     "      @CHK AS SELECTED," & _
                     "      A.PATIENT_NO," & _
                     "      A.MNGITEM_CD," & _
                     "      A.SERIAL_NO," & _
                     "      B.LENDSERIAL_NO," & _
                     "      D.BYOREKI_NO," & _
                     "      C.PATIENT_KNM," & _
                     "      C.PATIENT_NM," & _
                     "      C.PREVIOUS1_NM," & _
                     "      C.PREVIOUS1_KNM," & _
                     "      C.PREVIOUS2_NM," & _
                     "      C.PREVIOUS2_KNM," & _
                     "      C.GENDER_CD," & _
                     "      E.GENDER_NM," & _
                     "      CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT," & _
                     "      CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT_WST," & _
                     "      CONVERT(VARCHAR,C.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT," & _
                     "      CONVERT(VARCHAR,C.LASTHSPVST_DT,111) AS LASTHSPVST_DT," & _
                     "      CONVERT(VARCHAR,C.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT," & _
                     "      C.REMARKS AS PATIENT_REMARKS," & _
                     "      F.MNGITEM_NM," & _
                     "      F.MNGITEM_RNM," & _
                     "      F.DSPORDER AS MNG_DSPORDER," & _
                     "      F.COLOR_CD_R AS MNG_COLOR_CD_R," & _
                     "      F.COLOR_CD_G AS MNG_COLOR_CD_G," & _
                     "      F.COLOR_CD_B AS MNG_COLOR_CD_B," & _
                     "      D.DIV1_CD," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_NM END DIV1_NM," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER," & _
                     "      D.DIV2_CD," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_NM END DIV2_NM," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER," & _
                     "      CONVERT(VARCHAR,D.DATE1,111) DATE1,CONVERT(VARCHAR,D.DATE2,111) DATE2," & _
                     "      CONVERT(VARCHAR,D.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT," & _
                     "      CONVERT(VARCHAR,D.LASTRECEIVING_DT,111) LASTRECEIVING_DT," & _
                     "      D.RECIPIENT_CD,M.STAFF_NM AS RECIPIENT_NM,M.DSPORDER AS RECIPIENT_DSPORDER," & _
                     "      D.MNGSTATUS_CD,G.MNGSTATUS_NM,G.MNGSTATUS_RNM,G.DSPORDER AS MNGSTATUS_DSPORDER," & _
                     "      G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R," & _
                     "      G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G," & _
                     "      G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B," & _
                     "      D.KEEPLCT_CD,H.KEEPLCT_NM,H.KEEPLCT_RNM,H.DSPORDER AS KEEPLCT_DSPORDER," & _
                     "      D.DOCTOR_CD,N.STAFF_NM AS DOCTOR_NM,N.DSPORDER AS DOCTOR_DSPORDER," & _
                     "      D.MNGITEMCMB1,V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER," & _
                     "      D.MNGITEMCMB2,W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER," & _
                     "      D.MNGITEMTEXT1,D.MNGITEMTEXT2," & _
                     "      D.MNGITEMCHK1,D.MNGITEMCHK2,D.MNGITEMCHK3,D.MNGITEMCHK4,D.REMARKS AS MNG_REMARKS," & _
                     "      B.SLIP_CD,B.LENDAIM_CD,K.LENDAIM_NM,K.LENDAIM_RNM,K.DSPORDER AS LENDAIM_DSPORDER," & _
                     "      B.LCT_CD,B.LCT_NM,L.LCT_RNM,L.DSPORDER AS LCT_DSPORDER," & _
                     "      CONVERT(VARCHAR,B.ISSUE_DT,111) AS ISSUE_DT," & _
                     "      CONVERT(VARCHAR,B.EXPECTBACK_DT,111) AS EXPECTBACK_DT," & _
                     "      CONVERT(VARCHAR,B.URGEDBACK_DT,111) AS URGEDBACK_DT," & _
                     "      CONVERT(VARCHAR,B.BACK_DT,111) AS BACK_DT," & _
                     "      P.STAFFDIV_CD AS BORROWER_DIV_CD,P.STAFFDIV_NM AS BORROWER_DIV_NM," & _
                     "      P.STAFFDIV_RNM AS BORROWER_DIV_RNM,P.DSPORDER AS BORROWER_DIV_DSPORDER," & _
                     "      B.BORROWER_CD,B.BORROWER_NM,O.DSPORDER AS BORROWER_DSPORDER," & _
                     "      R.STAFFDIV_CD AS TAKER_DIV_CD,R.STAFFDIV_NM AS TAKER_DIV_NM," & _
                     "      R.STAFFDIV_RNM AS TAKER_DIV_RNM,R.DSPORDER AS TAKER_DIV_DSPORDER," & _
                     "      B.TAKER_CD,B.TAKER_NM,Q.DSPORDER AS TAKER_DSPORDER," & _
                     "      B.LENDCLERK_CD,S.STAFF_NM AS LENDCLERK_NM,S.DSPORDER AS LENDCLERK_DSPORDER," & _
                     "      B.PERSONOFBACK_CD,B.PERSONOFBACK_NM,T.DSPORDER AS PERSONOFBACK_DSPORDER," & _
                     "      B.BACKCLERK_CD,U.STAFF_NM AS BACKCLERK_NM,U.DSPORDER AS BACKCLERK_DSPORDER,B.REMARKS AS LEND_REMARKS," & _
                     "      B.LENDCMB1,X.CMBCNT_NM AS LENDCMB1_NM,X.CMBCNT_RNM AS LENDCMB1_RNM,X.DSPORDER AS LENDCMB1_DSPORDER," & _
                     "      B.LENDCMB2,Y.CMBCNT_NM AS LENDCMB2_NM,Y.CMBCNT_RNM AS LENDCMB2_RNM,Y.DSPORDER AS LENDCMB2_DSPORDER," & _
                     "      B.LENDTEXT1,B.LENDTEXT2,B.LENDCHK1,B.LENDCHK2," & _
                     "      DIV1TITLE,DIV1TITLE_RNM," & _
                     "      DIV2TITLE,DIV2TITLE_RNM," & _
                     "      DATE1TITLE,DATE1TITLE_RNM," & _
                     "      DATE2TITLE,DATE2TITLE_RNM," & _
                     "      F.MNGITEMCMB1TITLE,F.MNGITEMCMB1TITLE_RNM," & _
                     "      F.MNGITEMCMB2TITLE,F.MNGITEMCMB2TITLE_RNM," & _
                     "      F.MNGITEMTEXT1TITLE,F.MNGITEMTEXT1TITLE_RNM," & _
                     "      F.MNGITEMTEXT2TITLE,F.MNGITEMTEXT2TITLE_RNM," & _
                     "      F.MNGITEMTEXT3TITLE,F.MNGITEMTEXT3TITLE_RNM, " & _
                     "      F.BYOREKITITLE,F.BYOREKITITLE_RNM," & _
                     "      F.MNGITEMCHK1TITLE,F.MNGITEMCHK1TITLE_RNM,F.MNGITEMCHK1TITLE1," & _
                     "      F.MNGITEMCHK2TITLE,F.MNGITEMCHK2TITLE_RNM,F.MNGITEMCHK2TITLE1," & _
                     "      F.MNGITEMCHK3TITLE,F.MNGITEMCHK3TITLE_RNM,F.MNGITEMCHK3TITLE1," & _
                     "      F.MNGITEMCHK4TITLE,F.MNGITEMCHK4TITLE_RNM,F.MNGITEMCHK4TITLE1" & _
                     " FROM (" & _
                     "     SELECT" & _
                     "         PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
                     "     FROM LTT_RESULT_INFO" & _
                     "     WHERE USER_CD=@USER_CD" & _
                     "     AND SEARCH_NO=@SEARCH_NO" & _
                     "     GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
                     " ) A" & _
                     " INNER JOIN LTI_LENDINFO B" & _
                     "        ON A.PATIENT_NO     =B.PATIENT_NO" & _
                     "       AND A.MNGITEM_CD=B.MNGITEM_CD" & _
                     "       AND A.SERIAL_NO=B.SERIAL_NO" & _
                     " LEFT JOIN XTI_BASICINFO C" & _
                     "        ON A.PATIENT_NO     =C.PATIENT_NO" & _
                     " LEFT JOIN LTI_MNGITEMINFO D" & _
                     "      ON B.PATIENT_NO     =D.PATIENT_NO" & _
                     "     AND B.MNGITEM_CD=D.MNGITEM_CD" & _
                     "     AND B.SERIAL_NO=D.SERIAL_NO" & _
                     " LEFT JOIN XTM_GENDER E" & _
                     "           ON C.GENDER_CD      =E.GENDER_CD" & _
                     " LEFT JOIN LTM_MNGITEM F" & _
                     "          ON A.MNGITEM_CD     =F.MNGITEM_CD" & _
                     " LEFT JOIN LTM_MNGITEMMNGSTATUS G" & _
                     " ON D.MNGITEM_CD     =G.MNGITEM_CD" & _
                     "     AND D.MNGSTATUS_CD=G.MNGSTATUS_CD" & _
                     " LEFT JOIN LTM_MNGITEMKEEPLCT H" & _
                     "   ON D.MNGITEM_CD     =H.MNGITEM_CD" & _
                     "     AND D.KEEPLCT_CD  =H.KEEPLCT_CD" & _
                     " LEFT JOIN LTM_DIV1 I" & _
                     "             ON D.MNGITEM_CD     =I.MNGITEM_CD" & _
                     "     AND D.DIV1_CD     =I.DIV1_CD" & _
                     " LEFT JOIN LTM_DIV2 J" & _
                     "             ON D.MNGITEM_CD     =J.MNGITEM_CD" & _
                     "     AND D.DIV2_CD     =J.DIV2_CD" & _
                     " LEFT JOIN LTM_LENDAIM K" & _
                     "          ON B.LENDAIM_CD     =K.LENDAIM_CD" & _
                     " LEFT JOIN LTM_MNGITEMLCT L" & _
                     "       ON B.LCT_CD         =L.LCT_CD" & _
                     " LEFT JOIN XTM_STAFF M" & _
                     "            ON D.RECIPIENT_CD   =M.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF N" & _
                     "            ON D.DOCTOR_CD      =N.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF O" & _
                     "            ON B.BORROWER_CD    =O.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFFDIV P" & _
                     "         ON O.STAFFDIV_CD    =P.STAFFDIV_CD" & _
                     " LEFT JOIN XTM_STAFF Q" & _
                     "            ON B.TAKER_CD       =Q.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFFDIV R" & _
                     "         ON Q.STAFFDIV_CD    =R.STAFFDIV_CD" & _
                     " LEFT JOIN XTM_STAFF S" & _
                     "            ON B.LENDCLERK_CD   =S.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF T" & _
                     "            ON B.PERSONOFBACK_CD=T.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF U" & _
                     "            ON B.BACKCLERK_CD   =U.STAFF_CD" & _
                     " LEFT JOIN LTM_LENDCMB V" & _
                     "          ON D.MNGITEM_CD     =V.MNGITEM_CD" & _
                     "         AND V.DIV_CD=@LENDCMB1" & _
                     "         AND D.MNGITEMCMB1=V.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB W" & _
                     "          ON D.MNGITEM_CD     =W.MNGITEM_CD" & _
                     "         AND W.DIV_CD=@LENDCMB2" & _
                     "         AND D.MNGITEMCMB2=W.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB X" & _
                     "          ON X.MNGITEM_CD     ='XX'" & _
                     "         AND X.DIV_CD=@LENDCMB3" & _
                     "         AND B.LENDCMB1=X.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB Y" & _
                     "          ON Y.MNGITEM_CD     ='XX'" & _
                     "         AND Y.DIV_CD=@LENDCMB4" & _
                     "         AND B.LENDCMB2=Y.CMB_CD" & _
                     " ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,B.LENDSERIAL_NO", False)
                    ' Each mode binds its parameters with its own Enum_SqlParam value. A
                    ' parameter added to this query text has to be bound through setSqlparam
                    ' as well.
                    setSqlparam(db, Enum_SqlParam.sqlSelMain_All)

                    '保健ＡＰ対応 2017/6/5　ここまで


                Case Enum_LSR010F080_SearchMode.eConfidion
                    '52918_LSR010_台帳から戻った時に貸出情報が不要に増える事象を解消 20170620
                    db.setSQLDa(" SELECT" & _
                     "      @CHK AS SELECTED," & _
                     "      A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO," & _
                     "      D.BYOREKI_NO," & _
                     "      C.PATIENT_KNM,C.PATIENT_NM,C.PREVIOUS1_NM,C.PREVIOUS1_KNM,C.PREVIOUS2_NM,C.PREVIOUS2_KNM,C.GENDER_CD,E.GENDER_NM," & _
                     "      CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT," & _
                     "      CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT_WST," & _
                     "      CONVERT(VARCHAR,C.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT," & _
                     "      CONVERT(VARCHAR,C.LASTHSPVST_DT,111) AS LASTHSPVST_DT," & _
                     "      CONVERT(VARCHAR,C.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT," & _
                     "      C.REMARKS AS PATIENT_REMARKS," & _
                     "      F.MNGITEM_NM,F.MNGITEM_RNM,F.DSPORDER AS MNG_DSPORDER," & _
                     "      F.COLOR_CD_R AS MNG_COLOR_CD_R," & _
                     "      F.COLOR_CD_G AS MNG_COLOR_CD_G," & _
                     "      F.COLOR_CD_B AS MNG_COLOR_CD_B," & _
                     "      D.DIV1_CD," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_NM END DIV1_NM," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER," & _
                     "      D.DIV2_CD," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_NM END DIV2_NM," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER," & _
                     "      CONVERT(VARCHAR,D.DATE1,111) DATE1,CONVERT(VARCHAR,D.DATE2,111) DATE2," & _
                     "      CONVERT(VARCHAR,D.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT," & _
                     "      CONVERT(VARCHAR,D.LASTRECEIVING_DT,111) LASTRECEIVING_DT," & _
                     "      D.RECIPIENT_CD,M.STAFF_NM AS RECIPIENT_NM,M.DSPORDER AS RECIPIENT_DSPORDER," & _
                     "      D.MNGSTATUS_CD,G.MNGSTATUS_NM,G.MNGSTATUS_RNM,G.DSPORDER AS MNGSTATUS_DSPORDER," & _
                     "      G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R," & _
                     "      G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G," & _
                     "      G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B," & _
                     "      D.KEEPLCT_CD,H.KEEPLCT_NM,H.KEEPLCT_RNM,H.DSPORDER AS KEEPLCT_DSPORDER," & _
                     "      D.DOCTOR_CD,N.STAFF_NM AS DOCTOR_NM,N.DSPORDER AS DOCTOR_DSPORDER," & _
                     "      D.MNGITEMCMB1,V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER," & _
                     "      D.MNGITEMCMB2,W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER," & _
                     "      D.MNGITEMTEXT1,D.MNGITEMTEXT2," & _
                     "      D.MNGITEMCHK1,D.MNGITEMCHK2,D.MNGITEMCHK3,D.MNGITEMCHK4,D.REMARKS AS MNG_REMARKS," & _
                     "      B.SLIP_CD,B.LENDAIM_CD,K.LENDAIM_NM,K.LENDAIM_RNM,K.DSPORDER AS LENDAIM_DSPORDER," & _
                     "      B.LCT_CD,B.LCT_NM,L.LCT_RNM,L.DSPORDER AS LCT_DSPORDER," & _
                     "      CONVERT(VARCHAR,B.ISSUE_DT,111) AS ISSUE_DT," & _
                     "      CONVERT(VARCHAR,B.EXPECTBACK_DT,111) AS EXPECTBACK_DT," & _
                     "      CONVERT(VARCHAR,B.URGEDBACK_DT,111) AS URGEDBACK_DT," & _
                     "      CONVERT(VARCHAR,B.BACK_DT,111) AS BACK_DT," & _
                     "      P.STAFFDIV_CD AS BORROWER_DIV_CD,P.STAFFDIV_NM AS BORROWER_DIV_NM," & _
                     "      P.STAFFDIV_RNM AS BORROWER_DIV_RNM,P.DSPORDER AS BORROWER_DIV_DSPORDER," & _
                     "      B.BORROWER_CD,B.BORROWER_NM,O.DSPORDER AS BORROWER_DSPORDER," & _
                     "      R.STAFFDIV_CD AS TAKER_DIV_CD,R.STAFFDIV_NM AS TAKER_DIV_NM," & _
                     "      R.STAFFDIV_RNM AS TAKER_DIV_RNM,R.DSPORDER AS TAKER_DIV_DSPORDER," & _
                     "      B.TAKER_CD,B.TAKER_NM,Q.DSPORDER AS TAKER_DSPORDER," & _
                     "      B.LENDCLERK_CD,S.STAFF_NM AS LENDCLERK_NM,S.DSPORDER AS LENDCLERK_DSPORDER," & _
                     "      B.PERSONOFBACK_CD,B.PERSONOFBACK_NM,T.DSPORDER AS PERSONOFBACK_DSPORDER," & _
                     "      B.BACKCLERK_CD,U.STAFF_NM AS BACKCLERK_NM,U.DSPORDER AS BACKCLERK_DSPORDER,B.REMARKS AS LEND_REMARKS," & _
                     "      B.LENDCMB1,X.CMBCNT_NM AS LENDCMB1_NM,X.CMBCNT_RNM AS LENDCMB1_RNM,X.DSPORDER AS LENDCMB1_DSPORDER," & _
                     "      B.LENDCMB2,Y.CMBCNT_NM AS LENDCMB2_NM,Y.CMBCNT_RNM AS LENDCMB2_RNM,Y.DSPORDER AS LENDCMB2_DSPORDER," & _
                     "      B.LENDTEXT1,B.LENDTEXT2,B.LENDCHK1,B.LENDCHK2," & _
                     "      DIV1TITLE,DIV1TITLE_RNM," & _
                     "      DIV2TITLE,DIV2TITLE_RNM," & _
                     "      DATE1TITLE,DATE1TITLE_RNM," & _
                     "      DATE2TITLE,DATE2TITLE_RNM," & _
                     "      F.MNGITEMCMB1TITLE,F.MNGITEMCMB1TITLE_RNM," & _
                     "      F.MNGITEMCMB2TITLE,F.MNGITEMCMB2TITLE_RNM," & _
                     "      F.MNGITEMTEXT1TITLE,F.MNGITEMTEXT1TITLE_RNM," & _
                     "      F.MNGITEMTEXT2TITLE,F.MNGITEMTEXT2TITLE_RNM," & _
                     "      F.MNGITEMTEXT3TITLE,F.MNGITEMTEXT3TITLE_RNM, " & _
                     "      F.BYOREKITITLE,F.BYOREKITITLE_RNM," & _
                     "      F.MNGITEMCHK1TITLE,F.MNGITEMCHK1TITLE_RNM,F.MNGITEMCHK1TITLE1," & _
                     "      F.MNGITEMCHK2TITLE,F.MNGITEMCHK2TITLE_RNM,F.MNGITEMCHK2TITLE1," & _
                     "      F.MNGITEMCHK3TITLE,F.MNGITEMCHK3TITLE_RNM,F.MNGITEMCHK3TITLE1," & _
                     "      F.MNGITEMCHK4TITLE,F.MNGITEMCHK4TITLE_RNM,F.MNGITEMCHK4TITLE1" & _
                     " FROM (" & _
                     "     SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO" & _
                     "     FROM LTT_RESULT_INFO" & _
                     "     WHERE USER_CD=@USER_CD" & _
                     "     AND SEARCH_NO=@SEARCH_NO" & _
                     " )A" & _
                     " INNER JOIN LTI_LENDINFO B" & _
                     "        ON A.PATIENT_NO     =B.PATIENT_NO" & _
                     "       AND A.MNGITEM_CD=B.MNGITEM_CD" & _
                     "       AND A.SERIAL_NO=B.SERIAL_NO" & _
                     "       AND A.LENDSERIAL_NO = B.LENDSERIAL_NO" & _
                     " LEFT JOIN XTI_BASICINFO C" & _
                     "       ON A.PATIENT_NO     =C.PATIENT_NO" & _
                     " LEFT JOIN LTI_MNGITEMINFO D" & _
                     "      ON B.PATIENT_NO     =D.PATIENT_NO" & _
                     "     AND B.MNGITEM_CD=D.MNGITEM_CD" & _
                     "     AND B.SERIAL_NO=D.SERIAL_NO" & _
                     " LEFT JOIN XTM_GENDER E" & _
                     "           ON C.GENDER_CD      =E.GENDER_CD" & _
                     " LEFT JOIN LTM_MNGITEM F" & _
                     "          ON A.MNGITEM_CD     =F.MNGITEM_CD" & _
                     " LEFT JOIN LTM_MNGITEMMNGSTATUS G" & _
                     " ON D.MNGITEM_CD     =G.MNGITEM_CD" & _
                     "     AND D.MNGSTATUS_CD=G.MNGSTATUS_CD" & _
                     " LEFT JOIN LTM_MNGITEMKEEPLCT H" & _
                     "   ON D.MNGITEM_CD     =H.MNGITEM_CD" & _
                     "     AND D.KEEPLCT_CD  =H.KEEPLCT_CD" & _
                     " LEFT JOIN LTM_DIV1 I" & _
                     "             ON D.MNGITEM_CD     =I.MNGITEM_CD" & _
                     "     AND D.DIV1_CD     =I.DIV1_CD" & _
                     " LEFT JOIN LTM_DIV2 J" & _
                     "             ON D.MNGITEM_CD     =J.MNGITEM_CD" & _
                     "     AND D.DIV2_CD     =J.DIV2_CD" & _
                     " LEFT JOIN LTM_LENDAIM K" & _
                     "          ON B.LENDAIM_CD     =K.LENDAIM_CD" & _
                     " LEFT JOIN LTM_MNGITEMLCT L" & _
                     "       ON B.LCT_CD         =L.LCT_CD" & _
                     " LEFT JOIN XTM_STAFF M" & _
                     "            ON D.RECIPIENT_CD   =M.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF N" & _
                     "            ON D.DOCTOR_CD      =N.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF O" & _
                     "            ON B.BORROWER_CD    =O.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFFDIV P" & _
                     "         ON O.STAFFDIV_CD    =P.STAFFDIV_CD" & _
                     " LEFT JOIN XTM_STAFF Q" & _
                     "            ON B.TAKER_CD       =Q.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFFDIV R" & _
                     "         ON Q.STAFFDIV_CD    =R.STAFFDIV_CD" & _
                     " LEFT JOIN XTM_STAFF S" & _
                     "            ON B.LENDCLERK_CD   =S.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF T" & _
                     "            ON B.PERSONOFBACK_CD=T.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF U" & _
                     "            ON B.BACKCLERK_CD   =U.STAFF_CD" & _
                     " LEFT JOIN LTM_LENDCMB V" & _
                     "          ON D.MNGITEM_CD     =V.MNGITEM_CD" & _
                     "         AND V.DIV_CD=@LENDCMB1" & _
                     "         AND D.MNGITEMCMB1=V.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB W" & _
                     "          ON D.MNGITEM_CD     =W.MNGITEM_CD" & _
                     "         AND W.DIV_CD=@LENDCMB2" & _
                     "         AND D.MNGITEMCMB2=W.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB X" & _
                     "          ON X.MNGITEM_CD     ='XX'" & _
                     "         AND X.DIV_CD=@LENDCMB3" & _
                     "         AND B.LENDCMB1=X.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB Y" & _
                     "          ON Y.MNGITEM_CD     ='XX'" & _
                     "         AND Y.DIV_CD=@LENDCMB4" & _
                     "         AND B.LENDCMB2=Y.CMB_CD" & _
                     " ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO", False)
                    ' The Detail query above takes LENDSERIAL_NO from LTT_RESULT_INFO and
                    ' joins on all four keys, so only the loans the search itself recorded are
                    ' listed. Its inner select has no GROUP BY, so a loan recorded twice for
                    ' the same search would appear twice.
                    setSqlparam(db, Enum_SqlParam.sqlSelMain_Confidion)

                ' MaxLend mode shows one row per found item: the loan with the highest
                ' LENDSERIAL_NO among all of that item's rows in LTI_LENDINFO, whether or not
                ' the search matched that loan. The outer query joins LTI_LENDINFO again on
                ' that number to fetch the loan's columns. Example: for an item with loans 1,
                ' 2 and 3 where the search hit loan 1, only loan 3 is shown. Items without any
                ' loan are dropped by the inner join.
                Case Enum_LSR010F080_SearchMode.eNew
                    '事前に「LSR010_台帳参照申し送り対応」を行う事！

                    ' SELECT文ここから（台帳最新貸出履歴のみ）

                    db.setSQLDa("SELECT" & _
                     "      @CHK AS SELECTED," & _
                     "      A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO," & _
                     "      D.BYOREKI_NO," & _
                     "      C.PATIENT_KNM,C.PATIENT_NM,C.PREVIOUS1_NM,C.PREVIOUS1_KNM,C.PREVIOUS2_NM,C.PREVIOUS2_KNM,C.GENDER_CD,E.GENDER_NM," & _
                     "      CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT," & _
                     "      CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT_WST," & _
                     "      CONVERT(VARCHAR,C.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT," & _
                     "      CONVERT(VARCHAR,C.LASTHSPVST_DT,111) AS LASTHSPVST_DT," & _
                     "      CONVERT(VARCHAR,C.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT," & _
                     "      C.REMARKS AS PATIENT_REMARKS," & _
                     "      F.MNGITEM_NM,F.MNGITEM_RNM,F.DSPORDER AS MNG_DSPORDER," & _
                     "      F.COLOR_CD_R AS MNG_COLOR_CD_R," & _
                     "      F.COLOR_CD_G AS MNG_COLOR_CD_G," & _
                     "      F.COLOR_CD_B AS MNG_COLOR_CD_B," & _
                     "      D.DIV1_CD," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_NM END DIV1_NM," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM," & _
                     "      CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER," & _
                     "      D.DIV2_CD," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_NM END DIV2_NM," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM," & _
                     "      CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER," & _
                     "      CONVERT(VARCHAR,D.DATE1,111) DATE1,CONVERT(VARCHAR,D.DATE2,111) DATE2," & _
                     "      CONVERT(VARCHAR,D.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT," & _
                     "      CONVERT(VARCHAR,D.LASTRECEIVING_DT,111) LASTRECEIVING_DT," & _
                     "      D.RECIPIENT_CD,M.STAFF_NM AS RECIPIENT_NM,M.DSPORDER AS RECIPIENT_DSPORDER," & _
                     "      D.MNGSTATUS_CD,G.MNGSTATUS_NM,G.MNGSTATUS_RNM,G.DSPORDER AS MNGSTATUS_DSPORDER," & _
                     "      G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R," & _
                     "      G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G," & _
                     "      G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B," & _
                     "      D.KEEPLCT_CD,H.KEEPLCT_NM,H.KEEPLCT_RNM,H.DSPORDER AS KEEPLCT_DSPORDER," & _
                     "      D.DOCTOR_CD,N.STAFF_NM AS DOCTOR_NM,N.DSPORDER AS DOCTOR_DSPORDER," & _
                     "      D.MNGITEMCMB1,V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER," & _
                     "      D.MNGITEMCMB2,W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER," & _
                     "      D.MNGITEMTEXT1,D.MNGITEMTEXT2," & _
                     "      D.MNGITEMCHK1,D.MNGITEMCHK2,D.MNGITEMCHK3,D.MNGITEMCHK4,D.REMARKS AS MNG_REMARKS," & _
                     "      B.SLIP_CD,B.LENDAIM_CD,K.LENDAIM_NM,K.LENDAIM_RNM,K.DSPORDER AS LENDAIM_DSPORDER," & _
                     "      B.LCT_CD,B.LCT_NM,L.LCT_RNM,L.DSPORDER AS LCT_DSPORDER," & _
                     "      CONVERT(VARCHAR,B.ISSUE_DT,111) AS ISSUE_DT," & _
                     "      CONVERT(VARCHAR,B.EXPECTBACK_DT,111) AS EXPECTBACK_DT," & _
                     "      CONVERT(VARCHAR,B.URGEDBACK_DT,111) AS URGEDBACK_DT," & _
                     "      CONVERT(VARCHAR,B.BACK_DT,111) AS BACK_DT," & _
                     "      P.STAFFDIV_CD AS BORROWER_DIV_CD,P.STAFFDIV_NM AS BORROWER_DIV_NM," & _
                     "      P.STAFFDIV_RNM AS BORROWER_DIV_RNM,P.DSPORDER AS BORROWER_DIV_DSPORDER," & _
                     "      B.BORROWER_CD,B.BORROWER_NM,O.DSPORDER AS BORROWER_DSPORDER," & _
                     "      R.STAFFDIV_CD AS TAKER_DIV_CD,R.STAFFDIV_NM AS TAKER_DIV_NM," & _
                     "      R.STAFFDIV_RNM AS TAKER_DIV_RNM,R.DSPORDER AS TAKER_DIV_DSPORDER," & _
                     "      B.TAKER_CD,B.TAKER_NM,Q.DSPORDER AS TAKER_DSPORDER," & _
                     "      B.LENDCLERK_CD,S.STAFF_NM AS LENDCLERK_NM,S.DSPORDER AS LENDCLERK_DSPORDER," & _
                     "      B.PERSONOFBACK_CD,B.PERSONOFBACK_NM,T.DSPORDER AS PERSONOFBACK_DSPORDER," & _
                     "      B.BACKCLERK_CD,U.STAFF_NM AS BACKCLERK_NM,U.DSPORDER AS BACKCLERK_DSPORDER,B.REMARKS AS LEND_REMARKS," & _
                     "      B.LENDCMB1,X.CMBCNT_NM AS LENDCMB1_NM,X.CMBCNT_RNM AS LENDCMB1_RNM,X.DSPORDER AS LENDCMB1_DSPORDER," & _
                     "      B.LENDCMB2,Y.CMBCNT_NM AS LENDCMB2_NM,Y.CMBCNT_RNM AS LENDCMB2_RNM,Y.DSPORDER AS LENDCMB2_DSPORDER," & _
                     "      B.LENDTEXT1,B.LENDTEXT2,B.LENDCHK1,B.LENDCHK2," & _
                     "      DIV1TITLE,DIV1TITLE_RNM," & _
                     "      DIV2TITLE,DIV2TITLE_RNM," & _
                     "      DATE1TITLE,DATE1TITLE_RNM," & _
                     "      DATE2TITLE,DATE2TITLE_RNM," & _
                     "      F.MNGITEMCMB1TITLE,F.MNGITEMCMB1TITLE_RNM," & _
                     "      F.MNGITEMCMB2TITLE,F.MNGITEMCMB2TITLE_RNM," & _
                     "      F.MNGITEMTEXT1TITLE,F.MNGITEMTEXT1TITLE_RNM," & _
                     "      F.MNGITEMTEXT2TITLE,F.MNGITEMTEXT2TITLE_RNM," & _
                     "      F.MNGITEMTEXT3TITLE,F.MNGITEMTEXT3TITLE_RNM, " & _
                     "      F.BYOREKITITLE,F.BYOREKITITLE_RNM," & _
                     "      F.MNGITEMCHK1TITLE,F.MNGITEMCHK1TITLE_RNM,F.MNGITEMCHK1TITLE1," & _
                     "      F.MNGITEMCHK2TITLE,F.MNGITEMCHK2TITLE_RNM,F.MNGITEMCHK2TITLE1," & _
                     "      F.MNGITEMCHK3TITLE,F.MNGITEMCHK3TITLE_RNM,F.MNGITEMCHK3TITLE1," & _
                     "      F.MNGITEMCHK4TITLE,F.MNGITEMCHK4TITLE_RNM,F.MNGITEMCHK4TITLE1" & _
                     " FROM (" & _
                     "     SELECT" & _
                     "     B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO, MAX(B.LENDSERIAL_NO) LENDSERIAL_NO" & _
                     "     FROM (" & _
                     "         SELECT" & _
                     "             USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
                     "         FROM LTT_RESULT_INFO" & _
                     "         WHERE USER_CD=@USER_CD" & _
                     "         AND SEARCH_NO=@SEARCH_NO" & _
                     "         GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
                     "     ) A" & _
                     "     INNER JOIN " & _
                     "     LTI_LENDINFO B ON A.PATIENT_NO=B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO" & _
                     "     GROUP BY B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO" & _
                     " ) A" & _
                     " INNER JOIN LTI_LENDINFO B" & _
                     "        ON A.PATIENT_NO     =B.PATIENT_NO" & _
                     "       AND A.MNGITEM_CD=B.MNGITEM_CD" & _
                     "       AND A.SERIAL_NO=B.SERIAL_NO" & _
                     "       AND A.LENDSERIAL_NO=B.LENDSERIAL_NO" & _
                     " LEFT JOIN XTI_BASICINFO C" & _
                     "       ON A.PATIENT_NO     =C.PATIENT_NO" & _
                     " LEFT JOIN LTI_MNGITEMINFO D" & _
                     "      ON B.PATIENT_NO     =D.PATIENT_NO" & _
                     "     AND B.MNGITEM_CD=D.MNGITEM_CD" & _
                     "     AND B.SERIAL_NO=D.SERIAL_NO" & _
                     " LEFT JOIN XTM_GENDER E" & _
                     "           ON C.GENDER_CD      =E.GENDER_CD" & _
                     " LEFT JOIN LTM_MNGITEM F" & _
                     "          ON A.MNGITEM_CD     =F.MNGITEM_CD" & _
                     " LEFT JOIN LTM_MNGITEMMNGSTATUS G" & _
                     " ON D.MNGITEM_CD     =G.MNGITEM_CD" & _
                     "     AND D.MNGSTATUS_CD=G.MNGSTATUS_CD" & _
                     " LEFT JOIN LTM_MNGITEMKEEPLCT H" & _
                     "   ON D.MNGITEM_CD     =H.MNGITEM_CD" & _
                     "     AND D.KEEPLCT_CD  =H.KEEPLCT_CD" & _
                     " LEFT JOIN LTM_DIV1 I" & _
                     "             ON D.MNGITEM_CD     =I.MNGITEM_CD" & _
                     "     AND D.DIV1_CD     =I.DIV1_CD" & _
                     " LEFT JOIN LTM_DIV2 J" & _
                     "             ON D.MNGITEM_CD     =J.MNGITEM_CD" & _
                     "     AND D.DIV2_CD     =J.DIV2_CD" & _
                     " LEFT JOIN LTM_LENDAIM K" & _
                     "          ON B.LENDAIM_CD     =K.LENDAIM_CD" & _
                     " LEFT JOIN LTM_MNGITEMLCT L" & _
                     "       ON B.LCT_CD         =L.LCT_CD" & _
                     " LEFT JOIN XTM_STAFF M" & _
                     "            ON D.RECIPIENT_CD   =M.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF N" & _
                     "            ON D.DOCTOR_CD      =N.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF O" & _
                     "            ON B.BORROWER_CD    =O.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFFDIV P" & _
                     "         ON O.STAFFDIV_CD    =P.STAFFDIV_CD" & _
                     " LEFT JOIN XTM_STAFF Q" & _
                     "            ON B.TAKER_CD       =Q.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFFDIV R" & _
                     "         ON Q.STAFFDIV_CD    =R.STAFFDIV_CD" & _
                     " LEFT JOIN XTM_STAFF S" & _
                     "            ON B.LENDCLERK_CD   =S.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF T" & _
                     "            ON B.PERSONOFBACK_CD=T.STAFF_CD" & _
                     " LEFT JOIN XTM_STAFF U" & _
                     "            ON B.BACKCLERK_CD   =U.STAFF_CD" & _
                     " LEFT JOIN LTM_LENDCMB V" & _
                     "          ON D.MNGITEM_CD     =V.MNGITEM_CD" & _
                     "         AND V.DIV_CD=@LENDCMB1" & _
                     "         AND D.MNGITEMCMB1=V.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB W" & _
                     "          ON D.MNGITEM_CD     =W.MNGITEM_CD" & _
                     "         AND W.DIV_CD=@LENDCMB2" & _
                     "         AND D.MNGITEMCMB2=W.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB X" & _
                     "          ON X.MNGITEM_CD     ='XX'" & _
                     "         AND X.DIV_CD=@LENDCMB3" & _
                     "         AND B.LENDCMB1=X.CMB_CD" & _
                     " LEFT JOIN LTM_LENDCMB Y" & _
                     "          ON Y.MNGITEM_CD     ='XX'" & _
                     "         AND Y.DIV_CD=@LENDCMB4" & _
                     "         AND B.LENDCMB2=Y.CMB_CD" & _
                     " ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO", False)
                    ' The innermost select also groups by USER_CD and SEARCH_NO, but the WHERE
                    ' clause fixes both, so each group is still one item. As in the other two
                    ' modes, XTM_STAFF is joined under a separate alias for each staff code
                    ' column. The borrower's and taker's divisions are reached through their staff
                    ' rows, so a code missing from XTM_STAFF leaves its division columns NULL. The
                    ' two LENDCMB lookups on the loan match the fixed item code 'XX'. The two on
                    ' the item match its own MNGITEM_CD. Any lookup without a match leaves its
                    ' columns NULL and keeps the row.
                    setSqlparam(db, Enum_SqlParam.sqlSelMain_New)

                    ' SELECT文ここまで（台帳最新貸出履歴のみ）

                Case Else
                    ' An unknown mode is reported and nothing is queried. The grid stays
                    ' unbound because its DataSource was cleared above. The Finally block
                    ' still disposes dtA and resumes layout.
                    showMsg("E0003", New String() {"正しくIN項目が設定できていない", "正しく表示", Nothing})
                    ' Leaving here skips execQueryDa, setKensu, setGridColor and the first-row
                    ' selection. The count shown is therefore not refreshed on this path. The
                    ' caller can tell this case apart from a database or formatting failure,
                    ' because those arrive as exceptions rather than as False.
                    Return False

            End Select
            ' SELECT文ここまで（対象全件）

            db.execQueryDa(dtA)

            ' Turned off before binding, so the grid has no new-row placeholder and the
            ' Rows.Count check below counts only data rows.
            dgv001LSR010F080.AllowUserToAddRows = False
            '生年月日の表示を和暦表示ならば変換
            Call setBirthDayFormat(dtA)
            ' The grid is given a copy because dtA is disposed in Finally. setBirthDayFormat
            ' has to run before this line, since later changes to dtA would not reach the
            ' copy.
            dgv001LSR010F080.DataSource = dtA.Copy

        End Using

        ' 件数設定
        setKensu()

        '一覧の色セット
        Call setGridColor()

        ' Rows(0) would throw on an empty result, so the first cell is selected and the grid
        ' scrolled to the top only when there are rows.
        If dgv001LSR010F080.Rows.Count > 0 Then
            ' The Count check above guarantees that row 0 exists here. Setting the current cell
            ' moves the selection to the first column of the first row of the newly bound result.
            dgv001LSR010F080.CurrentCell = dgv001LSR010F080.Rows(0).Cells(0)
            ' Scrolling the grid to the top means a long earlier result that was scrolled down
            ' does not leave the new list opened partway through.
            dgv001LSR010F080.FirstDisplayedScrollingRowIndex = 0
        End If

        ' True is returned only after binding, counting and colouring have all finished.
        Return True

    Catch ex As Exception
        ' Throw without an argument keeps the original stack trace. Finally still runs before
        ' the exception leaves the method.
        Throw
    Finally

        ' This test is needed because dtA is still Nothing when the DataTable constructor threw
        ' before the assignment.
        If dtA IsNot Nothing Then
            ' Only the local table is disposed; the grid holds its own copy.
            dtA.Dispose()
        End If
        ' Clearing the local after disposal means nothing later in the method can reach the
        ' disposed table; only the copy bound to the grid remains in use.
        dtA = Nothing

        ' ResumeLayout with no argument also performs the layout queued while suspended, so
        ' the new rows and colours are applied at once.
        ResumeLayout()

    End Try

End Function

End Class

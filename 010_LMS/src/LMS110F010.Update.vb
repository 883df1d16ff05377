' Saves one management-item definition from the form into LTM_MNGITEM_DEFINITION as an
' update-or-insert inside one transaction. UpdProc first calls ChkData in update mode. ChkData
' reads the definition row behind the item selected in cmb002, and that row's title and flag
' columns decide which inputs are required; each failure is recorded through addErrList, and the
' check passes only when the error count is zero. On success UpdProc runs an UPDATE and, when that
' changes no row, an INSERT, binding the same form values to both. It then commits, reloads the
' grid on the same connection and clears the inputs, while a failure inside the transaction rolls
' it back and is rethrown.
Partial Public Class LMS110F010
    Inherits LMS000F010

#Region "定数"
#End Region


#Region "更新処理"

    ''' <summary>
    ''' Nothing is written unless ChkData(eUpd) returns True, so a failed check leaves the form's
    ''' input in place for correction. The database object lives in a Using block. Because any
    ''' exception skips everything after the transaction, the grid reload and input reset run only
    ''' after a successful commit.
    ''' </summary>
    Private Sub UpdProc()

        log(XCM.clsSysMst.logLevel.logDBG, "UpdProc", "更新処理 Start")

        ' The outer Try only rethrows, so every failure, including one raised while validating,
        ' reaches the caller with its original stack.
        Try

            ''入力チェック
            If ChkData(Enum_ExeMode.eUpd) Then

                ''① DBオブジェクト生成
                Using cDb As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                    ' CST_SQL holds the UPDATE keyed by MNGITEM_CD at index 0 and the INSERT at
                    ' index 1. The loop below tries them in that order and stops after the first
                    ' one that affects a row, which gives update-or-insert behaviour for one item
                    ' code.
                    With cDb

                        ''② 更新系SQL
                        Dim CST_SQL() As String = {"" _
   & " UPDATE " _
   & " LTM_MNGITEM_DEFINITION " _
   & "SET " _
   & " PRE_CD=@PRE_CD " _
   & ",UNIT_CD=@UNIT_CD " _
   & ",DATATYPE_CD=@DATATYPE_CD " _
   & ",COPYSTOP_FLG=@COPYSTOP_FLG " _
   & ",IMPSTOP_FLG=@IMPSTOP_FLG " _
   & ",BYOREKI_FLG=@BYOREKI_FLG " _
   & ",BYOREKI_NO=@BYOREKI_NO " _
   & ",DIV1_FLG=@DIV1_FLG " _
   & ",DIV1_CD=@DIV1_CD " _
   & ",DIV2_FLG=@DIV2_FLG " _
   & ",DIV2_CD=@DIV2_CD " _
   & ",FIRSTRECEIVING_FLG=@FIRSTRECEIVING_FLG " _
   & ",FIRSTRECEIVING_DT=@FIRSTRECEIVING_DT " _
   & ",RECIPIENT_FLG=@RECIPIENT_FLG " _
   & ",RECIPIENT_CD=@RECIPIENT_CD " _
   & ",KEEPLCT_CD=@KEEPLCT_CD " _
   & ",MNGSTATUS_CD=@MNGSTATUS_CD " _
   & ",REMARKS_FLG=@REMARKS_FLG " _
   & ",REMARKS=@REMARKS " _
   & ",DATE1_FLG=@DATE1_FLG " _
   & ",DATE1=@DATE1 " _
   & ",DATE2_FLG=@DATE2_FLG " _
   & ",DATE2=@DATE2 " _
   & ",DOCTOR_FLG=@DOCTOR_FLG " _
   & ",DOCTOR_CD=@DOCTOR_CD " _
   & ",MNGITEMCMB1_FLG=@MNGITEMCMB1_FLG " _
   & ",MNGITEMCMB1=@MNGITEMCMB1 " _
   & ",MNGITEMCMB2_FLG=@MNGITEMCMB2_FLG " _
   & ",MNGITEMCMB2=@MNGITEMCMB2 " _
   & ",MNGITEMTEXT1_FLG=@MNGITEMTEXT1_FLG " _
   & ",MNGITEMTEXT1=@MNGITEMTEXT1 " _
   & ",MNGITEMTEXT2_FLG=@MNGITEMTEXT2_FLG " _
   & ",MNGITEMTEXT2=@MNGITEMTEXT2 " _
   & ",MNGITEMCHK1_FLG=@MNGITEMCHK1_FLG " _
   & ",MNGITEMCHK1=@MNGITEMCHK1 " _
   & ",MNGITEMCHK2_FLG=@MNGITEMCHK2_FLG " _
   & ",MNGITEMCHK2=@MNGITEMCHK2 " _
   & ",MNGITEMCHK3_FLG=@MNGITEMCHK3_FLG " _
   & ",MNGITEMCHK3=@MNGITEMCHK3 " _
   & ",MNGITEMCHK4_FLG=@MNGITEMCHK4_FLG " _
   & ",MNGITEMCHK4=@MNGITEMCHK4 " _
   & ",LASTUPDUSER_CD=@LASTUPDUSER_CD " _
   & ",LASTUPD_DT=@LASTUPD_DT " _
   & "WHERE MNGITEM_CD=@MNGITEM_CD" _
                    ,
 " INSERT INTO LTM_MNGITEM_DEFINITION(" _
  & " MNGITEM_CD " _
  & ",PRE_CD " _
  & ",UNIT_CD " _
  & ",DATATYPE_CD " _
  & ",COPYSTOP_FLG " _
  & ",IMPSTOP_FLG " _
  & ",BYOREKI_FLG " _
  & ",BYOREKI_NO " _
  & ",DIV1_FLG " _
  & ",DIV1_CD " _
  & ",DIV2_FLG " _
  & ",DIV2_CD " _
  & ",FIRSTRECEIVING_FLG " _
  & ",FIRSTRECEIVING_DT " _
  & ",RECIPIENT_FLG " _
  & ",RECIPIENT_CD " _
  & ",KEEPLCT_CD " _
  & ",MNGSTATUS_CD " _
  & ",REMARKS_FLG " _
  & ",REMARKS " _
  & ",DATE1_FLG " _
  & ",DATE1 " _
  & ",DATE2_FLG " _
  & ",DATE2 " _
  & ",DOCTOR_FLG " _
  & ",DOCTOR_CD " _
  & ",MNGITEMCMB1_FLG " _
  & ",MNGITEMCMB1 " _
  & ",MNGITEMCMB2_FLG " _
  & ",MNGITEMCMB2 " _
  & ",MNGITEMTEXT1_FLG " _
  & ",MNGITEMTEXT1 " _
  & ",MNGITEMTEXT2_FLG " _
  & ",MNGITEMTEXT2 " _
  & ",MNGITEMCHK1_FLG " _
  & ",MNGITEMCHK1 " _
  & ",MNGITEMCHK2_FLG " _
  & ",MNGITEMCHK2 " _
  & ",MNGITEMCHK3_FLG " _
  & ",MNGITEMCHK3 " _
  & ",MNGITEMCHK4_FLG " _
  & ",MNGITEMCHK4 " _
  & ",LASTUPDUSER_CD " _
  & ",LASTUPD_DT" _
  & ")" _
 & " VALUES (" _
  & " @MNGITEM_CD " _
  & ",@PRE_CD " _
  & ",@UNIT_CD " _
  & ",@DATATYPE_CD " _
  & ",@COPYSTOP_FLG " _
  & ",@IMPSTOP_FLG " _
  & ",@BYOREKI_FLG " _
  & ",@BYOREKI_NO " _
  & ",@DIV1_FLG " _
  & ",@DIV1_CD " _
  & ",@DIV2_FLG " _
  & ",@DIV2_CD " _
  & ",@FIRSTRECEIVING_FLG " _
  & ",@FIRSTRECEIVING_DT " _
  & ",@RECIPIENT_FLG " _
  & ",@RECIPIENT_CD " _
  & ",@KEEPLCT_CD " _
  & ",@MNGSTATUS_CD " _
  & ",@REMARKS_FLG " _
  & ",@REMARKS " _
  & ",@DATE1_FLG " _
  & ",@DATE1 " _
  & ",@DATE2_FLG " _
  & ",@DATE2 " _
  & ",@DOCTOR_FLG " _
  & ",@DOCTOR_CD " _
  & ",@MNGITEMCMB1_FLG " _
  & ",@MNGITEMCMB1 " _
  & ",@MNGITEMCMB2_FLG " _
  & ",@MNGITEMCMB2 " _
  & ",@MNGITEMTEXT1_FLG " _
  & ",@MNGITEMTEXT1 " _
  & ",@MNGITEMTEXT2_FLG " _
  & ",@MNGITEMTEXT2 " _
  & ",@MNGITEMCHK1_FLG " _
  & ",@MNGITEMCHK1 " _
  & ",@MNGITEMCHK2_FLG " _
  & ",@MNGITEMCHK2 " _
  & ",@MNGITEMCHK3_FLG " _
  & ",@MNGITEMCHK3 " _
  & ",@MNGITEMCHK4_FLG " _
  & ",@MNGITEMCHK4 " _
  & ",@LASTUPDUSER_CD " _
  & ",@LASTUPD_DT" _
  & ")" _
                    }
                        ' The transaction opens before the loop, so an UPDATE attempt and a
                        ' following INSERT are committed or rolled back together.
                        Try
                            ''③ トランザクション開始
                            .ctlTran(XCM.clsDB.Enum_TranCtl.tranStart, False)

                            ''④ SQL実行
                            For nCnt As Integer = 0 To CST_SQL.Length - 1

                                ' Parameters are declared and valued again on every pass, right
                                ' after setSQL loads that pass's statement. Both statements use
                                ' the same parameter names: @MNGITEM_CD is the WHERE key in the
                                ' UPDATE and the inserted key value in the INSERT.
                                .setSQL(CST_SQL(nCnt), False)
                                .setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@PRE_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@UNIT_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DATATYPE_CD", XCM.clsDB.Enum_dbType.STRING)
                                ' Only COPYSTOP_FLG, IMPSTOP_FLG and the four MNGITEMCHK values
                                ' are typed INTEGER, and LASTUPD_DT is DATE. Every other
                                ' parameter, including the *_FLG columns, is bound as STRING, so
                                ' the getDispItem_*Flg accessors supply text that ChkData compares
                                ' with "0".
                                .setParam("@COPYSTOP_FLG", XCM.clsDB.Enum_dbType.INTEGER)
                                .setParam("@IMPSTOP_FLG", XCM.clsDB.Enum_dbType.INTEGER)
                                .setParam("@BYOREKI_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@BYOREKI_NO", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DIV1_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DIV1_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DIV2_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DIV2_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@FIRSTRECEIVING_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@FIRSTRECEIVING_DT", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@RECIPIENT_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@RECIPIENT_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@KEEPLCT_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGSTATUS_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@REMARKS_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@REMARKS", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DATE1_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DATE1", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DATE2_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DATE2", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DOCTOR_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@DOCTOR_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCMB1_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCMB1", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCMB2_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCMB2", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMTEXT1_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMTEXT1", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMTEXT2_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMTEXT2", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCHK1_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCHK1", XCM.clsDB.Enum_dbType.INTEGER)
                                .setParam("@MNGITEMCHK2_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCHK2", XCM.clsDB.Enum_dbType.INTEGER)
                                .setParam("@MNGITEMCHK3_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCHK3", XCM.clsDB.Enum_dbType.INTEGER)
                                .setParam("@MNGITEMCHK4_FLG", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@MNGITEMCHK4", XCM.clsDB.Enum_dbType.INTEGER)
                                .setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                                .setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                                ' Each value is read from the current form inputs through a
                                ' getDispItem_* accessor at bind time, so both passes of the loop
                                ' see the same screen state.
                                .setVal("@MNGITEM_CD", getDispItem_MngItem())
                                .setVal("@PRE_CD", getDispItem_Pre())
                                .setVal("@UNIT_CD", getDispItem_Unit())
                                .setVal("@DATATYPE_CD", getDispItem_DataType())
                                If chk014LMS110F010.Checked Then
                                    ' Checked maps to -1 and unchecked to 0, the same VB
                                    ' True/False values that ChkData compares against with
                                    ' "-1".
                                    .setVal("@COPYSTOP_FLG", -1, False)
                                Else
                                    .setVal("@COPYSTOP_FLG", 0, False)
                                End If
                                If chk015LMS110F010.Checked Then
                                    .setVal("@IMPSTOP_FLG", -1, False)
                                Else
                                    .setVal("@IMPSTOP_FLG", 0, False)
                                End If
                                .setVal("@BYOREKI_FLG", getDispItem_ByorekiFlg())
                                .setVal("@BYOREKI_NO", getDispItem_Byoreki())
                                .setVal("@DIV1_FLG", getDispItem_Div1Flg())
                                .setVal("@DIV1_CD", getDispItem_Div1())
                                .setVal("@DIV2_FLG", getDispItem_Div2Flg())
                                .setVal("@DIV2_CD", getDispItem_Div2())
                                .setVal("@FIRSTRECEIVING_FLG", getDispItem_FirstReceivingFlg())
                                .setVal("@FIRSTRECEIVING_DT", getDispItem_FirstReceiving())
                                .setVal("@RECIPIENT_FLG", getDispItem_RecipientFlg())
                                .setVal("@RECIPIENT_CD", getDispItem_Recipient())
                                .setVal("@KEEPLCT_CD", getDispItem_KeepLct())
                                .setVal("@MNGSTATUS_CD", getDispItem_MngStatus())
                                ' REMARKS and REMARKS_FLG are filled from the Text3 accessors;
                                ' here the column names and the accessor names do not match.
                                .setVal("@REMARKS_FLG", getDispItem_Text3Flg())
                                .setVal("@REMARKS", getDispItem_Text3())
                                .setVal("@DATE1_FLG", getDispItem_Date1Flg())
                                .setVal("@DATE1", getDispItem_Date1())
                                .setVal("@DATE2_FLG", getDispItem_Date2Flg())
                                .setVal("@DATE2", getDispItem_Date2())
                                .setVal("@DOCTOR_FLG", getDispItem_DoctorFlg())
                                .setVal("@DOCTOR_CD", getDispItem_Doctor())
                                .setVal("@MNGITEMCMB1_FLG", getDispItem_Cmb1Flg())
                                .setVal("@MNGITEMCMB1", getDispItem_Cmb1())
                                .setVal("@MNGITEMCMB2_FLG", getDispItem_Cmb2Flg())
                                .setVal("@MNGITEMCMB2", getDispItem_Cmb2())
                                .setVal("@MNGITEMTEXT1_FLG", getDispItem_Text1Flg())
                                .setVal("@MNGITEMTEXT1", getDispItem_Text1())
                                .setVal("@MNGITEMTEXT2_FLG", getDispItem_Text2Flg())
                                .setVal("@MNGITEMTEXT2", getDispItem_Text2())
                                .setVal("@MNGITEMCHK1_FLG", getDispItem_Check1Flg())
                                ' The check values are passed with the extra False argument, the
                                ' same form used above for the other INTEGER parameters
                                ' COPYSTOP_FLG and IMPSTOP_FLG.
                                .setVal("@MNGITEMCHK1", getDispItem_Check1(), False)
                                .setVal("@MNGITEMCHK2_FLG", getDispItem_Check2Flg())
                                .setVal("@MNGITEMCHK2", getDispItem_Check2(), False)
                                .setVal("@MNGITEMCHK3_FLG", getDispItem_Check3Flg())
                                .setVal("@MNGITEMCHK3", getDispItem_Check3(), False)
                                .setVal("@MNGITEMCHK4_FLG", getDispItem_Check4Flg())
                                .setVal("@MNGITEMCHK4", getDispItem_Check4(), False)
                                ' The audit columns take the login id and the local clock.
                                ' Date.Now is evaluated on each pass, so an INSERT that follows an
                                ' UPDATE which changed nothing gets its own timestamp.
                                .setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId())
                                .setVal("@LASTUPD_DT", Date.Now)


                                ' Example: for an existing code the UPDATE affects 1 row and the
                                ' loop exits, so the INSERT is skipped. For a new code the UPDATE
                                ' affects 0 rows and the INSERT runs. If both affect 0 rows, the
                                ' loop simply ends and the commit still runs.
                                If .execNonQuery(False) > 0 Then Exit For

                            Next
                            ''⑤ トランザクション終了
                            .ctlTran(XCM.clsDB.Enum_TranCtl.tranCom, False)

                        Catch ex As Exception
                            ' tranRollBack is issued only while statTran reports an open transaction, so
                            ' a failure before tranStart or after the commit does not try to end
                            ' it again. The original exception is rethrown unchanged.
                            If cDb.statTran() Then cDb.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                            ' A bare Throw keeps the original stack trace, and the grid reload and
                            ' input reset below are skipped.
                            Throw
                        End Try

                    End With
                    ' The reload reuses the still-open cDb after the commit, so the grid shows the
                    ' saved item together with the rest of the table.
                    dgv140LMS110F010.DataSource = getAllMngItemDefinition(cDb)
                    ''⑦ 初期化
                    selGridRecord(0, 0)
                    ' Entry fields are cleared first and key fields second, which leaves the form
                    ' empty for the next item. Focus then returns to cmb002, the selector that
                    ' ChkData checks first.
                    delInput()
                    delInputPrimaryKey()
                    cmb002LMS110F010.Select()

                End Using

            End If

        Catch ex As Exception
            Throw

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' ChkData collects every input error into the shared error list through addErrList instead of
    ''' stopping at the first one. Its result depends only on getErrCount after all checks have run,
    ''' apart from the early exit when ValidateChildren fails.
    ''' </summary>
    Private Function ChkData(ByVal ePtn As Enum_ExeMode) As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")

        ' bAns is never set to True. True is returned only from the error-count branch, so any
        ' failing check ends at the final Return with False.
        Dim bAns As Boolean = False

        Try
            Dim sCheck As String
            ' When ValidateChildren fails, the function returns False at once, before any field
            ' has been added to the error list.
            If Not ValidateChildren() Then Return False
            ' The item selector is required in every mode; its label text is what the error
            ' message names.
            If String.IsNullOrEmpty(cmb002LMS110F010.Text) Then addErrList("E0001", cmb002LMS110F010.Name, lbl001LMS110F010.Text, Nothing)

            ' Update mode adds the fixed required fields cmb008 and cmb011, then the checks that
            ' depend on the selected item's definition.
            If ePtn = Enum_ExeMode.eUpd Then
                If String.IsNullOrEmpty(cmb008LMS110F010.Text) Then addErrList("E0001", cmb008LMS110F010.Name, lbl007LMS110F010.Text, Nothing)
                If String.IsNullOrEmpty(cmb011LMS110F010.Text) Then addErrList("E0001", cmb011LMS110F010.Name, lbl010LMS110F010.Text, Nothing)

                ' drSel is the row behind the selected item. Its *TITLE columns say whether an
                ' optional field is in use for that item, and its *_FLG and *NEED_FLG columns
                ' choose which control must be filled. With no row, only the fixed checks above
                ' apply.
                Dim drSel As DataRow = cmb002LMS110F010.SelectedRowValue
                With drSel
                    If drSel IsNot Nothing Then
                        ' For division 1 with a title and no value, the Div1 flag decides where
                        ' the error goes. When it is "0", DIV1TEXT_FLG picks the control: "0"
                        ' marks the combo cmb025, "1" the text box txt027 and "2" the date dte028,
                        ' and any other value adds nothing. When the Div1 flag is not "0", the
                        ' error goes to cmb030 with its label prefixed by CST_DISPNM_IMP.
                        If Not String.IsNullOrEmpty(.Item("DIV1TITLE").ToString) Then
                            If String.IsNullOrEmpty(getDispItem_Div1) Then
                                If getDispItem_Div1Flg() = "0" Then
                                    sCheck = .Item("DIV1TEXT_FLG").ToString
                                    If sCheck = "0" Then
                                        addErrList("E0001", cmb025LMS110F010.Name, lbl022LMS110F010.Text, Nothing)
                                    ElseIf sCheck = "1" Then
                                        addErrList("E0001", txt027LMS110F010.Name, lbl022LMS110F010.Text, Nothing)
                                    ElseIf sCheck = "2" Then
                                        addErrList("E0001", dte028LMS110F010.Name, lbl022LMS110F010.Text, Nothing)

                                    End If
                                Else
                                    addErrList("E0001", cmb030LMS110F010.Name, CST_DISPNM_IMP + lbl022LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' Division 2 follows the same rule, using DIV2TEXT_FLG and its own
                        ' controls cmb036, txt038, dte039 and cmb041.
                        If Not String.IsNullOrEmpty(.Item("DIV2TITLE").ToString) Then
                            If String.IsNullOrEmpty(getDispItem_Div2) Then
                                If getDispItem_Div2Flg() = "0" Then
                                    sCheck = .Item("DIV2TEXT_FLG").ToString
                                    If sCheck = "0" Then
                                        addErrList("E0001", cmb036LMS110F010.Name, lbl033LMS110F010.Text, Nothing)
                                    ElseIf sCheck = "1" Then
                                        addErrList("E0001", txt038LMS110F010.Name, lbl033LMS110F010.Text, Nothing)
                                    ElseIf sCheck = "2" Then
                                        addErrList("E0001", dte039LMS110F010.Name, lbl033LMS110F010.Text, Nothing)
                                    End If
                                Else
                                    addErrList("E0001", cmb041LMS110F010.Name, CST_DISPNM_IMP + lbl033LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' An empty BYOREKI value is tested against the Div1 flag, not a flag of
                        ' its own. An error is added only when that flag is "0" and the
                        ' definition's BYOREKINONEED_FLG is "-1"; in every other case nothing is
                        ' recorded.
                        If Not String.IsNullOrEmpty(.Item("BYOREKITITLE").ToString) Then
                            If String.IsNullOrEmpty(getDispItem_Byoreki) Then
                                If getDispItem_Div1Flg() = "0" Then
                                    '区分使用の場合、病歴は必須としない
                                    If .Item("BYOREKINONEED_FLG").ToString = "-1" Then addErrList("E0001", txt047LMS110F010.Name, lbl044LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' For Date 1 with flag "0", the field is required only when DATE1NEED_FLG
                        ' is "-1". With any other flag, an empty value is reported on cmb056 under
                        ' the prefixed label.
                        If Not String.IsNullOrEmpty(.Item("DATE1TITLE").ToString) Then
                            If String.IsNullOrEmpty(getDispItem_Date1) Then
                                If getDispItem_Date1Flg() = "0" Then
                                    If .Item("DATE1NEED_FLG").ToString = "-1" Then addErrList("E0001", dte053LMS110F010.Name, lbl050LMS110F010.Text, Nothing)
                                Else
                                    addErrList("E0001", cmb056LMS110F010.Name, CST_DISPNM_IMP + lbl050LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' Date 2 repeats the Date 1 rule with DATE2NEED_FLG and its own controls
                        ' dte062 and cmb065.
                        If Not String.IsNullOrEmpty(.Item("DATE2TITLE").ToString) Then
                            If String.IsNullOrEmpty(getDispItem_Date2) Then
                                If getDispItem_Date2Flg() = "0" Then
                                    If .Item("DATE2NEED_FLG").ToString = "-1" Then addErrList("E0001", dte062LMS110F010.Name, lbl059LMS110F010.Text, Nothing)
                                Else
                                    addErrList("E0001", cmb065LMS110F010.Name, CST_DISPNM_IMP + lbl059LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' The combo items have no required rule of their own: an empty value
                        ' passes when the flag is "0" and is reported on the prefixed combo
                        ' otherwise.
                        If Not String.IsNullOrEmpty(.Item("MNGITEMCMB1TITLE").ToString) Then
                            If String.IsNullOrEmpty(getDispItem_Cmb1) Then
                                If getDispItem_Cmb1Flg() = "0" Then
                                Else
                                    addErrList("E0001", cmb074LMS110F010.Name, CST_DISPNM_IMP + lbl068LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' The second combo item uses the same rule, reporting on cmb083.
                        If Not String.IsNullOrEmpty(.Item("MNGITEMCMB2TITLE").ToString) Then
                            If String.IsNullOrEmpty(getDispItem_Cmb2) Then
                                If getDispItem_Cmb2Flg() = "0" Then
                                Else
                                    addErrList("E0001", cmb083LMS110F010.Name, CST_DISPNM_IMP + lbl077LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' This check does not depend on a title column. When the label shows
                        ' CST_REQUIRED_COLOR, cmb122 is mandatory whatever the flag; otherwise the
                        ' check follows the combo-item rule, with cmb125 as the target.
                        If String.IsNullOrEmpty(getDispItem_FirstReceiving) Then
                            If lbl119LMS110F010.ForeColor = XCM.clsConst.CST_REQUIRED_COLOR Then
                                addErrList("E0001", cmb122LMS110F010.Name, lbl119LMS110F010.Text, Nothing)
                            Else
                                If getDispItem_FirstReceivingFlg() = "0" Then
                                Else
                                    addErrList("E0001", cmb125LMS110F010.Name, CST_DISPNM_IMP + lbl119LMS110F010.Text, Nothing)
                                End If
                            End If
                        End If
                        ' The status field is required for every item in update mode. It is still
                        ' checked only when drSel exists, like the other checks in this block.
                        If String.IsNullOrEmpty(getDispItem_MngStatus) Then
                            addErrList("E0001", cmb134LMS110F010.Name, lbl132LMS110F010.Text, Nothing)
                        Else
                            ' The row is taken from the combo's DataTable at SelectedIndex. When
                            ' its FIXED_CD3 is "3", rdo121 is switched on and cmb122 is cleared.
                            ' The first-receiving check above has already run, so clearing cmb122
                            ' adds no error in this call. The form is changed even when other
                            ' errors make ChkData return False.
                            If CType(cmb134LMS110F010.DataSource, DataTable).Rows(cmb134LMS110F010.SelectedIndex).Item("FIXED_CD3").ToString() = "3" Then
                                rdo121LMS110F010.Checked = True
                                cmb122LMS110F010.Text = Nothing
                            End If
                        End If
                    End If
                End With
            End If


            If ePtn = Enum_ExeMode.eDel Then
            End If

            ' All checks have run by this point, so every failing field is already in the list.
            ' When there are errors, nextErrForm is called and execution falls through to return
            ' False.
            If getErrCount() <= 0 Then
                Return True
            Else
                nextErrForm()
            End If

        Catch ex As Exception
            Throw
        End Try

        Return bAns
    End Function
End Class

' Saves and deletes one management-item master record in LTM_MNGITEM, keyed by the code typed in
' txt004LMS020F010. UpdLTM_MNGITEM reads that code's row under a lock and, depending on the read
' result, either inserts a new row or updates the existing one, filling every column from the
' form's text boxes, combo boxes, check boxes, colour label and number box. DelProc is the
' user-facing delete. It checks that a grid record is selected, asks for confirmation twice, calls
' DelLTM_MNGITEM, reloads the grid, reselects a row and resets the inputs. DelLTM_MNGITEM removes
' rows for the code from LTM_MNGITEM and nine related tables inside one tranStart/tranCom pair. On
' any exception both database methods roll back when clsDB reports an open transaction and then
' rethrow to their caller.
Imports XCM

Partial Public Class LMS020F010
    Inherits LMS000F010

#Region "データ登録処理"


    ''' <summary>
    ''' 管理物マスタ更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdLTM_MNGITEM()

        log(clsSysMst.logLevel.logDBG, "UpdXLTM_MNGITEM", "管理物マスタ更新 Start")
        ' Receives the rows of the locking SELECT through execQuery; only execQuery's return value
        ' is used afterwards to pick the statement.
        Dim arrLTM_MNGITEM As New ArrayList()

        ' Result of the SELECT's execQuery; the Select Case below uses it to choose INSERT, UPDATE
        ' or no write.
        Dim iRet As Integer
        ' The stored colour is the colour label's current background, split into its red, green
        ' and blue bytes, so each value is 0 to 255; a background of RGB(255,128,0) is saved as
        ' 255, 128 and 0.
        Dim outColorR As Integer = lbl094LMS020F010.BackColor.R
        Dim outColorG As Integer = lbl094LMS020F010.BackColor.G
        Dim outColorB As Integer = lbl094LMS020F010.BackColor.B

        Dim outRnm As String = Nothing
        ' Reused in turn for each check box feeding a -1/0 flag column.
        Dim blnFlg As Boolean
        Dim i As Integer
        Try

            ' The Using block disposes the clsDB instance on every exit path, including the early
            ' Return in Case Else and a rethrown exception.
            Using clsDB As New clsDB(clsSysMst.ctlConfigData, False)
                Try
                    ' The SQL Server hints UPDLOCK and ROWLOCK ask for an update lock on just this
                    ' row, so a concurrent reader using the same hints blocks on it. NOWAIT makes
                    ' the statement fail at once with an error, instead of waiting, if another
                    ' session already holds a conflicting lock. That error reaches the Catch below
                    ' and is rethrown.
                    clsDB.setSQL("SELECT MNGITEM_CD,MNGITEM_NM,MNGITEM_RNM, " & _
                                "DIV1TITLE,DIV1TITLE_RNM,DIV1TEXT_FLG, " & _
                                "DIV2TITLE,DIV2TITLE_RNM,DIV2TEXT_FLG, " & _
                                "DATE1TITLE,DATE1TITLE_RNM,DATE1NEED_FLG, " & _
                                "DATE2TITLE,DATE2TITLE_RNM,DATE2NEED_FLG, " & _
                                "BYOREKINONEED_FLG, " & _
                                "MNGITEMCMB1TITLE,MNGITEMCMB1TITLE_RNM, " & _
                                "MNGITEMCMB2TITLE,MNGITEMCMB2TITLE_RNM, " & _
                                "MNGITEMTEXT1TITLE,MNGITEMTEXT1TITLE_RNM, " & _
                                "MNGITEMTEXT2TITLE,MNGITEMTEXT2TITLE_RNM, " & _
                                "MNGITEMCHK1TITLE,MNGITEMCHK1TITLE_RNM,MNGITEMCHK1TITLE1, " & _
                                "MNGITEMCHK2TITLE,MNGITEMCHK2TITLE_RNM,MNGITEMCHK2TITLE1, " & _
                                "MNGITEMCHK3TITLE,MNGITEMCHK3TITLE_RNM,MNGITEMCHK3TITLE1, " & _
                                "MNGITEMCHK4TITLE,MNGITEMCHK4TITLE_RNM,MNGITEMCHK4TITLE1, " & _
                                "COLOR_CD_R,COLOR_CD_G,COLOR_CD_B, " & _
                                "DSPORDER,FIXED_CD1, " & _
                                "BYOREKITITLE,BYOREKITITLE_RNM,DOCTORDSP_FLG," & _
                                "MNGITEMTEXT3TITLE,MNGITEMTEXT3TITLE_RNM " & _
                                " FROM LTM_MNGITEM WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                " WHERE MNGITEM_CD=@MNGITEM_CD", False)

                    ' Follows the pattern used for every statement in this file: setSQL first,
                    ' then setParam to declare each name with its type, then setVal to give it a
                    ' value.
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)

                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    'SQL文を実行し、結果をデータリーダーに格納する
                    iRet = clsDB.execQuery(GetType(datLMS020F010_Rec), arrLTM_MNGITEM, True)

                    ' The read result selects the write. 0 leads to the INSERT, and 1 leads to the
                    ' UPDATE of that code's row. Any other value, for example 2, leaves the method
                    ' without writing anything.
                    Select Case iRet
                        ' No row exists for the typed code, so a full row is inserted including
                        ' MNGITEM_CD itself.
                        Case 0
                            '挿入処理
                            clsDB.setSQL("INSERT INTO LTM_MNGITEM ( " & _
                                          " MNGITEM_CD," & _
                                          " MNGITEM_NM," & _
                                          " MNGITEM_RNM," & _
                                          " DIV1TITLE," & _
                                          " DIV1TITLE_RNM," & _
                                          " DIV1TEXT_FLG," & _
                                          " DIV2TITLE," & _
                                          " DIV2TITLE_RNM," & _
                                          " DIV2TEXT_FLG," & _
                                          " DATE1TITLE," & _
                                          " DATE1TITLE_RNM," & _
                                          " DATE1NEED_FLG," & _
                                          " DATE2TITLE," & _
                                          " DATE2TITLE_RNM," & _
                                          " DATE2NEED_FLG," & _
                                          " BYOREKINONEED_FLG," & _
                                          " MNGITEMCMB1TITLE," & _
                                          " MNGITEMCMB1TITLE_RNM," & _
                                          " MNGITEMCMB2TITLE," & _
                                          " MNGITEMCMB2TITLE_RNM," & _
                                          " MNGITEMTEXT1TITLE," & _
                                          " MNGITEMTEXT1TITLE_RNM," & _
                                          " MNGITEMTEXT2TITLE," & _
                                          " MNGITEMTEXT2TITLE_RNM," & _
                                          " MNGITEMCHK1TITLE," & _
                                          " MNGITEMCHK1TITLE_RNM," & _
                                          " MNGITEMCHK1TITLE1," & _
                                          " MNGITEMCHK2TITLE," & _
                                          " MNGITEMCHK2TITLE_RNM," & _
                                          " MNGITEMCHK2TITLE1," & _
                                          " MNGITEMCHK3TITLE," & _
                                          " MNGITEMCHK3TITLE_RNM," & _
                                          " MNGITEMCHK3TITLE1," & _
                                          " MNGITEMCHK4TITLE," & _
                                          " MNGITEMCHK4TITLE_RNM," & _
                                          " MNGITEMCHK4TITLE1," & _
                                          " COLOR_CD_R," & _
                                          " COLOR_CD_G," & _
                                          " COLOR_CD_B," & _
                                          " DSPORDER," & _
                                          " FIXED_CD1," & _
                                          " BYOREKITITLE," & _
                                          " BYOREKITITLE_RNM," & _
                                          " DOCTORDSP_FLG," & _
                                          " MNGITEMTEXT3TITLE," & _
                                          " MNGITEMTEXT3TITLE_RNM," & _
                                          " LASTUPDUSER_CD," & _
                                          " LASTUPD_DT" & _
                                          ") VALUES ( " & _
                                          "@MNGITEM_CD," & _
                                          "@MNGITEM_NM," & _
                                          "@MNGITEM_RNM," & _
                                          "@DIV1TITLE," & _
                                          "@DIV1TITLE_RNM," & _
                                          "@DIV1TEXT_FLG," & _
                                          "@DIV2TITLE," & _
                                          "@DIV2TITLE_RNM," & _
                                          "@DIV2TEXT_FLG," & _
                                          "@DATE1TITLE," & _
                                          "@DATE1TITLE_RNM," & _
                                          "@DATE1NEED_FLG," & _
                                          "@DATE2TITLE," & _
                                          "@DATE2TITLE_RNM," & _
                                          "@DATE2NEED_FLG," & _
                                          "@BYOREKINONEED_FLG," & _
                                          "@MNGITEMCMB1TITLE," & _
                                          "@MNGITEMCMB1TITLE_RNM," & _
                                          "@MNGITEMCMB2TITLE," & _
                                          "@MNGITEMCMB2TITLE_RNM," & _
                                          "@MNGITEMTEXT1TITLE," & _
                                          "@MNGITEMTEXT1TITLE_RNM," & _
                                          "@MNGITEMTEXT2TITLE," & _
                                          "@MNGITEMTEXT2TITLE_RNM," & _
                                          "@MNGITEMCHK1TITLE," & _
                                          "@MNGITEMCHK1TITLE_RNM," & _
                                          "@MNGITEMCHK1TITLE1," & _
                                          "@MNGITEMCHK2TITLE," & _
                                          "@MNGITEMCHK2TITLE_RNM," & _
                                          "@MNGITEMCHK2TITLE1," & _
                                          "@MNGITEMCHK3TITLE," & _
                                          "@MNGITEMCHK3TITLE_RNM," & _
                                          "@MNGITEMCHK3TITLE1," & _
                                          "@MNGITEMCHK4TITLE," & _
                                          "@MNGITEMCHK4TITLE_RNM," & _
                                          "@MNGITEMCHK4TITLE1," & _
                                          "@COLOR_CD_R," & _
                                          "@COLOR_CD_G," & _
                                          "@COLOR_CD_B," & _
                                          "@DSPORDER," & _
                                          "@FIXED_CD1," & _
                                          "@BYOREKITITLE," & _
                                          "@BYOREKITITLE_RNM," & _
                                          "@DOCTORDSP_FLG," & _
                                          "@MNGITEMTEXT3TITLE," & _
                                          "@MNGITEMTEXT3TITLE_RNM," & _
                                          "@LASTUPDUSER_CD," & _
                                          "@LASTUPD_DT" & _
                                          ")", False)

                        ' A row exists, so every column except the key MNGITEM_CD is overwritten;
                        ' the key only appears in the WHERE clause.
                        Case 1
                            '更新処理
                            clsDB.setSQL( _
                                "UPDATE LTM_MNGITEM SET " & _
                                "MNGITEM_NM=@MNGITEM_NM," & _
                                 "MNGITEM_RNM =@MNGITEM_RNM," & _
                                        "DIV1TITLE=@DIV1TITLE," & _
                                        "DIV1TITLE_RNM=@DIV1TITLE_RNM," & _
                                        "DIV1TEXT_FLG=@DIV1TEXT_FLG," & _
                                        "DIV2TITLE=@DIV2TITLE," & _
                                        "DIV2TITLE_RNM=@DIV2TITLE_RNM," & _
                                        "DIV2TEXT_FLG=@DIV2TEXT_FLG," & _
                                        "DATE1TITLE=@DATE1TITLE," & _
                                        "DATE1TITLE_RNM=@DATE1TITLE_RNM," & _
                                        "DATE1NEED_FLG=@DATE1NEED_FLG," & _
                                        "DATE2TITLE=@DATE2TITLE," & _
                                        "DATE2TITLE_RNM=@DATE2TITLE_RNM," & _
                                        "DATE2NEED_FLG=@DATE2NEED_FLG," & _
                                        "BYOREKINONEED_FLG=@BYOREKINONEED_FLG," & _
                                        "MNGITEMCMB1TITLE=@MNGITEMCMB1TITLE," & _
                                        "MNGITEMCMB1TITLE_RNM=@MNGITEMCMB1TITLE_RNM," & _
                                        "MNGITEMCMB2TITLE=@MNGITEMCMB2TITLE," & _
                                        "MNGITEMCMB2TITLE_RNM=@MNGITEMCMB2TITLE_RNM," & _
                                        "MNGITEMTEXT1TITLE=@MNGITEMTEXT1TITLE," & _
                                        "MNGITEMTEXT1TITLE_RNM=@MNGITEMTEXT1TITLE_RNM," & _
                                        "MNGITEMTEXT2TITLE=@MNGITEMTEXT2TITLE," & _
                                        "MNGITEMTEXT2TITLE_RNM=@MNGITEMTEXT2TITLE_RNM," & _
                                        "MNGITEMCHK1TITLE=@MNGITEMCHK1TITLE," & _
                                        "MNGITEMCHK1TITLE_RNM=@MNGITEMCHK1TITLE_RNM," & _
                                        "MNGITEMCHK1TITLE1=@MNGITEMCHK1TITLE1," & _
                                        "MNGITEMCHK2TITLE=@MNGITEMCHK2TITLE," & _
                                        "MNGITEMCHK2TITLE_RNM=@MNGITEMCHK2TITLE_RNM," & _
                                        "MNGITEMCHK2TITLE1=@MNGITEMCHK2TITLE1," & _
                                        "MNGITEMCHK3TITLE=@MNGITEMCHK3TITLE," & _
                                        "MNGITEMCHK3TITLE_RNM=@MNGITEMCHK3TITLE_RNM," & _
                                         "MNGITEMCHK3TITLE1=@MNGITEMCHK3TITLE1," & _
                                        "MNGITEMCHK4TITLE=@MNGITEMCHK4TITLE," & _
                                        "MNGITEMCHK4TITLE_RNM=@MNGITEMCHK4TITLE_RNM," & _
                                        "MNGITEMCHK4TITLE1=@MNGITEMCHK4TITLE1," & _
                                        "COLOR_CD_R=@COLOR_CD_R," & _
                                        "COLOR_CD_G=@COLOR_CD_G," & _
                                        "COLOR_CD_B=@COLOR_CD_B," & _
                                        "DSPORDER=@DSPORDER," & _
                                        "FIXED_CD1=@FIXED_CD1," & _
                                        "BYOREKITITLE=@BYOREKITITLE," & _
                                        "BYOREKITITLE_RNM=@BYOREKITITLE_RNM," & _
                                        "DOCTORDSP_FLG=@DOCTORDSP_FLG," & _
                                        "MNGITEMTEXT3TITLE=@MNGITEMTEXT3TITLE," & _
                                        "MNGITEMTEXT3TITLE_RNM=@MNGITEMTEXT3TITLE_RNM," & _
                                        "LASTUPDUSER_CD=@LASTUPDUSER_CD," & _
                                        "LASTUPD_DT=@LASTUPD_DT" & _
                                        " WHERE MNGITEM_CD=@MNGITEM_CD", False)
                        ' Nothing is written and no message is shown here; the caller sees a
                        ' normal return.
                        Case Else
                            Return
                    End Select
                    ' The parameter list is declared once after the Select Case because the INSERT
                    ' and the UPDATE use exactly the same names. Adding a column means adding it
                    ' to both statements and declaring and setting it here.
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEM_NM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEM_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DIV1TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DIV1TITLE_RNM", clsDB.Enum_dbType.STRING)
                    ' The two DIVnTEXT_FLG parameters are declared INTEGER but receive the combo
                    ' boxes' Text, so the selected text must be something clsDB can store in an
                    ' integer parameter.
                    clsDB.setParam("@DIV1TEXT_FLG", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@DIV2TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DIV2TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DIV2TEXT_FLG", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@DATE1TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DATE1TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DATE1NEED_FLG", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@DATE2TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DATE2TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@DATE2NEED_FLG", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@BYOREKINONEED_FLG", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@MNGITEMCMB1TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCMB1TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCMB2TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCMB2TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMTEXT1TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMTEXT1TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMTEXT2TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMTEXT2TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK1TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK1TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK1TITLE1", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK2TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK2TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK2TITLE1", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK3TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK3TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK3TITLE1", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK4TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK4TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMCHK4TITLE1", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@COLOR_CD_R", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@COLOR_CD_G", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@COLOR_CD_B", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@DSPORDER", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@FIXED_CD1", clsDB.Enum_dbType.INTEGER)
                    clsDB.setParam("@BYOREKITITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@BYOREKITITLE_RNM", clsDB.Enum_dbType.STRING)
                    ' DOCTORDSP_FLG is declared as STRING, unlike the other flags, although it
                    ' receives the same -1/0 integers set below.
                    clsDB.setParam("@DOCTORDSP_FLG", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMTEXT3TITLE", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@MNGITEMTEXT3TITLE_RNM", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                    ' The key is read again from the same text box used for the SELECT, so the
                    ' written row matches the one that was read and locked.
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    clsDB.setVal("@MNGITEM_NM", txt006LMS020F010.Text)
                    clsDB.setVal("@MNGITEM_RNM", txt008LMS020F010.Text)

                    clsDB.setVal("@DIV1TITLE", txt011LMS020F010.Text)
                    clsDB.setVal("@DIV1TITLE_RNM", txt013LMS020F010.Text)
                    ' The DIV1 and DIV2 text flags come from the combo box text, not from check
                    ' boxes like the date flags below.
                    clsDB.setVal("@DIV1TEXT_FLG", cmb102LMS020F010.Text)
                    clsDB.setVal("@DIV2TITLE", txt020LMS020F010.Text)
                    clsDB.setVal("@DIV2TITLE_RNM", txt022LMS020F010.Text)
                    clsDB.setVal("@DIV2TEXT_FLG", cmb104LMS020F010.Text)

                    clsDB.setVal("@DATE1TITLE", txt033LMS020F010.Text)
                    clsDB.setVal("@DATE1TITLE_RNM", txt035LMS020F010.Text)
                    ' Check boxes are stored as -1 when ticked and 0 when not, which matches the
                    ' value of CInt(True) in Visual Basic. The same mapping is used for
                    ' DATE2NEED_FLG, BYOREKINONEED_FLG and DOCTORDSP_FLG.
                    blnFlg = chk037LMS020F010.Checked
                    If blnFlg Then
                        clsDB.setVal("@DATE1NEED_FLG", -1, False)
                    Else
                        clsDB.setVal("@DATE1NEED_FLG", 0, False)
                    End If
                    clsDB.setVal("@DATE2TITLE", txt057LMS020F010.Text)
                    clsDB.setVal("@DATE2TITLE_RNM", txt059LMS020F010.Text)
                    blnFlg = chk061LMS020F010.Checked
                    If blnFlg Then
                        clsDB.setVal("@DATE2NEED_FLG", -1, False)
                    Else
                        clsDB.setVal("@DATE2NEED_FLG", 0, False)
                    End If
                    ' BYOREKINONEED_FLG follows the same -1/0 rule, taken from chk110LMS020F010.
                    blnFlg = chk110LMS020F010.Checked
                    If blnFlg Then
                        clsDB.setVal("@BYOREKINONEED_FLG", -1, False)
                    Else
                        clsDB.setVal("@BYOREKINONEED_FLG", 0, False)
                    End If

                    '貸出区分
                    clsDB.setVal("@MNGITEMCMB1TITLE", txt040LMS020F010.Text)
                    ' Each title column is paired with its _RNM column from the neighbouring text
                    ' box. For the combo and text titles, txt040/txt042, txt052/txt054,
                    ' txt064/txt066 and txt076/txt078 form those pairs.
                    clsDB.setVal("@MNGITEMCMB1TITLE_RNM", txt042LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCMB2TITLE", txt052LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCMB2TITLE_RNM", txt054LMS020F010.Text)
                    clsDB.setVal("@MNGITEMTEXT1TITLE", txt064LMS020F010.Text)
                    clsDB.setVal("@MNGITEMTEXT1TITLE_RNM", txt066LMS020F010.Text)
                    clsDB.setVal("@MNGITEMTEXT2TITLE", txt076LMS020F010.Text)
                    clsDB.setVal("@MNGITEMTEXT2TITLE_RNM", txt078LMS020F010.Text)

                    ' For each of the four check titles, the title and the TITLE1 column come from
                    ' text boxes, while the _RNM column receives outRnm with True as the third
                    ' argument.
                    clsDB.setVal("@MNGITEMCHK1TITLE", txt045LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCHK1TITLE_RNM", outRnm, True)
                    clsDB.setVal("@MNGITEMCHK1TITLE1", txt049LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCHK2TITLE", txt069LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCHK2TITLE_RNM", outRnm, True)
                    clsDB.setVal("@MNGITEMCHK2TITLE1", txt073LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCHK3TITLE", txt081LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCHK3TITLE_RNM", outRnm, True)
                    clsDB.setVal("@MNGITEMCHK3TITLE1", txt085LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCHK4TITLE", txt088LMS020F010.Text)
                    clsDB.setVal("@MNGITEMCHK4TITLE_RNM", outRnm, True)
                    clsDB.setVal("@MNGITEMCHK4TITLE1", txt092LMS020F010.Text)

                    ' The colour bytes captured at the start of the method are passed with False
                    ' as the third argument, as are the -1/0 flags.
                    clsDB.setVal("@COLOR_CD_R", outColorR, False)
                    clsDB.setVal("@COLOR_CD_G", outColorG, False)
                    clsDB.setVal("@COLOR_CD_B", outColorB, False)
                    ' CInt rounds the number box's double to the nearest integer, with halves
                    ' going to the even neighbour: 2.5 gives 2, 3.5 gives 4, and 7.6 gives 8. The
                    ' third argument is True exactly when the box's text is empty.
                    clsDB.setVal("@DSPORDER", CInt(num096LMS020F010.DblValue), String.IsNullOrEmpty(num096LMS020F010.Text))
                    ' FIXED_CD1 is declared INTEGER but is set from the combo box's Text, like the
                    ' DIV text flags.
                    clsDB.setVal("@FIXED_CD1", cmb099LMS020F010.Text)

                    clsDB.setVal("@BYOREKITITLE", txt107LMS020F010.Text)
                    clsDB.setVal("@BYOREKITITLE_RNM", txt109LMS020F010.Text)

                    ' DOCTORDSP_FLG uses the same ticked -1 / unticked 0 mapping as the other
                    ' check-box flags.
                    blnFlg = chk112LMS020F010.Checked
                    If blnFlg Then
                        clsDB.setVal("@DOCTORDSP_FLG", -1, False)
                    Else
                        clsDB.setVal("@DOCTORDSP_FLG", 0, False)
                    End If

                    clsDB.setVal("@MNGITEMTEXT3TITLE", txt115LMS020F010.Text)
                    clsDB.setVal("@MNGITEMTEXT3TITLE_RNM", txt117LMS020F010.Text)

                    ' Both the inserted row and the updated row record the logged-in user's ID and
                    ' the client machine's local clock time at the moment of saving.
                    clsDB.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
                    clsDB.setVal("@LASTUPD_DT", System.DateTime.Now)

                    'SQL文を実行 
                    i = clsDB.execNonQuery()

                    If i <> 1 Then Return
                Catch ex As Exception
                    'ロールバック処理
                    If clsDB.statTran Then
                        ' A rollback is attempted only when clsDB reports an open transaction. In
                        ' either case the exception continues outward through Throw.
                        clsDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If
                    ' A bare Throw rethrows the same exception with its original stack trace, so
                    ' the caller sees where it first failed.
                    Throw
                End Try
            End Using
        Catch ex As Exception
            ' Rethrows unchanged, so this outer Try only serves to run the Finally block.
            Throw
        Finally
            'DataSetのクリア
            arrLTM_MNGITEM = Nothing
        End Try

    End Sub
#End Region

#Region "削除処理"
    ''' <summary>
    ''' 管理物削除処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DelProc() As Boolean
        ' Entry point for deleting the record currently identified by txt004LMS020F010, with user
        ' confirmation and a refresh of the screen afterwards.
        log(clsSysMst.logLevel.logDBG, "DelProc", "管理物削除処理 Start")

        ' Grid count taken before the delete, used afterwards to choose which row to reselect.
        Dim iCount As Integer
        Try
            '機能日時：2013/09/20
            '機能目的：管理物マスタ削除処理が実行できない不具合修正
            'データグリッドビューから削除対象のデータが選択されていたら
            '検索されていて、データグリッドビューに選択対象のデータが
            '存在しているかを調べる
            If chkDataCount() Then
                ' Deletion needs a Yes on two successive confirmation dialogs, the second of which
                ' warns that related information is deleted as well. In both dialogs the second
                ' button is the default, and any answer other than Yes ends the branch without
                ' deleting.
                If confMsg("Q0005", MessageBoxDefaultButton.Button2, "削除", Nothing) = MsgBoxResult.Yes Then
                    '2009/03/12 メッセージ統一
                    If confMsg("Q0001", MessageBoxDefaultButton.Button2, "関連する情報も併せて削除します。本当に", Nothing) = MsgBoxResult.Yes Then
                        ' The count is read before the delete and the grid reload, so it reflects
                        ' the grid as it stood when the user confirmed; selGridRecord below
                        ' receives it together with the value 1.
                        iCount = getGridCount()

                        '機能日時：2013/09/19
                        '機能目的：削除処理で管理物マスタテーブル以外のテーブルを削除できるようにしたい（削除漏れを防止する）
                        DelLTM_MNGITEM()

                        '機能日時：2009/8/3
                        '機能目的：更新処理時に、データグリッドビューにデータが
                        '存在しないを防ぐ為、getAllMngItemメソッドを再度使用する
                        dgv101LMS020F010.DataSource = getAllMngItem()

                        '削除対象データの一つ上の行を選択
                        selGridRecord(iCount, 1)

                        '入力項目をクリア
                        delInput()
                        ' After the inputs are cleared, setDivTipe_Enable is called with 0 so the
                        ' dependent controls are reset together with the emptied fields.
                        setDivTipe_Enable(0)
                    End If
                End If
            Else
                '2009/03/12 メッセージ統一
                If txt004LMS020F010.Text <> Nothing Then
                    ' In Visual Basic, comparing a String with Nothing treats Nothing as an empty
                    ' string. A box holding "A01" therefore shows I0001, while an empty box shows
                    ' E0005.
                    showMsg("I0001")
                Else
                    showMsg("E0005")
                End If
            End If
            ' Runs on every path that does not throw: after a delete, after a declined
            ' confirmation, or after a message. Focus returns to the code box and ColorSet is
            ' called each time.
            txt004LMS020F010.Select()
            ColorSet()
        Catch ex As Exception
            ' Exceptions from the dialogs, the delete or the grid reload go unchanged to the
            ' caller.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 機能日時：2013/09/18
    ''' 機能目的：削除処理で管理物マスタテーブル以外のテーブルを削除できるようにしたい
    ''' 管理物削除処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DelLTM_MNGITEM()
        ' Deletes everything keyed by the code in txt004LMS020F010: the master row and the rows in
        ' nine related tables.
        log(clsSysMst.logLevel.logDBG, "DelLTM_MNGITEM", "管理物マスタ削除 Start")
        ' Each execNonQuery result overwrites this variable, so after the ten deletes it holds
        ' only the result of the last one, LTM_MNGITEM_DEFINITION.
        Dim iRet As Integer

        Try
            ' A fresh clsDB instance is used, separate from the one in UpdLTM_MNGITEM, and it is
            ' disposed when the Using block ends.
            Using clsDB As New clsDB(clsSysMst.ctlConfigData, False)
                Try
                    ' All ten deletes run between this tranStart and the tranCom below, so a
                    ' failure in any of them reaches the Catch before the commit.
                    clsDB.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                    '機能日時：2013/09/18
                    '機能目的：管理物マスタ以外の関連テーブルたちを削除する

                    clsDB.setSQL("DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    ' The same pattern of setSQL, setParam and setVal is repeated for every
                    ' statement, each time with the same code from txt004LMS020F010.
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    ' If no row matches, a DELETE affects zero rows without raising an error, so
                    ' the sequence continues even when a related table has no rows for this code.
                    iRet = clsDB.execNonQuery(False)

                    ' Lending information for this code is removed next.
                    clsDB.setSQL("DELETE FROM LTI_LENDINFO WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    ' The remaining statements clear, in order: item information, management
                    ' statuses, keeping locations, lending combo entries, DIV1 and DIV2 entries,
                    ' return values and definitions for the code.
                    clsDB.setSQL("DELETE FROM LTI_MNGITEMINFO WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    clsDB.setSQL("DELETE FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    clsDB.setSQL("DELETE FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    clsDB.setSQL("DELETE FROM LTM_LENDCMB WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    clsDB.setSQL("DELETE FROM LTM_DIV1 WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    clsDB.setSQL("DELETE FROM LTM_DIV2 WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    clsDB.setSQL("DELETE FROM LTI_MNGITEM_RETVALUE WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    clsDB.setSQL("DELETE FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@MNGITEM_CD", False)
                    clsDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    clsDB.setVal("@MNGITEM_CD", txt004LMS020F010.Text)
                    iRet = clsDB.execNonQuery(False)

                    ' The commit is reached only after all ten statements have run without an
                    ' exception.
                    clsDB.ctlTran(clsDB.Enum_TranCtl.tranCom, False)

                    ' This check runs after the commit and looks only at the last DELETE's result;
                    ' either branch ends the method.
                    If iRet <> 1 Then Return
                Catch ex As Exception
                    'ロールバック処理
                    If clsDB.statTran Then
                        ' As in UpdLTM_MNGITEM, a rollback is attempted only when clsDB reports an
                        ' open transaction, and the exception is then rethrown.
                        clsDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If
                    Throw
                End Try
            End Using
        Catch ex As Exception
            ' The outer Catch rethrows unchanged, so DelProc receives the original exception.
            Throw
        End Try
    End Sub
#End Region

End Class

' Backs a search-result form whose grid dgv001LSR010F080 holds rows from LTT_RESULT_INFO joined to
' LTI_LENDINFO. Before a load, a count query chosen by pValueSearchMode is checked against the
' configured maximum, and a lookup in LTT_SEARCH_CNT_INFO tells whether a saved search exists.
' Every query gets @USER_CD and @SEARCH_NO from _userID and pValueSearchNo through setSqlparam, so
' both must be set before any query runs. Function keys close the form with an ERROR or OK result
' or open a detail form, and rcvData cleans up child forms when they report back.
Imports XCM

Partial Public Class LSR010F080
    Inherits LSR000F020

#Region "定数"

#End Region

#Region "MainDataSetのEnum定義"
#End Region

#Region "変数"

#End Region

#Region "プロパティー"
#End Region

#Region "列挙体"
    ''' <summary>SQLパラメータ</summary>
    Private Enum Enum_SqlParam
        sqlSelMain_All = 1  ''データを取得SQLパラメータ(全て)
        sqlSelMain_Confidion = 2 ''データを取得SQLパラメータ(条件あり)
        sqlSelMain_New = 3 ''データを取得SQLパラメータ(新規)
        sqlSelCheckConfidion = 4 ''検索条件を取得SQLパラメータ(貸出)

        ''' <summary>
        ''' The count members sit exactly 4 above their main members, and sqlSelMain_All_Cnt plus a
        ''' search mode value (0 to 2) lands on the matching count member; chkKensu depends on this
        ''' layout.
        ''' </summary>
        sqlSelMain_All_Cnt = 5  ''件数を取得SQLパラメータ(全て)
        sqlSelMain_Confidion_Cnt = 6 ''件数を取得SQLパラメータ(条件あり)
        sqlSelMain_New_Cnt = 7 ''件数を取得SQLパラメータ(新規)
    End Enum

    ''' <summary>
    ''' chkKensu adds these values to sqlSelMain_All_Cnt, so they must stay 0, 1 and 2 in this
    ''' order.
    ''' </summary>
    Public Enum Enum_LSR010F080_SearchMode
        eAll = 0        ''検索(全て)
        eConfidion = 1  ''検索(貸出条件)
        eNew = 2        ''検索(新規)
    End Enum
#End Region

#Region "データモデル"

#End Region

#Region "メソッド"

    ''' <summary>
    ''' COUNTセット
    ''' </summary>
    Private Sub setKensu()
        log(clsSysMst.logLevel.logDBG, "setKensu", "件数セット START")
        Try
            ''取得した結果がある場合
            If Me.dgv001LSR010F080.Rows.Count > 0 Then
                ' With "#,###", 1234 becomes "1,234", but zero would format as an empty string,
                ' which is why the Else branch writes "0" itself.
                Me.lbl017LSR000F020.Text = Format(Me.dgv001LSR010F080.Rows.Count, "#,###")
            Else
                Me.lbl017LSR000F020.Text = "0"
            End If

        Catch ex As Exception
            ' The bare Throw hands the exception to the caller with its stack intact.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 確認条件で検索されたのかチェック
    ''' </summary>
    Private Function exeSelCheckConfidion() As Boolean
        log(clsSysMst.logLevel.logDBG, "exeSelCheckConfidion", "貸出条件で検索されたかチェック START")
        Dim dt As DataTable = Nothing
        Try
            dt = New DataTable
            ' The Using block closes the connection on every path, including the early Return
            ' inside it.
            Using errdb As New XCM.clsDB(clsSysMst.ctlConfigData)
                With errdb
                    ' No column of the result is read; only whether any row exists for this user
                    ' and search number with TABLE_CD=3.
                    .setSQLDa("SELECT USER_CD, SEARCH_NO, SERIAL_NO, TABLE_CD, SQL_SNT, SQL_CNT, LASTUPDUSER_CD, LASTUPD_DT" & _
                              " FROM LTT_SEARCH_CNT_INFO" & _
                              " WHERE USER_CD=@USER_CD AND SEARCH_NO=@SEARCH_NO AND TABLE_CD=3")
                    ' sqlSelCheckConfidion is not one of the main types, so only @USER_CD and
                    ' @SEARCH_NO are bound.
                    setSqlparam(errdb, Enum_SqlParam.sqlSelCheckConfidion)
                    .execQueryDa(dt)
                    If dt.Rows.Count > 0 Then Return True

                    Return False
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            ' The Finally block runs after either Return, so the table is disposed in both
            ' outcomes.
            If Not dt Is Nothing Then dt.Dispose()
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 件数チェック
    ''' </summary>
    Private Function chkKensu() As Boolean
        log(clsSysMst.logLevel.logDBG, "chkKensu", "表示件数チェック START")
        Dim dt As DataTable = Nothing
        Try
            dt = New DataTable
            Using errdb As New XCM.clsDB(clsSysMst.ctlConfigData)
                With errdb
                    Select Case pValueSearchMode
                        Case Enum_LSR010F080_SearchMode.eAll
                            ' Result rows are first grouped to distinct
                            ' PATIENT_NO/MNGITEM_CD/SERIAL_NO keys and then joined to every lend
                            ' row with that key, so a key found twice in the results with 3 lend
                            ' rows counts 3, not 6.
                            .setSQLDa(" SELECT COUNT(*) AS CNT FROM ( " & _
                                     "    SELECT " & _
                                     "        PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
                                     "    FROM LTT_RESULT_INFO " & _
                                     "    WHERE USER_CD=@USER_CD " & _
                                     "    AND SEARCH_NO=@SEARCH_NO " & _
                                     "    GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
                                     ") A INNER JOIN LTI_LENDINFO B " & _
                                     "       ON A.PATIENT_NO     =B.PATIENT_NO" & _
                                     " AND A.MNGITEM_CD=B.MNGITEM_CD" & _
                                     " AND A.SERIAL_NO=B.SERIAL_NO")
                        Case Enum_LSR010F080_SearchMode.eConfidion
                            ' There is no grouping, and the join also matches LENDSERIAL_NO, so
                            ' each result row counts once for its own lend row.
                            .setSQLDa(" SELECT COUNT(*) AS CNT FROM ( " & _
                                    "    SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO " & _
                                    "    FROM LTT_RESULT_INFO " & _
                                    "    WHERE USER_CD=@USER_CD " & _
                                    "    AND SEARCH_NO=@SEARCH_NO " & _
                                    ")A INNER JOIN LTI_LENDINFO B " & _
                                    "       ON A.PATIENT_NO     =B.PATIENT_NO" & _
                                    " AND A.MNGITEM_CD=B.MNGITEM_CD" & _
                                    " AND A.SERIAL_NO=B.SERIAL_NO" & _
                                    " AND A.LENDSERIAL_NO = B.LENDSERIAL_NO")
                        Case Enum_LSR010F080_SearchMode.eNew
                            ' The inner query keeps the highest LENDSERIAL_NO per key, and the
                            ' outer join returns only that lend row; a key with lend serials 1, 2
                            ' and 5 counts once, as the row with 5.
                            .setSQLDa(" SELECT COUNT(*) AS CNT FROM ( " & _
                                    "    SELECT " & _
                                    "    B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO, MAX(B.LENDSERIAL_NO) LENDSERIAL_NO " & _
                                    "    FROM ( " & _
                                    "        SELECT " & _
                                    "            USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
                                    "        FROM LTT_RESULT_INFO " & _
                                    "        WHERE USER_CD=@USER_CD " & _
                                    "        AND SEARCH_NO=@SEARCH_NO " & _
                                    "        GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
                                    "    ) A " & _
                                    "    INNER JOIN  " & _
                                    "    LTI_LENDINFO B ON A.PATIENT_NO=B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO " & _
                                    "    GROUP BY B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO " & _
                                    ") A INNER JOIN LTI_LENDINFO B " & _
                                    "       ON A.PATIENT_NO     =B.PATIENT_NO" & _
                                    " AND A.MNGITEM_CD=B.MNGITEM_CD" & _
                                    " AND A.SERIAL_NO=B.SERIAL_NO" & _
                                    " AND A.LENDSERIAL_NO=B.LENDSERIAL_NO")
                    End Select
                    ' The offset maps the mode to its count member, e.g. eConfidion (1) gives
                    ' 5+1=6, sqlSelMain_Confidion_Cnt; count types bind only the two base
                    ' parameters.
                    setSqlparam(errdb, CType(Enum_SqlParam.sqlSelMain_All_Cnt + CInt(pValueSearchMode), Enum_SqlParam))
                    .execQueryDa(dt)
                    ''チェック
                    If Not dt Is Nothing Then
                        If 0 < dt.Rows.Count Then

                            ' Only a non-empty numeric CNT is compared. With a maximum of 1000, a
                            ' count of 1001 is refused and a count of 1000 passes.
                            If Not String.IsNullOrEmpty(dt.Rows(0).Item("CNT").ToString) AndAlso _
                                                        IsNumeric(dt.Rows(0).Item("CNT").ToString) AndAlso _
                                                        CInt(dt.Rows(0).Item("CNT")) > CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) Then

                                ' E0017 is shown with two inserts: the limit text and a request to
                                ' revise the conditions and search again.
                                showMsg("E0017", New String() {"表示件数が" & CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) & "件を", "条件を見直し、再度検索してください。"})

                                Return False
                            End If
                        End If
                    End If
                    ' An empty result or a non-numeric CNT also passes.
                    Return True
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            If Not dt Is Nothing Then dt.Dispose()
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' SQLにパラメータをセット
    ''' </summary>
    ''' <param name="pType">パラメータタイプ</param>
    Private Sub setSqlparam(ByVal db As XCM.clsDB, _
                            ByVal pType As LSR010F080.Enum_SqlParam)
        log(clsSysMst.logLevel.logDBG, "setSqlparam", "SQLパラメータセット START")
        Try
            With db
                ' The user code and search number are bound for every parameter type; the SQL of
                ' each caller must declare both.
                .setParamDa("@USER_CD", XCM.clsDB.Enum_dbType.STRING) ''ユーザーCD
                .setParamDa("@SEARCH_NO", XCM.clsDB.Enum_dbType.INTEGER) ''検索番号
                .setValDa("@USER_CD", Me._userID)
                .setValDa("@SEARCH_NO", pValueSearchNo)

                ' Only the three main-data types take the extra parameters below; the count and
                ' check types skip them.
                If pType = Enum_SqlParam.sqlSelMain_All OrElse _
                   pType = Enum_SqlParam.sqlSelMain_Confidion OrElse _
                   pType = Enum_SqlParam.sqlSelMain_New Then
                    '' select main
                    .setParamDa("@CHK", XCM.clsDB.Enum_dbType.INTEGER) ''選択
                    .setParamDa("@LENDCMB1", XCM.clsDB.Enum_dbType.STRING) ''貸出1
                    .setParamDa("@LENDCMB2", XCM.clsDB.Enum_dbType.STRING) ''貸出2
                    .setParamDa("@LENDCMB3", XCM.clsDB.Enum_dbType.STRING) ''貸出3
                    .setParamDa("@LENDCMB4", XCM.clsDB.Enum_dbType.STRING) ''貸出4
                    .setParamDa("@DivText", XCM.clsDB.Enum_dbType.STRING) ''表示区分
                    .setParamDa("@DivTextDate", XCM.clsDB.Enum_dbType.STRING) ''表示区分(日付)

                    ' @CHK carries the integer value of the Checked flag, so the query can compare
                    ' it with an integer column.
                    .setValDa("@CHK", CInt(XCM.clsConst.Enum_CheckBox_Flg.Checked))

                    ' The four lend codes are fixed as "1" to "4", so the main query can use them
                    ' without literals.
                    .setValDa("@LENDCMB1", "1")
                    .setValDa("@LENDCMB2", "2")
                    .setValDa("@LENDCMB3", "3")
                    .setValDa("@LENDCMB4", "4")

                    ' @DivText is "1" and @DivTextDate is "2", fixed values for the two
                    ' display-division parameters.
                    .setValDa("@DivText", "1")
                    .setValDa("@DivTextDate", "2")

                End If

            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 日付設定
    ''' </summary>
    ''' <param name="pFrom">設定する</param>
    ''' <param name="pSetValue">元になる日付</param>
    ''' <param name="pFormat">null or empty=和暦年月日 それ意外は、指定されたフォーマット</param>
    Private Sub setDateObject(ByRef pFrom As Object, ByVal pSetValue As Object, ByVal pFormat As String)
        log(clsSysMst.logLevel.logDBG, "setDateObject", "日付を設定 START")
        Dim cDte As XSP.clsCalender = Nothing
        Dim cJpc As Globalization.JapaneseCalendar = Nothing
        Try
            cDte = New XSP.clsCalender
            cJpc = New Globalization.JapaneseCalendar
            ' A value that is Nothing, cannot be read as a date, or equals Date.MinValue makes
            ' pFrom Nothing instead of a string.
            If Not pSetValue Is Nothing AndAlso _
               IsDate(pSetValue) AndAlso _
               Not CDate(pSetValue).Equals(Date.MinValue) Then

                If String.IsNullOrEmpty(pFormat) Then
                    ' The string is the era prefix from getGengoHalf, then the Japanese-calendar
                    ' year as two digits (year 5 gives "05"), then "/MM/dd".
                    pFrom = cDte.getGengoHalf(pSetValue) & cJpc.GetYear(pSetValue).ToString("00") & "/" & Format(CDate(pSetValue), "MM/dd")
                Else
                    ' Any other format string goes straight to Date.ToString, so a standard or
                    ' custom .NET date format is expected.
                    pFrom = CDate(pSetValue).ToString(pFormat)
                End If
            Else
                pFrom = Nothing
            End If
        Catch ex As Exception
            Throw
        Finally
            ' Only cDte is disposed; the JapaneseCalendar needs no disposal.
            If Not cDte Is Nothing Then cDte.Dispose()
            cDte = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' レコードが存在するかチェック
    ''' </summary>
    ''' <param name="pPatientNo">患者CD(必須)</param>
    ''' <param name="pMngitemCd">項目CD(任意)</param>
    ''' <param name="pSerialNo">SerialNo(任意)</param>
    ''' <param name="pLendSerialNo">貸出SerialNo(任意)</param>
    Private Function chkFindRecord(ByVal pPatientNo As String, _
                                   Optional ByVal pMngitemCd As String = Nothing, _
                                   Optional ByVal pSerialNo As String = Nothing, _
                                   Optional ByVal pLendSerialNo As String = Nothing) As Boolean
        log(clsSysMst.logLevel.logDBG, "chkFindRecord", "件数チェック START")

        Dim rows() As DataRow = Nothing
        Dim strSql As String = Nothing
        Try
            ' The string is a DataTable.Select filter. Text keys are wrapped in quotes after
            ' passing through cliCom.getDtItmValue, while the serial numbers further down are
            ' added unquoted and must be numeric text.
            strSql = "PATIENT_NO='" & Me.cliCom.getDtItmValue(pPatientNo) & "'"
            ' An optional argument left empty or Nothing is skipped, widening the match; ("P1", ,
            ' "3") gives PATIENT_NO='…' AND SERIAL_NO=3.
            If Not String.IsNullOrEmpty(pMngitemCd) Then
                strSql &= " AND MNGITEM_CD='" & Me.cliCom.getDtItmValue(pMngitemCd) & "'"
            End If
            If Not String.IsNullOrEmpty(pSerialNo) Then
                strSql &= " AND SERIAL_NO=" & pSerialNo & ""
            End If
            If Not String.IsNullOrEmpty(pLendSerialNo) Then
                strSql &= " AND LENDSERIAL_NO=" & pLendSerialNo & ""
            End If
            ' The grid's DataSource must be a DataTable. Select searches all its rows and ignores
            ' any DefaultView sort.
            rows = DirectCast(Me.dgv001LSR010F080.DataSource, DataTable).Select(strSql)
            If 0 < rows.Length Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "キーイベント処理"

    ''' <summary>
    ''' 「F12」(終了処理)キー押下時のイベントをオーバーライド
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "F12キークリック START")
        Try

            ' F12 closes the form with an ERROR result, so the caller treats it as cancelled.
            Me.EndProc(XCM.frmBase.Enum_FormReturn.ERROR, True)
            Return True
        Catch ex As Exception
            ' After ErrorProc the function falls through and returns the default False.
            Me.ErrorProc(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' 「Enter」(詳細処理)キー押下時のイベントをオーバーライド
    ''' </summary>
    Public Overrides Function EnterProc() As Boolean
        log(clsSysMst.logLevel.logNML, "EnterProc", "ENTERキークリック")
        Try
            With Me.dgv001LSR010F080
                ' The detail form opens only when the grid has focus and a current cell.
                If .Focused Then

                    If .CurrentCell Is Nothing Then
                        ' Exit Try jumps past End Try, so the function returns False and the base
                        ' EnterProc is not called.
                        Exit Try
                    End If

                    Call exeShownLNM010F060()


                End If
            End With

            ' The base handling still runs when the grid is not focused, and also after the detail
            ' form is opened.
            Return MyBase.EnterProc
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' 「ShiftF12」(終了処理)キー押下時のイベントをオーバーライド
    ''' </summary>
    Public Overrides Function ShiftF12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "ShiftF12keyProc", "ShiftF12キークリック START")
        Try
            ' Shift+F12 closes with an OK result, unlike F12's ERROR.
            Me.EndProc(XCM.frmBase.Enum_FormReturn.OK, True)
            Return True
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' 受渡
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        Dim blnError As Boolean = False
        ' The Finally block restores the wait cursor even when an exception is rethrown.
        Cursor = Cursors.WaitCursor
        Try
            ' The key tells which child form has returned. Each branch disposes that form and
            ' clears its field, so the next open builds a fresh instance.
            Select Case de.Key
                Case CST_SHOW_PRINELIN010F060
                    If Not Me.fPRINELIN010F060 Is Nothing Then Me.fPRINELIN010F060.Dispose()
                    Me.fPRINELIN010F060 = Nothing
                Case CST_SHOW_LSR010F090
                    If Not Me.fLSR010F090 Is Nothing Then Me.fLSR010F090.Dispose()
                    Me.fLSR010F090 = Nothing
                Case CST_SHOW_XSP020F010
                    If Not de.Value Is Nothing AndAlso TypeOf de.Value Is String Then

                        ' The sort column BIRTH_DT is swapped for BIRTH_DT_WST, so "BIRTH_DT DESC"
                        ' becomes "BIRTH_DT_WST DESC".
                        If de.Value.ToString.IndexOf("BIRTH_DT") > -1 Then de.Value = de.Value.ToString.Replace("BIRTH_DT", "BIRTH_DT_WST")

                        ' After the view is re-sorted, row colours and the selected-row values are
                        ' reapplied to the new row order.
                        DirectCast(Me.dgv001LSR010F080.DataSource, DataTable).DefaultView.Sort = de.Value
                        setGridColor()
                        setSelRowValueLoad()
                    End If
                    If Not Me.fXSP020F010 Is Nothing Then Me.fXSP020F010.Dispose()
                    Me.fXSP020F010 = Nothing
                Case CST_SHOW_XSP040F010
                    If Not Me.fXSP040F010 Is Nothing Then Me.fXSP040F010.Dispose()
                    Me.fXSP040F010 = Nothing

            End Select
        Catch ex As Exception
            Throw
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#End Region
End Class

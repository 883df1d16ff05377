' Drives the management-item section of the form from the definition row held in cliLTI_MNGINFO: a
' non-empty title turns an optional field on, and an empty title or a missing definition turns it
' off. setControl_Visible applies that rule to the controls on screen. setSqlParam applies the
' same rule when binding insert and update values, so a field hidden on screen is written as NULL,
' or "0" for check items, instead of whatever the data object carries. getMaxMngInfo reads the
' highest SERIAL_NO stored for the current patient number and item code and returns the next one,
' calling setSqlParam to bind those two keys. All three read the shared fields cliLTI_MNGINFO,
' pValuePatientNo and pValueMngcd as they stand at call time.
Imports BCP.Log.Methods
Imports XCM
Imports XSP

Partial Public Class PRINELIN010F030
    Inherits PRINELIN000F010

    '####################################################################################################
    '　変数宣言
    '####################################################################################################

    Private Sub setControl_Visible()

        '***************************************************************************************************
        'システム名      ：ＬＭ
        '機能名称        ：管理物マスタ Visibleセット
        'プログラムID    ：setControl_Visible
        'プログラム概要  ：定義情報から管理物に関するコントロールのVisible(True/False)を行う
        'Arguments       ：なし
        'Returns         ：なし
        '変更履歴        ：(V01)　YYYY.MM.DD　XXXX
        '　　　　　　　　：操作マスタの分割、フェーズ２変更対応、応急対応分として追加（61246）
        '***************************************************************************************************

        log(clsSysMst.logLevel.logDBG, "setControl_Visible", "Visibleセット START")

        ' Each block below follows one pattern: when cliLTI_MNGINFO is Nothing or the item's title
        ' is an empty string, every control of that item is hidden, and otherwise they are shown,
        ' so with no definition loaded the whole optional section is hidden. Most items toggle two
        ' parallel sets of controls at once (for example lbl010/dte011 and lbl049/dte050, whose
        ' numbers differ by 39), and both sets always change together.
        Try
            With Me
                ' The same BYOREKITITLE test decides in setSqlParam whether @BYOREKI_NO is bound
                ' from the data or as NULL on insert; keep the two tests in step when changing
                ' either.
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.BYOREKITITLE <> "" Then
                    .lbl087PRINELIN010F030.Visible = True
                    .lbl007PRINELIN010F030.Visible = True
                Else
                    .lbl087PRINELIN010F030.Visible = False
                    .lbl007PRINELIN010F030.Visible = False
                End If
                '任意項目１（区分１）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DIV1TITLE <> "" Then
                    ' Only a single label is toggled for each of the two division items; their
                    ' codes are bound only for inserts in setSqlParam, under the same title tests.
                    .lbl005PRINELIN010F030.Visible = True
                Else
                    .lbl005PRINELIN010F030.Visible = False
                End If
                '任意項目２（区分２）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DIV2TITLE <> "" Then
                    .lbl006PRINELIN010F030.Visible = True
                Else
                    .lbl006PRINELIN010F030.Visible = False
                End If
                '任意項目３（日付１）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DATE1TITLE <> "" Then
                    .lbl010PRINELIN010F030.Visible = True
                    .dte011PRINELIN010F030.Visible = True
                    .lbl049PRINELIN010F030.Visible = True
                    .dte050PRINELIN010F030.Visible = True
                    ' A DATE1NEED_FLG of exactly -1 paints both date labels with CST_HISSU_COLOR,
                    ' and any other value restores CST_DEFAULT_COLOR. The colour is changed only
                    ' while the item is visible, so hiding the item leaves the last colour on the
                    ' labels.
                    If cliLTI_MNGINFO.DATE1NEED_FLG = -1 Then
                        .lbl010PRINELIN010F030.ForeColor = CST_HISSU_COLOR
                        .lbl049PRINELIN010F030.ForeColor = CST_HISSU_COLOR
                    Else
                        .lbl010PRINELIN010F030.ForeColor = CST_DEFAULT_COLOR
                        .lbl049PRINELIN010F030.ForeColor = CST_DEFAULT_COLOR
                    End If
                Else
                    .lbl010PRINELIN010F030.Visible = False
                    .dte011PRINELIN010F030.Visible = False
                    .lbl049PRINELIN010F030.Visible = False
                    .dte050PRINELIN010F030.Visible = False
                End If
                '任意項目４（日付２）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DATE2TITLE <> "" Then
                    .lbl019PRINELIN010F030.Visible = True
                    .dte020PRINELIN010F030.Visible = True
                    .lbl058PRINELIN010F030.Visible = True
                    .dte059PRINELIN010F030.Visible = True
                    ' Same required-flag rule as the first date, read from DATE2NEED_FLG.
                    If cliLTI_MNGINFO.DATE2NEED_FLG = -1 Then
                        .lbl019PRINELIN010F030.ForeColor = CST_HISSU_COLOR
                        .lbl058PRINELIN010F030.ForeColor = CST_HISSU_COLOR
                    Else
                        .lbl019PRINELIN010F030.ForeColor = CST_DEFAULT_COLOR
                        .lbl058PRINELIN010F030.ForeColor = CST_DEFAULT_COLOR
                    End If
                Else
                    .lbl019PRINELIN010F030.Visible = False
                    .dte020PRINELIN010F030.Visible = False
                    .lbl058PRINELIN010F030.Visible = False
                    .dte059PRINELIN010F030.Visible = False
                End If
                '任意項目５（コンボ１）（単一）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCMB1TITLE <> "" Then
                    ' Each combo item shows a label, the combo and a second label in both sets;
                    ' the values behind them go to @MNGITEMCMB1 and @MNGITEMCMB2 under the same
                    ' title tests.
                    .lbl012PRINELIN010F030.Visible = True
                    .cmb013PRINELIN010F030.Visible = True
                    .lbl014PRINELIN010F030.Visible = True
                    .lbl051PRINELIN010F030.Visible = True
                    .cmb052PRINELIN010F030.Visible = True
                    .lbl053PRINELIN010F030.Visible = True
                Else
                    .lbl012PRINELIN010F030.Visible = False
                    .cmb013PRINELIN010F030.Visible = False
                    .lbl014PRINELIN010F030.Visible = False
                    .lbl051PRINELIN010F030.Visible = False
                    .cmb052PRINELIN010F030.Visible = False
                    .lbl053PRINELIN010F030.Visible = False
                End If
                '任意項目６（コンボ２）（単一）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCMB2TITLE <> "" Then
                    .lbl016PRINELIN010F030.Visible = True
                    .cmb017PRINELIN010F030.Visible = True
                    .lbl018PRINELIN010F030.Visible = True
                    .lbl055PRINELIN010F030.Visible = True
                    .cmb056PRINELIN010F030.Visible = True
                    .lbl057PRINELIN010F030.Visible = True
                Else
                    .lbl016PRINELIN010F030.Visible = False
                    .cmb017PRINELIN010F030.Visible = False
                    .lbl018PRINELIN010F030.Visible = False
                    .lbl055PRINELIN010F030.Visible = False
                    .cmb056PRINELIN010F030.Visible = False
                    .lbl057PRINELIN010F030.Visible = False
                End If
                '任意項目７（テキスト１）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMTEXT1TITLE <> "" Then
                    .lbl021PRINELIN010F030.Visible = True
                    .txt022PRINELIN010F030.Visible = True
                    .lbl060PRINELIN010F030.Visible = True
                    .txt061PRINELIN010F030.Visible = True
                Else
                    .lbl021PRINELIN010F030.Visible = False
                    .txt022PRINELIN010F030.Visible = False
                    .lbl060PRINELIN010F030.Visible = False
                    .txt061PRINELIN010F030.Visible = False
                End If
                '任意項目８（テキスト２）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMTEXT2TITLE <> "" Then
                    .lbl029PRINELIN010F030.Visible = True
                    .txt030PRINELIN010F030.Visible = True
                    .lbl068PRINELIN010F030.Visible = True
                    .txt069PRINELIN010F030.Visible = True
                Else
                    .lbl029PRINELIN010F030.Visible = False
                    .txt030PRINELIN010F030.Visible = False
                    .lbl068PRINELIN010F030.Visible = False
                    .txt069PRINELIN010F030.Visible = False
                End If
                '任意項目９（チェック１）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK1TITLE <> "" Then
                    ' Check items have no separate label here; setSqlParam binds "0" rather than
                    ' NULL for a check whose title is empty.
                    .chk015PRINELIN010F030.Visible = True
                    .chk054PRINELIN010F030.Visible = True
                Else
                    .chk015PRINELIN010F030.Visible = False
                    .chk054PRINELIN010F030.Visible = False
                End If
                '任意項目１０（チェック２）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK2TITLE <> "" Then
                    .chk023PRINELIN010F030.Visible = True
                    .chk062PRINELIN010F030.Visible = True
                Else
                    .chk023PRINELIN010F030.Visible = False
                    .chk062PRINELIN010F030.Visible = False
                End If
                '任意項目１１（チェック３）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK3TITLE <> "" Then
                    .chk031PRINELIN010F030.Visible = True
                    .chk070PRINELIN010F030.Visible = True
                Else
                    .chk031PRINELIN010F030.Visible = False
                    .chk070PRINELIN010F030.Visible = False
                End If
                '任意項目１２（チェック４）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK4TITLE <> "" Then
                    .chk040PRINELIN010F030.Visible = True
                    .chk079PRINELIN010F030.Visible = True
                Else
                    .chk040PRINELIN010F030.Visible = False
                    .chk079PRINELIN010F030.Visible = False
                End If
                '医師
                If Not cliLTI_MNGINFO Is Nothing _
                    AndAlso cliLTI_MNGINFO.DOCTORDSP_FLG = "0" Then

                    ' Unlike the other items, the doctor controls depend on DOCTORDSP_FLG
                    ' equalling the string "0" rather than on a title; any other value, including
                    ' an empty one, hides them, and setSqlParam then binds @DOCTOR_CD as NULL.
                    .btn037PRINELIN010F030.Visible = True
                    .cmb038PRINELIN010F030.Visible = True
                    .lbl039PRINELIN010F030.Visible = True
                    .btn076PRINELIN010F030.Visible = True
                    .cmb077PRINELIN010F030.Visible = True
                    .lbl078PRINELIN010F030.Visible = True
                Else
                    .btn037PRINELIN010F030.Visible = False
                    .cmb038PRINELIN010F030.Visible = False
                    .lbl039PRINELIN010F030.Visible = False
                    .btn076PRINELIN010F030.Visible = False
                    .cmb077PRINELIN010F030.Visible = False
                    .lbl078PRINELIN010F030.Visible = False
                End If
                '任意項目１１（備考）
                If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMTEXT3TITLE <> "" Then
                    ' The remarks fields follow MNGITEMTEXT3TITLE, which also decides whether
                    ' @REMARKS is stored from the data or bound as NULL.
                    .lbl044PRINELIN010F030.Visible = True
                    .txt045PRINELIN010F030.Visible = True
                    .lbl083PRINELIN010F030.Visible = True
                    .txt084PRINELIN010F030.Visible = True
                Else
                    .lbl044PRINELIN010F030.Visible = False
                    .txt045PRINELIN010F030.Visible = False
                    .lbl083PRINELIN010F030.Visible = False
                    .txt084PRINELIN010F030.Visible = False
                End If
            End With
        Catch ex As Exception
            ' Throw without an argument rethrows the caught exception with its original stack
            ' trace, so the caller sees the failure exactly as raised.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Returns the next free serial number for the current patient and management item: the largest
    ''' stored SERIAL_NO plus one, so a highest value of 41 gives 42. When no row matches, no Return
    ''' is reached and the function yields Integer's default, 0. When the largest value is already
    ''' Integer.MaxValue, it shows message E0017 and returns -1 instead of adding one.
    ''' </summary>
    Private Function getMaxMngInfo() As Integer

        log(clsSysMst.logLevel.logDBG, "getMaxLendInfo", "管理物MAX連番取得 START")

        Dim list As ArrayList = Nothing
        Try
            list = New ArrayList()
            '連番の最大値を取得として、連番の最大値を取得する
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' TOP 1 combined with ORDER BY SERIAL_NO DESC means at most one row comes back,
                ' and that row carries the maximum for the key.
                With db
                    '連番をMAXで取得
                    .setSQL(" SELECT TOP 1 SERIAL_NO" &
                        " FROM LTI_MNGITEMINFO" &
                        " WHERE PATIENT_NO =@PATIENT_NO" &
                        " AND MNGITEM_CD =@MNGITEM_CD" &
                        " ORDER BY SERIAL_NO DESC", False)

                    ' Only the patient number and item code are bound, because setSqlParam skips
                    ' @SERIAL_NO and all data columns for sqlSelMaxMngInfo.
                    setSqlParam(db, Enum_SqlParamIndex.sqlSelMaxMngInfo)

                    ' Rows are mapped into datPRINELIN010F030_ChkMngInfo objects and appended to
                    ' list; only SERIAL_NO of the first one is read below.
                    .execQuery(GetType(datPRINELIN010F030_ChkMngInfo), list, True)

                    ' A Nothing or empty list means no row exists yet for this key; control then
                    ' leaves the Using block without reaching a Return.
                    If Not (list Is Nothing OrElse list.Count <= 0) Then
                        '予定行数上限到達の場合
                        If Integer.MaxValue = CType(list(0), datPRINELIN010F030_ChkMngInfo).SERIAL_NO Then
                            showMsg("E0017", "登録件数が" & Integer.MaxValue & "件を", Nothing)
                            ' -1 signals that no serial could be assigned because the limit has
                            ' been reached.
                            Return -1
                        End If

                        Return CType(list(0), datPRINELIN010F030_ChkMngInfo).SERIAL_NO + 1
                    End If
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            ' Runs on every path, including the early returns inside the Using block, so list is
            ' released whether or not a value was found.
            list = Nothing
        End Try

    End Function

    Private Sub setSqlParam(ByVal db As clsDB,
                            ByVal idx As Enum_SqlParamIndex,
                            Optional ByVal pSerial_no As Integer = -1,
                            Optional ByVal dat As datPRINELIN010F030_MngInfo = Nothing)

        log(clsSysMst.logLevel.logDBG, "setSqlParam", "SQLのパラメタセット START")

        Dim date1 As Date
        ' nul stays Nothing and is the value bound for every hidden code or text field.
        Dim nul As String = Nothing

        Try
            With db

                'keyにセット
                .setParam("@PATIENT_NO", 5)
                .setParam("@MNGITEM_CD", 5)
                ' Key values come from the form-level fields pValuePatientNo and pValueMngcd, not
                ' from dat, so they reflect whatever those fields hold when this is called.
                .setVal("@PATIENT_NO", pValuePatientNo)
                .setVal("@MNGITEM_CD", pValueMngcd)

                ' sqlSelMaxMngInfo is the one kind that skips @SERIAL_NO; every other kind
                ' declares and binds it.
                If idx <> Enum_SqlParamIndex.sqlSelMaxMngInfo Then
                    .setParam("@SERIAL_NO", 0)
                    .setVal("@SERIAL_NO", pSerial_no, False)
                End If

                ' Only inserts declare and bind these three codes; for sqlUpdMngInfo they are not
                ' set at all.
                If idx = Enum_SqlParamIndex.sqlInsMngInfo Then
                    .setParam("@DIV1_CD", 5)
                    .setParam("@DIV2_CD", 5)
                    .setParam("@BYOREKI_NO", 5)

                    ' Each value is taken from dat only when its title is non-empty, the same test
                    ' setControl_Visible uses to show the matching controls; otherwise NULL is
                    ' bound.
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.BYOREKITITLE <> "" Then
                        .setVal("@BYOREKI_NO", dat.BYOREKI_NO)
                    Else
                        .setVal("@BYOREKI_NO", nul)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DIV1TITLE <> "" Then
                        .setVal("@DIV1_CD", dat.DIV1_CD)
                    Else
                        .setVal("@DIV1_CD", nul)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DIV2TITLE <> "" Then
                        .setVal("@DIV2_CD", dat.DIV2_CD)
                    Else
                        .setVal("@DIV2_CD", nul)
                    End If
                End If

                ' Insert and update share this block, so a change to any data column here affects
                ' both statements.
                If idx = Enum_SqlParamIndex.sqlInsMngInfo _
                    Or idx = Enum_SqlParamIndex.sqlUpdMngInfo Then

                    .setParam("@FIRSTRECEIVING_DT", 2)
                    .setParam("@LASTRECEIVING_DT", 2)
                    .setParam("@RECIPIENT_CD", 5)
                    .setParam("@KEEPLCT_CD", 5)
                    .setParam("@MNGSTATUS_CD", 5)
                    .setParam("@REMARKS", 5)
                    .setParam("@DATE1", 2)
                    .setParam("@DATE2", 2)
                    .setParam("@DOCTOR_CD", 5)
                    .setParam("@MNGITEMCMB1", 5)
                    .setParam("@MNGITEMCMB2", 5)
                    .setParam("@MNGITEMTEXT1", 5)
                    .setParam("@MNGITEMTEXT2", 5)
                    .setParam("@MNGITEMCHK1", 0)
                    .setParam("@MNGITEMCHK2", 0)
                    .setParam("@MNGITEMCHK3", 0)
                    .setParam("@MNGITEMCHK4", 0)
                    .setParam("@VOLUMEKEY", 5)
                    .setParam("@LASTUPDUSER_CD", 5)
                    .setParam("@LASTUPD_DT", 2)

                    ' These five columns have no display switch and are always taken straight from
                    ' dat, whatever it holds.
                    .setVal("@FIRSTRECEIVING_DT", dat.FIRSTRECEIVING_DT)
                    .setVal("@LASTRECEIVING_DT", dat.LASTRECEIVING_DT)
                    .setVal("@RECIPIENT_CD", dat.RECIPIENT_CD)
                    .setVal("@KEEPLCT_CD", dat.KEEPLCT_CD)
                    .setVal("@MNGSTATUS_CD", dat.MNGSTATUS_CD)

                    ' The doctor code follows DOCTORDSP_FLG = "0", the same test that shows the
                    ' doctor controls, rather than a title.
                    If Not cliLTI_MNGINFO Is Nothing _
                        AndAlso cliLTI_MNGINFO.DOCTORDSP_FLG = "0" Then

                        .setVal("@DOCTOR_CD", dat.DOCTOR_CD)
                    Else
                        .setVal("@DOCTOR_CD", nul)
                    End If

                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMTEXT3TITLE <> "" Then
                        .setVal("@REMARKS", dat.REMARKS)
                    Else
                        .setVal("@REMARKS", nul)
                    End If
                    ' date1 is never assigned; clsDB.setVal writes an unset Date as NULL, so a hidden
                    ' date field is stored as NULL.
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DATE1TITLE <> "" Then
                        .setVal("@DATE1", dat.DATE1)
                    Else
                        .setVal("@DATE1", date1)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.DATE2TITLE <> "" Then
                        .setVal("@DATE2", dat.DATE2)
                    Else
                        .setVal("@DATE2", date1)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCMB1TITLE <> "" Then
                        .setVal("@MNGITEMCMB1", dat.MNGITEMCMB1)
                    Else
                        .setVal("@MNGITEMCMB1", nul)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCMB2TITLE <> "" Then
                        .setVal("@MNGITEMCMB2", dat.MNGITEMCMB2)
                    Else
                        .setVal("@MNGITEMCMB2", nul)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMTEXT1TITLE <> "" Then
                        .setVal("@MNGITEMTEXT1", dat.MNGITEMTEXT1)
                    Else
                        .setVal("@MNGITEMTEXT1", nul)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMTEXT2TITLE <> "" Then
                        .setVal("@MNGITEMTEXT2", dat.MNGITEMTEXT2)
                    Else
                        .setVal("@MNGITEMTEXT2", nul)
                    End If
                    ' Hidden check items are bound as the string "0" rather than NULL, so the
                    ' check columns always receive a value; visible ones pass dat's value with the
                    ' same False flag used for @SERIAL_NO.
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK1TITLE <> "" Then
                        .setVal("@MNGITEMCHK1", dat.MNGITEMCHK1, False)
                    Else
                        .setVal("@MNGITEMCHK1", "0", False)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK2TITLE <> "" Then
                        .setVal("@MNGITEMCHK2", dat.MNGITEMCHK2, False)
                    Else
                        .setVal("@MNGITEMCHK2", "0", False)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK3TITLE <> "" Then
                        .setVal("@MNGITEMCHK3", dat.MNGITEMCHK3, False)
                    Else
                        .setVal("@MNGITEMCHK3", "0", False)
                    End If
                    If Not cliLTI_MNGINFO Is Nothing AndAlso cliLTI_MNGINFO.MNGITEMCHK4TITLE <> "" Then
                        .setVal("@MNGITEMCHK4", dat.MNGITEMCHK4, False)
                    Else
                        .setVal("@MNGITEMCHK4", "0", False)
                    End If

                    ' VOLUMEKEY has no visibility rule and always comes from dat.
                    .setVal("@VOLUMEKEY", dat.VOLUMEKEY)

                    ' The audit columns are filled here rather than from dat: the login id comes
                    ' from clsSysMst.getLoginId and the time comes from Now, taken at the moment
                    ' of binding.
                    .setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    .setVal("@LASTUPD_DT", Now)
                End If
            End With
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class

' Handles the display side of the PRINELIN010F050 form: it clears and closes the screen, decides
' which grid columns show, fills SQL parameters, and colours the two grids dgv013 and dgv017.
' closeForm keeps the form alive only in eSansyou mode, where it resets the screen and moves on to
' exeShownXSP170F010; every other mode ends with CANCEL. exeShownPRINELIN010F030 looks up the
' latest record for an item code and serial. When one is found it opens PRINELIN010F030; when none
' is found it records the matching dgv013 rows in retArData under a PG_EXE_DELETE entry and
' repaints. setBackColorGrd paints both grids from per-row colour codes, then highlights the
' dgv013 rows tied to the current row and the dgv017 rows that share their serial. No method here
' handles an error itself: each one rethrows to its caller.
Option Strict Off
Option Explicit On

Imports XSP.modXSP
Imports XCM.clsSysMst

Partial Public Class PRINELIN010F050
    Inherits PRINELIN000F010

    ''' <summary>
    ''' フォームのクローズ時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub closeForm()
        log(2, "closeForm", "終了処理 START")

        ' Records whether updStartStatus failed, so the Finally block can end the form with CANCEL
        ' before the exception leaves this method.
        Dim bError As Boolean
        Try
            ' Only eSansyou mode keeps the form open. In that mode it calls updStartStatus when
            ' pbExclusive is False, then clears the screen and goes on to XSP170F010; any other
            ' mode closes with CANCEL and leaves the screen data as it is.
            If pValueMode = Enum_PRINELIN010F050_Mode.eSansyou Then
                If Not pbExclusive Then
                    bError = False
                    Try
                        ' If this call throws, the exception is rethrown after EndProc(CANCEL)
                        ' runs, so InitData and exeShownXSP170F010 are reached only after this
                        ' call succeeds or is skipped.
                        updStartStatus(Nothing)
                    Catch ex As Exception
                        bError = True
                        ' A bare Throw keeps the original stack trace; the Finally block below
                        ' still runs before the exception propagates.
                        Throw
                    Finally
                        If bError Then
                            EndProc(Enum_FormReturn.CANCEL)
                        End If
                    End Try
                End If
                InitData()
                exeShownXSP170F010()
            Else
                EndProc(Enum_FormReturn.CANCEL)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 画面データ初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitData()
        ' Blanks the button caption and the three labels and unbinds both grids. This removes the
        ' previous record's values from the screen.
        log(2, "InitData", "画面初期化")
        Try
            btn002PRINELIN010F050.Text = Nothing
            lbl003PRINELIN010F050.Text = Nothing
            lbl005PRINELIN010F050.Text = Nothing
            lbl007PRINELIN010F050.Text = Nothing
            dgv013PRINELIN010F050.DataSource = Nothing
            dgv017PRINELIN010F050.DataSource = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 分冊画面遷移時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Overloads Function exeShownPRINELIN010F030(ByVal pMngItemCd As String, pSerialNo As String) As Boolean
        ' Returns True only when nextForm accepts the newly built PRINELIN010F030. Every other
        ' path returns False, and the two early exits show an E0003 message first.
        log(2, "exeShownPRINELIN010F030", "分冊画面遷移時処理")

        Dim datMngInfoLatest As datPRINELIN010F050_MngInfo_Latest = Nothing
        Dim pPatientNo As String = Nothing
        Dim pMngItemCd_004 As String = Nothing
        Dim pSerialNo_003 As String = Nothing

        Dim pPATIENTNO_Fm As String = Nothing
        Dim pMngItemCd_Fm As String = Nothing
        Dim pSerialNo_Fm As String = Nothing
        Dim pVolumeParentFm As String = Nothing
        Dim clsPRINELIN010_Work As clsPRINELIN010 = Nothing
        Dim clsPRINELIN010_FLGwork As clsPRINELIN010_FLG = Nothing
        Dim index As Integer = -1

        Try
            ' A Nothing result means no latest record exists for this item code and serial, which
            ' sends control into the branch that records dgv013 rows in retArData instead of
            ' opening a form.
            datMngInfoLatest = getLatest_MngitemInfo(pMngItemCd, pSerialNo)
            If (Not datMngInfoLatest Is Nothing) Then
                With datMngInfoLatest
                    pPatientNo = .PATIENT_NO
                    pMngItemCd_004 = .MNGITEM_CD
                    pSerialNo_003 = .SERIAL_NO
                End With
            Else
                showMsg("E0003", New String() {"分冊元情報が存在しない", "分冊", Nothing})

                ' Looks for the first entry already flagged PG_EXE_DELETE. Rows found below are
                ' appended to that entry instead of adding a second flagged one.
                For i As Integer = 0 To retArData.Count - 1
                    ' CType assumes every retArData item is a clsPRINELIN010_FLG; an item of
                    ' another type would raise InvalidCastException here.
                    If clsPRINELIN010_FLG.PG_EXE_DELETE = CType(retArData(i), clsPRINELIN010_FLG).pExeFlg Then
                        index = i
                        Exit For
                    End If
                Next

                ' Example: if retArData holds three entries and only the second has pExeFlg
                ' PG_EXE_DELETE, index is 1 and the matching rows are added to that entry's
                ' pArMngItem.
                If index <> -1 Then
                    For i As Integer = 0 To dgv013PRINELIN010F050.Rows.Count - 1
                        clsPRINELIN010_Work = New clsPRINELIN010
                        ' Grid row i is read from the DataTable at the same position, so the grid
                        ' has to show the table's rows in their original order, unsorted and
                        ' unfiltered, for the two to line up.
                        With CType(dgv013PRINELIN010F050.DataSource, DataTable).Rows(i)
                            pPATIENTNO_Fm = CStr(.Item("PATIENT_NO"))
                            pMngItemCd_Fm = CStr(.Item("MNGITEM_CD"))
                            pSerialNo_Fm = CStr(.Item("SERIAL_NO"))
                            pVolumeParentFm = CStr(.Item("VOLUMEKEY_PEARENT"))
                            clsPRINELIN010_Work.PATIENT_NO = CStr(.Item("PATIENT_NO"))
                            clsPRINELIN010_Work.MNGITEM_CD = CStr(.Item("MNGITEM_CD"))
                            ' SERIAL_NO is kept as text in pSerialNo_Fm but converted with CInt
                            ' for the stored object, so a non-numeric serial would throw here.
                            clsPRINELIN010_Work.SERIAL_NO = CInt(.Item("SERIAL_NO"))
                        End With
                        ' A row is taken when it has the current patient, the given item code, and
                        ' a VOLUMEKEY_PEARENT equal to pSerialNo. Example: with pSerialNo "3",
                        ' rows whose parent key is "3" are taken, but the row whose own SERIAL_NO
                        ' is 3 is not.
                        If pPATIENTNO_Fm = pValuePatientNo AndAlso pMngItemCd_Fm = pMngItemCd AndAlso pVolumeParentFm = pSerialNo Then
                            ' The Copy() result is what gets kept; the work object itself is
                            ' disposed a few lines below.
                            CType(retArData(index), clsPRINELIN010_FLG).pArMngItem.Add(clsPRINELIN010_Work.Copy())
                        End If
                        If Not clsPRINELIN010_Work Is Nothing Then
                            clsPRINELIN010_Work.Dispose()
                        End If
                        clsPRINELIN010_Work = Nothing
                    Next
                Else
                    ' No PG_EXE_DELETE entry exists yet, so a new one is built with the same row
                    ' filter and appended. It is appended even when no row matches, leaving an
                    ' entry with an empty pArMngItem.
                    clsPRINELIN010_FLGwork = New clsPRINELIN010_FLG
                    clsPRINELIN010_FLGwork.pExeFlg = clsPRINELIN010_FLG.PG_EXE_DELETE
                    For i As Integer = 0 To dgv013PRINELIN010F050.Rows.Count - 1
                        clsPRINELIN010_Work = New clsPRINELIN010
                        With CType(dgv013PRINELIN010F050.DataSource, DataTable).Rows(i)
                            pPATIENTNO_Fm = CStr(.Item("PATIENT_NO"))
                            pMngItemCd_Fm = CStr(.Item("MNGITEM_CD"))
                            pSerialNo_Fm = CStr(.Item("SERIAL_NO"))
                            pVolumeParentFm = CStr(.Item("VOLUMEKEY_PEARENT"))
                            clsPRINELIN010_Work.PATIENT_NO = CStr(.Item("PATIENT_NO"))
                            clsPRINELIN010_Work.MNGITEM_CD = CStr(.Item("MNGITEM_CD"))
                            clsPRINELIN010_Work.SERIAL_NO = CInt(.Item("SERIAL_NO"))
                        End With
                        If pPATIENTNO_Fm = pValuePatientNo AndAlso pMngItemCd_Fm = pMngItemCd AndAlso pVolumeParentFm = pSerialNo Then
                            clsPRINELIN010_FLGwork.pArMngItem.Add(clsPRINELIN010_Work.Copy())
                        End If
                        If Not clsPRINELIN010_Work Is Nothing Then
                            clsPRINELIN010_Work.Dispose()
                        End If
                        clsPRINELIN010_Work = Nothing
                    Next
                    retArData.Add(clsPRINELIN010_FLGwork.Copy())
                End If
                ' Repaints after retArData has changed; returning False then tells the caller that
                ' no form was opened.
                repaint()
                Return False
            End If

            ' Uses the item code and serial from the latest record rather than the arguments; if
            ' chkLend_BackDtNull reports True, the form is not opened.
            If chkLend_BackDtNull(pMngItemCd_004, CInt(pSerialNo_003)) Then
                showMsg("E0003", New String() {"貸出中のものがある", "分冊", Nothing})
                Return False
            End If

            ' Clearing the field first means that a constructor failure leaves fPRINELIN010F030 as
            ' Nothing instead of holding the previous instance.
            fPRINELIN010F030 = Nothing
            fPRINELIN010F030 = New PRINELIN010F030(pPatientNo, pMngItemCd_004, CInt(pSerialNo_003), datPRINELIN_BASICINFO)
            If nextForm(fPRINELIN010F030) Then
                Return True
            End If
            Return False

        Catch ex As Exception
            Throw
        Finally
            datMngInfoLatest = Nothing
            pPatientNo = Nothing
            pMngItemCd_004 = Nothing
            pSerialNo_003 = Nothing
        End Try

    End Function



    ''' <summary>
    ''' 表示列の制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setColumns()
        ' Hides grid columns whose titles are not configured. For dgv013, and for the dgv017 KBN
        ' columns, a column stays visible when at least one row of getMngItemList has the matching
        ' title set. For the other dgv017 columns, the single lending record decides and also
        ' supplies headers and tooltips. Columns are only ever hidden in this method, never made
        ' visible again.
        log(2, "setColumns", "表示列の制御 START")

        Dim dt As DataTable = Nothing
        Dim dr() As DataRow
        Dim datLend As XSP.datLTM_LENDFREEITEMOneRec = Nothing

        Try
            dt = cliPRINELIN_MNGITEM.getMngItemList()

            ' When getMngItemList returns Nothing, none of these checks run and both grids keep
            ' their current KBN, date, check and other item-column visibility; the lending section
            ' below still runs.
            If Not dt Is Nothing Then
                '管理項目の区分1、区分2について非表示処理
                dr = dt.Select("DIV1TITLE IS NOT NULL")
                ' DataTable.Select returns an empty array, not Nothing, when no row matches.
                ' Example: two rows whose DIV1TITLE values are "A" and NULL give one match, so the
                ' KBN1 column stays visible.
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN1).Visible = False
                End If
                '貸出項目の区分1、区分2について非表示処理
                If dr.Length = 0 Then
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN1).Visible = False
                End If

                dr = dt.Select("DIV2TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN2).Visible = False
                End If
                '貸出項目の区分1、区分2について非表示処理
                If dr.Length = 0 Then
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN2).Visible = False
                End If


                '管理項目の日付1、日付2について非表示処理
                dr = dt.Select("DATE1TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE1).Visible = False
                End If

                dr = dt.Select("DATE2TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE2).Visible = False
                End If

                '管理項目のチェック1、チェック2、チェック3、チェック4について非表示処理
                dr = dt.Select("MNGITEMCHK1TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK1).Visible = False
                End If

                dr = dt.Select("MNGITEMCHK2TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK2).Visible = False
                End If

                dr = dt.Select("MNGITEMCHK3TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK3).Visible = False
                End If

                dr = dt.Select("MNGITEMCHK4TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK4).Visible = False
                End If

                '管理項目の担当者について非表示処理
                dr = dt.Select("DOCTORDSP_FLG = " & CStr(0))
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_STAFF_NM).Visible = False
                End If

                '管理項目の備考について非表示処理
                dr = dt.Select("MNGITEMTEXT3TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_REMARKS).Visible = False
                End If

                '管理項目のコンボ1、コンボ2、テキスト1、テキスト2について非表示処理
                dr = dt.Select("MNGITEMCMB1TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO1).Visible = False
                End If

                dr = dt.Select("MNGITEMCMB2TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO2).Visible = False
                End If

                dr = dt.Select("MNGITEMTEXT1TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT1).Visible = False
                End If

                dr = dt.Select("MNGITEMTEXT2TITLE IS NOT NULL")
                If dr.Length = 0 Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT2).Visible = False
                End If
            End If

            ' Only one lending record is read. An empty or Nothing _NM title hides its column;
            ' otherwise the _RNM value becomes the header and the _NM value the tooltip. Example:
            ' LENDCHK1TITLE_NM "X" with LENDCHK1TITLE_RNM "Y" shows header "Y" and tooltip "X".
            datLend = cliPRINELIN_LENDFREEITEM.getLendFreeItemOneRec()
            With dgv017PRINELIN010F050
                If Not datLend Is Nothing Then
                    '貸出項目のコンボ1
                    If String.IsNullOrEmpty(datLend.LENDCMB1TITLE_NM) Then
                        .Columns(CST_CLM_DGV017_COMBO1).Visible = False
                    Else
                        .Columns(CST_CLM_DGV017_COMBO1).HeaderText = datLend.LENDCMB1TITLE_RNM
                        .Columns(CST_CLM_DGV017_COMBO1).ToolTipText = datLend.LENDCMB1TITLE_NM
                    End If

                    '貸出項目のコンボ2
                    If String.IsNullOrEmpty(datLend.LENDCMB2TITLE_NM) Then
                        .Columns(CST_CLM_DGV017_COMBO2).Visible = False
                    Else
                        .Columns(CST_CLM_DGV017_COMBO2).HeaderText = datLend.LENDCMB2TITLE_RNM
                        .Columns(CST_CLM_DGV017_COMBO2).ToolTipText = datLend.LENDCMB2TITLE_NM
                    End If

                    '貸出項目のチェック1
                    If String.IsNullOrEmpty(datLend.LENDCHK1TITLE_NM) Then
                        .Columns(CST_CLM_DGV017_CHK1).Visible = False
                    Else
                        .Columns(CST_CLM_DGV017_CHK1).HeaderText = datLend.LENDCHK1TITLE_RNM
                        .Columns(CST_CLM_DGV017_CHK1).ToolTipText = datLend.LENDCHK1TITLE_NM
                    End If

                    '貸出項目のチェック2
                    If String.IsNullOrEmpty(datLend.LENDCHK2TITLE_NM) Then
                        .Columns(CST_CLM_DGV017_CHK2).Visible = False
                    Else
                        .Columns(CST_CLM_DGV017_CHK2).HeaderText = datLend.LENDCHK2TITLE_RNM
                        .Columns(CST_CLM_DGV017_CHK2).ToolTipText = datLend.LENDCHK2TITLE_NM
                    End If
                Else
                    ' Without a lending record, all four lending columns get blank headers and are
                    ' hidden.
                    .Columns(CST_CLM_DGV017_COMBO1).HeaderText = ""
                    .Columns(CST_CLM_DGV017_COMBO2).HeaderText = ""
                    .Columns(CST_CLM_DGV017_COMBO1).Visible = False
                    .Columns(CST_CLM_DGV017_COMBO2).Visible = False
                    .Columns(CST_CLM_DGV017_CHK1).HeaderText = ""
                    .Columns(CST_CLM_DGV017_CHK2).HeaderText = ""
                    .Columns(CST_CLM_DGV017_CHK1).Visible = False
                    .Columns(CST_CLM_DGV017_CHK2).Visible = False
                End If
            End With
        Catch ex As Exception
            Throw
        Finally
            ' dt is disposed on every exit, including when a Select or a column lookup throws.
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
            datLend = Nothing
            dt = Nothing
            dr = Nothing
        End Try
    End Sub


    Private Sub setSqlParam(ByVal db As XCM.clsDB, ByVal idx As Enum_SqlIdx, _
                            Optional ByVal pMngInfoCd As String = Nothing, Optional ByVal pSerialNo As Integer = Nothing)

        log(2, "setSqlParam", "SQLパラメタ START")

        Try
            With db

                Select Case idx
                    Case Enum_SqlIdx.sqlSel_LendInfo_BackDt_Find, _
                    Enum_SqlIdx.sqlSEl_MngInfo_Latest
                        ' Both lookup queries share this exact set of three names, so their SQL
                        ' must use @PATIENTNO, @MNGITEM_CD and @SERIAL_NO.
                        .setParam("@PATIENTNO", 5)
                        .setParam("@MNGITEM_CD", 5)
                        .setParam("@SERIAL_NO", 0)

                        ' The patient always comes from pValuePatientNo; only the item code and
                        ' serial come from the arguments.
                        .setVal("@PATIENTNO", pValuePatientNo)
                        .setVal("@MNGITEM_CD", pMngInfoCd)
                        .setVal("@SERIAL_NO", pSerialNo, False)

                    Case Else
                        ' The status parameters are added only for sqlSel_MngInfo and
                        ' sqlSel_LendInfo; any other idx that reaches Case Else gets just
                        ' @PATIENTNO.
                        Select Case idx
                            Case Enum_SqlIdx.sqlSel_MngInfo, _
                            Enum_SqlIdx.sqlSel_LendInfo
                                '管理ステータスPrm指定（L0004:管理の状態）
                                .setParamDa("@TEXT_FLG", 5)
                                .setValDa("@TEXT_FLG", CStr(1))

                                '管理ステータスPrm指定（L0016:依頼日）
                                .setParamDa("@TEXT_FLG_DATE", 5)
                                .setValDa("@TEXT_FLG_DATE", CStr(2))

                                '管理項目（検索・照会）より渡された管理項目Cd
                                If Not String.IsNullOrEmpty(pValueSelMngItemCd) Then
                                    .setParamDa("@MNGITEM_CD", 5)
                                    .setValDa("@MNGITEM_CD", pValueSelMngItemCd)
                                End If

                        End Select
                        ' sqlSel_LendInfo adds @DIV1_FLG and @DIV2_FLG. sqlSel_MngInfo instead
                        ' adds the two mark values read through ctlEnvData.getEnv, plus @LENDCMB1
                        ' and @LENDCMB2.
                        If idx = Enum_SqlIdx.sqlSel_LendInfo Then
                            '貸出項目区分１、区分２
                            .setParamDa("@DIV1_FLG", 5)
                            .setParamDa("@DIV2_FLG", 5)
                            .setValDa("@DIV1_FLG", CStr(3))
                            .setValDa("@DIV2_FLG", CStr(4))
                        End If
                        If idx = Enum_SqlIdx.sqlSel_MngInfo Then
                            '誘導マーク１ = ツリー加算ＦＬＧ = 親子関係誘導マーク
                            '誘導マーク２ = ツリー加算ＦＬＧ = 分冊関係誘導マーク
                            .setParamDa("@prmPARENTMARK", 5)
                            .setParamDa("@prmVALUMEMARK", 5)
                            .setValDa("@prmPARENTMARK", XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.VOLUMEKEY_PARENT))
                            .setValDa("@prmVALUMEMARK", XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.VOLUMEKEY_CHILD))
                        End If

                        If idx = Enum_SqlIdx.sqlSel_MngInfo Then
                            '貸出項目のコンボ１、コンボ２
                            .setParamDa("@LENDCMB1", 5)
                            .setParamDa("@LENDCMB2", 5)
                            .setValDa("@LENDCMB1", CStr(1))
                            .setValDa("@LENDCMB2", CStr(2))
                        End If


                        ' Example: sqlSel_MngInfo with pValueSelMngItemCd set ends with eight
                        ' parameters (TEXT_FLG, TEXT_FLG_DATE, MNGITEM_CD, two marks, two LENDCMB
                        ' values, PATIENTNO), or seven without it.
                        .setParamDa("@PATIENTNO", 5)
                        .setValDa("@PATIENTNO", pValuePatientNo)
                End Select
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 貸出履歴のバックカラーをセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setBackColorGrd(ByVal pRowSet As Boolean)
        ' Repaints both grids in three passes: first each row's own COLOR_CD background, then the
        ' dgv013 highlight and the status cell's fore colour, then the dgv017 rows that match a
        ' highlighted dgv013 row. When pRowSet is True, dgv017 is also scrolled to its first
        ' highlighted row.
        log(2, "setBackColorGrdKasidai", "貸出履歴のバックカラーをセット START")

        Dim cm As BindingManagerBase = Nothing
        Dim drv As DataRowView = Nothing
        Dim dr As DataRow = Nothing
        Dim dgvRow As DataRow = Nothing
        Dim DrMngInfo As DataRow = Nothing
        Dim colorcell As System.Drawing.Color = Nothing

        Dim Actual_Row As Integer = 0
        Dim colorNormalBack As Color
        Dim colorSelectrBack As Color
        Dim colorNormalFore As Color
        Dim colorSelectrFore As Color
        Dim pClm00_PatientNo_017_t, pClm01_MngItemCd_017_t, pClm05_017 As String
        Dim pClm00_PatientNo_013, pClm01_MngItemCd_013, pClm05_Serial_013, pClm06_VolumeKey_013 As String
        Dim pStatusColor_R, pStatusColor_G, pStatusColor_B As String
        Dim pClm00_PatientNo_013_t, pClm01_MngItemCd_013_t, pClm02_t As String
        Dim pClm02_013 As String
        Dim pSelectSerial As String
        Dim ActualRowIndx As Integer = -1
        Dim warn_flg As Boolean = False
        Dim ForeColor As Color = Color.Black
        Try
            Actual_Row = getCurrentRow(Me.dgv013PRINELIN010F050)
            ' setHedderTitle runs before the early exit, so headers are adjusted even when there
            ' is no current row.
            setHedderTitle() 'ヘッダー位置調整

            ' When getCurrentRow returns -1, the method ends with both grids left in their
            ' previous colours.
            If Actual_Row = -1 Then Exit Sub

            ' The current row comes from the currency manager of the grid's data source, not from
            ' the grid's selected cells.
            cm = Me.dgv013PRINELIN010F050.BindingContext(dgv013PRINELIN010F050.DataSource, dgv013PRINELIN010F050.DataMember)
            drv = cm.Current
            dr = drv.Row

            colorSelectrBack = colorSelectBack
            colorSelectrFore = colorSelectFore
            colorNormalBack = colorBack
            colorNormalFore = colorFore
            '前回選択行＝選択行
            With dr
                pClm00_PatientNo_013_t = .Item("PATIENT_NO").ToString()
                pClm01_MngItemCd_013_t = .Item("MNGITEM_CD").ToString()
                pClm02_t = .Item("SERIAL_NO").ToString()
                ' pClm02_t is the current row's own serial and pClm02_013 its parent volume key;
                ' the mode check below decides which one is used for matching.
                pClm02_013 = CStr(.Item("VOLUMEKEY_PEARENT"))
            End With

            For i As Integer = 0 To Me.dgv013PRINELIN010F050.Rows.Count - 1

                dgvRow = DirectCast(Me.dgv013PRINELIN010F050.Rows(i).DataBoundItem, DataRowView).Row

                With Me.dgv013PRINELIN010F050
                    ' setCellColor receives the whole row, so this column loop calls it once per
                    ' column with the same arguments.
                    For cc As Integer = 0 To .ColumnCount - 1
                        '標準カラーを設定
                        colorcell = colorNormalBack
                        ' A row colour is used only when R, G and B are all non-empty and numeric;
                        ' otherwise colorNormalBack is kept. Example: R "255", G "", B "0" falls
                        ' back to the normal colour. Color.FromArgb throws for a component outside
                        ' 0 to 255.
                        If Not String.IsNullOrEmpty(dgvRow.Item("COLOR_CD_R").ToString()) AndAlso _
                          IsNumeric(dgvRow.Item("COLOR_CD_R").ToString()) AndAlso _
                          Not String.IsNullOrEmpty(dgvRow.Item("COLOR_CD_G").ToString()) AndAlso _
                          IsNumeric(dgvRow.Item("COLOR_CD_G").ToString()) AndAlso _
                          Not String.IsNullOrEmpty(dgvRow.Item("COLOR_CD_B").ToString()) AndAlso _
                          IsNumeric(dgvRow.Item("COLOR_CD_B").ToString()) Then
                            '色コードがある場合
                            '数値であればColorに設定する。
                            colorcell = Color.FromArgb(CType(dgvRow.Item("COLOR_CD_R").ToString(), Integer), CType(dgvRow.Item("COLOR_CD_G").ToString(), Integer), CType(dgvRow.Item("COLOR_CD_B").ToString(), Integer))
                        End If
                        setCellColor(.Rows(i), colorcell, colorNormalFore)
                    Next
                End With

            Next

            ' dgv017 gets the same base colouring from its own COLOR_CD columns, so its data
            ' source must provide them too.
            For i As Integer = 0 To Me.dgv017PRINELIN010F050.Rows.Count - 1

                dgvRow = DirectCast(Me.dgv017PRINELIN010F050.Rows(i).DataBoundItem, DataRowView).Row

                With Me.dgv017PRINELIN010F050
                    For cc As Integer = 0 To .ColumnCount - 1
                        '標準カラーを設定
                        colorcell = colorNormalBack
                        If Not String.IsNullOrEmpty(dgvRow.Item("COLOR_CD_R").ToString()) AndAlso _
                          IsNumeric(dgvRow.Item("COLOR_CD_R").ToString()) AndAlso _
                          Not String.IsNullOrEmpty(dgvRow.Item("COLOR_CD_G").ToString()) AndAlso _
                          IsNumeric(dgvRow.Item("COLOR_CD_G").ToString()) AndAlso _
                          Not String.IsNullOrEmpty(dgvRow.Item("COLOR_CD_B").ToString()) AndAlso _
                          IsNumeric(dgvRow.Item("COLOR_CD_B").ToString()) Then
                            '色コードがある場合
                            '数値であればColorに設定する。
                            colorcell = Color.FromArgb(CType(dgvRow.Item("COLOR_CD_R").ToString(), Integer), CType(dgvRow.Item("COLOR_CD_G").ToString(), Integer), CType(dgvRow.Item("COLOR_CD_B").ToString(), Integer))
                        End If
                        setCellColor(.Rows(i), colorcell, colorNormalFore)
                    Next
                End With

            Next

            ' This pass runs after every row has its base colour, so the highlight is painted on
            ' top of it.
            For i As Integer = 0 To Me.dgv013PRINELIN010F050.Rows.Count - 1

                dgvRow = DirectCast(Me.dgv013PRINELIN010F050.Rows(i).DataBoundItem, DataRowView).Row

                With dgvRow
                    pClm00_PatientNo_013 = .Item("PATIENT_NO").ToString()
                    pClm01_MngItemCd_013 = .Item("MNGITEM_CD").ToString()
                    pClm05_Serial_013 = .Item("SERIAL_NO").ToString()
                    pClm06_VolumeKey_013 = .Item("VOLUMEKEY_PEARENT").ToString()
                    pStatusColor_R = .Item("STATUS_COLOR_CD_R").ToString()
                    pStatusColor_G = .Item("STATUS_COLOR_CD_G").ToString()
                    pStatusColor_B = .Item("STATUS_COLOR_CD_B").ToString()
                End With

                pSelectSerial = Nothing
                warn_flg = False

                ' Both modes require the same patient and item code. In eBunsatu mode, rows whose
                ' VOLUMEKEY_PEARENT equals the current row's are highlighted; in other modes, only
                ' the row with the same SERIAL_NO is. Example: for a current row with serial 7 and
                ' parent 3, eBunsatu highlights every row with parent 3, while other modes
                ' highlight only serial 7.
                If pValueMode = Enum_PRINELIN010F050_Mode.eBunsatu Then
                    If pClm00_PatientNo_013_t = pClm00_PatientNo_013 AndAlso pClm01_MngItemCd_013_t = pClm01_MngItemCd_013 AndAlso pClm02_013 = pClm06_VolumeKey_013 Then
                        warn_flg = True
                    End If
                Else
                    If pClm00_PatientNo_013_t = pClm00_PatientNo_013 AndAlso pClm01_MngItemCd_013_t = pClm01_MngItemCd_013 AndAlso pClm02_t = pClm05_Serial_013 Then
                        warn_flg = True
                    End If
                End If

                '前回選択行＝選択行
                If warn_flg Then
                    '選択状態のカラーを設定
                    setCellColor(Me.dgv013PRINELIN010F050.Rows(i), colorSelectrBack, colorSelectrFore)
                    ' pSelectSerial is reset for each row and set only for a highlighted row; it
                    ' supplies the serial that the dgv017 loop matches against.
                    pSelectSerial = pClm05_Serial_013
                End If
                '色コードがある場合兼数値であればColorに設定する。
                '通常状態の文字色を設定
                '管理ステータスのカラーセット
                ' （管理ステータスカラー時はバックカラーに足してフォアカラーも変更する為、明細色とは別処理）
                If warn_flg Then
                    ForeColor = colorSelectrFore
                Else
                    ForeColor = Color.Black
                End If
                ' The status colour overrides only the MNGSTATUS cell's fore colour. Example:
                ' status codes 255/0/0 give red status text even on a highlighted row. Without
                ' codes, the text is colorSelectrFore when the row is highlighted and black
                ' otherwise.
                If (Not String.IsNullOrEmpty(pStatusColor_R)) AndAlso _
                IsNumeric(pStatusColor_R) AndAlso _
                (Not String.IsNullOrEmpty(pStatusColor_G)) AndAlso _
                IsNumeric(pStatusColor_G) AndAlso _
                (Not String.IsNullOrEmpty(pStatusColor_B)) AndAlso _
                IsNumeric(pStatusColor_B) Then
                    ForeColor = System.Drawing.Color.FromArgb(CInt(pStatusColor_R), CInt(pStatusColor_G), CInt(pStatusColor_B))
                End If
                setCellForeColor(Me.dgv013PRINELIN010F050.Rows(i).Cells(CST_CLM_DGV013_MNGSTATUS), ForeColor)

                ' dgv017 is scanned once for every dgv013 row, so the work grows with the product
                ' of the two row counts.
                For j As Integer = 0 To Me.dgv017PRINELIN010F050.Rows.Count - 1

                    DrMngInfo = DirectCast(Me.dgv017PRINELIN010F050.Rows(j).DataBoundItem, DataRowView).Row
                    With DrMngInfo
                        pClm00_PatientNo_017_t = .Item("PATIENT_NO").ToString()
                        pClm01_MngItemCd_017_t = .Item("MNGITEM_CD").ToString()
                        pClm05_017 = .Item("SERIAL_NO").ToString()
                    End With

                    If pClm00_PatientNo_017_t = pClm00_PatientNo_013 AndAlso pClm01_MngItemCd_017_t = pClm01_MngItemCd_013 AndAlso pClm05_017 = pSelectSerial Then
                        With Me.dgv017PRINELIN010F050
                            ' ActualRowIndx keeps the first dgv017 match found across all dgv013
                            ' rows, taken in dgv013 order, and is the index the scroll below uses.
                            If ActualRowIndx = -1 Then
                                ActualRowIndx = j
                            End If
                            '選択状態のカラーを設定
                            For cc As Integer = 0 To .ColumnCount - 1
                                setCellColor(.Rows(j), colorSelectrBack, colorSelectrFore)
                            Next
                        End With
                    End If
                Next
            Next
            ' Scrolling happens only when it was requested, dgv017 has rows and a match was found;
            ' FirstDisplayedScrollingRowIndex puts that row at the top of the visible area.
            If pRowSet = True Then
                If Me.dgv017PRINELIN010F050.Rows.Count > 0 Then
                    If ActualRowIndx <> -1 Then
                        Me.dgv017PRINELIN010F050.FirstDisplayedScrollingRowIndex = ActualRowIndx
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            cm = Nothing
            drv = Nothing
            dr = Nothing

            '現在の行 
            Actual_Row = 0
            '標準カラー
            colorNormalBack = Nothing
            '選択状態のカラー
            colorSelectrBack = Nothing
            colorNormalFore = Nothing
            colorSelectrFore = Nothing

            pClm00_PatientNo_017_t = Nothing
            pClm01_MngItemCd_017_t = Nothing
            pClm05_017 = Nothing

            pClm00_PatientNo_013 = Nothing
            pClm01_MngItemCd_013 = Nothing
            pClm05_Serial_013 = Nothing
            pClm06_VolumeKey_013 = Nothing

            pClm00_PatientNo_013_t = Nothing
            pClm01_MngItemCd_013_t = Nothing
            pClm02_t = Nothing
            pClm02_013 = Nothing
            pSelectSerial = Nothing

            ActualRowIndx = Nothing

            warn_flg = Nothing

            dgvRow = Nothing
            DrMngInfo = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' セルカラー設定（管理状況の文字色を変更）
    ''' </summary>
    ''' <param name="pCell">対象セル</param>
    ''' <param name="FoColor">色情報</param>
    ''' <remarks></remarks>
    Private Sub setCellForeColor(ByVal pCell As System.Windows.Forms.DataGridViewCell, ByVal FoColor As System.Drawing.Color)
        ' Setting SelectionForeColor as well keeps the status colour while the cell is selected;
        ' the cell's background is left unchanged.
        log(2, "setCellForeColor", "セルカラー設定（管理状況の文字色を変更） START")
        Try
            'フォアカラーセット
            pCell.Style.ForeColor = FoColor
            'フォアカラーセット
            pCell.Style.SelectionForeColor = FoColor
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class

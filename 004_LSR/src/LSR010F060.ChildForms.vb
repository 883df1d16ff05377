' Screen-side handling for LSR010F060 when its child screens return and when the function keys are
' pressed. rcvData looks at the key of the DictionaryEntry a child screen sends back. When the
' quantity-update location-management screen returns, it deletes or refreshes the matching rows in
' the DataTable bound to dgv001LSR010F060. It then commits those changes and redraws colours, the
' row count and the remembered selection. For a sort return it applies the chosen sort to the
' table's view. Each child form reference is disposed and cleared when that child's return
' arrives; F12 and Shift+F12 end the screen, and Enter opens location management from the grid.
Option Explicit On

Imports System.Security.Cryptography
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports XCM
Imports xcm.clsDef.msgInf


Partial Public Class LSR010F060
    Inherits LSR.LSR000F020

#Region "定数定義"
    '***************************************************
    '* 定数定義                                        *
    '***************************************************
    '-- SQL対応パラメータ定数
    Private Enum Enum_SqlParam
        '-----------------------------------------------
        sqlSelMain_All = 1           'SQLコンボ events キー１０項目 HONIN_CD 
        ''' <summary>
        ''' Takes the value 2 implicitly, one above the explicitly numbered sqlSelMain_All.
        ''' </summary>
        sqlSelMain_All_Cnt           'SQLコンボ events キー１０項目 HONIN_CD  Resultカウント
    End Enum


    '-- クラス内定数
    Private Const CST_SHOW_XSP040F010 As String = "XSP040F010"     '前処理機能選択 XSP040F010
    ''' <summary>
    ''' These screen IDs, together with the one above, are the values rcvData compares against the
    ''' returned DictionaryEntry key to work out which child screen came back.
    ''' </summary>
    Private Const CST_SHOW_XSP020F010 As String = "XSP020F010"     '順番指定（ソート）  XSP020F010
    Private Const CST_SHOW_LSR010F070 As String = "LSR010F070"     '所在選択 LSR010F070
    Private Const CST_SHOW_PRINELIN010F060 As String = "PRINELIN010F060"     '所在管理 PRINELIN010F060（数量更新）
#End Region


#Region "クラス内定数定義"

#End Region

#Region "変数定義"

#End Region

#Region "メソッド定義"
#Region "Module1固有処理"
    '***************************************************************************
    '* メソッド　setMngitemUpd                                                 *
    '***************************************************************************
    ''' <summary>　
    ''' 　管理物更新
    ''' </summary>
    ''' <param name="pPatient"> 利用者ID </param>
    ''' <param name="pMngitem"> 管理物 </param>
    ''' <param name="pSerial"> シリアル </param>
    ''' <param name="pMngStatus"> 状態 </param>
    Private Sub setMngitemUpd(ByVal pPatient As String, ByVal pMngitem As String, ByVal pSerial As Integer, ByVal pMngStatus As XSP.datLTM_MNGITEMMNGSTATUS_Kbn)
        'システムログ開始
        log(clsSysMst.logLevel.logDBG, "setMngitemUpd", "管理物更新 START")

        ' The table is fetched lazily, at most once per call, and reused for every matching row;
        ' it stays Nothing when a status object is passed in.
        Dim dt As DataTable = Nothing
        Dim dr As DataRow
        Try
            ' Every row of the grid's bound DataTable is scanned rather than stopping at the first
            ' hit, so if several rows carry the same key, each of them is updated.
            For Each dr In CType(dgv001LSR010F060.DataSource, DataTable).Rows
                With dr
                    ' Reading Item on a deleted DataRow throws, so rows already marked deleted but
                    ' not yet accepted must be skipped first.
                    If .RowState = DataRowState.Deleted Then Continue For

                    ' The key is patient and item code compared as text, plus the serial cell text
                    ' converted with CDbl; for example, a cell holding "3" becomes 3.0 and matches
                    ' pSerial 3. Text that does not convert makes CDbl throw, and the exception
                    ' reaches the caller through the rethrow below.
                    If .Item("PATIENT_NO").ToString = pPatient _
                    AndAlso .Item("MNGITEM_CD").ToString = pMngitem _
                    AndAlso CDbl(.Item("SERIAL_NO").ToString) = pSerial Then

                        ' There are two modes. With a status object, only the seven status columns
                        ' are overwritten and no database read happens. With Nothing, as rcvData
                        ' passes, the whole row is refreshed from a database lookup.
                        If pMngStatus IsNot Nothing Then
                            .Item("MNGSTATUS_CD") = pMngStatus.MNGSTATUS_CD
                            .Item("MNGSTATUS_NM") = pMngStatus.MNGSTATUS_NM
                            .Item("MNGSTATUS_RNM") = pMngStatus.MNGSTATUS_RNM
                            .Item("MNGSTATUS_DSPORDER") = cliCom.getDbInteger(pMngStatus.DSPORDER)
                            .Item("MNGSTATUS_COLOR_CD_R") = cliCom.getDbInteger(pMngStatus.COLOR_CD_R)
                            .Item("MNGSTATUS_COLOR_CD_G") = cliCom.getDbInteger(pMngStatus.COLOR_CD_G)
                            .Item("MNGSTATUS_COLOR_CD_B") = cliCom.getDbInteger(pMngStatus.COLOR_CD_B)

                        Else
                            If dt Is Nothing Then
                                ' Row 0 of the result is read with no count check, so this lookup
                                ' must return at least one row for the key.
                                dt = cliLTI_MNGITEMINFO.getAllJoin_MngitemOneRec(pPatient, pMngitem, pSerial)
                            End If

                            .Item("BYOREKI_NO") = dt.Rows(0).Item("BYOREKI_NO").ToString
                            .Item("MNGITEM_NM") = dt.Rows(0).Item("MNGITEM_NM").ToString
                            .Item("MNGITEM_RNM") = dt.Rows(0).Item("MNGITEM_RNM").ToString
                            .Item("MNG_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEM_DSPORDER"))
                            .Item("MNG_COLOR_CD_R") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEM_COLOR_R"))
                            .Item("MNG_COLOR_CD_G") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEM_COLOR_G"))
                            .Item("MNG_COLOR_CD_B") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEM_COLOR_B"))
                            .Item("DIV1_CD") = dt.Rows(0).Item("DIV1_CD").ToString
                            .Item("DIV1_NM") = dt.Rows(0).Item("DIV1_NM").ToString
                            .Item("DIV1_RNM") = dt.Rows(0).Item("DIV1_RNM").ToString
                            .Item("DIV1_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("DIV1_DSPORDER"))
                            .Item("DIV2_CD") = dt.Rows(0).Item("DIV2_CD").ToString
                            .Item("DIV2_NM") = dt.Rows(0).Item("DIV2_NM").ToString
                            .Item("DIV2_RNM") = dt.Rows(0).Item("DIV2_RNM").ToString
                            .Item("DIV2_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("DIV2_DSPORDER"))

                            ' Date cells are filled through setDateObject with the "yyyy/MM/dd"
                            ' format instead of being assigned directly like the other columns.
                            setDateObject(.Item("DATE1"), dt.Rows(0).Item("DATE1").ToString, "yyyy/MM/dd")
                            setDateObject(.Item("DATE2"), dt.Rows(0).Item("DATE2").ToString, "yyyy/MM/dd")
                            setDateObject(.Item("FIRSTRECEIVING_DT"), dt.Rows(0).Item("FIRSTRECEIVING_DT").ToString, "yyyy/MM/dd")
                            setDateObject(.Item("LASTRECEIVING_DT"), dt.Rows(0).Item("LASTRECEIVING_DT").ToString, "yyyy/MM/dd")
                            .Item("RECIPIENT_CD") = dt.Rows(0).Item("RECIPIENT_CD").ToString
                            ' Grid and query column names differ here: the recipient name comes
                            ' from REP_STAFF_NM, and its order from REP_DSPORDER.
                            .Item("RECIPIENT_NM") = dt.Rows(0).Item("REP_STAFF_NM").ToString
                            .Item("RECIPIENT_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("REP_DSPORDER"))

                            .Item("MNGSTATUS_CD") = dt.Rows(0).Item("MNGSTATUS_CD").ToString
                            .Item("MNGSTATUS_NM") = dt.Rows(0).Item("MNGSTATUS_NM").ToString
                            .Item("MNGSTATUS_RNM") = dt.Rows(0).Item("MNGSTATUS_RNM").ToString
                            ' Status display order and RGB come from the STATUS_-prefixed query
                            ' columns, not from the MNGSTATUS_ names the grid uses.
                            .Item("MNGSTATUS_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("STATUS_DSPORDER"))
                            .Item("MNGSTATUS_COLOR_CD_R") = cliCom.getDbInteger(dt.Rows(0).Item("STATUS_COLOR_R"))
                            .Item("MNGSTATUS_COLOR_CD_G") = cliCom.getDbInteger(dt.Rows(0).Item("STATUS_COLOR_G"))
                            .Item("MNGSTATUS_COLOR_CD_B") = cliCom.getDbInteger(dt.Rows(0).Item("STATUS_COLOR_B"))

                            .Item("KEEPLCT_CD") = dt.Rows(0).Item("KEEPLCT_CD").ToString
                            .Item("KEEPLCT_NM") = dt.Rows(0).Item("KEEPLCT_NM").ToString
                            .Item("KEEPLCT_RNM") = dt.Rows(0).Item("KEEPLCT_RNM").ToString
                            .Item("KEEPLCT_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("KEEPLCT_DSPORDER"))
                            .Item("DOCTOR_CD") = dt.Rows(0).Item("DOCTOR_CD").ToString
                            ' Doctor name and order likewise come from the DOC_-prefixed staff
                            ' columns.
                            .Item("DOCTOR_NM") = dt.Rows(0).Item("DOC_STAFF_NM").ToString
                            .Item("DOCTOR_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("DOC_DSPORDER"))
                            .Item("MNGITEMCMB1") = dt.Rows(0).Item("MNGITEMCMB1").ToString
                            ' Both combo name sets are read from the LENDCMB1 and LENDCMB2 query
                            ' columns.
                            .Item("MNGCMB1_NM") = dt.Rows(0).Item("LENDCMB1_NM").ToString
                            .Item("MNGCMB1_RNM") = dt.Rows(0).Item("LENDCMB1_RNM").ToString
                            .Item("MNGCMB1_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("LENDCMB1_DSPORDER"))
                            .Item("MNGITEMCMB2") = dt.Rows(0).Item("MNGITEMCMB2").ToString
                            .Item("MNGCMB2_NM") = dt.Rows(0).Item("LENDCMB2_NM").ToString
                            .Item("MNGCMB2_RNM") = dt.Rows(0).Item("LENDCMB2_RNM").ToString
                            .Item("MNGCMB2_DSPORDER") = cliCom.getDbInteger(dt.Rows(0).Item("LENDCMB2_DSPORDER"))
                            .Item("MNGITEMTEXT1") = dt.Rows(0).Item("MNGITEMTEXT1").ToString
                            .Item("MNGITEMTEXT2") = dt.Rows(0).Item("MNGITEMTEXT2").ToString
                            .Item("MNGITEMCHK1") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEMCHK1"))
                            .Item("MNGITEMCHK2") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEMCHK2"))
                            .Item("MNGITEMCHK3") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEMCHK3"))
                            .Item("MNGITEMCHK4") = cliCom.getDbInteger(dt.Rows(0).Item("MNGITEMCHK4"))
                            ' The remarks cell is filled from the query's REMARKS column.
                            .Item("MNG_REMARKS") = dt.Rows(0).Item("REMARKS").ToString

                        End If

                    End If
                End With
            Next

        Catch ex As Exception
            ' The exception is rethrown unchanged; rcvData rethrows it again, so handling is left
            ' to whoever invoked rcvData.
            Throw

        End Try

    End Sub

#End Region


#Region "共通処理"
    '***************************************************************************
    '* F12キー押下処理                                                         *
    '***************************************************************************
    ''' <summary>　
    ''' F12キーのイベント処理 
    ''' </summary>
    ''' <returns>処理結果(成功 - True, 異常 - False)</returns>
    Public Overrides Function F12KeyProc() As Boolean
        'システムログ開始
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "F12キークリック START")

        ' F12 closes the screen with the ERROR return code, which the caller receives as a
        ' cancel-style result.
        Try

            '-- 画面終了処理
            EndProc(xcm.frmBase.Enum_FormReturn.ERROR, True)

            '-- 処理終了
            Return True

        Catch ex As Exception
            ' After ErrorProc the function falls through without a Return, so it yields the
            ' Boolean default, False.
            ErrorProc(ex, True)

        End Try
    End Function

    '***************************************************************************
    '* ENTERキー押下処理                                                       *
    '***************************************************************************
    ''' <summary>　
    ''' ENTERキーのイベント処理
    ''' </summary>
    ''' <returns>処理結果(成功 - True, 異常 - False)</returns>
    Public Overrides Function EnterProc() As Boolean
        'システムログ開始
        log(clsSysMst.logLevel.logNML, "EnterProc", "ENTERキークリック")

        Try
            ' Enter is only intercepted when the grid has focus; otherwise control goes straight
            ' to the base class handling.
            With dgv001LSR010F060
                If .Focused Then
                    ' With no current cell the function exits early and returns False, skipping
                    ' both the location-management screen and the base EnterProc.
                    If .CurrentCell Is Nothing Then Exit Function

                    '所在管理画面表示
                    exeShownLNM010F060()
                End If
            End With

            '-- EnterProcが拾っていない共通処理を実行
            Return (MyBase.EnterProc())

        Catch ex As Exception
            ' As with F12, an exception leaves the function returning False.
            ErrorProc(ex, True)

        End Try
    End Function

    '***************************************************************************
    '* ShiftF12キー押下処理                                                         *
    '***************************************************************************
    ''' <summary>　
    ''' ShiftF12キーのイベント処理 
    ''' </summary>
    ''' <returns>処理結果(成功 - True, 異常 - False)</returns>
    Public Overrides Function ShiftF12KeyProc() As Boolean
        'システムログ開始
        log(clsSysMst.logLevel.logNML, "ShiftF12keyProc", "ShiftF12キークリック START")

        ' Shift+F12 closes the screen with the OK return code, unlike F12, which uses ERROR.
        Try
            '-- 画面終了処理
            EndProc(xcm.frmBase.Enum_FormReturn.OK, True)

            '-- 処理終了
            Return True

        Catch ex As Exception
            ErrorProc(ex, True)

        End Try
    End Function

    '***************************************************************************
    '* 呼出元からのメッセージ受信処理                                          *
    '***************************************************************************
    ''' <summary>　
    '''　画面モードを設定する
    ''' </summary>
    ''' <param name="ret">復帰画面ID</param>
    ''' <param name="de">呼出元からの制御情報</param>
    Public Overrides Sub rcvData(ByVal ret As xcm.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        '処理が長い時はカーソルをジオンにする
        Me.Cursor = Cursors.WaitCursor
        ' Set when at least one row was deleted or refreshed, so the commit and the redraw run
        ' only when something actually changed.
        Dim ins As Boolean = False
        Try
            ' de.Key holds the ID of the child screen that returned, which is matched against the
            ' class constants.
            Select Case de.Key
                Case CST_SHOW_PRINELIN010F060    '所在管理（数量更新）
                    ' Grid rows change only when the child returned OK and rdo019LSR000F020 is
                    ' checked. In every other case the child form is still disposed below.
                    If ret = xcm.frmBase.Enum_FormReturn.OK AndAlso Me.rdo019LSR000F020.Checked Then
                        '0件でないか？
                        If TypeOf (de.Value) Is ArrayList Then
                            ' Each ArrayList element is cast to clsPRINELIN010_FLG, and any other
                            ' element type throws InvalidCastException.
                            For Each arl As PRINELIN.clsPRINELIN010_FLG In CType(de.Value, ArrayList)
                                ' Only flag "1" (delete) and flag "4" (update) are acted on; any
                                ' other flag value passes through with no effect.
                                Select Case arl.pExeFlg
                                    Case "1"            '1:削除
                                        For Each rec As PRINELIN.clsPRINELIN010 In arl.pArMngItem
                                            '取出確定 ログを参照して該当レコードが存在するか調べる
                                            If chkFindRecord(rec.PATIENT_NO, rec.MNGITEM_CD, rec.SERIAL_NO, Nothing) Then
                                                ' Records whose key is not found in the grid are
                                                ' skipped without setting the flag.
                                                ins = True  '更新つき
                                                '取消しの場合は物理的に削除する
                                                setRecordDel(rec.PATIENT_NO, rec.MNGITEM_CD, rec.SERIAL_NO, 0)

                                                ' If the deleted record was the remembered
                                                ' selection, the stored key is cleared. Serial -1
                                                ' marks no selection, so setSelRowValueLoad does not
                                                ' look for a row that is gone.
                                                If pShownValuePatientNo = rec.PATIENT_NO _
                                                AndAlso pShownValueMngitem = rec.MNGITEM_CD _
                                                AndAlso pShownValueSerialNo = rec.SERIAL_NO Then
                                                    '既存の選択行が消されて、選択行の情報が飛ぶ事を防ぐ
                                                    pShownValuePatientNo = Nothing
                                                    pShownValueMngitem = Nothing
                                                    pShownValueSerialNo = -1
                                                End If
                                            End If
                                        Next

                                    Case "4"        '4:更新
                                        For Each rec As PRINELIN.clsPRINELIN010 In arl.pArMngItem
                                            ' Only records already shown in the grid are
                                            ' refreshed; new keys are not added as rows here.
                                            If chkFindRecord(rec.PATIENT_NO, rec.MNGITEM_CD, rec.SERIAL_NO, Nothing) Then
                                                ins = True  '更新つき

                                                ' Passing Nothing makes setMngitemUpd re-read the
                                                ' full record from the database instead of patching
                                                ' only the status columns.
                                                setMngitemUpd(rec.PATIENT_NO, rec.MNGITEM_CD, rec.SERIAL_NO, Nothing)

                                            End If
                                        Next

                                End Select
                            Next
                        End If
                        '更新つきの場合
                        If ins Then
                            ' AcceptChanges makes the edited row values the table's new original
                            ' state before the redraw.
                            CType(Me.dgv001LSR010F060.DataSource, System.Data.DataTable).AcceptChanges()
                        End If
                        '更新つきの場合
                        If ins Then
                            '再表示
                            setGridColor()
                            '件数表示
                            setKensu()

                            '再選択した行の再読み込み
                            setSelRowValueLoad()
                        End If
                    End If


                    ' The child form is disposed and cleared on every return from this screen,
                    ' whether or not rows were updated.
                    If Not fPRINELIN010F060 Is Nothing Then fPRINELIN010F060.Dispose()
                    fPRINELIN010F060 = Nothing

                Case CST_SHOW_LSR010F070    '所在選択画面 
                    If Not fLSR010F070 Is Nothing Then fLSR010F070.Dispose()
                    fLSR010F070 = Nothing

                Case CST_SHOW_XSP020F010    '並び順指定（ソート） 
                    '並び順指定して戻ってきた場合
                    If de.Value IsNot Nothing AndAlso TypeOf (de.Value) Is String Then
                        '子画面の出力順 生年月日→誕生日順での処理
                        If de.Value.ToString.IndexOf("BIRTH_DT") > -1 Then
                            ' A sort on BIRTH_DT is redirected to BIRTH_DT_WST; for example,
                            ' "BIRTH_DT DESC" becomes "BIRTH_DT_WST DESC".
                            de.Value = de.Value.ToString.Replace("BIRTH_DT", "BIRTH_DT_WST")
                        End If
                        ' Setting DefaultView.Sort reorders the bound view in place, which is why
                        ' row colours and the selected row are reapplied afterwards.
                        CType(Me.dgv001LSR010F060.DataSource, System.Data.DataTable).DefaultView.Sort = CType(de.Value, String)

                        setGridColor()
                        '再選択した行の再読み込み
                        setSelRowValueLoad()
                    End If

                    If Not fXSP020F010 Is Nothing Then fXSP020F010.Dispose()
                    fXSP020F010 = Nothing

                Case CST_SHOW_XSP040F010    '前処理機能選択
                    If Not fXSP040F010 Is Nothing Then fXSP040F010.Dispose()
                    fXSP040F010 = Nothing


            End Select
        Catch ex As Exception
            ' Exceptions are rethrown to the caller, while the Finally block still resets the
            ' cursor from the wait cursor set at entry.
            Throw

        Finally
            '終わったらもどす
            Me.Cursor = Cursors.Default

        End Try
    End Sub

#End Region '共通処理

#End Region

End Class

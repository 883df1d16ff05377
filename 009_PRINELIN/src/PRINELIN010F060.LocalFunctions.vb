' Helpers for this form bind SQL parameters for reads and updates of LTI_MNGITEMINFO, build an IN
' clause of the serial numbers in one volume group, and set up labels, inputs and the lending
' panel from the per-item settings in datMngInfo. setControlState runs the screen setup in a fixed
' order: titles first, then visibility (initial display only), then input locking, then the
' required colour of the receiving-date label. datMngInfo, datLTI_LENDINFO and the pValue* fields
' are form state shared by these methods. Most branches treat a missing datMngInfo as "hide or
' bind NULL" rather than failing. Every method logs at debug level on entry and rethrows any
' exception unchanged.
Imports PRINELIN.PRINELIN000F010
Imports XCM
Imports BCP

Imports System.Data.SqlClient
Imports System.Environment
Imports System.Math
Imports XSP

Partial Public Class PRINELIN010F060
    Inherits PRINELIN000F010

#Region " 30:自クラスで使用する関数 "

#Region " 31:ローカル(private)関数 "

    ''' <summary>
    ''' 機能        :分冊グループのIN句を返す
    ''' </summary>
    ''' <returns>分冊グループのIN句を返す</returns>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2013.03.04</hitem>
    ''' </history>
    Private Function getBunsatuGrpInKu() As String

        log(clsSysMst.logLevel.logDBG, "getBunsatuGrpInKu", "分冊グループのIN句を返す START")

        Dim arlDat As ArrayList = Nothing
        Dim ret As String = Nothing

        Try

            arlDat = New ArrayList

            ' db is disposed when the Using block ends, including when setSQL or execQuery throws.
            Using db As New clsDB

                With db
                    ' The subquery finds the group key of the row at @SERIAL_NO, which is its
                    ' VOLUMEKEY or, when that is NULL, its own SERIAL_NO. The outer query then
                    ' returns every serial of the same patient and item whose key equals that
                    ' value. A row with no VOLUMEKEY is therefore grouped only with rows that
                    ' carry its serial as their VOLUMEKEY.
                    .setSQL(" SELECT SERIAL_NO " _
                        & " FROM LTI_MNGITEMINFO" _
                        & " WHERE PATIENT_NO=@PATIENT_NO" _
                        & " AND MNGITEM_CD=@MNGITEM_CD" _
                        & " AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END=" _
                        & " ( SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END" _
                        & " FROM LTI_MNGITEMINFO" _
                        & " WHERE PATIENT_NO=@PATIENT_NO" _
                        & " AND MNGITEM_CD=@MNGITEM_CD" _
                        & " AND SERIAL_NO=@SERIAL_NO )")

                    ' Binds @PATIENT_NO and @MNGITEM_CD from the form fields. Because this index
                    ' is not the lock variant, it also binds @SERIAL_NO from pValueSerialNo. The
                    ' outer query and the subquery share these parameter names.
                    setSqlParam(db, Enum_SqlParamIndex.sqlSelMngInfo_BunsatuGrp, pValueSerialNo)

                    .execQuery(GetType(datPRINELIN010F060_BunsatuGrp), arlDat, True)

                    ' When the query yields no rows, ret stays Nothing, so the method returns
                    ' Nothing rather than an empty IN clause and callers must handle that case.
                    If Not arlDat Is Nothing AndAlso arlDat.Count > 0 Then
                        For Each rec As datPRINELIN010F060_BunsatuGrp In arlDat
                            ' The first record opens the clause and each later one appends a comma
                            ' and a quoted value. For serials 3, 5 and 7 the result is
                            ' IN('3','5','7').
                            If ret Is Nothing Then
                                ret = ""
                                ret = "IN('" & rec.SERIAL_NO & "'"
                            Else
                                ret = ret & ",'" & rec.SERIAL_NO & "'"
                            End If
                        Next
                        ret = ret & ")"

                    End If

                End With

            End Using

            Return ret

        Catch ex As Exception

            Throw

        Finally

            ' Return evaluates ret before the Finally block runs, so clearing ret here does not
            ' change the value handed back to the caller.
            ret = Nothing
            arlDat = Nothing

        End Try

    End Function

    ''' <summary>
    ''' 機能        :SQLのパラメタセットを行う
    ''' </summary>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.3.9</hitem>
    ''' </history>
    Private Sub setSqlParam(ByVal db As clsDB, ByVal idx As Enum_SqlParamIndex _
                                      , Optional ByVal pSerial_no As Integer = -1 _
                                      , Optional ByVal dat As datPRINELIN010F060_MngInfo = Nothing)

        ' Registers and fills parameters for the statement chosen by idx, pairing each setParam
        ' with a setVal of the same name. Which groups are added depends on idx, so the names
        ' bound here must cover those the SQL text prepared on db uses.
        log(clsSysMst.logLevel.logDBG, "setSqlParam", "SQLのパラメタセット START")

        ' A Date declared as Nothing holds the Date default value, not a null reference.
        ' clsDB.setVal writes that value as NULL.
        Dim dtNull As Date = Nothing
        Dim strNull As String = Nothing

        Try

            With db


                ' Patient number and item code come from the form's pValuePatientNo and
                ' pValueMngInfo for every index, never from dat.
                .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)

                .setVal("@PATIENT_NO", pValuePatientNo)
                .setVal("@MNGITEM_CD", pValueMngInfo)

                ' Every index except sqlSelMngInfo_ByorekiNo_Lock binds @SERIAL_NO. When the
                ' caller omits pSerial_no, the parameter is bound as -1.
                If Not idx = Enum_SqlParamIndex.sqlSelMngInfo_ByorekiNo_Lock Then

                    .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)

                    .setVal("@SERIAL_NO", pSerial_no, False)

                End If

                ' dat is dereferenced for both update indexes, so callers using them must pass a
                ' record. The select indexes may leave it Nothing.
                If idx = Enum_SqlParamIndex.sqlUpdMngInfo _
                        OrElse idx = Enum_SqlParamIndex.sqlUpdMngInfo_ByorekiNo Then

                    .setParam("@BYOREKI_NO", clsDB.Enum_dbType.STRING)

                    .setVal("@BYOREKI_NO", dat.BYOREKI_NO)

                End If

                ' Only the full update binds the remaining editable columns.
                ' sqlUpdMngInfo_ByorekiNo binds just BYOREKI_NO and the audit columns below.
                If idx = Enum_SqlParamIndex.sqlUpdMngInfo Then

                    .setParam("@LASTRECEIVING_DT", clsDB.Enum_dbType.DATE)
                    .setParam("@FIRSTRECEIVING_DT", clsDB.Enum_dbType.DATE)

                    .setParam("@RECIPIENT_CD", clsDB.Enum_dbType.STRING)
                    .setParam("@KEEPLCT_CD", clsDB.Enum_dbType.STRING)
                    .setParam("@MNGSTATUS_CD", clsDB.Enum_dbType.STRING)

                    .setParam("@REMARKS", clsDB.Enum_dbType.STRING)
                    .setParam("@DATE1", clsDB.Enum_dbType.DATE)
                    .setParam("@DATE2", clsDB.Enum_dbType.DATE)
                    .setParam("@DOCTOR_CD", clsDB.Enum_dbType.STRING)

                    .setParam("@MNGITEMCMB1", clsDB.Enum_dbType.STRING)
                    .setParam("@MNGITEMCMB2", clsDB.Enum_dbType.STRING)
                    .setParam("@MNGITEMTEXT1", clsDB.Enum_dbType.STRING)
                    .setParam("@MNGITEMTEXT2", clsDB.Enum_dbType.STRING)
                    .setParam("@MNGITEMCHK1", clsDB.Enum_dbType.INTEGER)
                    .setParam("@MNGITEMCHK2", clsDB.Enum_dbType.INTEGER)
                    .setParam("@MNGITEMCHK3", clsDB.Enum_dbType.INTEGER)
                    .setParam("@MNGITEMCHK4", clsDB.Enum_dbType.INTEGER)

                    ' Receiving dates, recipient, keep location and status are copied from dat
                    ' with no title test, unlike the optional columns that follow.
                    .setVal("@FIRSTRECEIVING_DT", dat.FIRSTRECEIVING_DT)
                    .setVal("@LASTRECEIVING_DT", dat.LASTRECEIVING_DT)
                    .setVal("@RECIPIENT_CD", dat.RECIPIENT_CD)
                    .setVal("@KEEPLCT_CD", dat.KEEPLCT_CD)
                    .setVal("@MNGSTATUS_CD", dat.MNGSTATUS_CD)

                    ' The doctor code is kept only when DOCTORDSP_FLG is 0, the same condition
                    ' under which setControl_Visible shows the doctor controls. Otherwise, or when
                    ' datMngInfo is Nothing, DOCTOR_CD is bound as NULL.
                    If Not datMngInfo Is Nothing AndAlso datMngInfo.DOCTORDSP_FLG = 0 Then

                        .setVal("@DOCTOR_CD", dat.DOCTOR_CD)

                    Else

                        .setVal("@DOCTOR_CD", strNull)

                    End If

                    ' Each optional column follows one rule: its value from dat is bound only when
                    ' datMngInfo has a non-empty title for it, the same test that makes its
                    ' control visible. An untitled field is bound as NULL, so anything left in dat
                    ' for a hidden control is dropped.
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMTEXT3TITLE) Then

                        .setVal("@REMARKS", dat.REMARKS)

                    Else

                        .setVal("@REMARKS", strNull)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.DATE1TITLE) Then

                        .setVal("@DATE1", dat.DATE1)

                    Else

                        .setVal("@DATE1", dtNull)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.DATE2TITLE) Then

                        .setVal("@DATE2", dat.DATE2)

                    Else

                        .setVal("@DATE2", dtNull)

                    End If

                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMCMB1TITLE) Then

                        .setVal("@MNGITEMCMB1", dat.MNGITEMCMB1)

                    Else

                        .setVal("@MNGITEMCMB1", strNull)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMCMB2TITLE) Then

                        .setVal("@MNGITEMCMB2", dat.MNGITEMCMB2)

                    Else

                        .setVal("@MNGITEMCMB2", strNull)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMTEXT1TITLE) Then

                        .setVal("@MNGITEMTEXT1", dat.MNGITEMTEXT1)

                    Else

                        .setVal("@MNGITEMTEXT1", strNull)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMTEXT2TITLE) Then

                        .setVal("@MNGITEMTEXT2", dat.MNGITEMTEXT2)

                    Else

                        .setVal("@MNGITEMTEXT2", strNull)

                    End If
                    ' Check columns fall back to 0 instead of NULL. With MNGITEMCHK1TITLE empty,
                    ' @MNGITEMCHK1 is bound as "0" whatever dat.MNGITEMCHK1 holds.
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMCHK1TITLE) Then

                        .setVal("@MNGITEMCHK1", dat.MNGITEMCHK1, False)

                    Else

                        .setVal("@MNGITEMCHK1", CStr(0), False)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMCHK2TITLE) Then

                        .setVal("@MNGITEMCHK2", dat.MNGITEMCHK2, False)

                    Else

                        .setVal("@MNGITEMCHK2", CStr(0), False)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMCHK3TITLE) Then

                        .setVal("@MNGITEMCHK3", dat.MNGITEMCHK3, False)

                    Else

                        .setVal("@MNGITEMCHK3", CStr(0), False)

                    End If
                    If Not datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(datMngInfo.MNGITEMCHK4TITLE) Then

                        .setVal("@MNGITEMCHK4", dat.MNGITEMCHK4, False)

                    Else

                        .setVal("@MNGITEMCHK4", CStr(0), False)

                    End If

                End If

                ' Both update indexes stamp the row with the logged-in user id and the current
                ' local time from Now.
                If idx = Enum_SqlParamIndex.sqlUpdMngInfo _
                        OrElse idx = Enum_SqlParamIndex.sqlUpdMngInfo_ByorekiNo Then

                    .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                    .setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
                    .setVal("@LASTUPD_DT", Now)

                End If

            End With

        Catch ex As Exception

            Throw

        Finally

            strNull = Nothing
            dtNull = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 機能        :コントロールの状態を設定する
    ''' </summary>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.2.3</hitem>
    ''' </history>
    Private Sub setControlState(ByVal pState As Boolean)

        ' pState False marks the initial display, and only then does setControl_Visible run, since
        ' that step also queries lending data and resizes the form. The required colouring runs
        ' last and reads the current text of cmb034, so calling this again after that combo
        ' changes refreshes the label colour.
        log(clsSysMst.logLevel.logDBG, "setControlState", "コントロールの状態を設定 START")

        Try

            'タイトルセット
            setControlText()

            '初期表示の場合
            If Not pState Then

                'コントロールのVisibleセット
                setControl_Visible()

            End If

            '参照モードの場合すべてEnabled
            setControl_Enabled()

            '必須項目の設定
            setRequiredControl()

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 機能        :必須コントロール項目設定
    ''' </summary>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.4.27</hitem>
    ''' </history>
    Private Sub setRequiredControl()

        ' Colours lbl031 as required when the status text now shown in cmb034 makes the receiving
        ' date mandatory for this item. datMngInfo is dereferenced without a null check, so it
        ' must be loaded before this runs.
        log(clsSysMst.logLevel.logDBG, "setRequiredControl", "必須コントロール項目設定")

        Try

            '取扱い状態の必須
            If ChkRequiredReceivingDt(datMngInfo.MNGITEM_CD, cmb034PRINELIN010F060.Text) Then

                lbl031PRINELIN010F060.ForeColor = clsConst.CST_REQUIRED_COLOR

            Else

                lbl031PRINELIN010F060.ForeColor = CST_DEFAULT_COLOR

            End If

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 機能        :受領日の必須項目チェック
    ''' </summary>
    ''' <param name="pMngItem">薬袋・内用薬情報の受領日必須項目</param>
    ''' <param name="pMngStatus">取扱制限</param>
    ''' <returns>必須項目の場合true</returns>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.4.27</hitem>
    ''' </history>
    Private Function ChkRequiredReceivingDt(ByVal pMngItem As String, ByVal pMngStatus As String) As Boolean

        ' Looks up the status master row for the item code and status text. The result is True
        ' only when such a row exists and does not exempt the date.
        log(clsSysMst.logLevel.logDBG, "ChkRequiredReceivingDt", "受領日の必須項目チェック")

        Dim datLTM_MNGITEMMNGSTATUS As datLTM_MNGITEMMNGSTATUS_Kbn = Nothing
        Dim chk As Boolean = False

        Try

            'マスタ:LTM_MNGITEMMNGSTATUSから該当のコードで取得。

            datLTM_MNGITEMMNGSTATUS = _
                    cliLTM_MNGITEMMNGSTATUS.getMngStatusOneRec(pMngItem, pMngStatus)

            ' A record whose MNGITEM_CD compares equal to Nothing counts as no match and leaves
            ' chk False; in VB that comparison also holds for an empty string. An unknown status
            ' therefore never makes the date mandatory.
            If Not datLTM_MNGITEMMNGSTATUS.MNGITEM_CD = Nothing Then

                '取り扱い可またフラグが1且つ有効期間及び管理項目の適応外のみ必須OFF
                If datLTM_MNGITEMMNGSTATUS.FIXED_CD2 = "1" _
                            AndAlso Not datLTM_MNGITEMMNGSTATUS.FIXED_CD1 = "2" Then

                Else

                    ' The date is optional only when FIXED_CD2 is "1" and FIXED_CD1 is not "2".
                    ' For example, FIXED_CD2 "1" with FIXED_CD1 "0" gives False, while FIXED_CD2
                    ' "1" with FIXED_CD1 "2", or any other FIXED_CD2, gives True.
                    chk = True

                End If

            End If

        Catch ex As Exception

            Throw

        End Try

        Return chk
    End Function

    ''' <summary>
    ''' 機能        :初回受領日と最終受領日の比較
    ''' </summary>
    ''' <param name="pFirstDT">初回受領日</param>
    ''' <param name="pLastDT">最終受領日</param>
    ''' <returns>-1：初回受領日＜最終受領日、0：同日、1：初回受領日＞最終受領日、99：未入力</returns>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.4.26</hitem>
    ''' </history>
    Private Function CmpReceivingDt(ByVal pFirstDT As String, ByVal pLastDT As String) As Integer

        ' Returns 99 when either string is null or empty, and otherwise the result of
        ' Date.Compare. That result is negative when the first receiving date is earlier, zero
        ' when both are equal and positive when the first is later. Time parts take part in the
        ' comparison, so two values on the same day with different times do not give 0.
        log(clsSysMst.logLevel.logDBG, "CmpReceivingDt", "初回受領日と最終受領日の日付比較")

        Dim FirstDt As Date = Nothing
        Dim LastDT As Date = Nothing
        Dim chk As Integer = 0

        Try

            '初回または最終の受領日が未入力の場合
            If String.IsNullOrEmpty(pFirstDT) OrElse _
                    String.IsNullOrEmpty(pLastDT) Then

                chk = 99

            Else

                ' Date.Parse uses the current culture and throws a FormatException on text it
                ' cannot read. The Catch rethrows that exception, so callers must pass strings
                ' that have already been validated as dates.
                FirstDt = Date.Parse(pFirstDT)
                LastDT = Date.Parse(pLastDT)

                '初回受領日／最終受領日の比較（FirstDt-LastDT）
                chk = Date.Compare(FirstDt, LastDT)

            End If

        Catch ex As Exception

            Throw

        End Try

        Return chk
    End Function

    ''' <summary>
    ''' 機能        :参照の場合、コントロールをすべてEnabled設定する
    ''' </summary>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.2.19</hitem>
    ''' </history>
    Private Sub setControl_Enabled()

        ' In history-reference and reference modes, every editable control is locked through
        ' CanInput and focus moves to the base form's btn007. In any other mode nothing changes
        ' here, so controls keep the input state they already had.
        log(clsSysMst.logLevel.logDBG, "setControl_Enabled", "参照の場合、コントロールをすべてEnabled設定する START")

        Try

            If pValueFuncFlg = Enum_ShowMode.eHistoryReference OrElse _
                    pValueFuncFlg = Enum_ShowMode.eReference Then

                txt016PRINELIN010F060.CanInput = False
                txt029PRINELIN010F060.CanInput = False
                txt037PRINELIN010F060.CanInput = False
                txt052PRINELIN010F060.CanInput = False

                cmb020PRINELIN010F060.CanInput = False
                cmb024PRINELIN010F060.CanInput = False
                cmb034PRINELIN010F060.CanInput = False
                cmb042PRINELIN010F060.CanInput = False
                cmb045PRINELIN010F060.CanInput = False
                cmb049PRINELIN010F060.CanInput = False

                dte018PRINELIN010F060.CanInput = False
                dte027PRINELIN010F060.CanInput = False
                dte032PRINELIN010F060.CanInput = False
                dte040PRINELIN010F060.CanInput = False

                chk022PRINELIN010F060.CanInput = False
                chk030PRINELIN010F060.CanInput = False
                chk038PRINELIN010F060.CanInput = False
                chk047PRINELIN010F060.CanInput = False

                btn044PRINELIN010F060.CanInput = False
                btn048PRINELIN010F060.CanInput = False

                btn007PRINELIN000F010.Focus()

            End If

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 機能        :タイトルをセットする
    ''' </summary>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.2.4</hitem>
    ''' </history>
    Private Sub setControlText()

        ' Copies the configured titles from datMngInfo onto the labels and check boxes; when
        ' datMngInfo is Nothing the existing texts stay. Whether an untitled control is hidden is
        ' decided separately in setControl_Visible.
        log(clsSysMst.logLevel.logDBG, "setControlText", "タイトルセット START")

        Try

            If Not datMngInfo Is Nothing Then

                lbl009PRINELIN010F060.Text = datMngInfo.DIV1TITLE
                lbl012PRINELIN010F060.Text = datMngInfo.DIV2TITLE
                lbl017PRINELIN010F060.Text = datMngInfo.DATE1TITLE
                lbl026PRINELIN010F060.Text = datMngInfo.DATE2TITLE
                lbl019PRINELIN010F060.Text = datMngInfo.MNGITEMCMB1TITLE
                lbl023PRINELIN010F060.Text = datMngInfo.MNGITEMCMB2TITLE
                lbl028PRINELIN010F060.Text = datMngInfo.MNGITEMTEXT1TITLE
                lbl036PRINELIN010F060.Text = datMngInfo.MNGITEMTEXT2TITLE

                chk022PRINELIN010F060.Text = datMngInfo.MNGITEMCHK1TITLE
                chk030PRINELIN010F060.Text = datMngInfo.MNGITEMCHK2TITLE
                chk038PRINELIN010F060.Text = datMngInfo.MNGITEMCHK3TITLE
                chk047PRINELIN010F060.Text = datMngInfo.MNGITEMCHK4TITLE

                lbl015PRINELIN010F060.Text = datMngInfo.BYOREKITITLE

                lbl051PRINELIN010F060.Text = datMngInfo.MNGITEMTEXT3TITLE

            End If

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 機能        :Visibleセット
    ''' </summary>
    ''' <history>
    ''' <hitem>Ver.     :1.0.0</hitem>
    ''' <hitem>Date     :2010.2.5</hitem>
    ''' </history>
    Private Sub setControl_Visible()

        ' Shows each optional field only when datMngInfo gives it a non-empty title and marks
        ' labels required according to the NEED flags. It then sizes the form and fills the
        ' lending panel from the lending record and the lend free-item master.
        log(clsSysMst.logLevel.logDBG, "setControl_Visible", "Visibleセット START")

        Dim clsLTM_LENDFREEITEM As clsLTM_LENDFREEITEM = Nothing
        Dim datLTM_LENDFREEITEM As datLTM_LENDFREEITEMOneRec = Nothing

        Try

            clsLTM_LENDFREEITEM = New clsLTM_LENDFREEITEM

            With Me

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.BYOREKITITLE) Then

                    .lbl015PRINELIN010F060.Visible = True
                    .txt016PRINELIN010F060.Visible = True

                    ' Only -1 marks the field required; any other value, including 1, leaves the
                    ' default colour.
                    If .datMngInfo.BYOREKINONEED_FLG = -1 Then

                        .lbl015PRINELIN010F060.ForeColor = clsConst.CST_REQUIRED_COLOR

                    Else

                        .lbl015PRINELIN010F060.ForeColor = .CST_DEFAULT_COLOR

                    End If
                Else

                    .lbl015PRINELIN010F060.Visible = False
                    .txt016PRINELIN010F060.Visible = False

                End If

                ' With a DIV1 title, only lbl011 is forced visible and lbl009 and lbl010 keep
                ' whatever Visible state they had. An empty title hides all three.
                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.DIV1TITLE) Then

                    .lbl011PRINELIN010F060.Visible = True
                Else

                    .lbl009PRINELIN010F060.Visible = False
                    .lbl010PRINELIN010F060.Visible = False
                    .lbl011PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.DIV2TITLE) Then

                    .lbl014PRINELIN010F060.Visible = True
                Else

                    .lbl012PRINELIN010F060.Visible = False
                    .lbl013PRINELIN010F060.Visible = False
                    .lbl014PRINELIN010F060.Visible = False

                End If

                ' The same title test drives visibility here and, in setSqlParam, whether DATE1 is
                ' written from dat or bound as NULL. The two stay consistent only while both use
                ' this condition.
                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.DATE1TITLE) Then

                    .lbl017PRINELIN010F060.Visible = True
                    .dte018PRINELIN010F060.Visible = True

                    If .datMngInfo.DATE1NEED_FLG = -1 Then

                        .lbl017PRINELIN010F060.ForeColor = clsConst.CST_REQUIRED_COLOR

                    Else

                        .lbl017PRINELIN010F060.ForeColor = CST_DEFAULT_COLOR

                    End If
                Else

                    .lbl017PRINELIN010F060.Visible = False
                    .dte018PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.DATE2TITLE) Then

                    .lbl026PRINELIN010F060.Visible = True
                    .dte027PRINELIN010F060.Visible = True

                        If .datMngInfo.DATE2NEED_FLG = -1 Then

                            .lbl026PRINELIN010F060.ForeColor = clsConst.CST_REQUIRED_COLOR

                        Else

                            .lbl026PRINELIN010F060.ForeColor = CST_DEFAULT_COLOR

                        End If

                Else

                    .lbl026PRINELIN010F060.Visible = False
                    .dte027PRINELIN010F060.Visible = False

                End If

                ' Each combo field also has a companion label (lbl021, lbl025) that is shown and
                ' hidden together with the combo.
                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMCMB1TITLE) Then

                    .lbl019PRINELIN010F060.Visible = True
                    .cmb020PRINELIN010F060.Visible = True
                    .lbl021PRINELIN010F060.Visible = True

                Else

                    .lbl019PRINELIN010F060.Visible = False
                    .cmb020PRINELIN010F060.Visible = False
                    .lbl021PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMCMB2TITLE) Then

                    .lbl023PRINELIN010F060.Visible = True
                    .cmb024PRINELIN010F060.Visible = True
                    .lbl025PRINELIN010F060.Visible = True

                Else

                    .lbl023PRINELIN010F060.Visible = False
                    .cmb024PRINELIN010F060.Visible = False
                    .lbl025PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMTEXT1TITLE) Then

                    .lbl028PRINELIN010F060.Visible = True
                    .txt029PRINELIN010F060.Visible = True

                Else

                    .lbl028PRINELIN010F060.Visible = False
                    .txt029PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMTEXT2TITLE) Then

                    .lbl036PRINELIN010F060.Visible = True
                    .txt037PRINELIN010F060.Visible = True

                Else

                    .lbl036PRINELIN010F060.Visible = False
                    .txt037PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMCHK1TITLE) Then

                    .chk022PRINELIN010F060.Visible = True

                Else

                    .chk022PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMCHK2TITLE) Then

                    .chk030PRINELIN010F060.Visible = True

                Else

                    .chk030PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMCHK3TITLE) Then

                    .chk038PRINELIN010F060.Visible = True

                Else

                    .chk038PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMCHK4TITLE) Then

                    .chk047PRINELIN010F060.Visible = True

                Else

                    .chk047PRINELIN010F060.Visible = False

                End If

                ' DOCTORDSP_FLG 0 shows the doctor button, combo and label. Any other value, or a
                ' missing datMngInfo, hides them, and setSqlParam then binds DOCTOR_CD as NULL.
                If Not .datMngInfo Is Nothing AndAlso datMngInfo.DOCTORDSP_FLG = 0 Then

                    .btn044PRINELIN010F060.Visible = True
                    .cmb045PRINELIN010F060.Visible = True
                    .lbl046PRINELIN010F060.Visible = True

                Else

                    .btn044PRINELIN010F060.Visible = False
                    .cmb045PRINELIN010F060.Visible = False
                    .lbl046PRINELIN010F060.Visible = False

                End If

                If Not .datMngInfo Is Nothing AndAlso Not String.IsNullOrEmpty(.datMngInfo.MNGITEMTEXT3TITLE) Then

                    .lbl051PRINELIN010F060.Visible = True
                    .txt052PRINELIN010F060.Visible = True

                Else

                    .lbl051PRINELIN010F060.Visible = False
                    .txt052PRINELIN010F060.Visible = False

                End If

            End With

            '貸出データ取得
            datLTI_LENDINFO = cliLTI_LENDINFO.getLend_BackDtNull_Join(pValuePatientNo, pValueMngInfo, pValueSerialNo)

            'レコードが存在しない場合
            If datLTI_LENDINFO Is Nothing Then

                ' datLTI_LENDINFO is a form field, so the lending record fetched above stays
                ' available to other code. With no record, the form is reset to
                ' CST_DEFAULT_FRMSIZE, shortened by the height of grp054 and the group hidden.
                ' Resetting first keeps repeated calls from shrinking the form more than once.
                Me.Size = CST_DEFAULT_FRMSIZE
                Me.Size = New Size(Me.Width, Me.Height - grp054PRINELIN010F060.Height)
                grp054PRINELIN010F060.Visible = False

            Else

                ' With a lending record, the form returns to its full default size so that grp054
                ' fits when shown.
                Me.Size = CST_DEFAULT_FRMSIZE

                grp054PRINELIN010F060.Visible = True

                ' Reads the free-item title master. A Nothing result hides every free-item control
                ' in the Else branch below.
                datLTM_LENDFREEITEM = clsLTM_LENDFREEITEM.getLendFreeItemOneRec

                If Not datLTM_LENDFREEITEM Is Nothing Then

                    ' Each free item shows its master title when one is set and is hidden with its
                    ' companion labels when the title is empty. These controls are only hidden
                    ' here and never made visible, so they depend on their initial Visible state.
                    If String.IsNullOrEmpty(datLTM_LENDFREEITEM.LENDCMB1TITLE_NM) Then

                        lbl076PRINELIN010F060.Visible = False
                        lbl077PRINELIN010F060.Visible = False
                        lbl078PRINELIN010F060.Visible = False

                    Else

                        lbl076PRINELIN010F060.Text = datLTM_LENDFREEITEM.LENDCMB1TITLE_NM

                    End If

                    If String.IsNullOrEmpty(datLTM_LENDFREEITEM.LENDTEXT1TITLE_NM) Then

                        lbl079PRINELIN010F060.Visible = False
                        lbl080PRINELIN010F060.Visible = False

                    Else

                        lbl079PRINELIN010F060.Text = datLTM_LENDFREEITEM.LENDTEXT1TITLE_NM

                    End If

                    If String.IsNullOrEmpty(datLTM_LENDFREEITEM.LENDCHK1TITLE_NM) Then

                        chk081PRINELIN010F060.Visible = False

                    Else

                        chk081PRINELIN010F060.Text = datLTM_LENDFREEITEM.LENDCHK1TITLE_NM

                    End If

                    If String.IsNullOrEmpty(datLTM_LENDFREEITEM.LENDCMB2TITLE_NM) Then

                        lbl082PRINELIN010F060.Visible = False
                        lbl083PRINELIN010F060.Visible = False
                        lbl084PRINELIN010F060.Visible = False

                    Else

                        lbl082PRINELIN010F060.Text = datLTM_LENDFREEITEM.LENDCMB2TITLE_NM

                    End If

                    If String.IsNullOrEmpty(datLTM_LENDFREEITEM.LENDTEXT2TITLE_NM) Then

                        lbl085PRINELIN010F060.Visible = False
                        lbl086PRINELIN010F060.Visible = False

                    Else

                        lbl085PRINELIN010F060.Text = datLTM_LENDFREEITEM.LENDTEXT2TITLE_NM

                    End If

                    If String.IsNullOrEmpty(datLTM_LENDFREEITEM.LENDCHK2TITLE_NM) Then

                        chk087PRINELIN010F060.Visible = False

                    Else

                        chk087PRINELIN010F060.Text = datLTM_LENDFREEITEM.LENDCHK2TITLE_NM

                    End If

                Else

                    lbl076PRINELIN010F060.Visible = False
                    lbl077PRINELIN010F060.Visible = False
                    lbl078PRINELIN010F060.Visible = False
                    lbl079PRINELIN010F060.Visible = False
                    lbl080PRINELIN010F060.Visible = False
                    chk081PRINELIN010F060.Visible = False
                    lbl082PRINELIN010F060.Visible = False
                    lbl083PRINELIN010F060.Visible = False
                    lbl084PRINELIN010F060.Visible = False
                    lbl085PRINELIN010F060.Visible = False
                    lbl086PRINELIN010F060.Visible = False
                    chk087PRINELIN010F060.Visible = False

                End If

            End If

        Catch ex As Exception

            Throw

        Finally

            ' The master reader is disposed in Finally so it is released whether or not loading
            ' succeeded.
            If Not clsLTM_LENDFREEITEM Is Nothing Then

                clsLTM_LENDFREEITEM.Dispose()
                clsLTM_LENDFREEITEM = Nothing

            End If

            datLTM_LENDFREEITEM = Nothing

        End Try

    End Sub

#End Region

#End Region

End Class

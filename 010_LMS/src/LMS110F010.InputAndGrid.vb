Option Explicit On

Imports XCM

Partial Public Class LMS110F010
    Inherits LMS000F010

#Region "●定数"
#End Region

#Region "●変数"

    '共有クラス

    'マスタデータ格納

#End Region

#Region "●コントロール"

#End Region

#Region "●動的呼び出しプロパティ"

#End Region

#Region "●情報取得"

    ''' <summary>
    ''' 明細一括作成マスタ情報を取得する
    ''' </summary>
    ''' <param name="db">XCM.clsDB</param>
    ''' <returns>DataTable</returns>
    Private Function getAllMngItemDefinition(ByVal db As XCM.clsDB) As DataTable

        ' defMethodName and defClassName feed only the debug log line below. defClassName holds a
        ' description label, not a type name.
        Dim defMethodName As String = "getAllMngItemDefinition"
        Dim defClassName As String = "明細一括作成マスタ取得"

        log(clsSysMst.logLevel.logDBG, defMethodName, defClassName + " Start")

        ' The table is created before the query runs. If the definition table has no rows, the
        ' loop below is skipped and an empty table is returned for Shown to bind to the grid.
        Dim dt As DataTable = New DataTable

        Try
            ' The query runs on the connection the caller opened, which is Shown's Using block, so
            ' the caller owns the connection and closes it.
            With db
                ' Each display column is selected as a literal '' so that the filled table already
                ' holds one *_NM column per coded value. The loop below can then write text into
                ' those columns without adding any.
                .setSQLDa("" _
                          + " SELECT" _
                          + " MNGITEM_CD," _
                          + "'' AS MNGITEM_NM," _
                          + " PRE_CD," _
                          + "'' AS PRE_NM," _
                          + " UNIT_CD," _
                          + "'' AS UNIT_NM," _
                          + " DATATYPE_CD," _
                          + "'' AS DATATYPE_NM," _
                          + " COPYSTOP_FLG," _
                          + "'' AS COPYSTOP_NM," _
                          + " IMPSTOP_FLG," _
                          + "'' AS IMPSTOP_NM," _
                          + " BYOREKI_FLG," _
                          + " BYOREKI_NO," _
                          + "'' AS BYOREKI_NM," _
                          + " DIV1_FLG," _
                          + " DIV1_CD," _
                          + "'' AS DIV1_NM," _
                          + " DIV2_FLG," _
                          + " DIV2_CD," _
                          + "'' AS DIV2_NM," _
                          + " FIRSTRECEIVING_FLG," _
                          + " FIRSTRECEIVING_DT," _
                          + "'' AS FIRSTRECEIVING_NM," _
                          + " RECIPIENT_FLG," _
                          + " RECIPIENT_CD," _
                          + "'' AS RECIPIENT_NM," _
                          + " KEEPLCT_CD," _
                          + "'' AS KEEPLCT_NM," _
                          + " MNGSTATUS_CD," _
                          + "'' AS MNGSTATUS_NM," _
                          + " REMARKS_FLG," _
                          + " REMARKS," _
                          + " DATE1_FLG," _
                          + " DATE1," _
                          + "'' AS DATE1_NM," _
                          + " DATE2_FLG," _
                          + " DATE2," _
                          + "'' AS DATE2_NM," _
                          + " DOCTOR_FLG," _
                          + " DOCTOR_CD," _
                          + "'' AS DOCTOR_NM," _
                          + " MNGITEMCMB1_FLG," _
                          + " MNGITEMCMB1," _
                          + "'' AS MNGITEMCMB1_NM," _
                          + " MNGITEMCMB2_FLG," _
                          + " MNGITEMCMB2," _
                          + "'' AS MNGITEMCMB2_NM," _
                          + " MNGITEMTEXT1_FLG," _
                          + " MNGITEMTEXT1," _
                          + " MNGITEMTEXT2_FLG," _
                          + " MNGITEMTEXT2," _
                          + " MNGITEMCHK1_FLG," _
                          + " MNGITEMCHK1," _
                          + "'' AS MNGITEMCHK1_NM," _
                          + " MNGITEMCHK2_FLG," _
                          + " MNGITEMCHK2," _
                          + "'' AS MNGITEMCHK2_NM," _
                          + " MNGITEMCHK3_FLG," _
                          + " MNGITEMCHK3," _
                          + "'' AS MNGITEMCHK3_NM," _
                          + " MNGITEMCHK4_FLG," _
                          + " MNGITEMCHK4," _
                          + "'' AS MNGITEMCHK4_NM" _
                          + " FROM" _
                          + " LTM_MNGITEM_DEFINITION" _
                          + " ORDER BY" _
                          + " MNGITEM_CD" _
                          , False)

                '取得データをDataTableに設定する
                .execQueryDa(dt)
            End With

            ' The SELECT returns '' for every *_NM column. This loop fills them with display
            ' names, and a name stays empty when no lookup matches.
            For Each row As DataRow In dt.Rows

                '管理項目名
                Dim ar_Row() As DataRow = m_dtMngItem.Select("MNGITEM_CD='" + cliCom.getDtItmValue(row("MNGITEM_CD").ToString()) + "'")
                ' m_dtMngItem is the item list read in Load, so this needs Load to have finished
                ' first. The code is embedded in a quoted filter after passing through
                ' getDtItmValue. If several rows share a code, only the first row's name is used.
                If ar_Row.Length > 0 Then
                    row("MNGITEM_NM") = ar_Row(0)("MNGITEM_NM").ToString
                End If

                '作成元
                Select Case row("PRE_CD").ToString
                    ' PRE_CD "1" shows rdo006's caption and "2" shows rdo005's. Any other code
                    ' leaves PRE_NM empty.
                    Case "1"
                        ' The names are the radio buttons' own captions, so the grid shows
                        ' whatever text those buttons carry on the form.
                        row("PRE_NM") = rdo006LMS110F010.Text
                    Case "2"
                        row("PRE_NM") = rdo005LMS110F010.Text
                End Select

                'HULFT（単位）
                Using lt_Cd As DataTable = clsConst.getLendUnitName()
                    ' The table returned by getLendUnitName is disposed at the end of each pass by
                    ' Using, so it is requested again for every grid row. For example, a UNIT_CD
                    ' of "2" takes LENDUNIT_NM from the row whose LENDUNIT_CD is "2".
                    Dim ar_Cd() As DataRow = lt_Cd.Select("LENDUNIT_CD='" + cliCom.getDtItmValue(row("UNIT_CD").ToString()) + "'")
                    If ar_Cd.Length > 0 Then
                        row("UNIT_NM") = ar_Cd(0)("LENDUNIT_NM").ToString
                    End If
                End Using

                'HULFT(データ型)
                Using lt_Cd As DataTable = clsConst.getMngDefDataTypeCd()
                    ' Same pattern as the unit lookup. A DATATYPE_CD with no matching row in
                    ' getMngDefDataTypeCd leaves DATATYPE_NM as ''.
                    Dim ar_Cd() As DataRow = lt_Cd.Select("DATATYPE_CD='" + cliCom.getDtItmValue(row("DATATYPE_CD").ToString()) + "'")
                    If ar_Cd.Length > 0 Then
                        row("DATATYPE_NM") = ar_Cd(0)("DATATYPE_NM").ToString
                    End If
                End Using

                '複写禁止
                Dim copyStopFlg As String = row("COPYSTOP_FLG").ToString
                ' "-1" is also the value that setInput treats as the copy-stop box being checked,
                ' so the grid mark and the check box agree.
                Select Case copyStopFlg
                    ' Only "-1" is shown as "○". Every other value leaves the column blank.
                    Case "-1"
                        row("COPYSTOP_NM") = "○"
                End Select

                '当初作成禁止
                Dim impStopFlg As String = row("IMPSTOP_FLG").ToString
                ' The same rule as the copy-stop flag, matching how setInput sets chk015 from
                ' IMPSTOP_FLG.
                Select Case impStopFlg
                    Case "-1"
                        row("IMPSTOP_NM") = "○"
                End Select

                '分類1
                row("DIV1_NM") = getDispNm_Div1(row("MNGITEM_CD").ToString, row("DIV1_FLG").ToString, row("DIV1_CD").ToString)

                '分類2
                row("DIV2_NM") = getDispNm_Div2(row("MNGITEM_CD").ToString, row("DIV2_FLG").ToString, row("DIV2_CD").ToString)

                '病歴
                row("BYOREKI_NM") = getDispNm_Byoreki(row("MNGITEM_CD").ToString, row("BYOREKI_FLG").ToString, row("BYOREKI_NO").ToString)

                '日付1
                row("DATE1_NM") = getDispNm_Date1(row("MNGITEM_CD").ToString, row("DATE1_FLG").ToString, row("DATE1").ToString)

                '日付2
                row("DATE2_NM") = getDispNm_Date2(row("MNGITEM_CD").ToString, row("DATE2_FLG").ToString, row("DATE2").ToString)

                '管理項目選択1
                row("MNGITEMCMB1_NM") = getDispNm_Cmb1(row("MNGITEM_CD").ToString, row("MNGITEMCMB1_FLG").ToString, row("MNGITEMCMB1").ToString)

                '管理項目選択2
                row("MNGITEMCMB2_NM") = getDispNm_Cmb2(row("MNGITEM_CD").ToString, row("MNGITEMCMB2_FLG").ToString, row("MNGITEMCMB2").ToString)

                'チェックボックス1
                row("MNGITEMCHK1_NM") = getDispNm_CheckXX(row("MNGITEMCHK1_FLG").ToString, row("MNGITEMCHK1").ToString)

                'チェックボックス2
                row("MNGITEMCHK2_NM") = getDispNm_CheckXX(row("MNGITEMCHK2_FLG").ToString, row("MNGITEMCHK2").ToString)

                'チェックボックス3
                row("MNGITEMCHK3_NM") = getDispNm_CheckXX(row("MNGITEMCHK3_FLG").ToString, row("MNGITEMCHK3").ToString)

                'チェックボックス4
                row("MNGITEMCHK4_NM") = getDispNm_CheckXX(row("MNGITEMCHK4_FLG").ToString, row("MNGITEMCHK4").ToString)

                '管理者
                row("DOCTOR_NM") = getDispNm_Doctor(row("MNGITEM_CD").ToString, row("DOCTOR_FLG").ToString, row("DOCTOR_CD").ToString)

                '初回受付確認
                row("FIRSTRECEIVING_NM") = getDispNm_FirstReceiving(row("FIRSTRECEIVING_FLG").ToString, row("FIRSTRECEIVING_DT").ToString)

                '本人確認
                row("RECIPIENT_NM") = getDispNm_Recipient(row("RECIPIENT_FLG").ToString, row("RECIPIENT_CD").ToString)

                '管理区分
                row("MNGSTATUS_NM") = getDispNm_MngStatus(row("MNGITEM_CD").ToString, "0", row("MNGSTATUS_CD").ToString)

                '保管場所
                row("KEEPLCT_NM") = getDispNm_KeepLct(row("MNGITEM_CD").ToString, "0", row("KEEPLCT_CD").ToString)

            Next

        Catch ex As Exception
            ' The exception is rethrown unchanged, with its stack trace kept, so the caller
            ' handles it.
            Throw
        End Try

        ' Rows come back ordered by MNGITEM_CD, and the display names are already filled.
        Return dt

    End Function

#End Region

#Region "●入力画面制御"

    ''' <summary>
    ''' 各入力項目上部の管理項目名、コメントをクリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInputPrimaryKey()

        ' This clears only the key heading area. Both Shown and the grid double-click call it
        ' before any values are loaded.
        Dim defMethodName As String = "delInputPrimaryKey"
        Dim defClassName As String = "各入力項目クリア処理"

        log(clsSysMst.logLevel.logDBG, defMethodName, defClassName + " Start")

        ' The Catch only rethrows, so any failure reaches the calling event handler, which reports
        ' it through ErrorProc.
        Try
            ' Passing Nothing clears the item heading and its comment.
            setDispItem_MngItem(Nothing)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 各入力項目クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput()

        ' delInput resets the inputs to their starting state. Shown runs it first, and setInput
        ' runs it when no definition row is found.
        Dim defMethodName As String = "delInput"
        Dim defClassName As String = "各入力項目クリア処理"

        log(clsSysMst.logLevel.logDBG, defMethodName, defClassName + " Start")

        ' The creation source is set to "2", which the grid maps to rdo005's caption. Unit and
        ' data type get "0". Every other setter gets flag "0" with no value, and each check box
        ' gets "0" as both flag and value.
        Try

            ' 複写禁止チェックボックスのクリア
            chk014LMS110F010.Checked = False
            ' 当初作成禁止チェックボックスのクリア
            chk015LMS110F010.Checked = False

            '作成元
            setDispItem_Pre("2")

            '単位
            setDispItem_Unit("0")

            'データ型
            setDispItem_DataType("0")

            '分類テキスト
            setDispItem_Div1("0", Nothing)

            '分類コンボ
            setDispItem_Div2("0", Nothing)

            '病歴
            setDispItem_Byoreki("0", Nothing)

            '日付1
            setDispItem_Date1("0", Nothing)

            '日付2
            setDispItem_Date2("0", Nothing)

            '管理項目選択1
            setDispItem_Cmb1("0", Nothing)

            '管理項目選択2
            setDispItem_Cmb2("0", Nothing)

            '管理者
            setDispItem_Doctor("0", Nothing)

            'テキスト１
            setDispItem_Text1("0", Nothing)

            'テキスト２
            setDispItem_Text2("0", Nothing)

            'テキスト３（備考）
            setDispItem_Text3("0", Nothing)

            '初回受付確認
            setDispItem_FirstReceiving("0", Nothing)

            '本人確認
            setDispItem_Recepient("0", Nothing)

            '管理区分
            setDispItem_MngStatus("0", Nothing)

            '保管場所
            setDispItem_KeepLct("0", Nothing)

            'チェックボックス１
            setDispItem_Check1("0", "0")

            'チェックボックス２
            setDispItem_Check2("0", "0")

            'チェックボックス３
            setDispItem_Check3("0", "0")

            'チェックボックス４
            setDispItem_Check4("0", "0")

        Catch ex As Exception
            ' Rethrown unchanged so that the caller's ErrorProc sees the original exception.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 各入力項目設定処理
    ''' </summary>
    ''' <param name="pdtRow">DataRow(設定情報)</param>
    ''' <remarks></remarks>
    Private Sub setInput(ByVal pdtRow As DataRow)

        ' setInput loads one definition row into the controls, or resets them when no row applies.
        ' Callers pass a row (grid double-click) or Nothing (code combo Validated).
        Dim defMethodName As String = "setInput"
        Dim defClassName As String = "各入力項目表示"

        log(clsSysMst.logLevel.logDBG, defMethodName, defClassName + " Start")

        ' Everything below, including the layout suspension, sits inside this Try, so the Finally
        ' always balances the SuspendLayout.
        Try
            ' WinForms layout suspensions nest. When Validated has already suspended layout before
            ' calling here, the ResumeLayout in this method's Finally does not resume layout until
            ' Validated resumes it too.
            Me.SuspendLayout()

            ' Both locals start as Nothing. thisRow stays Nothing when no row can be resolved, and
            ' that sends control to the Else branch that resets the inputs.
            Dim ar_Row() As DataRow = Nothing
            Dim thisRow As DataRow = Nothing

            'グリッドにデータがある場合
            If Not dgv140LMS110F010.DataSource Is Nothing Then
                ' This assumes the grid is bound directly to a DataTable, as Shown binds it. Any
                ' other source type throws here, and the exception goes to the caller.
                Dim dt As DataTable = dgv140LMS110F010.DataSource
                'データセット（画面を閉じる×後の戻り時を考慮）
                If Not pdtRow Is Nothing Then
                    ' A row passed in by the caller takes priority over a lookup by the combo
                    ' text. This covers the return after the screen was closed.
                    thisRow = pdtRow
                Else
                    '管理項目コードをキーにデータをセット
                    ar_Row = dt.Select("MNGITEM_CD='" + cliCom.getDtItmValue(cmb002LMS110F010.Text) + "'")

                    '管理項目データがある場合
                    If ar_Row.Length = 1 And Not Me.ActiveControl.Name = btn006LMS000F010.Name Then
                        ' The row is taken only when exactly one definition matches the typed code
                        ' and the save button is not the active control. For example, typing a
                        ' code that matches one row while focus is on the combo loads that row;
                        ' zero matches or duplicates reset the inputs instead.
                        thisRow = ar_Row(0)
                    End If
                End If

                ' Both branches first run setControlStyle, setPreStatus and setPreImpInput in that
                ' order, so control states are reset before any values are written. Only a row
                ' passed in by the caller refreshes the heading through setDispItem_MngItem.
                If Not thisRow Is Nothing Then

                    '初期表示で無い場合
                    If Not pdtRow Is Nothing Then
                        '管理項目コードに対応するコメント、ヘルプを設定
                        setDispItem_MngItem(thisRow("MNGITEM_CD").ToString)
                    End If

                    '項目を一旦クリア
                    setControlStyle()

                    '作成元項目状態設定
                    setPreStatus()

                    '取込項目状態設定
                    setPreImpInput()

                    '複写禁止項目
                    If String.Equals(thisRow("COPYSTOP_FLG").ToString(), "-1") Then
                        ' Only the text "-1" checks the box. A DBNull converts to "", so NULL and
                        ' any other value leave it unchecked.
                        chk014LMS110F010.Checked = True
                    Else
                        chk014LMS110F010.Checked = False
                    End If

                    '当初作成禁止
                    If String.Equals(thisRow("IMPSTOP_FLG").ToString(), "-1") Then
                        ' The same rule as the copy-stop box: "-1" checks it, and every other
                        ' value, including NULL, clears it.
                        chk015LMS110F010.Checked = True
                    Else
                        chk015LMS110F010.Checked = False
                    End If

                    '作成元
                    setDispItem_Pre(thisRow("PRE_CD").ToString())

                    '単位
                    setDispItem_Unit(thisRow("UNIT_CD").ToString)

                    'データ型
                    setDispItem_DataType(thisRow("DATATYPE_CD").ToString)

                    '分類テキスト
                    setDispItem_Div1(thisRow("DIV1_FLG").ToString, thisRow("DIV1_CD").ToString)

                    '分類コンボ
                    setDispItem_Div2(thisRow("DIV2_FLG").ToString, thisRow("DIV2_CD").ToString)

                    '病歴
                    setDispItem_Byoreki(thisRow("BYOREKI_FLG").ToString, thisRow("BYOREKI_NO").ToString)

                    '日付1
                    setDispItem_Date1(thisRow("DATE1_FLG").ToString, thisRow("DATE1").ToString)

                    '日付2
                    setDispItem_Date2(thisRow("DATE2_FLG").ToString, thisRow("DATE2").ToString)

                    '管理項目選択1
                    setDispItem_Cmb1(thisRow("MNGITEMCMB1_FLG").ToString, thisRow("MNGITEMCMB1").ToString)

                    '管理項目選択2
                    setDispItem_Cmb2(thisRow("MNGITEMCMB2_FLG").ToString, thisRow("MNGITEMCMB2").ToString)

                    '管理者
                    setDispItem_Doctor(thisRow("DOCTOR_FLG").ToString, thisRow("DOCTOR_CD").ToString)

                    'テキスト１
                    setDispItem_Text1(thisRow("MNGITEMTEXT1_FLG").ToString, thisRow("MNGITEMTEXT1").ToString)

                    'テキスト２
                    setDispItem_Text2(thisRow("MNGITEMTEXT2_FLG").ToString, thisRow("MNGITEMTEXT2").ToString)

                    'テキスト３（備考）
                    setDispItem_Text3(thisRow("REMARKS_FLG").ToString, thisRow("REMARKS").ToString)

                    '初回受付確認
                    setDispItem_FirstReceiving(thisRow("FIRSTRECEIVING_FLG").ToString, thisRow("FIRSTRECEIVING_DT").ToString)

                    '本人確認
                    setDispItem_Recepient(thisRow("RECIPIENT_FLG").ToString, thisRow("RECIPIENT_CD").ToString)

                    '管理区分
                    setDispItem_MngStatus("0", thisRow("MNGSTATUS_CD").ToString)

                    '保管場所
                    setDispItem_KeepLct("0", thisRow("KEEPLCT_CD").ToString)

                    'チェックボックス１
                    setDispItem_Check1(thisRow("MNGITEMCHK1_FLG").ToString, thisRow("MNGITEMCHK1").ToString)

                    'チェックボックス２
                    setDispItem_Check2(thisRow("MNGITEMCHK2_FLG").ToString, thisRow("MNGITEMCHK2").ToString)

                    'チェックボックス３
                    setDispItem_Check3(thisRow("MNGITEMCHK3_FLG").ToString, thisRow("MNGITEMCHK3").ToString)

                    'チェックボックス４
                    setDispItem_Check4(thisRow("MNGITEMCHK4_FLG").ToString, thisRow("MNGITEMCHK4").ToString)

                Else
                    '項目を一旦クリア
                    setControlStyle()

                    '作成元項目状態設定
                    setPreStatus()

                    '取込項目状態設定
                    setPreImpInput()

                    'データソースなしの場合は各項目クリア
                    delInput()

                    '管理区分、保管場所初期設定
                    setMngItemStatusKeepLct()
                End If
            End If

        Catch ex As Exception
            ' The Finally below still runs before the exception leaves this method.
            Throw
        Finally
            ' Layout is resumed in Finally, so the form does not stay suspended when a step
            ' throws.
            Me.ResumeLayout()
        End Try

    End Sub

    ''' <summary>
    ''' 一覧よりクリックされたキーの有無をチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkDataCount() As Boolean

        ' chkDataCount reports whether the code in cmb002 identifies exactly one definition row in
        ' the grid's table.
        Dim defMethodName As String = "chkDataCount"
        Dim defClassName As String = "データの有無チェック"

        log(clsSysMst.logLevel.logDBG, defMethodName, defClassName + " Start")

        Try
            ' With no data source the function falls through and returns False, the Boolean
            ' default.
            If Not dgv140LMS110F010.DataSource Is Nothing Then
                Dim dt As DataTable = dgv140LMS110F010.DataSource

                '管理項目コードをキーにデータをセット
                Dim ar_Row() As DataRow
                ' The same filter lookup that setInput uses, so both methods agree on what counts
                ' as a match.
                ar_Row = dt.Select("MNGITEM_CD='" + cliCom.getDtItmValue(cmb002LMS110F010.Text) + "'")

                '管理項目データがある場合
                If ar_Row.Length = 1 Then
                    ' True only for exactly one match. No match and duplicate codes both return
                    ' False.
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "●グリッド関連"

    ''' <summary>
    ''' 選択レコードを一覧の選択行から取得
    ''' </summary>
    ''' <returns>選択レコード位置</returns>
    ''' <remarks></remarks>
    Private Function getGridCount() As Integer
        ' getGridCount finds the grid index of the row whose MNGITEM_CD equals the text in cmb002.
        ' selGridRecord relies on it in mode 0.
        log(clsSysMst.logLevel.logDBG, "getGridCount", "グリッドの選択レコード取得 Start")

        Try
            Dim row As Integer = 0

            '各行をチェックし、選択されたキーの位置を特定
            For i As Integer = 0 To dgv140LMS110F010.RowCount - 1
                ' Each grid row must be bound to a DataRowView, which holds while the grid is
                ' bound to the DataTable from getAllMngItemDefinition.
                Dim rowView As DataRowView = DirectCast(dgv140LMS110F010.Rows(i).DataBoundItem, DataRowView)
                Dim dr As DataRow = rowView.Row

                '選択した行が削除されていた場合
                If dr.RowState = DataRowState.Deleted Then
                    ' Rows marked Deleted are skipped, because reading a field of a deleted
                    ' DataRow's current version throws.
                    Continue For
                End If

                Dim keyValue As String = dr("MNGITEM_CD").ToString

                ' Case, kana type and width are ignored, so a half-width "abc" typed in the combo
                ' still matches a stored full-width "ＡＢＣ".
                If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(cmb002LMS110F010.Text, keyValue, _
                            System.Globalization.CompareOptions.IgnoreCase Or _
                            System.Globalization.CompareOptions.IgnoreKanaType Or _
                            System.Globalization.CompareOptions.IgnoreWidth) = 0 Then
                    ' There is no early exit, so if more than one row matches, the last one wins.
                    row = i
                End If
            Next
            ' No match also returns 0, so callers cannot tell "not found" from "first row".
            Return row

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 前後レコードを一覧から読込み
    ''' </summary>
    ''' <param name="selectNo">取得レコード位置</param>
    ''' <param name="Prc">0：選択行の取得、1：数値指定による取得</param>
    ''' <remarks></remarks>
    Private Sub selGridRecord(ByVal selectNo As Integer, ByVal Prc As Integer)

        ' selGridRecord selects a grid row and scrolls it to the top. Validated calls it with (0,
        ' 0) after the code changes.
        log(clsSysMst.logLevel.logDBG, "selGridRecord", "グリッドのレコード選択処理 Start")

        Try
            ' Prc chooses the mode: 0 ignores the incoming selectNo and locates the row by the
            ' combo code, while 1 treats selectNo as a row index.
            Select Case Prc
                'クリックされたレコード
                Case 0

                    ' For example, if the typed code is found at row 3, row 3 is selected and
                    ' becomes the first displayed row.
                    selectNo = getGridCount()

                    ' Index 0 is treated as "no match", since getGridCount returns 0 for both
                    ' cases.
                    If Not selectNo = 0 Then
                        dgv140LMS110F010.Rows(selectNo).Selected = True
                        dgv140LMS110F010.FirstDisplayedScrollingRowIndex = selectNo
                    Else
                        ' Row 0 is selected only when the grid has rows and the first one is
                        ' visible.
                        If Not dgv140LMS110F010.Rows.Count <= 0 AndAlso _
                            dgv140LMS110F010.Rows(0).Visible Then
                            dgv140LMS110F010.Rows(0).Selected = True
                            ' selectNo is 0 on this path, so the grid scrolls back to its first
                            ' row.
                            dgv140LMS110F010.FirstDisplayedScrollingRowIndex = selectNo
                        End If
                    End If
                Case 1
                    ' Negative positions fall to Case Else. There intTemp < RowCount holds, so
                    ' Rows(-1) throws ArgumentOutOfRangeException, which is rethrown to the
                    ' caller.
                    Dim intTemp As Integer = selectNo
                    Select Case intTemp
                        ' Position 0 changes nothing in this mode.
                        Case 0
                            ' Exit Select leaves only the inner Select. Nothing follows it in the
                            ' outer Select, so the method simply returns.
                            Exit Select
                        ' A position one past the end is clamped to the last row, so with 5 rows a
                        ' request for 5 selects row 4.
                        Case dgv140LMS110F010.RowCount
                            ' With an empty grid, a request for 0 matches Case 0 first, so
                            ' RowCount - 1 (which would be -1) is never used as an index here.
                            dgv140LMS110F010.Rows(dgv140LMS110F010.RowCount - 1).Selected = True
                            dgv140LMS110F010.FirstDisplayedScrollingRowIndex = dgv140LMS110F010.RowCount - 1
                        Case Else
                            ' Any position beyond RowCount is ignored and the current selection is
                            ' left alone.
                            If intTemp < dgv140LMS110F010.RowCount Then
                                ' For example, with 5 rows a request for 2 selects row 2 and
                                ' scrolls it to the top.
                                dgv140LMS110F010.Rows(selectNo).Selected = True
                                dgv140LMS110F010.FirstDisplayedScrollingRowIndex = selectNo
                            Else

                            End If
                    End Select
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "●制御"

    ''' <summary>
    '''  作成元選択の状態を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setPreStatus()

        ' setPreStatus shows or hides the unit and data type inputs and sets up the unit list from
        ' the creation-source radio buttons. It is called from Shown, from the radio
        ' CheckedChanged handler and from setInput.
        Dim defMethodName As String = "setPreStatus"
        Dim defClassName As String = "作成元選択の状態を設定する"

        log(clsSysMst.logLevel.logDBG, defMethodName, defClassName + " START")

        Try
            '初期状態の設定
            lbl007LMS110F010.Visible = rdo006LMS110F010.Checked
            ' All six controls follow rdo006. Checking rdo005 instead hides the unit and data type
            ' inputs and their labels.
            cmb008LMS110F010.Visible = rdo006LMS110F010.Checked
            lbl009LMS110F010.Visible = rdo006LMS110F010.Checked
            lbl010LMS110F010.Visible = rdo006LMS110F010.Checked
            cmb011LMS110F010.Visible = rdo006LMS110F010.Checked
            lbl012LMS110F010.Visible = rdo006LMS110F010.Checked

            'コンボボックス初期化
            cmb008LMS110F010.DisplayMember = "LENDUNIT_CD"
            ' The member names are reassigned on every call, before the data source may be
            ' replaced, so any newly bound unit table is displayed with the same columns.
            cmb008LMS110F010.DisplayMemberEx = "LENDUNIT_NM"
            cmb008LMS110F010.ValueMember = "LENDUNIT_CD"

            'データ取得
            Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue
            ' With no selected item row, the combo's data source is left as it was. Only the
            ' default selection below is applied.
            If dr IsNot Nothing Then
                ' Select Case True takes the first checked radio button. If neither is checked,
                ' nothing is changed.
                Select Case True
                    ' The row that cmb002 reports as selected must carry DIV1TEXT_FLG,
                    ' DIV2TEXT_FLG, DIV1TITLE and DIV2TITLE. A missing column throws
                    ' ArgumentException, which is rethrown to the caller. In this branch the full
                    ' unit list is rebound.
                    Case rdo005LMS110F010.Checked
                        '代入
                        cmb008LMS110F010.DataSource = clsConst.getLendUnitName
                        '分類テキスト
                        If dr("DIV1TEXT_FLG").ToString = "1" Then
                            ' When DIV1TEXT_FLG is "1", rdo024 is forced on and rdo029 is hidden.
                            ' Any other value makes rdo029 visible again.
                            rdo024LMS110F010.Checked = True
                            rdo029LMS110F010.Visible = False
                        Else
                            rdo029LMS110F010.Visible = True
                        End If

                        '分類コンボ
                        If dr("DIV2TEXT_FLG").ToString = "1" Then
                            ' The same rule for the second classification: a DIV2TEXT_FLG of "1"
                            ' forces rdo035 and hides rdo040.
                            rdo035LMS110F010.Checked = True
                            rdo040LMS110F010.Visible = False
                        Else
                            rdo040LMS110F010.Visible = True
                        End If

                    Case rdo006LMS110F010.Checked
                        ' Both alternatives become visible again here, undoing any hiding done by
                        ' an earlier pass through the rdo005 branch.
                        rdo029LMS110F010.Visible = True
                        rdo040LMS110F010.Visible = True

                        '分類1名称及び分類2名称がない場合
                        If String.IsNullOrEmpty(dr("DIV1TITLE").ToString) AndAlso _
                            String.IsNullOrEmpty(dr("DIV2TITLE").ToString) Then

                            ' When both titles are empty, the unit list is narrowed to code "2".
                            ' For example, with rows coded "1", "2" and "3", only "2" stays
                            ' visible, because the binding's default view does not show rows
                            ' marked as deleted.
                            Dim dtHULFT As DataTable = clsConst.getLendUnitName

                            ' The loop walks backwards so that deleting a row does not shift the
                            ' rows still to be checked.
                            For i As Integer = dtHULFT.Rows.Count - 1 To 0 Step -1
                                ' Codes are compared as text, so only a code that is exactly "2"
                                ' survives.
                                If Not dtHULFT.Rows(i)("LENDUNIT_CD").ToString() = "2" Then
                                    dtHULFT.Rows(i).Delete()
                                End If
                            Next
                            ' If either title has text, this line is skipped and the combo keeps
                            ' whichever unit list was bound before.
                            cmb008LMS110F010.DataSource = dtHULFT
                        End If
                    ' When neither radio button is checked, the unit list and the classification
                    ' buttons are left as they are.
                    Case Else

                End Select

            End If

            '同名のDataTableがデータ選択により別時点で作成されたため、当DataTableでは参照できないため変数使用
            cmb008LMS110F010.SelectedIndex = m_cliCom.getIndexFromDataTable(cmb008LMS110F010.DataSource, "LENDUNIT_CD", "2")

        Catch ex As Exception
            ' Rethrown to the event handler or to setInput, which reports it or passes it on after
            ' resuming layout.
            Throw
        End Try

    End Sub

#End Region

End Class

' Drives the linked-information part of the LMS110F010 form from the row selected in the
' managed-item combo cmb002 and from the creation-source radio buttons. setPreImpInput reads the
' creation source through getDispItem_Pre, then rebinds or empties the dependent combo boxes and
' shows or hides the alternative options; source "2" forces the default radio choices and hides
' the rest. setMngItemStatusKeepLct fills the initial status and storage location from the
' in-memory tables m_dtMngStatus and m_dtMngKeepLct, and setUnitStatus filters the data-type list
' by the LMS_ENV_KIND setting. The getDispItem_* functions read the current screen values back as
' strings, and the Div1 and Div2 readers expect a row to be selected in cmb002 because they read
' its SelectedRowValue without a check. Every member rethrows caught exceptions unchanged, so
' callers handle any error.
Option Strict Off

Imports System.Data
Imports XCM
Imports XCM.clsFileIO
Imports XCM.clsDTUtil
Imports XCM.clsSysMst
Imports XCM.clsConst
Imports XCM.clsAuthority
Imports LMS.LMS000B
Imports XCM.clsController
Imports XCM.clsWindowSearch
Imports XCM.clsLog

Partial Public Class LMS110F010
    Inherits LMS000F010

#Region "関数"

#Region "表示項目以外の項目をセットする為のロジック処理(作成元により連携する情報を制御)"

    ''' <summary>
    ''' 作成元を押下した場合の画面操作処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setPreImpInput()

        log(clsSysMst.logLevel.logDBG, "setPreImpInput", "作成元が変更されたタイミングで連携情報を制御 START")

        ' Throw with no argument rethrows the caught exception with its original stack trace, and
        ' the same pattern is used in every member here, so the Try blocks add no recovery.
        Try
            'コンボボックス「管理物」からカレントの行を取得
            Dim curRow As DataRow = cmb002LMS110F010.SelectedRowValue

            ' SelectedRowValue is Nothing when no managed item is selected. That case falls to the
            ' final Else, which applies the same forced defaults as creation source "2", leaves
            ' rdo029, rdo040, cmb030 and cmb041 as they were, and empties cmb125.
            If curRow IsNot Nothing Then

                '区分１が「表示」の場合、ラベル"自動作成"を消し、連携情報のセットを行う
                If Not curRow.Item("DIV1TEXT_FLG").ToString.Equals("1") Then

                    'ラベル"自動作成"を削除
                    rdo029LMS110F010.Text = String.Empty

                    'コンボボックスクリア
                    cmb030LMS110F010.DataSource = Nothing

                    'コンボボックスにマスタデータを表示
                    If curRow.Item("DIV1TEXT_FLG").ToString.Equals("0") Then
                        'ユーザマスタの場合（0の場合）
                        cmb030LMS110F010.DisplayMember = "MNGITEMCMB_CD"
                        ' The combo was unbound just before, and the member names are set before
                        ' DataSource, so the new names are never applied to the previous table,
                        ' which may hold the other column set (MNGITEMCMB_* for DIV1TEXT_FLG "0",
                        ' DATE_* otherwise).
                        cmb030LMS110F010.DisplayMemberEx = "MNGITEMCMB_NM"
                        cmb030LMS110F010.ValueMember = "MNGITEMCMB_CD"
                        cmb030LMS110F010.DataSource = clsConst.getMngDefMstGetFrom(getDispItem_Pre)
                    Else
                        '日付マスタの場合（0以外）
                        cmb030LMS110F010.DisplayMember = "DATE_CD"
                        cmb030LMS110F010.DisplayMemberEx = "DATE_NM"
                        cmb030LMS110F010.ValueMember = "DATE_CD"
                        ' Every DIV1TEXT_FLG other than "0" and "1" gets the date list; for "2",
                        ' getDispItem_Div1 later returns cmb030.Text, the displayed DATE_CD, when
                        ' rdo029 is checked.
                        cmb030LMS110F010.DataSource = clsConst.getMngDefDate(getDispItem_Pre)
                    End If
                    cmb030LMS110F010.setDropDownWidth()

                Else
                    'ラベルに病歴番号を表示
                    rdo029LMS110F010.Text = CST_DISPNM_BYOREKI

                    ' For DIV1TEXT_FLG "1" the combo stays bound but its table is emptied, so the
                    ' list shows nothing and the column settings stay in place for the next
                    ' rebind. DirectCast throws InvalidCastException if the source is anything
                    ' other than a DataTable.
                    If cmb030LMS110F010.DataSource IsNot Nothing Then
                        'コンボボックスクリア
                        DirectCast(cmb030LMS110F010.DataSource, DataTable).Rows.Clear()
                    End If

                End If

                '区分２が「表示」の場合、ラベル"自動作成"を消し、連携情報のセットを行う
                If Not curRow.Item("DIV2TEXT_FLG").ToString.Equals("1") Then

                    'ラベル"自動作成"を削除
                    rdo040LMS110F010.Text = String.Empty

                    'コンボボックスクリア
                    cmb041LMS110F010.DataSource = Nothing

                    'コンボボックスにマスタデータを表示
                    If curRow.Item("DIV2TEXT_FLG").ToString.Equals("0") Then
                        'ユーザマスタの場合（0の場合）
                        cmb041LMS110F010.DisplayMember = "MNGITEMCMB_CD"
                        cmb041LMS110F010.DisplayMemberEx = "MNGITEMCMB_NM"
                        cmb041LMS110F010.ValueMember = "MNGITEMCMB_CD"
                        cmb041LMS110F010.DataSource = clsConst.getMngDefMstGetFrom(getDispItem_Pre)
                    Else
                        '日付マスタの場合（0以外）
                        cmb041LMS110F010.DisplayMember = "DATE_CD"
                        cmb041LMS110F010.DisplayMemberEx = "DATE_NM"
                        cmb041LMS110F010.ValueMember = "DATE_CD"
                        cmb041LMS110F010.DataSource = clsConst.getMngDefDate(getDispItem_Pre)
                    End If
                    cmb041LMS110F010.setDropDownWidth()

                Else
                    'ラベルに病歴番号を表示
                    rdo040LMS110F010.Text = CST_DISPNM_BYOREKI

                    ' Mirrors the division 1 handling for DIV2TEXT_FLG: the bound table is emptied
                    ' rather than unbound, and rdo040 shows the fixed label instead.
                    If cmb041LMS110F010.DataSource IsNot Nothing Then
                        'コンボボックスクリア
                        DirectCast(cmb041LMS110F010.DataSource, DataTable).Rows.Clear()
                    End If
                End If

                '作成元が「按分案」の場合、ラジオボタン「案分案」を消す
                If getDispItem_Pre.Equals("2") Then
                    ' getDispItem_Pre returns "2" whenever rdo006 is not checked, so any state
                    ' other than automatic creation forces rdo046 and hides its alternative
                    ' rdo048.
                    rdo046LMS110F010.Checked = True
                    rdo048LMS110F010.Visible = False
                Else
                    rdo048LMS110F010.Visible = True
                End If

                '作成元が「按分案」の場合、ラジオボタン「システム延命日　自動算出」にチェックを入れ、「システム延命日　指定」、テキスト、状態更新日１を消す
                If getDispItem_Pre.Equals("2") Then
                    ' The default option is checked before the alternatives are hidden, so a
                    ' hidden radio button is not left as the selected one; each group below uses
                    ' the same order.
                    rdo052LMS110F010.Checked = True
                    rdo055LMS110F010.Visible = False
                    cmb056LMS110F010.Visible = False
                    lbl057LMS110F010.Visible = False
                Else
                    'システム延命日　指定を表示してから、コンボボックスを表示とする
                    rdo055LMS110F010.Visible = True
                    cmb056LMS110F010.Visible = True
                    lbl057LMS110F010.Visible = True

                    '状態更新日１が「表示」の場合（タイトルがNULL以外の場合）に連携情報のセットを行う
                    If Not String.IsNullOrEmpty(curRow.Item("DATE1TITLE").ToString) Then

                        ' Bound only when the managed item defines a DATE1TITLE. DataSource is not
                        ' reset to Nothing first because this combo only ever receives DATE_*
                        ' tables, so the member names always match.
                        cmb056LMS110F010.DisplayMember = "DATE_CD"
                        cmb056LMS110F010.DisplayMemberEx = "DATE_NM"
                        cmb056LMS110F010.ValueMember = "DATE_CD"
                        cmb056LMS110F010.DataSource = clsConst.getMngDefDate(getDispItem_Pre)
                        cmb056LMS110F010.setDropDownWidth()
                    Else
                        'DataSourceがNothingでない場合、データテーブルをクリア
                        If cmb056LMS110F010.DataSource IsNot Nothing Then
                            ' With no title the combo stays visible but its list is emptied, so no
                            ' status date 1 value can be picked.
                            DirectCast(cmb056LMS110F010.DataSource, DataTable).Rows.Clear()
                        End If
                    End If
                End If

                '作成元が「按分案」の場合、ラジオボタン「システム延命日　自動算出」にチェックを入れ、「システム延命日　指定」、テキスト、状態更新日２を消す
                If getDispItem_Pre.Equals("2") Then
                    rdo061LMS110F010.Checked = True
                    rdo064LMS110F010.Visible = False
                    cmb065LMS110F010.Visible = False
                    lbl066LMS110F010.Visible = False

                Else
                    'システム延命日　指定、テキスト状態更新日２を表示してから、コンボボックスを表示とする
                    rdo064LMS110F010.Visible = True
                    cmb065LMS110F010.Visible = True
                    lbl066LMS110F010.Visible = True

                    '状態更新日２が「表示」の場合（タイトルがNULL以外の場合）に連携情報のセットを行う
                    If Not String.IsNullOrEmpty(curRow.Item("DATE2TITLE").ToString) Then
                        ' Same rule as status date 1, gated by DATE2TITLE and filling cmb065 with
                        ' the date list.
                        cmb065LMS110F010.DisplayMember = "DATE_CD"
                        cmb065LMS110F010.DisplayMemberEx = "DATE_NM"
                        cmb065LMS110F010.ValueMember = "DATE_CD"
                        cmb065LMS110F010.DataSource = clsConst.getMngDefDate(getDispItem_Pre)
                        cmb065LMS110F010.setDropDownWidth()
                    Else
                        'DataSourceがNothingでない場合、データテーブルをクリア
                        If cmb065LMS110F010.DataSource IsNot Nothing Then
                            DirectCast(cmb065LMS110F010.DataSource, DataTable).Rows.Clear()
                        End If
                    End If
                End If

                '作成元が「按分案」の場合、ラジオボタン「当績値を引き継ぐ」にチェックを入れ、「指定」、テキスト、状態区分１を消す
                If getDispItem_Pre.Equals("2") Then
                    rdo070LMS110F010.Checked = True
                    rdo073LMS110F010.Visible = False
                    cmb074LMS110F010.Visible = False
                    lbl075LMS110F010.Visible = False

                Else
                    '指定を表示してから、コンボボックスを表示とする
                    rdo073LMS110F010.Visible = True
                    cmb074LMS110F010.Visible = True
                    lbl075LMS110F010.Visible = True

                    '状態区分１が「表示」の場合（タイトルがNULL以外の場合）に連携情報のセットを行う
                    If Not String.IsNullOrEmpty(curRow.Item("MNGITEMCMB1TITLE").ToString) Then
                        ' Status division 1 uses the user-master list (MNGITEMCMB_*) rather than
                        ' the date list, and is gated by MNGITEMCMB1TITLE.
                        cmb074LMS110F010.DisplayMember = "MNGITEMCMB_CD"
                        cmb074LMS110F010.DisplayMemberEx = "MNGITEMCMB_NM"
                        cmb074LMS110F010.ValueMember = "MNGITEMCMB_CD"
                        cmb074LMS110F010.DataSource = clsConst.getMngDefMstGetFrom(getDispItem_Pre)
                        cmb074LMS110F010.setDropDownWidth()
                    Else
                        'DataSourceがNothingでない場合、データテーブルをクリア
                        If cmb074LMS110F010.DataSource IsNot Nothing Then
                            DirectCast(cmb074LMS110F010.DataSource, DataTable).Rows.Clear()
                        End If
                    End If
                End If

                '作成元が「按分案」の場合、ラジオボタン「当績値を引き継ぐ」にチェックを入れ、「指定」、テキスト、状態区分２を消す
                If getDispItem_Pre.Equals("2") Then
                    rdo079LMS110F010.Checked = True
                    rdo082LMS110F010.Visible = False
                    cmb083LMS110F010.Visible = False
                    lbl084LMS110F010.Visible = False

                Else
                    '指定を表示してから、コンボボックスを表示とする
                    rdo082LMS110F010.Visible = True
                    cmb083LMS110F010.Visible = True
                    lbl084LMS110F010.Visible = True

                    '状態区分２が「表示」の場合（タイトルがNULL以外の場合）に連携情報のセットを行う
                    If Not String.IsNullOrEmpty(curRow.Item("MNGITEMCMB2TITLE").ToString) Then
                        ' Same as status division 1, gated by MNGITEMCMB2TITLE and filling cmb083.
                        cmb083LMS110F010.DisplayMember = "MNGITEMCMB_CD"
                        cmb083LMS110F010.DisplayMemberEx = "MNGITEMCMB_NM"
                        cmb083LMS110F010.ValueMember = "MNGITEMCMB_CD"
                        cmb083LMS110F010.DataSource = clsConst.getMngDefMstGetFrom(getDispItem_Pre)
                        cmb083LMS110F010.setDropDownWidth()
                    Else
                        'DataSourceがNothingでない場合、データテーブルをクリア
                        If cmb083LMS110F010.DataSource IsNot Nothing Then
                            DirectCast(cmb083LMS110F010.DataSource, DataTable).Rows.Clear()
                        End If
                    End If
                End If

                '作成元が「按分案」の場合、ラジオボタン「引継フラグ」にチェックを入れ、「管理単位行使」を消す
                If getDispItem_Pre.Equals("2") Then
                    ' For source "2", rdo088 becomes the forced choice and rdo091 is hidden,
                    ' following the same check-then-hide order as the groups above.
                    rdo088LMS110F010.Checked = True
                    rdo091LMS110F010.Visible = False
                Else
                    rdo091LMS110F010.Visible = True
                End If

                '更新日１追加によるセット
                cmb125LMS110F010.DisplayMember = "DATE_CD"
                ' cmb125 is rebound with the date list for every selected managed item, whatever
                ' the creation source and whether or not any title column is set.
                cmb125LMS110F010.DisplayMemberEx = "DATE_NM"
                cmb125LMS110F010.ValueMember = "DATE_CD"
                cmb125LMS110F010.DataSource = clsConst.getMngDefDate(getDispItem_Pre)

                cmb125LMS110F010.setDropDownWidth()

            Else

                '作成物行使　物行使
                rdo046LMS110F010.Checked = True
                rdo048LMS110F010.Visible = False

                'システム延命日　自動算出
                rdo052LMS110F010.Checked = True
                rdo055LMS110F010.Visible = False
                cmb056LMS110F010.Visible = False
                lbl057LMS110F010.Visible = False

                'システム延命日　自動算出
                rdo061LMS110F010.Checked = True
                rdo064LMS110F010.Visible = False
                cmb065LMS110F010.Visible = False
                lbl066LMS110F010.Visible = False

                '状態区分１ 当績値を引き継ぐ(初期値)
                rdo070LMS110F010.Checked = True
                rdo073LMS110F010.Visible = False

                ' The no-selection branch hides the status combos and their labels but leaves
                ' their lists as they were.
                cmb074LMS110F010.Visible = False
                lbl075LMS110F010.Visible = False

                rdo079LMS110F010.Checked = True
                rdo082LMS110F010.Visible = False
                cmb083LMS110F010.Visible = False
                lbl084LMS110F010.Visible = False

                rdo088LMS110F010.Checked = True
                rdo091LMS110F010.Visible = False

                '更新日1追加によるセット
                If cmb125LMS110F010.DataSource IsNot Nothing Then
                    'コンボボックスクリア
                    DirectCast(cmb125LMS110F010.DataSource, DataTable).Rows.Clear()
                End If

            End If
        Catch ex As Exception

            Throw
        End Try
    End Sub

#End Region 'setPreImpInput 作成元が変更されたタイミングで連携情報を制御

    ''' <summary>
    '''管理項目(管理単位行使/保管場所の初期値をマスタから取得する)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setMngItemStatusKeepLct()

        Try
            ' dtRow is reused for all four lookups. Each filter keys on MNGITEM_CD equal to
            ' cmb002.Text passed through cliCom.getDtItmValue, written inside single quotes in the
            ' filter expression.
            Dim dtRow() As DataRow = Nothing

            'ステップ2039で管理単位行使→進捗状態に変更し、
            'その他の処理でMNGSTATUS_CDをMNGSTATUS_BEFOREカラムにsetしていたが、
            '該当処理を削除してMNGSTATUS_BEFOREに値をセットしない為、
            'ここでの値の取得先をMNGSTATUS_BEFOREからMNGSTATUS_CDに変更する
            '設定値の取得(管理単位行使)
            'm_dtMngStatusにはコンボボックスがデータソースとしている物は必ず含んでいる(過去データ無しの場合は物の過去最後の行使が必ず返る)
            '追加したレコードを検索して値の取得をする(追加したレコードの検索件数は必ず１件)
            dtRow = m_dtMngStatus.Select("MNGITEM_CD='" & cliCom.getDtItmValue(Me.cmb002LMS110F010.Text) & "' AND FIXED_CD3 = '2'")

            ' Priority order: a row with FIXED_CD3 = '2' wins; otherwise a row with FIXED_CD3 =
            ' '1' is tried; with neither, cmb134 is cleared. Only the first row that Select
            ' returns is read, so when several rows match, the others are ignored.
            If dtRow Is Nothing = False AndAlso dtRow.Length > 0 Then
                '既にデータがある場合、その最終INのデータを採用
                Me.cmb134LMS110F010.Text = dtRow(0).Item("MNGSTATUS_CD").ToString
            Else
                '連携するデータの取得のロジックを見ておかしな処理が行われないように読み込み
                dtRow = m_dtMngStatus.Select("MNGITEM_CD='" & cliCom.getDtItmValue(Me.cmb002LMS110F010.Text) & "' AND FIXED_CD3 = '1'")

                If dtRow Is Nothing = False AndAlso dtRow.Length > 0 Then
                    Me.cmb134LMS110F010.Text = dtRow(0).Item("MNGSTATUS_CD").ToString
                Else
                    ' Setting Text to Nothing leaves cmb134 showing no value instead of keeping
                    ' the status of the previously selected item.
                    Me.cmb134LMS110F010.Text = Nothing
                End If
            End If


            'm_dtMngKeepLctにはコンボボックスがデータソースとしている物は必ず含んでいる(過去データ無しの場合は物の過去最後の行使が必ず返る)
            '追加したレコードを検索して値の取得をする(追加したレコードの検索件数は必ず１件)
            '設定値の取得(保管場所)
            dtRow = m_dtMngKeepLct.Select("MNGITEM_CD='" & cliCom.getDtItmValue(Me.cmb002LMS110F010.Text) & "' AND FIXED_CD2 = '2'")

            ' Storage location follows the same two-step priority, using FIXED_CD2 on
            ' m_dtMngKeepLct and filling cmb138 from KEEPLCT_CD.
            If dtRow Is Nothing = False AndAlso dtRow.Length > 0 Then
                '既にデータがある場合、その最終INのデータを採用
                Me.cmb138LMS110F010.Text = dtRow(0).Item("KEEPLCT_CD").ToString
            Else
                '連携するデータの取得のロジックを見ておかしな処理が行われないように読み込み
                dtRow = m_dtMngKeepLct.Select("MNGITEM_CD='" & cliCom.getDtItmValue(Me.cmb002LMS110F010.Text) & "' AND FIXED_CD2 = '1'")

                If dtRow Is Nothing = False AndAlso dtRow.Length > 0 Then
                    Me.cmb138LMS110F010.Text = dtRow(0).Item("KEEPLCT_CD").ToString
                Else
                    Me.cmb138LMS110F010.Text = Nothing
                End If
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ種別を環境設定に応じて編集して返す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setUnitStatus()

        log(clsSysMst.logLevel.logDBG, "setUnitStatus", "管理単位の状態を設定する START")

        Try

            '環境設定値の取得
            Dim envCheck As String = ctlEnvData.getEnv(datEnv.Enum_ENV.LMS_ENV_KIND)

            '環境設定にあわせデータ種別を編集
            Dim dt As DataTable = getMngDefDataTypeCd()

            ' The column bindings are set first; the table is attached only after the environment
            ' filter below has removed rows.
            Me.cmb011LMS110F010.DisplayMember = "DATATYPE_CD"
            Me.cmb011LMS110F010.DisplayMemberEx = "DATATYPE_NM"
            Me.cmb011LMS110F010.ValueMember = "DATATYPE_CD"

            ' Select Case True runs the first Case whose expression is True. Example: with
            ' LMS_ENV_KIND "3" and cmb008 text "0", a table holding DATATYPE_CD 0, 1 and 2 is cut
            ' to 2; with any other cmb008 text it keeps 0 and 1. A setting value other than "1",
            ' "2" or "3" leaves the table unfiltered.
            Select Case True
                Case String.Equals(envCheck, "1")
                    'データ型
                    For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                        If Not (dt.Rows(i).Item("DATATYPE_CD").ToString.Equals("0") OrElse dt.Rows(i).Item("DATATYPE_CD").ToString.Equals("1")) Then
                            dt.Rows(i).Delete()
                        End If
                    Next

                Case String.Equals(envCheck, "2")
                    '画像型
                    For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                        If Not dt.Rows(i).Item("DATATYPE_CD").ToString.Equals("1") Then
                            dt.Rows(i).Delete()
                        End If
                    Next

                Case String.Equals(envCheck, "3")
                    'イニシャル型
                    For i As Integer = dt.Rows.Count - 1 To 0 Step -1

                        ' cmb008 is the unit read by getDispItem_Unit. Its text is checked inside
                        ' the loop, so the filter reflects the unit as it stands when this method
                        ' runs.
                        If String.Equals(cmb008LMS110F010.Text, "0") Then
                            '物単位＝物の場合、データ表示しない
                            If Not dt.Rows(i).Item("DATATYPE_CD").ToString.Equals("2") Then
                                dt.Rows(i).Delete()
                            End If
                        Else
                            If Not (dt.Rows(i).Item("DATATYPE_CD").ToString.Equals("0") OrElse dt.Rows(i).Item("DATATYPE_CD").ToString.Equals("1")) Then
                                dt.Rows(i).Delete()
                            End If
                        End If

                    Next
            End Select

            Me.cmb011LMS110F010.DataSource = dt

            'データ種別が存在する場合、先頭を選択
            If dt IsNot Nothing Then
                ' Index 0 is selected only when the table has rows, so SelectedIndex is never set
                ' for a null or empty source.
                If dt.Rows.Count > 0 Then
                    Me.cmb011LMS110F010.SelectedIndex = 0
                End If
            End If


        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' データテーブルをデータロウに変換
    ''' </summary>
    ''' <param name="dtFrom">変換するデータテーブル</param>
    ''' <param name="row">DataRow配列</param>
    ''' <returns>変換されたデータテーブル</returns>
    ''' <remarks></remarks>
    Private Function getTableFromRows(ByVal dtFrom As DataTable, ByVal row() As DataRow) As DataTable

        log(clsSysMst.logLevel.logDBG, "getTableFromRows", "DataRowsをDataTableに変換")

        Dim dtTo As DataTable
        Dim r As DataRow

        Try
            ' A null source table gives a null result without touching row.
            If dtFrom Is Nothing Then
                Return Nothing
            End If

            ' Clone copies the columns and constraints of dtFrom but no rows, and ImportRow then
            ' copies each row's values and row state into the new table. An empty row array yields
            ' an empty table with that schema; row must not be Nothing, because For Each over it
            ' would throw.
            dtTo = dtFrom.Clone

            Try
                For Each r In row
                    dtTo.ImportRow(r)
                Next
            Catch ex As Exception
                Throw
            End Try

            Return dtTo

        Catch ex As Exception
            Throw
        End Try

    End Function

#Region "画面表示データの取得(getDispItem_*)"


    ''' <summary>
    ''' 管理物を取得
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_MngItem() As String

        log(clsSysMst.logLevel.logDBG, "getDispItem_MngItem", "画面に表示されている管理物ｺｰﾄﾞを取得する START")

        Try

            ' Returns the raw combo text; setMngItemStatusKeepLct passes the same text through
            ' cliCom.getDtItmValue before filtering on it.
            Return Me.cmb002LMS110F010.Text

        Catch ex As Exception

            Throw

        End Try

    End Function


    ''' <summary>
    ''' 作成元を取得
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Pre() As String

        log(clsSysMst.logLevel.logDBG, "getDispItem_Pre", "画面に表示されている作成元を取得する START")

        Try

            'ラジオボタン「自動作成」を選択している場合は、1を返す
            If Me.rdo006LMS110F010.Checked Then
                Return "1"
            End If

            ' Any state other than rdo006 checked counts as source "2", the case setPreImpInput
            ' treats as forcing the default options and hiding the alternatives.
            Return "2"
        Catch ex As Exception

            Throw

        End Try

    End Function


    ''' <summary>
    ''' 物単位を取得
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Unit() As String

        log(clsSysMst.logLevel.logDBG, "getDispItem_Unit", "画面に表示されている物単位を取得する START")

        Try

            ' A cmb008 text of "0" is the value setUnitStatus treats specially when the
            ' environment kind is "3".
            Return Me.cmb008LMS110F010.Text

        Catch ex As Exception

            Throw

        End Try

    End Function


    ''' <summary>
    ''' データ種別を取得
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_DataType() As String

        log(clsSysMst.logLevel.logDBG, "getDispItem_DataType", "画面に表示されているデータ種別を取得する START")

        Try

            ' The list behind this text is the one setUnitStatus filtered and preselected.
            Return Me.cmb011LMS110F010.Text

        Catch ex As Exception

            Throw

        End Try

    End Function


    ''' <summary>
    ''' 区分１フラグを取得
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Div1Flg() As String

        log(clsSysMst.logLevel.logDBG, "getDispItem_Div1Flg", "画面に表示されている区分１フラグを取得する START")

        '現在選択されている管理物のカレント行を取得
        Dim curRow As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            ' The flag is "1" only when the managed item has a DIV1TITLE and rdo029 is checked; an
            ' item without a title returns "0" even with rdo029 checked. curRow is read before the
            ' Try, but with no selection curRow.Item throws NullReferenceException inside it, and
            ' that exception is rethrown.
            If Not String.IsNullOrEmpty(curRow.Item("DIV1TITLE").ToString) AndAlso Me.rdo029LMS110F010.Checked = True Then
                Return "1"
            Else
                Return "0"
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' 区分１の値を取得
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Div1() As String

        log(clsSysMst.logLevel.logDBG, "getDispItem_Div1", "画面に表示されている区分１を取得する START")

        '現在選択されている管理物のカレント行を取得
        Dim curRow As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            ' An item without DIV1TITLE has no division 1, so Nothing is returned before the flag
            ' is looked at.
            If String.IsNullOrEmpty(curRow.Item("DIV1TITLE").ToString) Then
                Return Nothing
            End If

            '区分１フラグによるロジック
            Select Case getDispItem_Div1Flg
                Case "0"
                    '区分１のモードによる分岐
                    Select Case curRow.Item("DIV1TEXT_FLG").ToString
                        Case "0"
                            Return cmb025LMS110F010.Text
                        Case "1"
                            Return txt027LMS110F010.Text
                        Case "2"
                            'イニシャルの場合
                            If rdo141LMS110F010.Checked = True Then
                                Return "0"
                            Else
                                '日付へ変換後、編集値を返す
                                Dim dteRtn As Date = dte028LMS110F010.DateValue
                                ' In a .NET custom format string, "/" is replaced by the current
                                ' culture's date separator, so the result is literally yyyy/MM/dd
                                ' only where that separator is a slash.
                                Return dteRtn.ToString("yyyy/MM/dd")
                            End If
                    End Select
                ' Example: with DIV1TITLE set, rdo029 checked and DIV1TEXT_FLG "2", the flag is
                ' "1" and the result is cmb030.Text, a DATE_CD from the date list that
                ' setPreImpInput bound.
                Case "1"
                    '区分１のモードによる分岐
                    Select Case curRow.Item("DIV1TEXT_FLG").ToString
                        Case "0"
                            Return cmb030LMS110F010.Text
                        Case "1"
                            Return "0"
                        Case "2"
                            Return cmb030LMS110F010.Text
                    End Select
            End Select

            ' getDispItem_Div1Flg returns only "0" or "1", so this line is reached only when
            ' DIV1TEXT_FLG is not "0", "1" or "2".
            Return Nothing

        Catch ex As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' 区分２フラグを取得
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Div2Flg() As String

        log(clsSysMst.logLevel.logDBG, "getDispItem_Div2Flg", "画面に表示されている区分２フラグを取得する START")

        '現在選択されている管理物のカレント行を取得
        Dim curRow As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            ' Same rule as getDispItem_Div1Flg, using DIV2TITLE and rdo040, with the same need for
            ' a selected managed item.
            If Not String.IsNullOrEmpty(curRow.Item("DIV2TITLE").ToString) AndAlso Me.rdo040LMS110F010.Checked = True Then
                Return "1"
            Else
                Return "0"
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function


#End Region 'getDispItem_*

#End Region '関数

End Class

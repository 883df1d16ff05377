' Collects patients' managed-item records into a check-box grid and prints the checked rows with
' one of three report layouts. Rows come from three places: a patient-number search (Enter in the
' patient box, or the patient search screen answering through rcvData), the detailed search screen
' whose result rcvData reads from Schdt, and the launch list passed to the constructor, which
' Shown turns into one query. pdtData and the grid's DataSource carry the current list. New
' results are merged in, keyed by patient number, item code and serial number, so rows already
' shown are not added twice. Select_Cnt is recounted by updDisplayCount after each change and
' decides whether printing may start. Load takes an edit lock through setStartStatus; FormClosing
' releases it only when Load got it, then saves the last values and deletes this host's print work
' rows.
Option Strict Off
Option Explicit On

Imports XCM
Imports XCM.clsSysMst
Imports XCM.clsConst
Imports XCM.clsMessage
Imports XSP

Partial Public Class BCP020F010

#Region "定数/メンバ"

    ''' <summary>
    ''' 使用変数・定数の宣言
    ''' </summary>
    ''' <remarks></remarks>

    '表示パターン
    Public Enum Enum_DspPtnRow As Integer
        ''' <summary>
        ''' The values 1 to 3 serve as indexes into DispPtn_Str, as the codes of the pattern combo's
        ''' rows, and as the values btnPrnClick compares against to choose BCP020R010, R020 or R030.
        ''' </summary>
        Ptn1 = 1
        Ptn2 = 2
        Ptn3 = 3
    End Enum
    ''' <summary>
    ''' Index 0 is an empty placeholder, so enum values 1 to 3 index this array directly. A new enum
    ''' member needs a matching string here, or getDspPtnRow reads past the end of the array.
    ''' </summary>
    Private Shared DispPtn_Str() As String = {"", "パターン１", "パターン２", "パターン３"}
    ''' <summary>
    ''' Grid column names, not data property names, used to index cells. The check-box value in this
    ''' column is what updDisplayCount counts and what DelUnSelectRow reads back through the
    ''' SELECTED field.
    ''' </summary>
    Private Const COL_SELECTED As String = "c01025BCP020F010"
    ''' <summary>
    ''' The two division columns get their header text and tooltip from the current row in
    ''' SelectionChanged. setUnVisibleColumns hides them when no managed item defines a title.
    ''' </summary>
    Private Const COL_DIV1_RNM As String = "c03025BCP020F010"
    Private Const COL_DIV2_RNM As String = "c04025BCP020F010"
    ''' <summary>
    ''' createCellStyles paints this status-name column's text in the status master's colour.
    ''' </summary>
    Private Const COL_MNGSTATUS_NM As String = "c07025BCP020F010"
    ''' <summary>
    ''' Names of fields in the bound data row. They are read from the current row to retitle the
    ''' division column headers.
    ''' </summary>
    Private Const COL_DIV1TITLE_RNM As String = "DIV1TITLE_RNM"
    Private Const COL_DIV2TITLE_RNM As String = "DIV2TITLE_RNM"
    ''' <summary>
    ''' Besides supplying tooltips, DIV1TITLE and DIV2TITLE are checked for DBNull in pdtMngItem to
    ''' decide whether the division columns stay visible.
    ''' </summary>
    Private Const COL_DIV1TITLE As String = "DIV1TITLE"
    Private Const COL_DIV2TITLE As String = "DIV2TITLE"
    ''' <summary>
    ''' Column names of the small table built by getDspPtnRow for the pattern combo.
    ''' </summary>
    Public Const CST_PTN_CD As String = "PTN_CD"
    Public Const CST_PTN_NM As String = "PTN_NM"
    ''' <summary>
    ''' Keys that rcvData matches against de.Key to decide which child screen has returned. Only the
    ''' patient search is given its key here, in showPatient.
    ''' </summary>
    Private Const CST_SHOW_XSP010F010_ID As String = "XSP010F010"
    Private Const CST_SHOW_BCP020F020_ID As String = "BCP020F020"
    Private Const CST_SHOW_XSP020F010_ID As String = "XSP020F010"
    Private Const CST_MNGCD As Integer = 0
    Private Const CST_KUUHAKU As Integer = 0
    Private Const CST_BUSUU As Integer = 1
    Private Const CST_PATTERN As Integer = 0
    ''' <summary>
    ''' Field of the managed-item combo table; a row whose value is "1" becomes the default item in
    ''' Fixed_MngIndex.
    ''' </summary>
    Private Const CST_FIXED_CD1 As String = "FIXED_CD1"

    Private cliCom As clsCom                                       'クライアント商品共通クラス
    ''' <summary>
    ''' Created in Load and used there once, to fetch the managed-item combo rows.
    ''' </summary>
    Private cliCombo As clsComboCom                                'クライアントコンボ作成クラス
    ''' <summary>
    ''' Supplies pdtMngItem. An empty result makes Load stop before the combos and grid are set up.
    ''' </summary>
    Private cliMngItem As clsLTM_MNGITEM
    ''' <summary>
    ''' Row index of the last item-combo row whose FIXED_CD1 is "1", or 0 when there is none. Shown
    ''' selects it only when the item combo has no text.
    ''' </summary>
    Private Fixed_MngIndex As Integer

    ''' <summary>
    ''' The list currently shown. It is replaced by the launch load in Shown, by mergeDataTable in
    ''' setGridData and by DelUnSelectRow, and is disposed in FormClosing.
    ''' </summary>
    Private pdtData As DataTable
    ''' <summary>
    ''' Set to True when setStartStatus fails in Load. FormClosing then skips delStartStatus, so the
    ''' form does not release a lock it never held.
    ''' </summary>
    Private pbExclusive As Boolean = False                         '初期処理時に排他にかかったかどうか
    ''' <summary>
    ''' Friend access lets other code in the assembly fill this table. rcvData hands it to
    ''' setGridData when the detailed search returns OK, and FormClosing disposes it.
    ''' </summary>
    Friend Schdt As DataTable                          '詳細検索結果データテーブル
    ''' <summary>
    ''' Recreated in Load. It is cleared and refilled on every header click, so only one user-chosen
    ''' sort key is ever active.
    ''' </summary>
    Private cliGridSort As clsGridSort
    ''' <summary>
    ''' Managed-item master rows. They are read by setUnVisibleColumns to decide whether the
    ''' division columns are shown.
    ''' </summary>
    Private pdtMngItem As DataTable                           '管理物情報データテーブル
    ''' <summary>
    ''' Number of checked rows as of the last updDisplayCount. chkGridCnt reads this instead of
    ''' recounting, so every change to the checks must be followed by updDisplayCount, or printing
    ''' works from a stale count.
    ''' </summary>
    Private Select_Cnt As Integer                             '選択済件数
    '主キー項目の文字列配列
    Private ReadOnly LastValueCtl() As String = {"cmb002BCP020F010", _
                                                  "nud007BCP020F010", _
                                                  "cmb011BCP020F010"}

    '一覧用ソート文字列変換整合表
    Private ReadOnly SortBefore() As String = {"MNGITEM_RNM", _
                                                  "DIV1_RNM", _
                                                  "DIV2_RNM", _
                                                  "PATIENT_NO", _
                                                  "PATIENT_NM", _
                                                  "MNGSTATUS_RNM"}
    ''' <summary>
    ''' Parallel to SortBefore by index. GetSortOrder swaps a display-name sort column for the code
    ''' column at the same position, so the sort orders by codes rather than by abbreviated names.
    ''' </summary>
    Private ReadOnly SortAfter() As String = {"MNGITEM_CD", _
                                                  "DIV1_CD", _
                                                  "DIV2_CD", _
                                                  "PATIENT_NO", _
                                                  "PATIENT_NM", _
                                                  "MNGSTATUS_CD"}
#End Region


#Region "起動パラメータ"
    ''' <summary>
    ''' Launch list of clsBCP020F010 items. It stays Nothing when the parameterless constructor is
    ''' used, and Shown then skips the launch query.
    ''' </summary>
    Private m_Array As ArrayList = Nothing
#End Region

#Region "フォーム起動処理"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal pArray As ArrayList)
        ' Chaining to the parameterless constructor runs InitializeComponent before the parameters
        ' are stored.
        Me.New()
        '起動パラメータ
        m_Array = CType(pArray.Clone, ArrayList)
        ' ArrayList.Clone is a shallow copy: the list belongs to this form, but the clsBCP020F010
        ' items inside it are shared with the caller.
        Return
    End Sub

    ''' <summary>
    ''' フォームを開くイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BCP020F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Creates the helpers, takes the edit lock, then binds the pattern and item combos and
        ' styles the grid. The grid must be styled and its columns fixed before Shown loads any
        ' data.
        log(clsSysMst.logLevel.logNML, "BCP020F010_Load", "フォームを開くイベント START")
        Dim cliGridStyle As clsGridStyle
        Try
            Schdt = New DataTable
            cliGridSort = New clsGridSort
            cliCombo = New clsComboCom
            cliMngItem = New clsLTM_MNGITEM
            cliGridStyle = New clsGridStyle

            ' When the lock cannot be taken, pbExclusive is set first so that FormClosing, raised
            ' by CancelProc, does not delete the other user's lock.
            If setStartStatus(True) = False Then
                pbExclusive = True
                CancelProc()
                Exit Sub
            End If

            ' With no managed items the method returns before the combos, grid style and column
            ' visibility are set up. Shown still runs afterwards.
            pdtMngItem = cliMngItem.getMngItemList()
            If pdtMngItem.Rows.Count <= 0 Then
                Exit Sub
            End If

            Call cliGridStyle.setGridHeight(dgv025BCP020F010)

            ' Binds the three pattern rows built by getDspPtnRow.
            cmb002BCP020F010.DataSource = getDspPtnRow()
            cmb002BCP020F010.setDropDownWidth()

            With cmb011BCP020F010
                ' DisplayMember and ValueMember are both MNGITEM_CD, so the combo's Text is the
                ' item code itself. GetData sends that text as @MNGITEM_CD.
                .DisplayMember = "MNGITEM_CD"
                .DisplayMemberEx = "MNGITEM_NM"
                .ValueMember = "MNGITEM_CD"
                Using cDB As New clsDB(clsSysMst.ctlConfigData, False)
                    Dim TempTable As DataTable = cliCombo.getCombo(cDB, clsComboCom.Enum_ComboType.MNGITEM)
                    .DataSource = TempTable
                    Fixed_MngIndex = 0
                    ' The loop does not stop at the first match, so the last flagged row wins. For
                    ' example, rows flagged at indexes 1 and 3 give Fixed_MngIndex = 3.
                    For i As Integer = 0 To TempTable.Rows.Count - 1
                        If TempTable.Rows(i)(CST_FIXED_CD1).ToString = "1" Then
                            Fixed_MngIndex = i
                        End If
                    Next
                End Using
                Call .setDropDownWidth()
            End With

            Call cliGridStyle.setGridHeight(dgv025BCP020F010)
            ' Makes every column read-only except button columns and the SELECTED check box.
            Call setGridStyle(dgv025BCP020F010)

            ' With column generation off, only the designer's columns appear, and they bind
            ' through their DataPropertyName.
            dgv025BCP020F010.AutoGenerateColumns = False
            ' SetdgvCol binds pdtData, which is still Nothing on first load, and disables the item
            ' combo. setUnVisibleColumns then hides the division columns when no item has titles.
            SetdgvCol()
            setUnVisibleColumns()

        Catch ex As Exception
            ' Any setup error is reported, and the form is cancelled rather than left
            ' half-initialised.
            Call ErrorProc(ex, True)
            Call CancelProc()
        Finally
            cliGridStyle = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' フォームを開いた後のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BCP020F010_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Loads the launch items if there are any, then applies defaults and restores last values.
        ' Focus goes to the patient box so a typed number can be searched with Enter.
        log(clsSysMst.logLevel.logNML, "BCP020F010_Shown", "フォームを開いた後のイベント START")
        Try
            ' Launch path: one query fetches every requested item at once, each identified by
            ' patient number, item code and serial number.
            If Not m_Array Is Nothing AndAlso m_Array.Count > 0 Then
                '起動パラメータ有り
                Dim sbWhere As String = Nothing
                Dim dt As New DataTable
                Dim lstParam As New List(Of DictionaryEntry)
                Dim intIdx As Integer = 0
                ' Builds an OR chain, one group per item. With two items the text becomes " ( (
                ' …@PATIENT_NO0 … @MNGITEM_CD0 … SERIAL_NO = 5 ) OR ( …@PATIENT_NO1 … ) ", and the
                ' " ) " written after sbWhere in the SQL closes it.
                For Each cls As clsBCP020F010 In m_Array
                    ' On the first item sbWhere is still Nothing, so the chain opens with a
                    ' parenthesis; later items are joined with OR.
                    If String.IsNullOrEmpty(sbWhere) Then
                        sbWhere &= " ( "
                    Else
                        sbWhere &= " OR "
                    End If
                    ' Patient number and item code are bound as numbered parameters. The serial
                    ' number is written into the SQL text as a literal.
                    sbWhere &= "( LTI_MNGITEMINFO.PATIENT_NO = @PATIENT_NO" & intIdx & " AND   LTI_MNGITEMINFO.MNGITEM_CD = @MNGITEM_CD" & intIdx & " AND   LTI_MNGITEMINFO.SERIAL_NO = " & cls.SERIAL_NO & " )"
                    lstParam.Add(New DictionaryEntry("@PATIENT_NO" & intIdx, cls.PATIENT_NO))
                    lstParam.Add(New DictionaryEntry("@MNGITEM_CD" & intIdx, cls.MNGITEM_CD))
                    intIdx += 1
                Next
                If Not String.IsNullOrEmpty(sbWhere) Then
                    '起動パラメータをwhereにセット
                    Dim strSql As String = "SELECT @SELECTED AS SELECTED,    ROW_NUMBER() OVER (ORDER BY LTI_MNGITEMINFO.MNGITEM_CD,     LTI_MNGITEMINFO.SERIAL_NO DESC, LTI_MNGITEMINFO.PATIENT_NO) AS SORT_SEQ,    LTI_MNGITEMINFO.PATIENT_NO,     LTI_MNGITEMINFO.BYOREKI_NO,     XTI_BASICINFO.PATIENT_KNM,     XTI_BASICINFO.PATIENT_NM,     XTI_BASICINFO.GENDER_CD,     XTM_GENDER.GENDER_NM,     XTI_BASICINFO.BIRTH_DT,     LTI_MNGITEMINFO.MNGITEM_CD,     LTM_MNGITEM.MNGITEM_RNM,     LTM_MNGITEM.MNGITEM_NM,     LTM_MNGITEM.DIV1TEXT_FLG,     LTI_MNGITEMINFO.DIV1_CD,     LTM_MNGITEM.DIV1TITLE_RNM,     LTM_MNGITEM.DIV1TITLE,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_RNM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_RNM,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_NM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_NM,     LTM_MNGITEM.DIV2TEXT_FLG,     LTI_MNGITEMINFO.DIV2_CD,     LTM_MNGITEM.DIV2TITLE_RNM,     LTM_MNGITEM.DIV2TITLE,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_RNM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_RNM,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_NM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_NM,     LTI_MNGITEMINFO.DATE1,     LTI_MNGITEMINFO.DATE2,     LTI_MNGITEMINFO.FIRSTRECEIVING_DT,     LTI_MNGITEMINFO.LASTRECEIVING_DT,     LTI_MNGITEMINFO.RECIPIENT_CD,     STAFF_RCP.STAFF_NM AS RECIPIENT_NM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_RNM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_NM,     LTI_MNGITEMINFO.KEEPLCT_CD,     LTM_MNGITEMKEEPLCT.KEEPLCT_NM,     LTI_MNGITEMINFO.DOCTOR_CD,     STAFF_DOC.STAFF_NM AS DOCTOR_NM,     LTI_MNGITEMINFO.MNGITEMCMB1 AS MNGITEMCMB1_CD,     CMBNM1.CMBCNT_NM AS MNGITEMCMB1_NM,     LTI_MNGITEMINFO.MNGITEMCMB2 AS MNGITEMCMB2_CD,     CMBNM2.CMBCNT_NM AS MNGITEMCMB2_NM,     LTI_MNGITEMINFO.MNGITEMTEXT1,     LTI_MNGITEMINFO.MNGITEMTEXT2,     LTI_MNGITEMINFO.MNGITEMCHK1,     LTI_MNGITEMINFO.MNGITEMCHK2,     LTI_MNGITEMINFO.MNGITEMCHK3,     LTI_MNGITEMINFO.MNGITEMCHK4,     CASE     WHEN LTI_MNGITEMINFO.VOLUMEKEY IS NOT NULL THEN         '子'     WHEN EXISTS (                 SELECT                     *                 FROM                     LTI_MNGITEMINFO AS VOL_MNG                 WHERE                     (VOL_MNG.PATIENT_NO = LTI_MNGITEMINFO.PATIENT_NO AND                      VOL_MNG.MNGITEM_CD = LTI_MNGITEMINFO.MNGITEM_CD AND                      VOL_MNG.VOLUMEKEY = LTI_MNGITEMINFO.SERIAL_NO)                  ) THEN         '親'     ELSE         NULL     END AS VOLUMEKEY_NM,     LTI_MNGITEMINFO.REMARKS AS MNGITEM_REMARKS,     LTI_MNGITEMINFO.SERIAL_NO,     LTM_MNGITEM.COLOR_CD_R,     LTM_MNGITEM.COLOR_CD_G,     LTM_MNGITEM.COLOR_CD_B,     LTM_MNGITEMMNGSTATUS.COLOR_CD_R AS COLOR_CD_R_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_G AS COLOR_CD_G_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_B AS COLOR_CD_B_S FROM     LTI_MNGITEMINFO     LEFT JOIN     XTI_BASICINFO ON     LTI_MNGITEMINFO.PATIENT_NO = XTI_BASICINFO.PATIENT_NO     LEFT JOIN     LTM_MNGITEM ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD     LEFT JOIN     LTM_DIV1 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV1.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV1_CD = LTM_DIV1.DIV1_CD     LEFT JOIN     LTM_DIV2 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV2.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV2_CD = LTM_DIV2.DIV2_CD     LEFT JOIN     LTM_MNGITEMMNGSTATUS ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMMNGSTATUS.MNGITEM_CD AND     LTI_MNGITEMINFO.MNGSTATUS_CD = LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD     LEFT JOIN     LTM_MNGITEMKEEPLCT ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMKEEPLCT.MNGITEM_CD AND     LTI_MNGITEMINFO.KEEPLCT_CD = LTM_MNGITEMKEEPLCT.KEEPLCT_CD     LEFT JOIN     XTM_STAFF STAFF_DOC ON     LTI_MNGITEMINFO.DOCTOR_CD = STAFF_DOC.STAFF_CD     LEFT JOIN     XTM_STAFF STAFF_RCP ON     LTI_MNGITEMINFO.RECIPIENT_CD = STAFF_RCP.STAFF_CD     LEFT JOIN     XTM_GENDER ON     XTI_BASICINFO.GENDER_CD = XTM_GENDER.GENDER_CD     LEFT JOIN     LTM_LENDCMB CMBNM1 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM1.MNGITEM_CD AND     CMBNM1.DIV_CD = '1' AND     LTI_MNGITEMINFO.MNGITEMCMB1 = CMBNM1.CMB_CD     LEFT JOIN     LTM_LENDCMB CMBNM2 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM2.MNGITEM_CD AND     CMBNM2.DIV_CD = '2' AND     LTI_MNGITEMINFO.MNGITEMCMB2 = CMBNM2.CMB_CD WHERE " & sbWhere & " ) AND  (     LTM_MNGITEM.DIV1TEXT_FLG <> '1' AND    LTM_MNGITEM.DIV2TEXT_FLG <> '1'    )  ORDER  BY    LTI_MNGITEMINFO.MNGITEM_CD,    LTI_MNGITEMINFO.SERIAL_NO DESC,    LTI_MNGITEMINFO.PATIENT_NO"
                    ' The query shares its column list with GetData. Division names come from the
                    ' master when the text flag is '0', otherwise from the raw code. VOLUMEKEY_NM
                    ' marks a row as child when its VOLUMEKEY is set, or as parent when another
                    ' row of the same patient and item points its VOLUMEKEY at this row's
                    ' SERIAL_NO. Items with either text flag equal to '1' are left out, and so are
                    ' rows with no matching item master, because a NULL flag fails the <>
                    ' comparison.
                    dt = GetData_Else(strSql, lstParam)
                End If
                Using dt
                    ' An empty result shows I0001 and leaves the grid empty. A populated one
                    ' becomes pdtData, and the grid is coloured and counted.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        '一覧描画
                        pdtData = dt
                        dgv025BCP020F010.DataSource = dt
                        ' Disabled here, but setControlStyle further down sets it again from
                        ' chk010BCP020F010.
                        cmb011BCP020F010.Enabled = False
                        Call createCellStyles()
                        Call setControlStyle()
                        updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)
                    Else
                        showMsg("I0001")
                    End If
                End Using

            End If


            ' These defaults run after the launch load. The item combo falls to the flagged item
            ' only when it has no text; otherwise it is reset to the first row.
            If String.IsNullOrEmpty(cmb011BCP020F010.Text) Then
                cmb011BCP020F010.SelectedIndex = Fixed_MngIndex
            Else
                cmb011BCP020F010.SelectedIndex = 0      '管理物コンボボックス
            End If
            If String.IsNullOrEmpty(cmb002BCP020F010.Text) Then
                cmb002BCP020F010.SelectedIndex = 0
            End If

            ' A copy count of 0 becomes 1. CDbl reads the control's text, so the check depends on
            ' the text being numeric.
            If CDbl(nud007BCP020F010.Text) = 0 Then     '部数
                nud007BCP020F010.Value = 1
            End If
            ' Print start position is reset to 0 on every show; it is not part of LastValueCtl.
            nud005BCP020F010.Value = 0                  '印刷開始

            ' Runs after the defaults above, so whatever it restores for the pattern combo, copy
            ' count and item combo takes precedence over them.
            LoadLastValue(LastValueCtl, Nothing)

            msk014BCP020F010.Focus()

            ' Sets the item combo's enabled state and the list buttons' state from the current row
            ' count.
            setControlStyle()

        Catch ex As Exception
            Call ErrorProc(ex, True)
            Call CancelProc()
        End Try

    End Sub

    ''' <summary>
    ''' フォームを閉じる時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BCP020F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cleanup order: release the lock, save last values, delete work rows, then hand control
        ' back to the owner and dispose the tables. Both the owner hand-back and the disposal run
        ' even if the first steps throw.
        log(clsSysMst.logLevel.logNML, "BCP020F010_FormClosing", "フォームを閉じる時のイベント START")
        Try
            '初期に排他がかかっていなければ
            If Not pbExclusive Then
                '排他処理(データ編集終了)
                Call delStartStatus()
            End If
            '前回値の保存
            SaveLastValue(LastValueCtl, Nothing)
            'ワークデータの削除
            Call delWork()

        Catch ex As Exception
            ' Errors in the first steps are reported without stopping the close.
            Call ErrorProc(ex, True)
        Finally
            ' A separate Try lets a failure in the owner hand-back be reported while the disposal
            ' below still runs.
            Try
                '前画面制御
                If Not Me.Owner Is Nothing Then
                    Call setCloseFlg()
                    ' DirectCast requires the owner to be a frmBase; any other owner type throws
                    ' and is caught just below.
                    DirectCast(Me.Owner, frmBase).backForm(False)
                End If
            Catch ex As Exception
                Call ErrorProc(ex, True)
            End Try

            ' Disposes the detailed-search table, which this form holds in the Friend field Schdt.
            If Not Schdt Is Nothing Then
                Schdt.Dispose()
                Schdt = Nothing
            End If

            cliGridSort = Nothing

            ' The grid's table is disposed and unbound before pdtData. The two are often the same
            ' object.
            If Not dgv025BCP020F010.DataSource Is Nothing Then
                DirectCast(dgv025BCP020F010.DataSource, DataTable).Dispose()
                dgv025BCP020F010.DataSource = Nothing
            End If

            If Not pdtData Is Nothing Then
                pdtData.Dispose()
            End If
            pdtData = Nothing

        End Try

    End Sub

#End Region

#Region "フォームイベント処理メソッド"

    ''' <summary>
    ''' 全選択ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn016BCP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn016BCP020F010.Click
        ' Marks every row checked, then recounts so Select_Cnt and the labels match.
        log(clsSysMst.logLevel.logNML, "btn016BCP020F010_Click", "全選択ボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            For Each row As DataGridViewRow In dgv025BCP020F010.Rows
                row.Cells(COL_SELECTED).Value = clsConst.Enum_CheckBox_Flg.Checked
            Next
            Call updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 全解除ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn017BCP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn017BCP020F010.Click
        log(clsSysMst.logLevel.logNML, "btn017BCP020F010_Click", "全解除ボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            For Each row As DataGridViewRow In dgv025BCP020F010.Rows
                ' Unchecks every row. The recount sets Select_Cnt to 0, so printing stops until
                ' something is checked again.
                row.Cells(COL_SELECTED).Value = clsConst.Enum_CheckBox_Flg.Non_Checked
            Next
            Call updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 並べ替えボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn018BCP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn018BCP020F010.Click
        ' Opens the column-sort screen on this grid. rcvData's XSP020F010 case applies the sort
        ' string the screen returns.
        log(clsSysMst.logLevel.logNML, "btn018BCP020F010_Click", "並べ替えボタンクリックイベント")
        Try
            Me.Cursor = Cursors.WaitCursor
            '一覧内容並べ替え画面起動
            nextForm(New XSP020F010(dgv025BCP020F010, Nothing))
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 選択外クリアボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn019BCP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn019BCP020F010.Click
        ' Keeps only the checked rows, then rebinds, recolours and recounts.
        log(clsSysMst.logLevel.logNML, "btn019BCP020F010_Click", "選択外クリアボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' This works on pdtData, which is filled by setGridData, setInitGridData and the
            ' launch-item load in Shown.
            If (Not pdtData Is Nothing) Then
                ' DelUnSelectRow deletes rows from pdtData in place and returns the same table.
                pdtData = Me.DelUnSelectRow(pdtData)
                dgv025BCP020F010.DataSource = pdtData
            End If
            ' Rebinding rebuilds the grid rows and their per-row styles, so the colours must be
            ' applied again.
            createCellStyles()
            Call updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 全クリアボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn020BCP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn020BCP020F010.Click
        log(clsSysMst.logLevel.logNML, "btn020BCP020F010_Click", "全クリアボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Empties the bound table in place. pdtData usually refers to the same table, so it is
            ' emptied as well, and the next search merges into an empty list.
            Dim dt As DataTable = CType(dgv025BCP020F010.DataSource, DataTable) 'データテーブル取得
            If Not dt Is Nothing Then
                dt.Rows.Clear()                                 'データテーブルの全ての行を削除        
                dgv025BCP020F010.DataSource = dt                'データテーブルの内容をグリッドにセット
                updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)
            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 患者番号ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn013BCP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn013BCP020F010.Click
        ' Opens the patient search screen; the chosen patient comes back through rcvData.
        log(clsSysMst.logLevel.logNML, "btn013BCP020F010_Click", "患者番号ボタンクリックイベント START")
        Try
            '患者検索画面遷移
            Call showPatient()
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 詳細検索ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn015BCP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn015BCP020F010.Click
        ' Opens the detailed search screen. On OK, rcvData merges Schdt into the grid.
        log(clsSysMst.logLevel.logNML, "btn015BCP020F010_Click", "詳細検索ボタンクリックイベント START")
        Dim cBC As BCP020F020
        Try
            Me.Cursor = Cursors.WaitCursor
            cBC = New BCP020F020()
            nextForm(cBC)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            cBC = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 印刷ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPrnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn009BCP020F010.Click, btn008BCP020F010.Click
        ' One handler serves both print buttons. sender.name is late-bound under Option Strict
        ' Off. The second report argument is True only when btn009BCP020F010 raised the event,
        ' which lets the report tell the two buttons apart.
        log(clsSysMst.logLevel.logNML, String.Format("{0}({1})", Reflection.MethodBase.GetCurrentMethod().Name _
                                                      , sender.name) _
            , "印刷ボタン START")

        Try
            Me.Cursor = Cursors.WaitCursor

            '件数による判定
            If Not chkGridCnt() Then
                showMsg("E0005")        '0件エラー
                Exit Sub
            End If
            ' A pattern must be chosen. The error goes to the shared error list and is shown by
            ' nextErrForm.
            If String.IsNullOrEmpty(cmb002BCP020F010.Text) Then
                addErrList("E0001", cmb002BCP020F010.Name, lbl001BCP020F010.Text.Trim, Nothing)
                nextErrForm()
                Exit Sub
            End If

            ' Each branch passes the same arguments (form, button flag, grid, start position, copy
            ' count) to a different report class. A value outside 1 to 3 prints nothing.
            If cmb002BCP020F010.SelectedValue = Enum_DspPtnRow.Ptn1 Then
                'パターン１
                Using rep As New BCP020R010(Me _
                                            , sender.name.Equals(btn009BCP020F010.Name) _
                                            , dgv025BCP020F010 _
                                            , nud005BCP020F010.Value _
                                            , nud007BCP020F010.Value _
                                            )
                    ' The result of exeReport leads to no further action in any of the three
                    ' branches.
                    If rep.exeReport() Then
                        'プレビュー

                    Else
                        'エラー・0件

                    End If
                End Using

            ElseIf cmb002BCP020F010.SelectedValue = Enum_DspPtnRow.Ptn2 Then
                'パターン２
                Using rep As New BCP020R020(Me _
                                            , sender.name.Equals(btn009BCP020F010.Name) _
                                            , dgv025BCP020F010 _
                                            , nud005BCP020F010.Value _
                                            , nud007BCP020F010.Value _
                                            )
                    If rep.exeReport() Then
                        'プレビュー
                    Else
                        'エラー・0件

                    End If
                End Using

            ElseIf cmb002BCP020F010.SelectedValue = Enum_DspPtnRow.Ptn3 Then
                'パターン３
                Using rep As New BCP020R030(Me _
                                            , sender.name.Equals(btn009BCP020F010.Name) _
                                            , dgv025BCP020F010 _
                                            , nud005BCP020F010.Value _
                                            , nud007BCP020F010.Value _
                                            )
                    If rep.exeReport() Then
                        'プレビュー
                    Else
                        'エラー・0件

                    End If
                End Using
            Else

            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' ｸﾞﾘｯﾄコンテンツクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv025BCP020F010_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv025BCP020F010.CellContentClick
        ' Commits a check-box click at once so that the count sees the new value rather than the
        ' one before the click.
        log(clsSysMst.logLevel.logNML, "dgv025BCP020F010_CellContentClick", "セルコンテンツクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' RowIndex -1 is the header row, which has no check box.
            If e.RowIndex <= -1 Then
                Exit Sub
            End If
            Dim dgv As DataGridView = CType(sender, DataGridView)
            If dgv.Columns(e.ColumnIndex).Name = COL_SELECTED Then
                ' Without this commit the cell still holds its old value during the event, and
                ' updDisplayCount would be one click behind.
                dgv.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
                updDisplayCount(COL_SELECTED, sender, lbl021BCP020F010, lbl023BCP020F010)
            End If

        Catch ex As Exception
            Call ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' ｸﾞﾘｯﾄマウスアップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv025BCP020F010_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv025BCP020F010.MouseUp
        ' A second commit path for check-box edits that are still dirty when the mouse is
        ' released. It only acts when the current cell is in the SELECTED column.
        log(clsSysMst.logLevel.logDBG, Reflection.MethodBase.GetCurrentMethod().Name, "グリットマウスアップ START")
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            If dgv.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Committing only dirty cells avoids recounting after clicks that changed nothing.
            If dgv.Columns(dgv.CurrentCell.ColumnIndex).Name = COL_SELECTED AndAlso dgv.IsCurrentCellDirty Then
                dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
                updDisplayCount(COL_SELECTED, sender, lbl021BCP020F010, lbl023BCP020F010)
            End If

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧ヘッダークリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv025BCP020F010_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv025BCP020F010.ColumnHeaderMouseClick
        log(clsSysMst.logLevel.logNML, "dgv025BCP020F010_ColumnHeaderMouseClick", "一覧ヘッダークリック START")
        Dim oList As ArrayList = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Column 0 and any column bound to SELECTED are not sortable from the header.
            If e.ColumnIndex > 0 AndAlso dgv025BCP020F010.Columns(e.ColumnIndex).DataPropertyName <> "SELECTED" Then

                oList = New ArrayList

                ' ソート列を蓄積
                cliGridSort.Clear()                                                                      ' ソートオブジェクトをクリア

                oList.Add(New DictionaryEntry(dgv025BCP020F010.Columns(e.ColumnIndex).DataPropertyName _
                                              , clsGridSort.Enum_SortType.ASC))                          ' グリッドのコントロール名とソート列のデータプロパティの設定

                ' SORT_SEQ is only added when the grid has a column by that name.
                If dgv025BCP020F010.Columns.Contains("SORT_SEQ") Then
                    oList.Add(New DictionaryEntry("SORT_SEQ", clsGridSort.Enum_SortType.ASC))
                End If

                ' マルチソート用クラスにグリッドのコントロール名とソート列の設定
                cliGridSort.Add(dgv025BCP020F010.Columns(e.ColumnIndex).Name, oList)

                ' マルチソートソート処理実行
                cliGridSort.SortRow(dgv025BCP020F010, dgv025BCP020F010.Columns(e.ColumnIndex).Name, e.ColumnIndex)  ' データグリッド設定
                ' After sorting, the first row becomes current and is scrolled into view. Setting
                ' CurrentCell also raises SelectionChanged, which retitles the division headers
                ' from that row.
                Dim dgv As DataGridView = dgv025BCP020F010
                With dgv
                    If .Rows.Count > 0 Then
                        .CurrentCell = .Rows(0).Cells(0)                                ' カレントを１行目へ移動
                        .FirstDisplayedScrollingRowIndex = 0                             ' 先頭行を表示
                        .Select()
                    End If

                End With

                'スタイル設定
                createCellStyles()

            End If

        Catch ex As Exception
            Call ErrorProc(ex, True)

        Finally
            If Not oList Is Nothing Then oList.Clear()
            oList = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 一覧カレント行変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv025BCP020F010_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv025BCP020F010.SelectionChanged
        log(clsSysMst.logLevel.logNML, "dgv025BCP020F010_SelectionChanged", "一覧カレント行変更イベント START")
        Try
            ' Division titles differ per managed item, so the two division headers and their
            ' tooltips follow the current row's item.
            If Not dgv025BCP020F010.CurrentRow Is Nothing AndAlso dgv025BCP020F010.CurrentRow.Index > -1 Then

                '現在選択行を取得
                Dim bm As System.Windows.Forms.BindingManagerBase
                ' The row is taken from the BindingContext's current item, which is the
                ' DataRowView the grid currently has selected, whatever the sort order.
                bm = dgv025BCP020F010.BindingContext(dgv025BCP020F010.DataSource, _
                                                     dgv025BCP020F010.DataMember)
                Dim drv As DataRowView = CType(bm.Current, DataRowView)
                Dim dr As DataRow = drv.Row

                dgv025BCP020F010.Columns(COL_DIV1_RNM).HeaderText _
                    = dr(COL_DIV1TITLE_RNM).ToString()
                dgv025BCP020F010.Columns(COL_DIV1_RNM).HeaderCell.ToolTipText = dr(COL_DIV1TITLE).ToString()

                dgv025BCP020F010.Columns(COL_DIV2_RNM).HeaderText _
                    = dr(COL_DIV2TITLE_RNM).ToString()
                dgv025BCP020F010.Columns(COL_DIV2_RNM).HeaderCell.ToolTipText = dr(COL_DIV2TITLE).ToString()

                ' Copies the normal colours into the selection colours of the check cell, so the
                ' selected row's check box is drawn without the highlight.
                dgv025BCP020F010.CurrentRow.Cells(COL_SELECTED).Style.SelectionBackColor _
                    = dgv025BCP020F010.CurrentRow.Cells(COL_SELECTED).Style.BackColor

                dgv025BCP020F010.CurrentRow.Cells(COL_SELECTED).Style.SelectionForeColor _
                    = dgv025BCP020F010.CurrentRow.Cells(COL_SELECTED).Style.ForeColor

            End If

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' チェックボックスチェック変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chk010BCP020F010_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk010BCP020F010.CheckedChanged
        ' The check box cannot take focus before the form is shown or while it is disabled.
        ' Changes made then are logged at debug level, and user changes at normal level.
        If chk010BCP020F010.CanFocus Then
            log(clsSysMst.logLevel.logNML, "chk010BCP020F010_CheckedChanged", "ﾊﾞｰｺｰﾄﾞ印刷(貸出)")
        Else
            log(clsSysMst.logLevel.logDBG, "chk010BCP020F010_CheckedChanged", "ﾊﾞｰｺｰﾄﾞ印刷(貸出)")
        End If
        Try
            ' The item combo is enabled only while this check box is checked; GetData then also
            ' filters by item.
            setControlStyle()
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "privateメソッド"

    ''' <summary>
    ''' ワークデータ削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delWork()
        ' Deletes print work rows for this host name only, so other hosts' rows are left alone.
        log(clsSysMst.logLevel.logDBG, "delWork", "ワークデータの削除 START")
        Try
            Using dbm As New clsDB(clsSysMst.ctlConfigData, False)
                With dbm
                    .setSQL("DELETE FROM LTW_PRINT_TABLE WHERE (HOST_NM = @HOST_NM) ", False)
                    .setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                    .setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    .execNonQuery()
                End With

            End Using

        Catch ex As Exception
            ' Errors are rethrown. FormClosing reports them and still hands back to the owner.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 非表示列の表示設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setUnVisibleColumns()
        log(clsSysMst.logLevel.logDBG, "setUnVisibleColumns", "非表示列設定処理")

        Try

            ' Without item master data, both division columns keep their designer visibility.
            If pdtMngItem Is Nothing Then Exit Sub

            Dim div1_Flg As Boolean = False
            Dim div2_Flg As Boolean = False
            Dim drRow As DataRow

            ' A column stays visible if any item defines its title. With three items where only
            ' one has DIV1TITLE, the DIV1 column is shown; with none, it is hidden.
            For Each drRow In pdtMngItem.Rows
                If Not drRow(COL_DIV1TITLE) Is DBNull.Value Then div1_Flg = True
                If Not drRow(COL_DIV2TITLE) Is DBNull.Value Then div2_Flg = True
            Next

            '非表示列
            Me.setVisibleFalse(dgv025BCP020F010.Columns(COL_DIV1_RNM), div1_Flg)
            ' setVisibleFalse only hides columns, so a column hidden here is not shown again by
            ' this method.
            Me.setVisibleFalse(dgv025BCP020F010.Columns(COL_DIV2_RNM), div2_Flg)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' グリッドスタイル設定
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <remarks></remarks>
    Private Sub setGridStyle(ByVal dgv As DataGridView)
        log(clsSysMst.logLevel.logDBG, "setGridStyle", "データグリッドビュースタイル設定")

        Try

            ' The grid itself stays editable so the SELECTED check box can change. Read-only is
            ' set per column below.
            dgv.ReadOnly = False                                 ' 読み取り専用は設定時は個別に行う
            dgv.AutoGenerateColumns = False                      ' 列の自動生成は行わない

            For Each col As DataGridViewColumn In dgv.Columns
                ' Button columns are skipped and keep their designer setting.
                If ((TypeOf (col) IsNot System.Windows.Forms.DataGridViewButtonColumn) AndAlso _
                    (TypeOf col IsNot XCM.BT_DataGridView.DataGridViewImageButtonColumn)) Then
                    If TypeOf col Is System.Windows.Forms.DataGridViewCheckBoxColumn Then
                        ' The SELECTED check-box column is the only data column left editable.
                        If col.DataPropertyName <> "SELECTED" Then
                            col.ReadOnly = True
                        End If
                    Else
                        col.ReadOnly = True
                    End If
                End If
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 種類用コンボボックスのデータ設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getDspPtnRow() As DataTable
        log(clsSysMst.logLevel.logDBG, "getDspPtnRow", "種類コンボボックス設定")
        ' Builds a two-column table with one row per pattern, for example (1, DispPtn_Str(1)).
        Dim dt As New DataTable
        Try
            dt.Columns.Add(CST_PTN_CD)
            dt.Columns.Add(CST_PTN_NM)
            ' Enum.GetValues returns the members in ascending value order, so the rows come out as
            ' 1, 2, 3.
            For Each enumptn As Enum_DspPtnRow In System.Enum.GetValues(GetType(Enum_DspPtnRow))
                Dim dr As DataRow = dt.NewRow
                ' Columns.Add(name) creates String columns, so the code is stored as text, for
                ' example "1".
                dr(0) = CInt(enumptn)
                dr(1) = DispPtn_Str(enumptn)
                dt.Rows.Add(dr)
            Next
        Catch ex As Exception
            Throw
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' 列の表示が無しの場合にVisible=Falseを設定する
    ''' </summary>
    ''' <param name="dgvc"></param>
    ''' <param name="bVisible"></param>
    ''' <remarks></remarks>
    Private Sub setVisibleFalse(ByVal dgvc As DataGridViewColumn, ByVal [bVisible] As Boolean)
        log(clsSysMst.logLevel.logDBG, "setVisibleFalse", "値がFalseの場合のみVisible=Falseを設定")

        Try
            ' A True argument does nothing, which leaves the designer's visibility in place.
            If [bVisible] = False Then
                dgvc.Visible = bVisible
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 患者検索画面遷移
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showPatient()
        ' The patient search gets this form's key and the patient box name. rcvData recognises the
        ' reply by that key.
        log(clsSysMst.logLevel.logDBG, "showPatient", "患者検索画面遷移 START")
        Dim frm As XSP.XSP010F010

        Try
            frm = New XSP.XSP010F010(CST_SHOW_XSP010F010_ID _
                                    , msk014BCP020F010.Name _
                                     , XSP010F010.Enum_XSP010F010_Prd.Normal)

            nextForm(frm)

        Catch ex As Exception
            Throw
        Finally
            frm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' データ表示処理
    ''' </summary>
    ''' <param name="srcDT"></param>
    ''' <param name="srcFlg">
    ''' true  : 実行処理 
    ''' false : 検索実行処理 
    ''' </param>
    ''' <remarks></remarks>
    Private Sub setGridData(Optional ByVal srcDT As DataTable = Nothing _
                      , Optional ByVal srcFlg As Boolean = True)
        ' With srcFlg True it validates the patient box and queries the database. With False it
        ' uses a copy of srcDT. Either way the result is merged into the current list, and the
        ' patient box is cleared.
        log(clsSysMst.logLevel.logDBG, "setGridData", "データ表示処理 START")
        Dim dt As DataTable
        Try
            Cursor = Cursors.WaitCursor
            dt = New DataTable

            If srcFlg = True Then

                ' Forces pending validation so the patient box text is final before ChkInput and
                ' GetData read it.
                ValidateChildren()      '検索前にロストフォーカスを呼び込む
                If Not ChkInput() Then  '入力チェックエラー
                    ' Leaving inside the Try still runs Finally, so the cursor is restored.
                    Exit Sub
                End If

                ' The else branch works on srcDT.Copy, so the caller's table, Schdt, is not the
                ' one merged into the grid or disposed by the Using below.
                dt = GetData()
            Else
                '検索実行処理以外はそのままデータテーブルをグリッドにセット
                dt = srcDT.Copy
            End If

            Using dt
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                    ' Merges into the table the grid currently shows. When that is empty or
                    ' Nothing, mergeDataTable returns the new table itself.
                    pdtData = CType(dgv025BCP020F010.DataSource, DataTable) 'データテーブル取得
                    pdtData = mergeDataTable(pdtData, dt) 'データテーブルマージ

                    dgv025BCP020F010.DataSource = pdtData
                    Call updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)
                    createCellStyles()
                    ' コントロールのスタイル設定
                    setControlStyle()

                Else

                    ' An empty result only shows E0010; the current list is left as it is.
                    showMsg("E0010")

                End If
            End Using

            '患者番号をクリアしてフォーカスを設定
            msk014BCP020F010.Text = String.Empty
            ' Cleared after every search, successful or not, so the next patient number can be
            ' typed directly.
            msk014BCP020F010.Select()


        Catch ex As Exception
            Throw
        Finally
            Cursor = Cursors.Default
            dt = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 対象データ取得SQL実行用関数(BCP020F010内からの検索)
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetData() As DataTable
        ' Two variants. With chk010BCP020F010 checked it filters by patient and item code only.
        ' Unchecked, it filters by patient and drops items whose DIV1 or DIV2 text flag is '1'.
        log(clsSysMst.logLevel.logDBG, "getData", "対象データ取得 START")
        Try
            Dim resultDT As New DataTable
            Using cDB As New clsDB(clsSysMst.ctlConfigData, False)
                If chk010BCP020F010.Checked = True Then
                    cDB.setSQLDa("SELECT @SELECTED AS SELECTED,    ROW_NUMBER() OVER (ORDER BY LTI_MNGITEMINFO.MNGITEM_CD,     LTI_MNGITEMINFO.SERIAL_NO DESC, LTI_MNGITEMINFO.PATIENT_NO) AS SORT_SEQ,    LTI_MNGITEMINFO.PATIENT_NO,     LTI_MNGITEMINFO.BYOREKI_NO,     XTI_BASICINFO.PATIENT_KNM,     XTI_BASICINFO.PATIENT_NM,     XTI_BASICINFO.GENDER_CD,     XTM_GENDER.GENDER_NM,     XTI_BASICINFO.BIRTH_DT,     LTI_MNGITEMINFO.MNGITEM_CD,     LTM_MNGITEM.MNGITEM_RNM,     LTM_MNGITEM.MNGITEM_NM,     LTM_MNGITEM.DIV1TEXT_FLG,     LTI_MNGITEMINFO.DIV1_CD,     LTM_MNGITEM.DIV1TITLE_RNM,     LTM_MNGITEM.DIV1TITLE,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_RNM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_RNM,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_NM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_NM,     LTM_MNGITEM.DIV2TEXT_FLG,     LTI_MNGITEMINFO.DIV2_CD,     LTM_MNGITEM.DIV2TITLE_RNM,     LTM_MNGITEM.DIV2TITLE,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_RNM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_RNM,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_NM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_NM,     LTI_MNGITEMINFO.DATE1,     LTI_MNGITEMINFO.DATE2,     LTI_MNGITEMINFO.FIRSTRECEIVING_DT,     LTI_MNGITEMINFO.LASTRECEIVING_DT,     LTI_MNGITEMINFO.RECIPIENT_CD,     STAFF_RCP.STAFF_NM AS RECIPIENT_NM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_RNM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_NM,     LTI_MNGITEMINFO.KEEPLCT_CD,     LTM_MNGITEMKEEPLCT.KEEPLCT_NM,     LTI_MNGITEMINFO.DOCTOR_CD,     STAFF_DOC.STAFF_NM AS DOCTOR_NM,     LTI_MNGITEMINFO.MNGITEMCMB1 AS MNGITEMCMB1_CD,     CMBNM1.CMBCNT_NM AS MNGITEMCMB1_NM,     LTI_MNGITEMINFO.MNGITEMCMB2 AS MNGITEMCMB2_CD,     CMBNM2.CMBCNT_NM AS MNGITEMCMB2_NM,     LTI_MNGITEMINFO.MNGITEMTEXT1,     LTI_MNGITEMINFO.MNGITEMTEXT2,     LTI_MNGITEMINFO.MNGITEMCHK1,     LTI_MNGITEMINFO.MNGITEMCHK2,     LTI_MNGITEMINFO.MNGITEMCHK3,     LTI_MNGITEMINFO.MNGITEMCHK4,     CASE     WHEN LTI_MNGITEMINFO.VOLUMEKEY IS NOT NULL THEN         '子'     WHEN EXISTS (                 SELECT                     *                 FROM                     LTI_MNGITEMINFO AS VOL_MNG                 WHERE                     (VOL_MNG.PATIENT_NO = LTI_MNGITEMINFO.PATIENT_NO AND                      VOL_MNG.MNGITEM_CD = LTI_MNGITEMINFO.MNGITEM_CD AND                      VOL_MNG.VOLUMEKEY = LTI_MNGITEMINFO.SERIAL_NO)                  ) THEN         '親'     ELSE         NULL     END AS VOLUMEKEY_NM,     LTI_MNGITEMINFO.REMARKS AS MNGITEM_REMARKS,     LTI_MNGITEMINFO.SERIAL_NO,     LTM_MNGITEM.COLOR_CD_R,     LTM_MNGITEM.COLOR_CD_G,     LTM_MNGITEM.COLOR_CD_B,     LTM_MNGITEMMNGSTATUS.COLOR_CD_R AS COLOR_CD_R_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_G AS COLOR_CD_G_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_B AS COLOR_CD_B_S FROM     LTI_MNGITEMINFO     LEFT JOIN     XTI_BASICINFO ON     LTI_MNGITEMINFO.PATIENT_NO = XTI_BASICINFO.PATIENT_NO     LEFT JOIN     LTM_MNGITEM ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD     LEFT JOIN     LTM_DIV1 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV1.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV1_CD = LTM_DIV1.DIV1_CD     LEFT JOIN     LTM_DIV2 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV2.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV2_CD = LTM_DIV2.DIV2_CD     LEFT JOIN     LTM_MNGITEMMNGSTATUS ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMMNGSTATUS.MNGITEM_CD AND     LTI_MNGITEMINFO.MNGSTATUS_CD = LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD     LEFT JOIN     LTM_MNGITEMKEEPLCT ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMKEEPLCT.MNGITEM_CD AND     LTI_MNGITEMINFO.KEEPLCT_CD = LTM_MNGITEMKEEPLCT.KEEPLCT_CD     LEFT JOIN     XTM_STAFF STAFF_DOC ON     LTI_MNGITEMINFO.DOCTOR_CD = STAFF_DOC.STAFF_CD     LEFT JOIN     XTM_STAFF STAFF_RCP ON     LTI_MNGITEMINFO.RECIPIENT_CD = STAFF_RCP.STAFF_CD     LEFT JOIN     XTM_GENDER ON     XTI_BASICINFO.GENDER_CD = XTM_GENDER.GENDER_CD     LEFT JOIN     LTM_LENDCMB CMBNM1 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM1.MNGITEM_CD AND     CMBNM1.DIV_CD = '1' AND     LTI_MNGITEMINFO.MNGITEMCMB1 = CMBNM1.CMB_CD     LEFT JOIN     LTM_LENDCMB CMBNM2 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM2.MNGITEM_CD AND     CMBNM2.DIV_CD = '2' AND     LTI_MNGITEMINFO.MNGITEMCMB2 = CMBNM2.CMB_CD WHERE ( LTI_MNGITEMINFO.PATIENT_NO = @PATIENT_NO )  AND ( LTI_MNGITEMINFO.MNGITEM_CD = @MNGITEM_CD )  ORDER  BY    LTI_MNGITEMINFO.MNGITEM_CD,    LTI_MNGITEMINFO.SERIAL_NO DESC,    LTI_MNGITEMINFO.PATIENT_NO", False)
                Else
                    cDB.setSQLDa("SELECT @SELECTED AS SELECTED,    ROW_NUMBER() OVER (ORDER BY LTI_MNGITEMINFO.MNGITEM_CD,     LTI_MNGITEMINFO.SERIAL_NO DESC, LTI_MNGITEMINFO.PATIENT_NO) AS SORT_SEQ,    LTI_MNGITEMINFO.PATIENT_NO,     LTI_MNGITEMINFO.BYOREKI_NO,     XTI_BASICINFO.PATIENT_KNM,     XTI_BASICINFO.PATIENT_NM,     XTI_BASICINFO.GENDER_CD,     XTM_GENDER.GENDER_NM,     XTI_BASICINFO.BIRTH_DT,     LTI_MNGITEMINFO.MNGITEM_CD,     LTM_MNGITEM.MNGITEM_RNM,     LTM_MNGITEM.MNGITEM_NM,     LTM_MNGITEM.DIV1TEXT_FLG,     LTI_MNGITEMINFO.DIV1_CD,     LTM_MNGITEM.DIV1TITLE_RNM,     LTM_MNGITEM.DIV1TITLE,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_RNM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_RNM,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_NM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_NM,     LTM_MNGITEM.DIV2TEXT_FLG,     LTI_MNGITEMINFO.DIV2_CD,     LTM_MNGITEM.DIV2TITLE_RNM,     LTM_MNGITEM.DIV2TITLE,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_RNM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_RNM,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_NM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_NM,     LTI_MNGITEMINFO.DATE1,     LTI_MNGITEMINFO.DATE2,     LTI_MNGITEMINFO.FIRSTRECEIVING_DT,     LTI_MNGITEMINFO.LASTRECEIVING_DT,     LTI_MNGITEMINFO.RECIPIENT_CD,     STAFF_RCP.STAFF_NM AS RECIPIENT_NM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_RNM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_NM,     LTI_MNGITEMINFO.KEEPLCT_CD,     LTM_MNGITEMKEEPLCT.KEEPLCT_NM,     LTI_MNGITEMINFO.DOCTOR_CD,     STAFF_DOC.STAFF_NM AS DOCTOR_NM,     LTI_MNGITEMINFO.MNGITEMCMB1 AS MNGITEMCMB1_CD,     CMBNM1.CMBCNT_NM AS MNGITEMCMB1_NM,     LTI_MNGITEMINFO.MNGITEMCMB2 AS MNGITEMCMB2_CD,     CMBNM2.CMBCNT_NM AS MNGITEMCMB2_NM,     LTI_MNGITEMINFO.MNGITEMTEXT1,     LTI_MNGITEMINFO.MNGITEMTEXT2,     LTI_MNGITEMINFO.MNGITEMCHK1,     LTI_MNGITEMINFO.MNGITEMCHK2,     LTI_MNGITEMINFO.MNGITEMCHK3,     LTI_MNGITEMINFO.MNGITEMCHK4,     CASE     WHEN LTI_MNGITEMINFO.VOLUMEKEY IS NOT NULL THEN         '子'     WHEN EXISTS (                 SELECT                     *                 FROM                     LTI_MNGITEMINFO AS VOL_MNG                 WHERE                     (VOL_MNG.PATIENT_NO = LTI_MNGITEMINFO.PATIENT_NO AND                      VOL_MNG.MNGITEM_CD = LTI_MNGITEMINFO.MNGITEM_CD AND                      VOL_MNG.VOLUMEKEY = LTI_MNGITEMINFO.SERIAL_NO)                  ) THEN         '親'     ELSE         NULL     END AS VOLUMEKEY_NM,     LTI_MNGITEMINFO.REMARKS AS MNGITEM_REMARKS,     LTI_MNGITEMINFO.SERIAL_NO,     LTM_MNGITEM.COLOR_CD_R,     LTM_MNGITEM.COLOR_CD_G,     LTM_MNGITEM.COLOR_CD_B,     LTM_MNGITEMMNGSTATUS.COLOR_CD_R AS COLOR_CD_R_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_G AS COLOR_CD_G_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_B AS COLOR_CD_B_S FROM     LTI_MNGITEMINFO     LEFT JOIN     XTI_BASICINFO ON     LTI_MNGITEMINFO.PATIENT_NO = XTI_BASICINFO.PATIENT_NO     LEFT JOIN     LTM_MNGITEM ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD     LEFT JOIN     LTM_DIV1 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV1.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV1_CD = LTM_DIV1.DIV1_CD     LEFT JOIN     LTM_DIV2 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV2.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV2_CD = LTM_DIV2.DIV2_CD     LEFT JOIN     LTM_MNGITEMMNGSTATUS ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMMNGSTATUS.MNGITEM_CD AND     LTI_MNGITEMINFO.MNGSTATUS_CD = LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD     LEFT JOIN     LTM_MNGITEMKEEPLCT ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMKEEPLCT.MNGITEM_CD AND     LTI_MNGITEMINFO.KEEPLCT_CD = LTM_MNGITEMKEEPLCT.KEEPLCT_CD     LEFT JOIN     XTM_STAFF STAFF_DOC ON     LTI_MNGITEMINFO.DOCTOR_CD = STAFF_DOC.STAFF_CD     LEFT JOIN     XTM_STAFF STAFF_RCP ON     LTI_MNGITEMINFO.RECIPIENT_CD = STAFF_RCP.STAFF_CD     LEFT JOIN     XTM_GENDER ON     XTI_BASICINFO.GENDER_CD = XTM_GENDER.GENDER_CD     LEFT JOIN     LTM_LENDCMB CMBNM1 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM1.MNGITEM_CD AND     CMBNM1.DIV_CD = '1' AND     LTI_MNGITEMINFO.MNGITEMCMB1 = CMBNM1.CMB_CD     LEFT JOIN     LTM_LENDCMB CMBNM2 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM2.MNGITEM_CD AND     CMBNM2.DIV_CD = '2' AND     LTI_MNGITEMINFO.MNGITEMCMB2 = CMBNM2.CMB_CD WHERE ( LTI_MNGITEMINFO.PATIENT_NO = @PATIENT_NO )  AND  (     LTM_MNGITEM.DIV1TEXT_FLG <> '1' AND    LTM_MNGITEM.DIV2TEXT_FLG <> '1'    )  ORDER  BY    LTI_MNGITEMINFO.MNGITEM_CD,    LTI_MNGITEMINFO.SERIAL_NO DESC,    LTI_MNGITEMINFO.PATIENT_NO", False)
                End If
                ' All three parameters are declared and set in both variants, including
                ' @MNGITEM_CD when the SQL does not use it.
                cDB.setParamDa("@SELECTED", clsDB.Enum_dbType.INTEGER)
                cDB.setParamDa("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                cDB.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                ' @SELECTED is a constant, so every fetched row arrives already checked.
                cDB.setValDa("@SELECTED", CStr(clsConst.Enum_CheckBox_Flg.Checked))
                cDB.setValDa("@MNGITEM_CD", cmb011BCP020F010.Text)
                cDB.setValDa("@PATIENT_NO", msk014BCP020F010.Text)
                cDB.execQueryDa(resultDT)
            End Using

            Return resultDT

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 対象データ取得SQL実行用関数(他画面からの遷移時の検索)
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetData_Else(ByVal strSql As String, _
                                  Optional ByVal lstParam As List(Of DictionaryEntry) = Nothing) As DataTable
        ' Runs caller-supplied SQL. @SELECTED is always bound, and each extra entry becomes a
        ' STRING parameter named by its key.
        log(clsSysMst.logLevel.logDBG, "GetData_Else", "対象データ取得( BCP020F010以外からの遷移) START")
        Dim resultDT As DataTable = Nothing
        Try
            resultDT = New DataTable
            Using cDB As New clsDB(clsSysMst.ctlConfigData, False)
                cDB.setSQLDa(strSql, False)
                cDB.setParamDa("@SELECTED", clsDB.Enum_dbType.INTEGER)
                cDB.setValDa("@SELECTED", CStr(clsConst.Enum_CheckBox_Flg.Checked))
                '起動パラメータの値をパラメータとして設定
                If Not lstParam Is Nothing Then
                    ' Keys must match the placeholders in strSql, for example @PATIENT_NO0 and
                    ' @MNGITEM_CD0 from Shown.
                    For Each prm As DictionaryEntry In lstParam
                        cDB.setParamDa(CStr(prm.Key), clsDB.Enum_dbType.STRING)
                        cDB.setValDa(CStr(prm.Key), CStr(prm.Value))
                    Next
                End If
                cDB.execQueryDa(resultDT)
            End Using
            Return resultDT

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' データテーブルを重複分を除きマージする関数
    ''' </summary>
    ''' <param name="dtTo"></param>
    ''' <param name="dtFrom"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mergeDataTable(ByVal dtTo As DataTable _
                                    , ByVal dtFrom As DataTable) As DataTable

        log(clsSysMst.logLevel.logDBG, "mergeDataTable", "データテーブルを重複分を除きマージ START")

        Dim cCom As clsCom = Nothing
        Dim dtTMP As DataTable = Nothing
        Dim flg As Boolean = False
        Dim where As String = Nothing
        Dim dr As DataRow = Nothing

        Try

            ' Adds rows of dtFrom not already in dtTo, keyed by patient number, item code and
            ' serial number, and returns a new table with the added rows on top.
            cCom = New clsCom

            'マージ元のデータテーブルがない場合は何もしない
            If dtFrom Is Nothing Then
                ' Nothing to merge: the existing table is returned unchanged.
                Return dtTo
            End If

            'マージ先のデータがない場合、マージ元をセットする
            If dtTo Is Nothing _
                OrElse dtTo.Rows.Count = 0 _
                Then
                ' An empty target is not copied; dtFrom itself is returned, with no duplicate
                ' check within it.
                Return dtFrom
            End If

            ' The work is done on a copy, so dtTo is returned untouched when nothing is added.
            dtTMP = dtTo.Copy()

            'マージ確認
            For Each r As DataRow In dtFrom.Rows

                'whereの設定
                where = String.Format("({0} = '{1}') AND ({2} = '{3}') AND ({4} = '{5}')" _
                                      , "PATIENT_NO", cCom.getDtItmValue(r("PATIENT_NO").ToString()) _
                                      , "MNGITEM_CD", cCom.getDtItmValue(r("MNGITEM_CD").ToString()) _
                                      , "SERIAL_NO", cCom.getDtItmValue(r("SERIAL_NO").ToString()))

                'データが無ければ追加する(先頭に追加する)
                If where Is Nothing _
                    OrElse dtTo.Select(where).Length = 0 Then

                    ' The lookup is made against dtTo, the table as it stood before this merge, so
                    ' it only compares with rows that were already shown.
                    dr = dtTMP.NewRow()
                    dr.ItemArray = r.ItemArray
                    ' Each new row goes to index 0, so new rows come out in reverse. New rows A,
                    ' B, C over existing X give C, B, A, X.
                    dtTMP.Rows.InsertAt(dr, 0)
                    flg = True

                End If

            Next

            '追加行がなかったら除外件数の表示
            If flg = False _
                AndAlso dtFrom.Rows.Count > 0 Then

                ' When every incoming row was already listed, E0012 is shown and the original
                ' table is returned.
                showMsg("E0012", "追加", Nothing)
                Return dtTo

            End If

            '一覧に設定するマージ後のデータテーブルを返却
            Return dtTMP

        Catch ex As Exception
            Throw
        Finally
            dtTMP = Nothing
            dr = Nothing
            cCom = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 指定のレコードが存在するか
    ''' </summary>
    ''' <param name="row">対象のデータロウ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkDBlDataTable(ByVal row As DataRow) As Boolean

        ' Returns True when the row's key is not yet in pdtData, or when there is no pdtData at
        ' all, and False when a match exists.
        log(clsSysMst.logLevel.logDBG, "chkDBlDataTable", "データテーブル重複チェック")

        Try
            If pdtData Is Nothing Then Return True
            If pdtData.Select(getWhereMngItemInfo(row("PATIENT_NO").ToString() _
                                                  , row("MNGITEM_CD").ToString() _
                                                  , row("SERIAL_NO").ToString())).Length > 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 管理物情報データテーブルのwhere文を作成する
    ''' </summary>
    ''' <param name="strPatient_No"></param>
    ''' <param name="strMngItem_Cd"></param>
    ''' <param name="strSerial_No"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getWhereMngItemInfo(ByVal strPatient_No As String _
                                         , ByVal strMngItem_Cd As String _
                                         , ByVal strSerial_No As String) As String

        log(clsSysMst.logLevel.logDBG, "getWhereMngItemInfo", "管理物情報データテーブルWhere文作成")

        Dim strWhere As String

        Try

            strWhere = ""
            ' Builds a DataTable.Select filter. Patient number and item code are quoted strings;
            ' SERIAL_NO is left unquoted so it compares as a number.
            strWhere = "PATIENT_NO = '" & cliCom.getDtItmValue(strPatient_No) & "'" _
                     & " AND MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'" _
                     & " AND SERIAL_NO = " & strSerial_No

            Return strWhere

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 選択済件数更新処理
    ''' </summary>
    ''' <param name="strColumnName">選択列名</param>
    ''' <param name="dgv">対象となるグリッド</param>
    ''' <param name="lblCount">選択済件数を示すlabel</param>
    ''' <param name="lblTotalCount">グリッドのデータ件数を示すlabel</param>
    ''' <remarks></remarks>
    Private Sub updDisplayCount(ByVal strColumnName As String _
                                , ByVal dgv As DataGridView _
                                , ByVal lblCount As Label _
                                , ByVal lblTotalCount As Label)

        ' Recounts the checked rows into Select_Cnt, then writes that count and the total row
        ' count to the two labels.
        log(clsSysMst.logLevel.logDBG, "updDisplayCount", "選択済件数と全体件数を更新 START")

        Try
            If Not dgv.Rows Is Nothing Then
                Select_Cnt = 0
                '選択数のカウント
                For Each dgvr As DataGridViewRow In dgv.Rows
                    ' The comparison with the Checked value relies on late binding under Option
                    ' Strict Off; any other cell value is not counted.
                    If dgvr.Cells(strColumnName).Value = _
                       clsConst.Enum_CheckBox_Flg.Checked Then
                        Select_Cnt += 1
                    End If
                Next

                ' The format adds thousands separators, for example 1234 becomes "1,234" and 0
                ' stays "0".
                lblCount.Text = Format(Select_Cnt, "#,##0")
                lblTotalCount.Text = Format(dgv.Rows.Count, "#,##0")

            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データグリットビュータグプロパティより表示列の指定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetdgvCol()
        ' Binds pdtData to the grid, disables the item combo and refreshes the counts.
        log(clsSysMst.logLevel.logDBG, "SetdgvCol", "一覧表示項目設定 START")
        Dim fldGrpNo() As Boolean = Nothing
        Dim defEdit As clsConst.Enum_LendUnit

        Try
            '一覧の表示
            dgv025BCP020F010.DataSource = pdtData

            defEdit = clsConst.Enum_LendUnit.pat

            cmb011BCP020F010.Enabled = False

            '選択数
            updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 入力チェック(検索対象)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkInput() As Boolean

        ' The only search condition checked is a non-empty patient box. A failure is added to the
        ' error list and shown by nextErrForm.
        log(clsSysMst.logLevel.logDBG, "ChkInput", "検索入力チェック START")

        Try
            With msk014BCP020F010
                '1）　未入力チェック
                If String.IsNullOrEmpty(.Text) Then
                    addErrList("E0001", .Name, btn013BCP020F010.Text)
                End If
            End With

            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' 未選択データテーブル行削除
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DelUnSelectRow(ByVal dt As DataTable) As DataTable

        log(clsSysMst.logLevel.logDBG, "delUnSelectRow", "未選択データテーブル行削除 START")
        Try
            If Not dt Is Nothing Then
                ' Accepting changes first turns added rows into unchanged ones, so Delete marks
                ' them rather than removing them mid-loop. The final AcceptChanges then removes
                ' them all.
                dt.AcceptChanges()
                ' The loop runs backwards so the indexes still to be visited stay valid.
                For intCnt As Integer = dt.Rows.Count - 1 To 0 Step -1
                    ' SELECTED is converted through its string form. Only rows equal to
                    ' Non_Checked are deleted; any other value keeps the row.
                    If CType(dt.Rows(intCnt)("SELECTED").ToString(), Integer) = clsConst.Enum_CheckBox_Flg.Non_Checked Then
                        dt.Rows(intCnt).Delete()
                    End If
                Next
            End If
            dt.AcceptChanges()

            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' グリッドの件数をチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function chkGridCnt() As Boolean
        log(clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod().Name, "件数判定 START")
        Try
            With dgv025BCP020F010
                ' Returns False for an unbound grid or an empty table, and otherwise relies on
                ' Select_Cnt.
                If .DataSource Is Nothing Then Return False
                Dim dt As DataTable = CType(.DataSource, DataTable)

                If dt.Rows Is Nothing OrElse dt.Rows.Count = 0 Then Return False
                ' Select_Cnt is the count from the last updDisplayCount, not a fresh count.
                If Select_Cnt > 0 Then Return True

                dt = Nothing
                Return False
            End With
        Catch ex As Exception
            Throw
        End Try


    End Function

    ''' <summary>
    ''' 一覧セルスタイル作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub createCellStyles()

        ' Each row's background takes the item master colour; the status-name text takes the
        ' status master colour. Missing colour parts count as 0, so a row with R = 255 and NULL G
        ' and B gets red.
        log(clsSysMst.logLevel.logDBG, "createCellStyles", "セルスタイル作成")

        Dim r, g, b As Integer
        Dim dr As DataRow = Nothing

        Try

            With dgv025BCP020F010

                For i As Integer = 0 To .Rows.Count - 1

                    ' The cast requires the grid to be bound to a DataTable or DataView, so that
                    ' each row's bound item is a DataRowView.
                    dr = CType(.Rows(i).DataBoundItem, DataRowView).Row

                    'マスタの一覧表示色
                    r = 0
                    g = 0
                    b = 0

                    '色的には選択されている色をそのまま表示
                    'RGBを個々に取得
                    With dr
                        If Not .Item("COLOR_CD_R") Is DBNull.Value Then
                            r = CInt(.Item("COLOR_CD_R"))
                        End If
                        If Not .Item("COLOR_CD_G") Is DBNull.Value Then
                            g = CInt(.Item("COLOR_CD_G"))
                        End If
                        If Not .Item("COLOR_CD_B") Is DBNull.Value Then
                            b = CInt(.Item("COLOR_CD_B"))
                        End If
                    End With

                    ' RGB packs the parts as r + g × 256 + b × 65536, the Win32 layout that
                    ' FromWin32 reads back.
                    .Rows(i).DefaultCellStyle.BackColor = Drawing.ColorTranslator.FromWin32(RGB(r, g, b))
                    ' The selection colour matches the background, so a selected row keeps its
                    ' item colour.
                    .Rows(i).DefaultCellStyle.SelectionBackColor = Drawing.ColorTranslator.FromWin32(RGB(r, g, b))

                    'マスタの管理状況表示色
                    r = 0
                    g = 0
                    b = 0

                    With dr
                        If Not .Item("COLOR_CD_R_S") Is DBNull.Value Then
                            r = CInt(.Item("COLOR_CD_R_S"))
                        End If
                        If Not .Item("COLOR_CD_G_S") Is DBNull.Value Then
                            g = CInt(.Item("COLOR_CD_G_S"))
                        End If
                        If Not .Item("COLOR_CD_B_S") Is DBNull.Value Then
                            b = CInt(.Item("COLOR_CD_B_S"))
                        End If
                    End With

                    ' Text and selection text use the same status colour, so the status stays
                    ' readable on selected rows.
                    .Rows(i).Cells(COL_MNGSTATUS_NM).Style.ForeColor = Drawing.ColorTranslator.FromWin32(RGB(r, g, b))
                    .Rows(i).Cells(COL_MNGSTATUS_NM).Style.SelectionForeColor = Drawing.ColorTranslator.FromWin32(RGB(r, g, b))

                Next

            End With

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 初期データ表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setInitGridData()

        log(clsSysMst.logLevel.logDBG, "setInitGridData", "初期データ表示処理 START")

        Dim dt As DataTable = Nothing
        Try
            Using cDB As New clsDB(clsSysMst.ctlConfigData, False)
                With cDB
                    .setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    .setParamDa("@SELECTED", clsDB.Enum_dbType.INTEGER)
                    .setParamDa("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    .setValDa("@SELECTED", CStr(clsConst.Enum_CheckBox_Flg.Checked))
                    .setValDa("@MNGITEM_CD", 1)
                End With
            End Using
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                pdtData = dt
                dgv025BCP020F010.DataSource = dt
                cmb011BCP020F010.Enabled = False
                updDisplayCount(COL_SELECTED, dgv025BCP020F010, lbl021BCP020F010, lbl023BCP020F010)
            Else
                showMsg("I0001")
            End If

        Catch ex As Exception
            Throw
        Finally
            dt = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' コントロールのスタイルを変更(ボタン活性非活性等)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setControlStyle()

        ' Sets which controls the user can work with, based on the current state.
        log(clsSysMst.logLevel.logDBG, "setControlStyle", "コントロールのスタイルを変更")

        Try
            ' The item combo is usable only while the item filter check box is checked.
            If chk010BCP020F010.Checked Then              '管理物
                cmb011BCP020F010.Enabled = True
            Else
                cmb011BCP020F010.Enabled = False
            End If

            '全選択、全解除、選択外クリア、並べ替え、全クリアボタンの属性を一覧の件数で変更
            If Not dgv025BCP020F010.Rows Is Nothing AndAlso dgv025BCP020F010.Rows.Count > 0 Then
                btn016BCP020F010.Enabled = True  '全選択ボタン
                btn017BCP020F010.Enabled = True  '全解除ボタン
                btn018BCP020F010.Enabled = True  '並べ替えボタン
                btn019BCP020F010.Enabled = True  '選択外クリアボタン
                btn020BCP020F010.Enabled = True  '全クリアボタン
            Else
                btn016BCP020F010.Enabled = False '全選択ボタン
                btn017BCP020F010.Enabled = False '全解除ボタン
                btn018BCP020F010.Enabled = False '並べ替えボタン 
                btn019BCP020F010.Enabled = False '選択外クリアボタン
                btn020BCP020F010.Enabled = False '全クリアボタン
            End If


        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' ソート文字列付加
    ''' </summary>
    ''' <param name="strSort"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSortOrder(ByVal strSort As String) As String

        ' Converts a comma-separated sort string into code-based sort keys and appends a fixed
        ' tail. For example, "DIV1_RNM DESC,PATIENT_NM" becomes "DIV1_CD DESC, PATIENT_NM,
        ' MNGITEM_CD,SERIAL_NO DESC ,PATIENT_NO".
        log(clsSysMst.logLevel.logDBG, "GetSortOrder", "ソート文字列付加")

        Dim Ret As String
        Dim orderSplit() As String
        Dim Flg As Boolean
        Dim i As Integer
        Dim x As Integer

        Try
            Ret = ""
            orderSplit = strSort.Split(","c)

            For i = 0 To orderSplit.Length - 1
                Flg = False
                For x = 0 To SortBefore.Length - 1
                    ' The comparison ignores " DESC", so both directions match; the replacement
                    ' keeps the direction suffix. Parts with leading spaces do not match and are
                    ' passed through unchanged.
                    If SortBefore(x) = orderSplit(i).Replace(" DESC", "") Then
                        Ret &= orderSplit(i).Replace(SortBefore(x), SortAfter(x)) & ", "
                        Flg = True
                        Exit For
                    End If
                Next
                If Not Flg Then Ret &= orderSplit(i) & ", "
            Next

            ' The fixed tail repeats the query's own order, so rows that tie on the chosen keys
            ' keep their original order.
            Return Ret & "MNGITEM_CD,SERIAL_NO DESC ,PATIENT_NO"

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' DataRowsをDataTableに変換
    ''' </summary>
    ''' <param name="dtFrom"></param>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getTableFromRows(ByVal dtFrom As DataTable, ByVal row() As DataRow) As DataTable

        ' Copies the schema of dtFrom and imports the given rows into the copy. ImportRow keeps
        ' each row's values and row state.
        log(clsSysMst.logLevel.logDBG, "getTableFromRows", "DataRowsをDataTableに変換")

        Dim dtRet As DataTable
        Try
            If dtFrom Is Nothing Then
                Return Nothing
            End If

            dtRet = dtFrom.Clone()
            For Each dr As DataRow In row
                dtRet.ImportRow(dr)
            Next

            Return dtRet

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "オーバーライドメソッド"

    ''' <summary>
    ''' Enterキー押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function EnterProc() As Boolean

        ' Enter in the patient box runs the search and reports the key as handled; anywhere else
        ' it falls through to the base form.
        log(clsSysMst.logLevel.logDBG, "EnterProc", "Enterキー押下処理 START")

        Try

            'フォーカス項目によって処理を振り分ける
            If Me.ActiveControl.Equals(msk014BCP020F010) Then
                log(clsSysMst.logLevel.logNML, "EnterProc", "Enterキー押下")
                '一覧の表示
                setGridData()
                ' Returning True here skips the base handling of Enter.
                Return True
            End If

        Catch ex As Exception
            Throw
        End Try

        Return MyBase.EnterProc()

    End Function

    ''' <summary>
    ''' F1キー押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F1KeyProc() As Boolean

        ' F1 always opens the patient search, wherever the focus is.
        log(clsSysMst.logLevel.logNML, "F1KeyProc", "Ｆ１キー押下処理 START")

        Try
            '患者検索画面遷移
            Call showPatient()
            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 子画面処理後の処理
    ''' </summary>
    ''' <param name="ret"></param>
    ''' <param name="de"></param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        ' Dispatches on the key of the child screen that returned. Cancel results are ignored,
        ' except that the sort case still moves focus.
        log(clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理 START")
        Dim strPatient_No As String
        Try
            Select Case de.Key.ToString()

                Case CST_SHOW_XSP010F010_ID    '患者検索

                    If ret = Enum_FormReturn.OK Then
                        ' de.Value is read late-bound under Option Strict Off; on OK the patient's
                        ' rows are searched and merged at once.
                        strPatient_No = de.Value.PATIENT_NO
                        '対象データTextBox設定
                        msk014BCP020F010.Text = strPatient_No
                        'データグリッドにデータ取得データをセット
                        setGridData()
                    End If
                ' The detailed search's rows are taken from Schdt, copied inside setGridData, and
                ' merged without validating the patient box.
                Case CST_SHOW_BCP020F020_ID    '詳細検索

                    If ret = Enum_FormReturn.OK Then
                        '詳細検索結果
                        setGridData(Schdt, False)
                    End If

                Case CST_SHOW_XSP020F010_ID    '一覧項目並べ替え

                    If ret = Enum_FormReturn.OK _
                        AndAlso Not dgv025BCP020F010.DataSource Is Nothing Then

                        '一覧のソート状態を設定
                        Dim dt As DataTable = DirectCast(dgv025BCP020F010.DataSource, DataTable)
                        ' The grid shows the table through its DefaultView, so setting the view's
                        ' Sort reorders the grid. The colours are then reapplied.
                        dt.DefaultView.Sort = Me.GetSortOrder(de.Value.ToString())
                        createCellStyles()

                    End If

                    '並替実行時は先頭にスクロールする為、患者番号へフォーカスをセットする。
                    msk014BCP020F010.Focus()
                    ' Focus moves to the patient box with the caret at the start, so the list
                    ' returns to its top after a sort.
                    msk014BCP020F010.Select(0, 0)

                Case Else

            End Select

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try

    End Sub

#End Region

End Class

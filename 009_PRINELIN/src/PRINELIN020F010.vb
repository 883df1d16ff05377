' Drives a list screen built on PRINELIN000F010 that shows records in grid dgv035 and lets the
' user pick a sort grouping and a column layout. Load builds the helper objects, claims a start
' status with setStartStatus(True), reads the managed item and status masters, and styles the
' grid. Shown restores the last-used control values, then applies visibility, columns, styles and
' sort criteria, and calls getUrgedBackFromSearch when a search number was given. FormClosing
' saves those values and releases the start status only if each step was reached, hands control
' back to the owner, and disposes the data tables. The flags pMngItmNone, pbExclusive and
' pbLoadLastValue carry state from Load and Shown into Shown and FormClosing.
Imports XSP.clsCom
Imports System.Data.SqlClient

Partial Public Class PRINELIN020F010
    Inherits PRINELIN000F010

    ' (Designer で宣言済み) Friend WithEvents rdo016PRINELIN020F010 As System.Windows.Forms.RadioButton
    ' (Designer で宣言済み) Friend WithEvents c01035PRINELIN020F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c02035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c05035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c06035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c20035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c21035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c03035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c04035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c22035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c07035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c08035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c09035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c10035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c11035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c12035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c13035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c14035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c15035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c17035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c18035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ' (Designer で宣言済み) Friend WithEvents c19035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " 定数定義 "

#End Region

#Region " 変数定義 "

    ''' <summary>
    ''' Set by Load when the managed item master returns no rows. Load then returns early, skipping
    ''' grid styling and column setup, and Shown reads this flag to show message E0009 and close the
    ''' form. FormClosing resets it to False by assigning Nothing.
    ''' </summary>
    Dim pMngItmNone As Boolean = False              'メニューから開いた場合の管理物有無チェックフラグ

    ''' <summary>
    ''' Names of the controls whose values LoadLastValue restores in Shown and SaveLastValue writes
    ''' back in FormClosing. These are strings, so they must match the control names exactly.
    ''' </summary>
    Dim LastValueCtl() As String = _
           {"chk005PRINELIN020F010", "nud006PRINELIN020F010", "chk007PRINELIN020F010", "rdo013PRINELIN020F010", _
            "rdo014PRINELIN020F010", "rdo016PRINELIN020F010", "rdo022PRINELIN020F010", "rdo023PRINELIN020F010", _
            "rdo024PRINELIN020F010", "rdo025PRINELIN020F010", "rdo042PRINELIN020F010", "rdo043PRINELIN020F010", _
            "rdo049PRINELIN020F010", "rdo050PRINELIN020F010", "rdo053PRINELIN020F010", "rdo054PRINELIN020F010", _
            "rdo058PRINELIN020F010", "rdo059PRINELIN020F010"}

    ''' <summary>
    ''' Paired by position with SortAfter: entry i here and entry i there name the same field, for
    ''' example DIV1_RNM and DIV1_CD at index 1. Keep both arrays the same length and in the same
    ''' order.
    ''' </summary>
    Dim SortBefore() As String = {"BORROWER_NM", _
                                  "DIV1_RNM", _
                                  "DIV2_RNM", _
                                  "LCT_NM", _
                                  "LENDAIM_RNM", _
                                  "MNGITEM_RNM", _
                                  "MNGSTATUS_RNM", _
                                  "STAFFDIV_RNM"}

    ''' <summary>
    ''' Code-column counterparts of SortBefore, in the same order. For example, index 7 pairs
    ''' STAFFDIV_RNM with STAFFDIV_CD.
    ''' </summary>
    Dim SortAfter() As String = {"BORROWER_CD", _
                                  "DIV1_CD", _
                                  "DIV2_CD", _
                                  "LCT_CD", _
                                  "LENDAIM_CD", _
                                  "MNGITEM_CD", _
                                  "MNGSTATUS_CD", _
                                  "STAFFDIV_CD"}


    'フォームグリッドスタイル
    Dim csSelected(2) As DataGridViewCellStyle

    '変数
    ' (Designer で宣言済み) Dim datHenkyakuUpd As DateTime = Nothing                'オープン時返却予定日
#If DEBUG Then
    ''' <summary>
    ''' Zero means the form was opened without a search number, as from the menu. A positive value
    ''' comes from the second constructor and changes three things. Load tells the owner to cancel
    ''' if the start check fails, Shown calls getUrgedBackFromSearch, and FormClosing calls the
    ''' owner's backForm(False).
    ''' </summary>
    Dim piSearch_No As Integer = 0                             '受付No
#Else
    Dim piSearch_No As Integer = 0                             '受付No
#End If
    Dim pbByoreki_No As Boolean = False                        '表示切替済フラグ（狂犬病Noコントロール反映切替）
    Dim pbDiv1 As Boolean = False                              '表示切替済フラグ（借用者部門コントロール反映切替）
    Dim pbDiv2 As Boolean = False                              '表示切替済フラグ（借用者群コントロール反映切替）
    Dim pbDate1 As Boolean = False                             '表示切替済フラグ（返却予定日コントロール反映切替）
    Dim pbDate2 As Boolean = False                             '表示切替済フラグ（貸出日コントロール反映切替）

    Dim DisplayChangeCtl() As String = {"c22035PRINELIN020F010"}

    ''' <summary>
    ''' Becomes True only after setStartStatus(True) succeeds. FormClosing calls delStartStatus only
    ''' when this is True, so a form whose start check failed does not release a status it never
    ''' claimed.
    ''' </summary>
    Dim pbExclusive As Boolean = False                         '起動排他済フラグ
    ''' <summary>
    ''' Becomes True only after LoadLastValue has run in Shown. If the form closes before that
    ''' point, for example after a Load failure or an empty master, FormClosing skips SaveLastValue.
    ''' </summary>
    Dim pbLoadLastValue As Boolean = False                     '前回値書出済フラグ

    'グリッドスタイル定数
#If DEBUG Then
    Dim CR_DEFAULTFORECOLOR As Color = SystemColors.ControlText        '初期化文字色
    Dim CR_DISABLEFORECOLOR As Color = SystemColors.ControlDark        'セルディセーブル文字色
    Dim CR_CHKDISABLEDFORECOLOR As Color = Color.DarkGray              '選択制限用チェックボックスセル初期化文字色
    Dim CR_DEFAULTBACKCOLOR As Color = SystemColors.Control            '初期化背景色
    Dim CR_UPDATEDBACKCOLOR As Color = Color.Blue                      '更新後背景色
    Dim CR_UPDATEERRORBACKCOLOR As Color = Color.Red                   '更新時エラー背景色
    Dim CR_TRANSPARENTBACKCOLOR As Color = XCM.clsConst.CST_AICON_COLOR     '透過色指定色   ※テーブルアダプタのコマンドに渡す
#Else
    Dim CR_DEFAULTFORECOLOR As Color = SystemColors.ControlText        '初期化文字色
    Dim CR_DISABLEFORECOLOR As Color = SystemColors.ControlDark        'セルディセーブル文字色
    Dim CR_CHKDISABLEDFORECOLOR As Color = Color.DarkGray              '選択制限用チェックボックスセル初期化文字色
    Dim CR_DEFAULTBACKCOLOR As Color = SystemColors.Control            '初期化背景色
    Dim CR_UPDATEDBACKCOLOR As Color = Color.Blue                      '更新後背景色
    Dim CR_UPDATEERRORBACKCOLOR As Color = Color.Red                   '更新時エラー背景色
    Dim CR_TRANSPARENTBACKCOLOR As Color = XCM.clsConst.CST_AICON_COLOR '透過色指定色   ※テーブルアダプタのコマンドに渡す
#End If
    ''' <summary>
    ''' The date bounds are strings in the yyyy/MM/dd form, the same pattern Load uses when it fills
    ''' the end date of dte037.
    ''' </summary>
    Dim DT_MINDATE As String = "1900/01/01"
    Dim DT_MAXDATE As String = "2087/12/31"
    Dim DT_EMPTYDATE As String = Nothing

    '画面間連携用変数
    Dim cliPRINELIN010F020 As clsPRINELIN010F020
    ''' <summary>
    ''' Disposed in FormClosing only if it was set, then cleared in the Finally block.
    ''' </summary>
    Dim frmPRINELIN010F020 As PRINELIN010F020

#End Region

#Region " コンストラクタ "
    ''' <summary>
    ''' Opens with piSearch_No = 0, so no owner hand-back, cancel or search retrieval takes place.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        piSearch_No = 0
    End Sub

    ''' <summary>
    ''' Any value above zero switches on the owner hand-back paths. A value of zero or below behaves
    ''' the same as the parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal iSearch_No As Integer)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        piSearch_No = iSearch_No
    End Sub
#End Region

#Region " コントロール メソッド "

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' <para>作成情報：2012/05/18</para>
    ''' <para>更新情報：</para>
    ''' </remarks>
    Private Sub frmPRINELIN020F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Load runs before Shown. Every early exit here leaves pbExclusive or the master-data
        ' fields in a state that Shown and FormClosing check later.
        log(XCM.clsSysMst.logLevel.logNML, "frmPRINELIN020F010_Load", "フォームを開くイベント")

        Dim OBJ_GridStyle As XSP.clsGridStyle = Nothing
        Try
            ' The tracking lists are created fresh at the start of each load, before anything that
            ' can fail. FormClosing sets them back to Nothing.
            csMngStatusIndex = New ArrayList
            csMngStatus = New ArrayList

            'ヘッダー関連
            csRowIndex = New ArrayList
            csRowEnabled = New ArrayList()
            csRowDisabled = New ArrayList()

            ' The helper objects are created before the start check so that the check and the
            ' master reads below can use them. FormClosing clears every one of them in its Finally
            ' block.
            OBJ_GridStyle = New XSP.clsGridStyle
            Me.cliCom = New XSP.clsCom
            cliMngItem = New XSP.clsLTM_MNGITEM
            cliMngItemMngStatus = New XSP.clsLTM_MNGITEMMNGSTATUS
            Me.cliBmp = New XCM.clsBmp

            ' The hand-off object for PRINELIN010F020 is created before the start check, so FormClosing
            ' always has one to release.
            cliPRINELIN010F020 = New clsPRINELIN010F020

            'グリッドソートを生成
            cliGridSort = New XSP.clsGridSort()

            'ボタンのイメージセット
            btn045PRINELIN020F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.SEARCH)          '検索
            btn046PRINELIN020F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.Option)          'オプション
            btn044PRINELIN020F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.PRINT)           '印刷

            '専用変数の初期化
            If setStartStatus(True) = False Then
                ' The start check failed, so pbExclusive stays False. When a search number was
                ' given, Owner is cast to XCM.frmBase and told to cancel, so the owner must be an
                ' XCM.frmBase in that case.
                If piSearch_No > 0 Then
                    CType(Owner, XCM.frmBase).setCancelFlg(True)
                End If
                Call closeForm()
                Exit Sub
            End If
            ' Recorded only after a successful start check. FormClosing uses it to decide whether
            ' to call delStartStatus.
            pbExclusive = True

            '管理物マスタ存在チェック
            pdtMngItem = cliMngItem.getMngItemList()
            ' With an empty master, Load only sets the flag and returns: grid style, the default
            ' date, visibility and column setup are all skipped. Closing is left to Shown, which
            ' shows the message first.
            If pdtMngItem.Rows.Count <= 0 Then
                pMngItmNone = True
                Exit Sub
            End If
            '管理物状況マスタデータのグローバル変数取得
            pdtMngStatus = cliMngItemMngStatus.getMngItemMngStatusAllList()

            ' The height is set before setGridStyle, and set again once the visibility, column and
            ' count updates below have run.
            OBJ_GridStyle.setGridHeight(Me.dgv035PRINELIN020F010)        'ｸﾞﾘｯﾄﾞの高さを設定
            Call setGridStyle(Me.dgv035PRINELIN020F010)                  'グリッドスタイルセット

            '-----------------------------------------------------------------------
            '初期表示時に、入力項目初期値設定
            '-----------------------------------------------------------------------
            Me.dte037PRINELIN020F010.DateValue = Now.ToString("yyyy/MM/dd")  '日付範囲終了日

            'コントロールの表示制御
            Call setVisibleSearchItem()

            '検索項目テーブルの項目をデータグリッドカラムのUnVisibleプロパティに設定
            Call setUnVisibleColumns()

            '一覧件数の更新
            Call updDisplayCount()

            ' This second call runs after setVisibleSearchItem, setUnVisibleColumns and
            ' updDisplayCount, so the height is applied to the grid as those calls left it.
            OBJ_GridStyle.setGridHeight(Me.dgv035PRINELIN020F010)        'ｸﾞﾘｯﾄﾞの高さを設定

        Catch ex As Exception
            ' Unlike the failed-start path, which checks piSearch_No, this path tells the owner to
            ' cancel whenever any owner exists. The form then closes either way.
            Call ErrorProc(ex, True)
            '理由：呼び元が存在しない場合（直接起動）およびメニュー画面から起動可の
            '      呼び元（メニュー画面）はキャンセルフラグは不要のため処理を回避
            If Not Me.Owner Is Nothing Then
                CType(Owner, XCM.frmBase).setCancelFlg(True)
            End If
            Call closeForm()
            Exit Sub
        Finally
            ' The style helper is needed only during Load. The Finally releases it on every path,
            ' including the early Exit Sub branches.
            OBJ_GridStyle = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' フォームShownイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' <para>作成情報：</para>
    ''' <para>更新情報：</para>
    ''' </remarks>
    Private Sub PRINELIN020F010_Shown(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Shown

        log(XCM.clsSysMst.logLevel.logNML, "PRINELIN020F010_Shown", "フォームが開いたイベント")
        Try

            ' The empty-master case from Load is handled here, after Load has returned normally.
            If pMngItmNone = True Then
                'メニューからのオープン時に管理物無しの場合、管理物マスタ登録促しメッセージを表示して自動クローズ
                Dim strParam() As String = {"管理物マスタ", "管理物マスタの登録", Nothing}
                showMsg("E0009", strParam)
                closeForm()
                Exit Sub
            End If

            ' Values are restored first, so the restored radio choices are already in place when
            ' the visibility, column, style and sort calls below run. This is also why
            ' setVisibleSearchItem runs again here after its call in Load. The flag is set right
            ' after, so FormClosing saves only values that were actually loaded.
            LoadLastValue(LastValueCtl, Nothing)
            pbLoadLastValue = True

            'コントロールの表示制御
            Call setVisibleSearchItem()

            '画面に表示するグリッドのタイトル名をセット・返却対象・貸出対象列の表示制御、検索対象項目追加
            Call chgDisplayColumns()

            'コントロールスタイルセット
            Call setControlStyle()

            'ソート値をリセット
            setGridSortCriteria()

            'フォーカス設定
            chk005PRINELIN020F010.Focus()

            '該当受付クリア
            If piSearch_No > 0 Then
                ' Runs only when a search number was passed to the constructor.
                Call getUrgedBackFromSearch()
            End If

            '狂犬病項目の表示制御
            lbl047PRINELIN020F010.Visible = rdo042PRINELIN020F010.Checked
            grp048PRINELIN020F010.Visible = rdo042PRINELIN020F010.Checked
        Catch ex As Exception
            ' Errors in Shown are reported, but unlike in Load the form stays open.
            Call ErrorProc(ex, True)
            Exit Sub
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' フォームClosingイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' <para>作成情報：</para>
    ''' <para>更新情報：</para>
    ''' </remarks>
    Private Sub PRINELIN020F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        log(XCM.clsSysMst.logLevel.logNML, "PRINELIN020F010_FormClosing", "フォームを閉じる時のイベント START")

        Try
            Try
                ' The inner Try keeps a failure in saving values or releasing the status from
                ' stopping the rest of the cleanup. Its Finally calls the owner's backForm(False)
                ' whenever a search number was given, even if one of those steps threw. That call
                ' also needs Owner to be an XCM.frmBase.
                If pbLoadLastValue Then
                    SaveLastValue(LastValueCtl, Nothing)
                End If
                If pbExclusive = True Then
                    Call delStartStatus()
                End If
            Catch ex As Exception
                Call ErrorProc(ex, True)
            Finally
                If piSearch_No > 0 Then
                    CType(Owner, XCM.frmBase).backForm(False)
                End If
            End Try

            '===============================================================================
            'グリッドにDataSourceをセットした場合には(特に参照を残す場合には)、
            'フォームクローズイベントで以下のコードを、dgv1.DataSource=Nothingより
            '前(望ましくはフォームの先頭行)に配置するとリソースが解放できメモリ効率よい。
            If dgv035PRINELIN020F010.DataSource IsNot Nothing Then
                dgv035PRINELIN020F010.DataSource = Nothing
            End If
            'Dataソースの解放--ここから-----------------------------------------------
            If cliMngItem IsNot Nothing Then
                ' Each object is disposed only if it was created. After an early return from Load,
                ' some of them were never assigned.
                cliMngItem.Dispose()
            End If
            If frmPRINELIN010F020 IsNot Nothing Then
                frmPRINELIN010F020.Dispose()
            End If
            If pdtSelData IsNot Nothing Then
                pdtSelData.Dispose()
            End If
            If pdtMngItem IsNot Nothing Then
                pdtMngItem.Dispose()
            End If
            If pdtMngStatus IsNot Nothing Then
                pdtMngStatus.Dispose()
            End If
            'Dataソースの解放--ここまで-----------------------------------------------
            '===============================================================================
        Catch ex As Exception
            ' Any failure in unbinding or disposing is reported, and the Finally block below still
            ' clears every reference.
            Call ErrorProc(ex, True)
        Finally
            '各インスタンスの開放
            cliCom = Nothing
            ' These assignments run on every close path. Any code that runs after closing must not
            ' assume these fields are still set.
            cliMngItem = Nothing                                                'Cliステータスの開放
            cliGridSort = Nothing                                               'Cliソート格納変数
            cliMngItemMngStatus = Nothing
            cliPRINELIN010F020 = Nothing
            cliBmp = Nothing

            frmPRINELIN010F020 = Nothing

            ' Assigning Nothing to a Boolean sets it to False.
            pMngItmNone = Nothing
            pdtSelData = Nothing

            pdtMngItem = Nothing
            pdtMngStatus = Nothing

            LastValueCtl = Nothing
            csSelected = Nothing
            csMngStatusIndex = Nothing
            csMngStatus = Nothing

            csRowIndex = Nothing
            csRowEnabled = Nothing
            csRowDisabled = Nothing

            datHenkyakuUpd = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時の動作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' <para>作成情報：</para>
    ''' </remarks>
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN000F010.Click

        ' This closes through closeForm, the same routine Load and Shown use when they end the
        ' form early.
        log(XCM.clsSysMst.logLevel.logNML, "btn007PRINELIN000F010_Click", "閉じるボタンクリックイベント")
        Try

            Call closeForm()

        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' ラジオボタン：患者番号クリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarsk>
    ''' <para>作成情報：2014.08.19</para>
    ''' <para>更新情報：</para>
    ''' </remarsk>
    Private Sub rdo013PRINELIN020F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo013PRINELIN020F010.Click
        ' The three number-type radio buttons, rdo013, rdo014 and rdo016, all call the same
        ' setMaskMode_Receipt. Any change to the input mask for one option goes there.
        log(XCM.clsSysMst.logLevel.logNML, "rdo013PRINELIN020F010_Click", "患者番号ラジオボタンクリックイベント")

        Try

            '-------------------------------------------------------------------------------
            'ボタンクリック後の処理開始
            '-------------------------------------------------------------------------------
            'マスク設定
            setMaskMode_Receipt()

        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' ラジオボタン：伝票番号クリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarsk>
    ''' <para>作成情報：2014.08.19</para>
    ''' <para>更新情報：</para>
    ''' </remarsk>
    Private Sub rdo014PRINELIN020F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo014PRINELIN020F010.Click
        ' This handler is the same as rdo013's, so a change to one handler should be made to all
        ' three.
        log(XCM.clsSysMst.logLevel.logNML, "rdo014PRINELIN020F010_Click", "伝票番号ラジオボタンクリックイベント")

        Try
            '-------------------------------------------------------------------------------
            'ボタンクリック後の処理開始
            '-------------------------------------------------------------------------------
            'マスク設定
            setMaskMode_Receipt()

        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' ラジオボタン：物番号クリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarsk>
    ''' <para>作成情報：2014.08.19</para>
    ''' <para>更新情報：</para>
    ''' </remarsk>
    Private Sub rdo016PRINELIN020F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo016PRINELIN020F010.Click
        ' rdo016 is also listed in LastValueCtl, so its restored state is in place when Shown
        ' runs.
        log(XCM.clsSysMst.logLevel.logNML, "rdo016PRINELIN020F010_Click", "物番号ラジオボタンクリックイベント")

        Try

            '-------------------------------------------------------------------------------
            'ボタンクリック後の処理開始
            '-------------------------------------------------------------------------------
            'マスク設定
            setMaskMode_Receipt()

        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        End Try
    End Sub

    Private Sub rdo022PRINELIN020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo022PRINELIN020F010.Click

        ' The four sort-grouping radios, rdo022 to rdo025, each reset the sort criteria and then
        ' sort the DataTable, in that order. Shown runs only the reset. The wait cursor is
        ' restored in Finally, even when Catch leaves through Exit Sub.
        log(XCM.clsSysMst.logLevel.logNML, "rdo022PRINELIN020F010_Click", "借用者部門クリックイベント")
        Cursor = Cursors.WaitCursor
        Try
            'ソート値をリセット
            setGridSortCriteria()
            '一覧のソート（ADO.net）
            sortDataTable()
        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub rdo023PRINELIN020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo023PRINELIN020F010.Click
        ' Same reset-then-sort pair as rdo022, for the borrower grouping.
        log(XCM.clsSysMst.logLevel.logNML, "rdo023PRINELIN020F010_Click", "借用者クリックイベント")
        Cursor = Cursors.WaitCursor
        Try
            'ソート値をリセット
            setGridSortCriteria()
            '一覧のソート（ADO.net）
            sortDataTable()
        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub rdo024PRINELIN020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo024PRINELIN020F010.Click
        ' Same reset-then-sort pair, for the lending location grouping.
        log(XCM.clsSysMst.logLevel.logNML, "rdo024PRINELIN020F010_Click", "貸出場所クリックイベント")
        Cursor = Cursors.WaitCursor
        Try
            'ソート値をリセット
            setGridSortCriteria()
            '一覧のソート（ADO.net）
            sortDataTable()
        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub rdo025PRINELIN020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo025PRINELIN020F010.Click
        ' Choosing no grouping still goes through the same reset and sort, so the grid is
        ' re-sorted rather than left in its previous order.
        log(XCM.clsSysMst.logLevel.logNML, "rdo025PRINELIN020F010_Click", "なしクリックイベント")
        Cursor = Cursors.WaitCursor
        Try
            'ソート値をリセット
            setGridSortCriteria()
            '一覧のソート（ADO.net）
            sortDataTable()
        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' ラジオボタン：項目数大クリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' <para>作成情報：2012/06/22</para>
    ''' <para>更新情報：</para>
    ''' </remarks>
    Private Sub rdo057PRINELIN020F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rdo058PRINELIN020F010.Click
        ' Wired to rdo058's Click by its Handles clause. rdo058 and rdo059 are the large and small
        ' item-count pair in LastValueCtl, and clicking either one re-runs chgDisplayColumns,
        ' which Shown also runs after restoring values.
        log(XCM.clsSysMst.logLevel.logNML, "rdo057PRINELIN020F010_Click", "項目数大クリックイベント")
        Try
            chgDisplayColumns()
        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' ラジオボタン：項目数小クリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' <para>作成情報：2012/06/22</para>
    ''' <para>更新情報：</para>
    ''' </remarks>
    Private Sub rdo058PRINELIN020F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rdo059PRINELIN020F010.Click
        ' Wired to rdo059's Click. It runs the same chgDisplayColumns call as the handler above,
        ' so both layouts are built by one routine.
        log(XCM.clsSysMst.logLevel.logNML, "rdo058PRINELIN020F010_Click", "項目数小クリックイベント")
        Try
            chgDisplayColumns()
        Catch ex As Exception
            Call ErrorProc(ex, True)
            Exit Sub
        End Try
    End Sub

#End Region

End Class

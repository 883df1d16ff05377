' Builds and prints the lending list report from the grid rows that are both checked and flagged
' as updated. exePrint_Kasidasi_Itiran scans the grid twice with the same test. The first pass
' builds an OR'ed WHERE clause that fetches the detail rows through cliMngItemInfo. The second
' pass inserts one row per selected grid row into LTW_LENDING_LIST_WORK, and setParm binds its
' columns from the parallel arrays strParm and strItem. getHedderData then builds the header from
' the lending record and master tables, and the report object stores that header and prints. The
' master-table fields are created at the start of each print call, so setParm and getHedderData
' depend on that call having run first.
Imports System.Windows.Forms
Imports XCM
Imports XSP

''' <summary>
''' PRINELIN010R020 貸出管理一覧帳票 クラス
''' </summary>
Public NotInheritable Class PRINELIN010R020
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    'スタッフマスタクラス
    Private cliXTMStaff As clsXTM_STAFF
    '貸出フリー項目マスタクラス
    Private cliLFI As clsLTM_LENDFREEITEM
    '貸出選択項目マスタクラス
    Private cliLendCmb As clsLTM_LENDCMB
    '貸出目的マスタクラス
    Private cliLendAim As clsLTM_LENDAIM
    '管理項目情報クラス
    Private cliMngItemInfo As clsLTI_MNGITEMINFO
    '医療機関マスタクラス
    Private cliHspName As clsXTM_HSPNAME
    '管理項目保管場所マスタクラス
    Private cliMngItemLct As clsLTM_MNGITEMLCT

    ''' <summary>
    ''' Calling form, set only by the constructor. Its Name is the key for the print-setting lookup
    ''' and the premises lookup, and its log method records the start of printing.
    ''' </summary>
    Private pFrm As frmBase = Nothing

    Private pValueFrm As frmBase = Nothing
    Private pValuePrint As Boolean = False
    ''' <summary>
    ''' Identifier passed with the form name to getPremises_OneRec_DataClass. It selects the
    ''' premises record that supplies the header comments.
    ''' </summary>
    Private pValueSikibetuNo As Integer = 0

    ''' <summary>
    ''' Copied from the constructor and passed to setParm for every detail row. When False, the
    ''' patient name and kana name are replaced by fixed mask strings instead of being read from the
    ''' data.
    ''' </summary>
    Private blnNamePut As Boolean = True

    ''' <summary>
    ''' Integer form of a checked state. Grid SELECTED values are compared to its text "-1", and the
    ''' header's Check1 and Check2 are compared to it directly.
    ''' </summary>
    Private Const Checked_True As Integer = -1
    ''' <summary>
    ''' Marks written to header fields STR38 and STR41: this one when the lending check value equals
    ''' Checked_True, the next one for any other value.
    ''' </summary>
    Private Const Checked_True_Mark As String = "○"
    Private Const Checked_False_Mark As String = "×"

    Private strItem() As String = {"",
                                   "MNGITEM_CD",
                                   "MNGITEM_NM",
                                   "MNGITEM_RNM",
                                   "MNGITEM_DSPORDER",
                                   "PATIENT_NO",
                                   "BYOREKI_NO",
                                   "PATIENT_NM",
                                   "PATIENT_KNM",
                                   "GENDER_CD",
                                   "GENDER_NM",
                                   "DIV1TITLE",
                                   "DIV1TITLE_RNM",
                                   "DIV1_CD",
                                   "DIV1_NM",
                                   "DIV1_RNM",
                                   "DIV1_DSPORDER",
                                   "DIV2TITLE",
                                   "DIV2TITLE_RNM",
                                   "DIV2_CD",
                                   "DIV2_NM",
                                   "DIV2_RNM",
                                   "DIV2_DSPORDER",
                                   "DATE1TITLE",
                                   "DATE1TITLE_RNM",
                                   "DATE1",
                                   "DATE2TITLE",
                                   "DATE2TITLE_RNM",
                                   "DATE2",
                                   "DOCTOR_CD",
                                   "DOC_STAFF_NM",
                                   "DOC_DSPORDER",
                                   "FIRSTRECEIVING_DT",
                                   "LASTRECEIVING_DT",
                                   "RECIPIENT_CD",
                                   "REP_STAFF_NM",
                                   "REP_DSPORDER",
                                   "MNGSTATUS_CD",
                                   "MNGSTATUS_NM",
                                   "MNGSTATUS_RNM",
                                   "STATUS_DSPORDER",
                                   "KEEPLCT_CD",
                                   "KEEPLCT_NM",
                                   "KEEPLCT_RNM",
                                   "KEEPLCT_DSPORDER",
                                   "VOLUMEKEY",
                                   "VOLUMEKEY_PARENT",
                                   "MNGITEMCMB1TITLE",
                                   "MNGITEMCMB1TITLE_RNM",
                                   "MNGITEMCMB1",
                                   "LENDCMB1_NM",
                                   "LENDCMB1_RNM",
                                   "LENDCMB1_DSPORDER",
                                   "MNGITEMCMB2TITLE",
                                   "MNGITEMCMB2TITLE_RNM",
                                   "MNGITEMCMB2",
                                   "LENDCMB2_NM",
                                   "LENDCMB2_RNM",
                                   "LENDCMB2_DSPORDER",
                                   "MNGITEMTEXT1",
                                   "MNGITEMTEXT1TITLE",
                                   "MNGITEMTEXT1TITLE_RNM",
                                   "MNGITEMTEXT2",
                                   "MNGITEMTEXT2TITLE",
                                   "MNGITEMTEXT2TITLE_RNM",
                                   "MNGITEMCHK1TITLE",
                                   "MNGITEMCHK1TITLE_RNM",
                                   "MNGITEMCHK1TITLE1",
                                   "MNGITEMCHK1",
                                   "MNGITEMCHK2TITLE",
                                   "MNGITEMCHK2TITLE_RNM",
                                   "MNGITEMCHK2TITLE1",
                                   "MNGITEMCHK2",
                                   "MNGITEMCHK3TITLE",
                                   "MNGITEMCHK3TITLE_RNM",
                                   "MNGITEMCHK3TITLE1",
                                   "MNGITEMCHK3",
                                   "MNGITEMCHK4TITLE",
                                   "MNGITEMCHK4TITLE_RNM",
                                   "MNGITEMCHK4TITLE1",
                                   "MNGITEMCHK4",
                                   "REMARKS", "", ""}

    Private strParm() As String = {"@SORTKEY1", _
                                   "@MNGITEM_CD", _
                                   "@MNGITEM_NM", _
                                   "@MNGITEM_RNM", _
                                   "@MNGITEM_DSPORDER", _
                                   "@PATIENT_NO", _
                                   "@BYOREKI_NO", _
                                   "@PATIENT_NM", _
                                   "@PATIENT_KNM", _
                                   "@GENDER_CD", _
                                   "@GENDER_NM", _
                                   "@DIV1TITLE", _
                                   "@DIV1TITLE_RNM", _
                                   "@DIV1_CD", _
                                   "@DIV1_NM", _
                                   "@DIV1_RNM", _
                                   "@DIV1_DSPORDER", _
                                   "@DIV2TITLE", _
                                   "@DIV2TITLE_RNM", _
                                   "@DIV2_CD", _
                                   "@DIV2_NM", _
                                   "@DIV2_RNM", _
                                   "@DIV2_DSPORDER", _
                                   "@DATE1TITLE", _
                                   "@DATE1TITLE_RNM", _
                                   "@DATE1", _
                                   "@DATE2TITLE", _
                                   "@DATE2TITLE_RNM", _
                                   "@DATE2", _
                                   "@DOCTOR_CD", _
                                   "@DOC_STAFF_NM", _
                                   "@DOC_DSPORDER", _
                                   "@FIRSTRECEIVING_DT", _
                                   "@LASTRECEIVING_DT", _
                                   "@RECIPIENT_CD", _
                                   "@REP_STAFF_NM", _
                                   "@REP_DSPORDER", _
                                   "@MNGSTATUS_CD", _
                                   "@MNGSTATUS_NM", _
                                   "@MNGSTATUS_RNM", _
                                   "@MNGSTATUS_DSPORDER", _
                                   "@KEEPLCT_CD", _
                                   "@KEEPLCT_NM", _
                                   "@KEEPLCT_RNM", _
                                   "@KEEPLCT_DSPORDER", _
                                   "@VOLUMEKEY", _
                                   "@VOLUMEKEY_PARENT", _
                                   "@MNGITEMCMB1TITLE", _
                                   "@MNGITEMCMB1TITLE_RNM", _
                                   "@MNGITEMCMB1", _
                                   "@LENDCMB1_NM", _
                                   "@LENDCMB1_RNM", _
                                   "@LENDCMB1_DSPORDER", _
                                   "@MNGITEMCMB2TITLE", _
                                   "@MNGITEMCMB2TITLE_RNM", _
                                   "@MNGITEMCMB2", _
                                   "@LENDCMB2_NM", _
                                   "@LENDCMB2_RNM", _
                                   "@LENDCMB2_DSPORDER", _
                                   "@MNGITEMTEXT1", _
                                   "@MNGITEMTEXT1TITLE", _
                                   "@MNGITEMTEXT1TITLE_RNM", _
                                   "@MNGITEMTEXT2", _
                                   "@MNGITEMTEXT2TITLE", _
                                   "@MNGITEMTEXT2TITLE_RNM", _
                                   "@MNGITEMCHK1TITLE", _
                                   "@MNGITEMCHK1TITLE_RNM", _
                                   "@MNGITEMCHK1TITLE1", _
                                   "@MNGITEMCHK1", _
                                   "@MNGITEMCHK2TITLE", _
                                   "@MNGITEMCHK2TITLE_RNM", _
                                   "@MNGITEMCHK2TITLE1", _
                                   "@MNGITEMCHK2", _
                                   "@MNGITEMCHK3TITLE", _
                                   "@MNGITEMCHK3TITLE_RNM", _
                                   "@MNGITEMCHK3TITLE1", _
                                   "@MNGITEMCHK3", _
                                   "@MNGITEMCHK4TITLE", _
                                   "@MNGITEMCHK4TITLE_RNM", _
                                   "@MNGITEMCHK4TITLE1", _
                                   "@MNGITEMCHK4", _
                                   "@REMARKS", _
                                   "@LASTUPDUSER_CD", _
                                   "@LASTUPD_DT"}

    '物品管理項目一覧側　Int型のアクセスデータ数を指定
    Private Const CST_IntAccess_DataCnt As Integer = 81

    ''' <summary>
    ''' Report title stored in the header's TITLE_NM. It is also the fallback for COMMENT_TOP when
    ''' the premises record is missing or has an empty top comment.
    ''' </summary>
    Private Const LEDGERSHEET_TITLE As String = "貸出一覧"

    ''' <summary>
    ''' Generic column titles used in place of item-specific title abbreviations when the printed
    ''' rows span more than one management item code, so that one item's own titles are not printed
    ''' over rows of other items.
    ''' </summary>
    Private Const CST_DIV1 As String = "区分１"
    Private Const CST_DIV2 As String = "区分２"
    Private Const CST_DATE1 As String = "日付１"
    Private Const CST_DATE2 As String = "日付２"
#Region "Dispose処理・デストラクタ"
    ''' <summary>
    ''' Releases references by setting fields to Nothing. It calls Dispose on none of them. When
    ''' disposing is False nothing is done.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            cliXTMStaff = Nothing
            cliLFI = Nothing
            cliLendCmb = Nothing
            cliLendAim = Nothing
            cliMngItemInfo = Nothing
            cliHspName = Nothing
            cliMngItemLct = Nothing
            pFrm = Nothing
            pValueFrm = Nothing
            ' Assigning Nothing to these Boolean fields sets them to False, not to a null
            ' reference.
            pValuePrint = Nothing
            blnNamePut = Nothing
            strItem = Nothing
            strParm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs the managed cleanup, then the base Finalize, then SuppressFinalize, so the runtime does
    ''' not queue this object for finalization afterwards.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        MyBase.Finalize()
        System.GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Only stores the caller's form, the name-print flag and the premises identifier. The
    ''' master-table objects are not created here but at the start of each print call.
    ''' </summary>
    Sub New(ByVal pForm As Form, ByVal pNamePutFlg As Boolean, ByVal psikibetuno As Integer)
        pFrm = pForm
        blnNamePut = pNamePutFlg
        pValueSikibetuNo = psikibetuno
    End Sub

    ''' <summary>
    ''' Returns True once the report has printed. It returns False when no print setting exists for
    ''' this form and class, when no grid row is both selected and updated, when datLendUpd is
    ''' Nothing, or when printing reports failure. Every grid row must be bound to a DataRowView, or
    ''' the CType in each pass throws. Exceptions are rethrown to the caller.
    ''' </summary>
    Public Function exePrint_Kasidasi_Itiran(ByVal da As DataGridView, ByVal pValuePrint As Boolean, ByVal datLendUpd As datPRINELIN010F010_KasidasiUpd) As Boolean

        pFrm.log(clsSysMst.logLevel.logDBG, "exePrint_Kasidasi_Itiran", "印刷・プレビュー処理（貸出一覧） START")

        Dim cliAcPrin As clsXTM_PRINTSETTING_ACCESS     'プリンタ設定データクラス定義
        Dim cliAcDat As clsCom                          'データ抜き出しクラス定義
        Dim dbDtSource As System.Data.DataTable = Nothing '管理項目一覧データ
        Dim rowSource() As DataRow                      'データロウ
        Dim datPrt As datXTM_PRINTSETTING_ACCESS_OneRec = Nothing 'プリンタ設定データクラス定義
        Dim datHead As datHeader = Nothing              'ヘッダデータクラス定義

        Dim FilePath As String = Nothing                'ファイルパス
        Dim intRowCnt As Integer = 1                    'カウンタ
        Dim pSqlWhere As String = Nothing               'SQL文where部

        Dim blnDataFlg As Boolean = False               '明細データ件数
        Dim intCNT As Integer = 0

        Dim HED_SORTKEY As String = Nothing
        Dim HED_MNGITEM_CD As String = Nothing
        Dim sSerial_No As Integer = 0

        Dim Div1TitleRnm As String = Nothing
        Dim Div2TitleRnm As String = Nothing
        Dim Date1TitleRnm As String = Nothing
        Dim Date2TitleRnm As String = Nothing
        'ADD START 2014/07/07
        Dim hsMngItemCode As HashSet(Of String)
        'ADD END 2014/07/07

        Try
            'スタッフマスタ
            cliXTMStaff = New clsXTM_STAFF
            '貸出フリー項目マスタクラス
            cliLFI = New clsLTM_LENDFREEITEM
            '貸出選択項目マスタクラス
            cliLendCmb = New clsLTM_LENDCMB
            '貸出目的マスタクラス
            cliLendAim = New clsLTM_LENDAIM
            '管理項目情報クラス
            cliMngItemInfo = New clsLTI_MNGITEMINFO
            '医療機関マスタクラス
            cliHspName = New clsXTM_HSPNAME
            '管理項目保管場所マスタクラス
            cliMngItemLct = New clsLTM_MNGITEMLCT

            ' New helper objects are created on each call and released in the Finally block, so no
            ' state carries over between prints except the master-table fields.
            cliAcPrin = New clsXTM_PRINTSETTING_ACCESS
            cliAcDat = New clsCom
            ' Collects the distinct management item codes of the inserted rows. Its count later
            ' decides whether item-specific or generic titles go into the header.
            hsMngItemCode = New HashSet(Of String)()

            '帳票情報取得
            datPrt = cliAcPrin.getAccessSettingOneRec(pFrm.Name, Me.GetType.Name)
            ' With no print-setting record, the method stops here, before reading the grid or
            ' touching the work table.
            If datPrt Is Nothing Then
                Return False
            End If

            'チェックがTrueの行だけデータ取得
            For Each row As DataGridViewRow In da.Rows
                ' DataBoundItem is the grid's DataRowView, and Row gives its underlying DataRow,
                ' whose RowState and columns are checked next.
                Dim datRow As DataRow = CType(row.DataBoundItem, DataRowView).Row
                ' Deleted rows are skipped, because reading the current values of a deleted
                ' DataRow throws.
                If Not datRow.RowState = DataRowState.Deleted Then
                    ' A row qualifies only if SELECTED reads "-1" and UPDATED reads "1" as text.
                    ' The second pass uses the same test, so both passes see the same set of rows.
                    If datRow.Item("SELECTED").ToString = CStr(Checked_True) AndAlso _
                        datRow.Item("UPDATED").ToString = CStr(1) Then

                        ' The first qualifying row opens the clause and each later row is appended
                        ' with OR. For two rows the clause reads "WHERE (A.PATIENT_NO='…' AND
                        ' A.MNGITEM_CD='…' AND A.SERIAL_NO='…') OR (…) ". Appending with &= works
                        ' while pSqlWhere is still Nothing, because VB treats Nothing as empty
                        ' text in concatenation.
                        If pSqlWhere Is Nothing Then
                            pSqlWhere &= "WHERE " & _
                                         "(A.PATIENT_NO='" & cliAcDat.getDtItmValue(datRow("PATIENT_NO").ToString) & "' " & _
                                         "AND A.MNGITEM_CD='" & cliAcDat.getDtItmValue(datRow("MNGITEM_CD").ToString) & "' " & _
                                         "AND A.SERIAL_NO='" & datRow("SERIAL_NO").ToString & "') "
                        Else
                            pSqlWhere &= "OR " & _
                                         "(A.PATIENT_NO='" & cliAcDat.getDtItmValue(datRow("PATIENT_NO").ToString) & "' " & _
                                         "AND A.MNGITEM_CD='" & cliAcDat.getDtItmValue(datRow("MNGITEM_CD").ToString) & "' " & _
                                         "AND A.SERIAL_NO='" & datRow("SERIAL_NO").ToString & "') "
                        End If
                        ' intCNT counts the qualifying rows, and blnDataFlg records that at least
                        ' one was found.
                        intCNT = intCNT + 1
                        blnDataFlg = True

                    End If
                End If
            Next

            ' The empty Then branch lets processing go on only when at least one row qualified and
            ' a lending record was passed. Otherwise message E0004 is shown and False is returned,
            ' so getALL_MngInfo is never called with an empty WHERE clause.
            If blnDataFlg AndAlso datLendUpd IsNot Nothing Then
            Else
                '対象データのないとき
                Call clsSysMst.showMsgEx("E0004", New String() {})
                Return False
            End If

            'データ取得
            dbDtSource = cliMngItemInfo.getALL_MngInfo(pSqlWhere)

            '保存先パスの取得、区切り文字削除
            FilePath = cliAcDat.setReportPath(datPrt.FILE_NM)

            '帳票出力クラス生成
            Using cliReps As clsReportFunc = New clsReportFunc(pFrm, FilePath, datPrt.REPORT_NM, pValuePrint)
                '帳票データ削除
                Using db As New clsDB(clsSysMst.ctlConfigData, False)
                    ' Deletes the work rows stored earlier under this host name and program ID
                    ' before inserting. The report therefore reads only this run's rows, provided
                    ' the inserts below use the same two key values.
                    cliReps.exeWorkDel(db, Me.GetType.Name, "DELETE FROM LTW_LENDING_LIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID", "@PRT_ID", "@HOST_NM")

                    Dim objField(intCNT, CST_IntAccess_DataCnt) As String

                    ' Inside this block, setSQL, setParam, setVal and execNonQuery act on db,
                    ' which setParm also receives.
                    With db
                        'チェックがTrueの行だけデータ取得
                        For Each row As DataGridViewRow In da.Rows
                            Dim datRow As DataRow = CType(row.DataBoundItem, DataRowView).Row
                            If Not datRow.RowState = DataRowState.Deleted Then
                                If datRow.Item("SELECTED").ToString = CStr(Checked_True) AndAlso _
                                    datRow.Item("UPDATED").ToString = CStr(1) Then

                                    ' The grid row's keys are used to find its matching row in the
                                    ' fetched table. SERIAL_NO goes through CInt, so a non-numeric
                                    ' serial throws, and it is compared unquoted in the DataTable
                                    ' filter, unlike the quoted form in the SQL WHERE clause.
                                    HED_SORTKEY = datRow.Item("PATIENT_NO").ToString
                                    HED_MNGITEM_CD = datRow.Item("MNGITEM_CD").ToString
                                    sSerial_No = CInt(datRow.Item("SERIAL_NO").ToString)

                                    'KEY項目で取得した行を配列に格納
                                    rowSource = dbDtSource.Select("PATIENT_NO='" & cliAcDat.getDtItmValue(HED_SORTKEY) & "' AND " & _
                                                                   "MNGITEM_CD='" & cliAcDat.getDtItmValue(HED_MNGITEM_CD) & "' AND " & _
                                                                   "SERIAL_NO=" & sSerial_No & "")

                                    'データの作成
                                    'INSERT文のSQL作成
                                    .setSQL("INSERT INTO LTW_LENDING_LIST_WORK(" &
                                                "HOST_NM," &
                                                "PRT_ID," &
                                                "SORTKEY1," &
                                                "MNGITEM_CD," &
                                                "MNGITEM_NM," &
                                                "MNGITEM_RNM," &
                                                "MNGITEM_DSPORDER," &
                                                "PATIENT_NO," &
                                                "BYOREKI_NO," &
                                                "PATIENT_NM," &
                                                "PATIENT_KNM," &
                                                "GENDER_CD," &
                                                "GENDER_NM," &
                                                "DIV1TITLE," &
                                                "DIV1TITLE_RNM," &
                                                "DIV1_CD," &
                                                "DIV1_NM," &
                                                "DIV1_RNM," &
                                                "DIV1_DSPORDER," &
                                                "DIV2TITLE," &
                                                "DIV2TITLE_RNM," &
                                                "DIV2_CD," &
                                                "DIV2_NM," &
                                                "DIV2_RNM," &
                                                "DIV2_DSPORDER," &
                                                "DATE1TITLE," &
                                                "DATE1TITLE_RNM," &
                                                "DATE1," &
                                                "DATE2TITLE," &
                                                "DATE2TITLE_RNM," &
                                                "DATE2," &
                                                "DOCTOR_CD," &
                                                "DOCTOR_NM," &
                                                "DOCTOR_DSPORDER," &
                                                "FIRSTRECEIVING_DT," &
                                                "LASTRECEIVING_DT," &
                                                "RECIPIENT_CD," &
                                                "RECIPIENT_NM," &
                                                "RECIPIENT_DSPORDER," &
                                                "MNGSTATUS_CD," &
                                                "MNGSTATUS_NM," &
                                                "MNGSTATUS_RNM," &
                                                "MNGSTATUS_DSPORDER," &
                                                "KEEPLCT_CD," &
                                                "KEEPLCT_NM," &
                                                "KEEPLCT_RNM," &
                                                "KEEPLCT_DSPORDER," &
                                                "VOLUMEKEY," &
                                                "VOLUMEKEY_NM," &
                                                "MNGITEMCMB1TITLE," &
                                                "MNGITEMCMB1TITLE_RNM," &
                                                "MNGITEMCMB1_CD," &
                                                "MNGITEMCMB1_NM," &
                                                "MNGITEMCMB1_RNM," &
                                                "MNGITEMCMB1_DSPORDER," &
                                                "MNGITEMCMB2TITLE," &
                                                "MNGITEMCMB2TITLE_RNM," &
                                                "MNGITEMCMB2_CD," &
                                                "MNGITEMCMB2_NM," &
                                                "MNGITEMCMB2_RNM," &
                                                "MNGITEMCMB2_DSPORDER," &
                                                "MNGITEMTEXT1," &
                                                "MNGITEMTEXT1TITLE," &
                                                "MNGITEMTEXT1TITLE_RNM," &
                                                "MNGITEMTEXT2," &
                                                "MNGITEMTEXT2TITLE," &
                                                "MNGITEMTEXT2TITLE_RNM," &
                                                "MNGITEMCHK1TITLE," &
                                                "MNGITEMCHK1TITLE_RNM," &
                                                "MNGITEMCHK1TITLE1," &
                                                "MNGITEMCHK1," &
                                                "MNGITEMCHK2TITLE," &
                                                "MNGITEMCHK2TITLE_RNM," &
                                                "MNGITEMCHK2TITLE1," &
                                                "MNGITEMCHK2," &
                                                "MNGITEMCHK3TITLE," &
                                                "MNGITEMCHK3TITLE_RNM," &
                                                "MNGITEMCHK3TITLE1," &
                                                "MNGITEMCHK3," &
                                                "MNGITEMCHK4TITLE," &
                                                "MNGITEMCHK4TITLE_RNM," &
                                                "MNGITEMCHK4TITLE1," &
                                                "MNGITEMCHK4," &
                                                "REMARKS," &
                                                "LASTUPDUSER_CD," &
                                                "LASTUPD_DT" &
                                                          ")" & "VALUES(" &
                                                "@HOST_NM," &
                                                "@PRT_ID," &
                                                "@SORTKEY1," &
                                                "@MNGITEM_CD," &
                                                "@MNGITEM_NM," &
                                                "@MNGITEM_RNM," &
                                                "@MNGITEM_DSPORDER," &
                                                "@PATIENT_NO," &
                                                "@BYOREKI_NO," &
                                                "@PATIENT_NM," &
                                                "@PATIENT_KNM," &
                                                "@GENDER_CD," &
                                                "@GENDER_NM," &
                                                "@DIV1TITLE," &
                                                "@DIV1TITLE_RNM," &
                                                "@DIV1_CD," &
                                                "@DIV1_NM," &
                                                "@DIV1_RNM," &
                                                "@DIV1_DSPORDER," &
                                                "@DIV2TITLE," &
                                                "@DIV2TITLE_RNM," &
                                                "@DIV2_CD," &
                                                "@DIV2_NM," &
                                                "@DIV2_RNM," &
                                                "@DIV2_DSPORDER," &
                                                "@DATE1TITLE," &
                                                "@DATE1TITLE_RNM," &
                                                "@DATE1," &
                                                "@DATE2TITLE," &
                                                "@DATE2TITLE_RNM," &
                                                "@DATE2," &
                                                "@DOCTOR_CD," &
                                                "@DOC_STAFF_NM," &
                                                "@DOC_DSPORDER," &
                                                "@FIRSTRECEIVING_DT," &
                                                "@LASTRECEIVING_DT," &
                                                "@RECIPIENT_CD," &
                                                "@REP_STAFF_NM," &
                                                "@REP_DSPORDER," &
                                                "@MNGSTATUS_CD," &
                                                "@MNGSTATUS_NM," &
                                                "@MNGSTATUS_RNM," &
                                                "@MNGSTATUS_DSPORDER," &
                                                "@KEEPLCT_CD," &
                                                "@KEEPLCT_NM," &
                                                "@KEEPLCT_RNM," &
                                                "@KEEPLCT_DSPORDER," &
                                                "@VOLUMEKEY," &
                                                "@VOLUMEKEY_PARENT," &
                                                "@MNGITEMCMB1TITLE," &
                                                "@MNGITEMCMB1TITLE_RNM," &
                                                "@MNGITEMCMB1," &
                                                "@LENDCMB1_NM," &
                                                "@LENDCMB1_RNM," &
                                                "@LENDCMB1_DSPORDER," &
                                                "@MNGITEMCMB2TITLE," &
                                                "@MNGITEMCMB2TITLE_RNM," &
                                                "@MNGITEMCMB2," &
                                                "@LENDCMB2_NM," &
                                                "@LENDCMB2_RNM," &
                                                "@LENDCMB2_DSPORDER," &
                                                "@MNGITEMTEXT1," &
                                                "@MNGITEMTEXT1TITLE," &
                                                "@MNGITEMTEXT1TITLE_RNM," &
                                                "@MNGITEMTEXT2," &
                                                "@MNGITEMTEXT2TITLE," &
                                                "@MNGITEMTEXT2TITLE_RNM," &
                                                "@MNGITEMCHK1TITLE," &
                                                "@MNGITEMCHK1TITLE_RNM," &
                                                "@MNGITEMCHK1TITLE1," &
                                                "@MNGITEMCHK1," &
                                                "@MNGITEMCHK2TITLE," &
                                                "@MNGITEMCHK2TITLE_RNM," &
                                                "@MNGITEMCHK2TITLE1," &
                                                "@MNGITEMCHK2," &
                                                "@MNGITEMCHK3TITLE," &
                                                "@MNGITEMCHK3TITLE_RNM," &
                                                "@MNGITEMCHK3TITLE1," &
                                                "@MNGITEMCHK3," &
                                                "@MNGITEMCHK4TITLE," &
                                                "@MNGITEMCHK4TITLE_RNM," &
                                                "@MNGITEMCHK4TITLE1," &
                                                "@MNGITEMCHK4," &
                                                "@REMARKS," &
                                                "@LASTUPDUSER_CD," &
                                                "@LASTUPD_DT" &
                                                ")", False)
                                    ' Host name and program ID are bound with type code 5, the
                                    ' code setParm labels VARCHAR. PRT_ID is the class name, which
                                    ' is the same key exeWorkDel deletes by.
                                    .setParam("@HOST_NM", 5)
                                    .setParam("@PRT_ID", 5)
                                    .setVal("@HOST_NM", clsConst.CST_HOST_NM)
                                    .setVal("@PRT_ID", Me.GetType.Name)

                                    ' setParm binds the remaining 84 parameters from the first
                                    ' matched row. intRowCnt gives SORTKEY1 the values 1, 2, 3… in
                                    ' the order the rows appear in the grid.
                                    Call setParm(db, rowSource, intRowCnt, blnNamePut)
                                    ' One INSERT runs per qualifying grid row, each with the SQL
                                    ' text and parameters set just above.
                                    .execNonQuery()
                                    intRowCnt = intRowCnt + 1
                                    'ADD START 2014/07/07
                                    hsMngItemCode.Add(rowSource(0)("MNGITEM_CD").ToString())
                                    'ADD END 2014/07/07
                                    Div1TitleRnm = rowSource(0)("DIV1TITLE_RNM").ToString
                                    ' These title values are overwritten on every row, so after
                                    ' the loop they hold the last inserted row's titles.
                                    ' rowSource(0) is read here and when adding to the set, so
                                    ' every qualifying grid row is expected to have a match in
                                    ' dbDtSource.
                                    Div2TitleRnm = rowSource(0)("DIV2TITLE_RNM").ToString
                                    Date1TitleRnm = rowSource(0)("DATE1TITLE_RNM").ToString
                                    Date2TitleRnm = rowSource(0)("DATE2TITLE_RNM").ToString
                                End If
                            End If
                        Next
                    End With
                    ' ADD START 2014/07/07
                    If (hsMngItemCode.Count() > 1) Then
                        ' Example: inserted rows with item codes A, A, B leave the set as {A, B},
                        ' a count of 2, so the header gets the generic labels. If every row is
                        ' item A, the count is 1 and the last row's own abbreviations are kept.
                        Div1TitleRnm = CST_DIV1
                        Div2TitleRnm = CST_DIV2
                        Date1TitleRnm = CST_DATE1
                        Date2TitleRnm = CST_DATE2
                    End If
                    ' ADD END 2014/07/07

                    'ヘッダデータセット
                    datHead = getHedderData(datLendUpd, Div1TitleRnm, Div2TitleRnm, Date1TitleRnm, Date2TitleRnm)
                    ' The header is built and stored after all detail rows, using the titles
                    ' settled above.
                    cliReps.exeHeaderIns(db, datHead, True)

                    '印字処理
                    If cliReps.AcPrint(datPrt.NUMBERPRINTED) = False Then
                        ' If printing fails, False is returned. The enclosing Using blocks still
                        ' dispose db and cliReps on the way out.
                        Return False
                    End If

                End Using
            End Using

            ' True is reached only after the work rows were inserted, the header stored and
            ' printing succeeded.
            Return True
        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its stack trace. The
            ' Finally block runs first.
            Throw
        Finally
            ' Runs on every exit, including the early Return False paths. Value-type locals
            ' assigned Nothing become 0 or False.
            dbDtSource = Nothing
            intRowCnt = Nothing
            FilePath = Nothing
            cliAcPrin = Nothing
            datPrt = Nothing
            datHead = Nothing
            cliAcDat = Nothing
            blnDataFlg = Nothing
            rowSource = Nothing
            intCNT = Nothing

            HED_SORTKEY = Nothing
            HED_MNGITEM_CD = Nothing
            sSerial_No = Nothing
            pSqlWhere = Nothing
            Div1TitleRnm = Nothing
            Div2TitleRnm = Nothing
            Date1TitleRnm = Nothing
            Date2TitleRnm = Nothing
            'ADD START 2014/07/07
            hsMngItemCode = Nothing
            'ADD ENd 2014/07/07

        End Try

    End Function
    ''' <summary>
    ''' ヘッダデータセット
    ''' </summary>
    Private Function getHedderData(ByVal da_LendUpd As datPRINELIN010F010_KasidasiUpd, ByVal Div1TitleRnm As String, ByVal Div2TitleRnm As String, _
                                   ByVal Date1TitleRnm As String, ByVal Date2TitleRnm As String) As datHeader

        ' Debug log entry marking the start of header assembly.
        clsSysMst.logEx(clsSysMst.logLevel.logDBG, "PRINELIN", Me.GetType.Name, "getHedderData", "貸出管理", "貸出一覧（Report）", "ヘッダーデータ取得 START")

        Dim datPre As datPremises_OneRec = Nothing  '医療機関データクラス定義
        Dim cliPre As clsXTM_PREMISES               '医療機関マスタクラス定義
        Dim datHead As datHeader                    'ヘッドクラス定義
        Dim cliAcDat As clsCom                      'データ抜き出しクラス定義
        Dim rowSource() As DataRow                  'データロウ
        Dim dbDtSource As System.Data.DataTable = Nothing '管理項目一覧データ 
        Dim datDB As datLTM_LENDFREEITEMOneRec = Nothing
        Dim dbMngItemLct As System.Data.DataTable = Nothing
        Dim dbLendAim As System.Data.DataTable = Nothing
        Dim dbLendCmb As System.Data.DataTable = Nothing

        Try
            datHead = New datHeader                     'ヘッドクラス生成
            cliAcDat = New clsCom                       'データ抜き出しクラス生成
            cliPre = New clsXTM_PREMISES
            ' Reads the premises record for this form and identifier. It may be Nothing, and the
            ' comment settings below handle that case.
            datPre = cliPre.getPremises_OneRec_DataClass(pFrm.Name, pValueSikibetuNo)

            ' The staff table is loaded once and searched by STAFF_CD up to seven times below:
            ' three times for the lender, three for the receiver and once for the lending clerk.
            dbDtSource = cliXTMStaff.getALL_Staff

            ' The free-item title record may be Nothing. Every header field taken from it is
            ' guarded, so missing titles leave those fields unset.
            datDB = cliLFI.getLendFreeItemOneRec
            dbMngItemLct = cliMngItemLct.getAll_MngLct
            ' The lending-aim and choice tables are loaded in full and filtered in memory with
            ' DataTable.Select.
            dbLendAim = cliLendAim.getLendAimList
            dbLendCmb = cliLendCmb.getAll_LendCmb

            'タイトル
            With datHead
                ' Uses the same program ID as the detail rows, so the header and the details share
                ' one key.
                .PRT_ID = Me.GetType.Name         'プログラムID
                .TITLE_NM = LEDGERSHEET_TITLE      'タイトル
                'コメント設定
                If Not datPre Is Nothing Then
                    ' An empty or null top comment in the premises record falls back to the report
                    ' title.
                    If String.IsNullOrEmpty(datPre.COMMENT_TOP) = True Then
                        .COMMENT_TOP = LEDGERSHEET_TITLE
                    Else
                        .COMMENT_TOP = datPre.COMMENT_TOP
                    End If

                    .COMMENT_LEFT = datPre.COMMENT_LEFT
                    .COMMENT_RIGHT = datPre.COMMENT_RIGHT
                    .COMMENT1 = datPre.COMMENT1
                    .COMMENT2 = datPre.COMMENT2
                Else
                    ' Without a premises record, only the top comment is set. The left, right and
                    ' two numbered comments keep their defaults.
                    .COMMENT_TOP = LEDGERSHEET_TITLE
                End If
                .STR1 = da_LendUpd.SlipCd                                   '貸出伝票番号
                If Not da_LendUpd.BorrCd Is Nothing Then                    '貸出実施者部門コード
                    ' Finds the lender's staff row by BorrCd and takes its department code. With
                    ' no match, STR2 stays unset. The two blocks below repeat the same lookup for
                    ' the department name (STR3) and abbreviation (STR4).
                    rowSource = dbDtSource.Select("STAFF_CD='" & cliAcDat.getDtItmValue(da_LendUpd.BorrCd) & "'")
                    If rowSource.Length > 0 Then
                        .STR2 = rowSource(0)("STAFFDIV_CD").ToString
                    End If

                End If

                If Not da_LendUpd.BorrCd Is Nothing Then                    '貸出実施者部門名称
                    rowSource = dbDtSource.Select("STAFF_CD='" & cliAcDat.getDtItmValue(da_LendUpd.BorrCd) & "'")
                    If rowSource.Length > 0 Then
                        .STR3 = rowSource(0)("STAFFDIV_NM").ToString
                    End If

                End If

                If Not da_LendUpd.BorrCd Is Nothing Then                    '貸出実施者部門略称
                    rowSource = dbDtSource.Select("STAFF_CD='" & cliAcDat.getDtItmValue(da_LendUpd.BorrCd) & "'")
                    If rowSource.Length > 0 Then
                        .STR4 = rowSource(0)("STAFFDIV_RNM").ToString
                    End If
                End If

                ' Lender code and name come straight from the lending record, with no master
                ' lookup.
                .STR5 = da_LendUpd.BorrCd                                   '貸出実施者コード
                .STR6 = da_LendUpd.BorrUpdNm                                '貸出実施者名称
                .STR7 = da_LendUpd.LendAim                                  '貸出目的コード
                If Not da_LendUpd.LendAim Is Nothing Then                     '貸出目的の名称
                    ' Finds the lending aim by code and takes the first match's name. The next
                    ' block repeats the lookup for the abbreviation. An unknown code leaves STR8
                    ' and STR9 unset.
                    rowSource = dbLendAim.Select("LENDAIM_CD='" & cliAcDat.getDtItmValue(da_LendUpd.LendAim) & "'")
                    If rowSource.Length > 0 Then
                        .STR8 = rowSource(0)("LENDAIM_NM").ToString
                    End If
                End If
                If Not da_LendUpd.LendAim Is Nothing Then                     '貸出目的の略称
                    rowSource = dbLendAim.Select("LENDAIM_CD='" & cliAcDat.getDtItmValue(da_LendUpd.LendAim) & "'")
                    If rowSource.Length > 0 Then
                        .STR9 = rowSource(0)("LENDAIM_RNM").ToString
                    End If
                End If

                ' The receiver's department code, name and abbreviation come from the staff table
                ' in the same way as the lender's, keyed by TakeCd.
                If Not da_LendUpd.TakeCd Is Nothing Then            '受取者部門コード
                    rowSource = dbDtSource.Select("STAFF_CD='" & cliAcDat.getDtItmValue(da_LendUpd.TakeCd) & "'")
                    If rowSource.Length > 0 Then
                        .STR10 = rowSource(0)("STAFFDIV_CD").ToString
                    End If
                End If
                If Not da_LendUpd.TakeCd Is Nothing Then            '受取者部門名称
                    rowSource = dbDtSource.Select("STAFF_CD='" & cliAcDat.getDtItmValue(da_LendUpd.TakeCd) & "'")
                    If rowSource.Length > 0 Then
                        .STR11 = rowSource(0)("STAFFDIV_NM").ToString
                    End If
                End If
                If Not da_LendUpd.TakeCd Is Nothing Then            '受取者部門略称
                    rowSource = dbDtSource.Select("STAFF_CD='" & cliAcDat.getDtItmValue(da_LendUpd.TakeCd) & "'")
                    If rowSource.Length > 0 Then
                        .STR12 = rowSource(0)("STAFFDIV_RNM").ToString
                    End If
                End If
                ' Receiver code and name, and the lending location code and its name, are copied
                ' without any lookup.
                .STR13 = da_LendUpd.TakeCd                                  '受取者コード
                .STR14 = da_LendUpd.TakeUpdNm                               '受取者名称
                .STR15 = da_LendUpd.LendLct                                 '貸出保管場所
                .STR16 = da_LendUpd.LendLctUpdNm
                '貸出日
                If Not da_LendUpd.Issu_Dt.Equals(Date.MinValue) Then
                    .STR18 = da_LendUpd.Issu_Dt.ToString("yyyy/MM/dd")
                End If
                '返却予定日
                If Not da_LendUpd.Expectback_Dt.Equals(Date.MinValue) Then
                    .STR19 = da_LendUpd.Expectback_Dt.ToString("yyyy/MM/dd")
                End If

                ' Title names for choice item 1 come from the free-item record when it exists.
                If Not datDB Is Nothing Then                            '貸出選択項目１タイトル正式名称
                    .STR20 = datDB.LENDCMB1TITLE_NM
                End If
                If Not datDB Is Nothing Then                            '貸出選択項目１タイトル略称
                    .STR21 = datDB.LENDCMB1TITLE_RNM
                End If
                .STR22 = da_LendUpd.LendCmb1                            '貸出選択項目１コード
                If Not da_LendUpd.LendCmb1 Is Nothing Then              '貸出選択項目１の内容略名
                    ' The choice-item-1 content is looked up with the fixed MNGITEM_CD "XX",
                    ' DIV_CD 3 and the selected code, and the first match's CMBCNT_NM is used. The
                    ' next block repeats the lookup for CMBCNT_RNM. Choice item 2 below uses
                    ' DIV_CD 4.
                    rowSource = dbLendCmb.Select("MNGITEM_CD='" & cliAcDat.getDtItmValue("XX") & "'" & _
                                                 " AND DIV_CD='" & 3 & "'" & _
                                                 " AND CMB_CD='" & cliAcDat.getDtItmValue(da_LendUpd.LendCmb1) & "'")
                    If rowSource.Length > 0 Then
                        .STR23 = rowSource(0)("CMBCNT_NM").ToString
                    End If
                End If
                If Not da_LendUpd.LendCmb1 Is Nothing Then              '貸出選択項目１の内容略称
                    rowSource = dbLendCmb.Select("MNGITEM_CD='" & cliAcDat.getDtItmValue("XX") & "'" & _
                                                 " AND DIV_CD='" & 3 & "'" & _
                                                 " AND CMB_CD='" & cliAcDat.getDtItmValue(da_LendUpd.LendCmb1) & "'")
                    If rowSource.Length > 0 Then
                        .STR24 = rowSource(0)("CMBCNT_RNM").ToString
                    End If
                End If
                '貸出選択項目２タイトル正式名称
                If Not datDB Is Nothing Then
                    ' Title names for choice item 2, guarded against a missing free-item record
                    ' like item 1.
                    .STR25 = datDB.LENDCMB2TITLE_NM
                End If

                If Not datDB Is Nothing Then                            '貸出選択項目２タイトル略称
                    '貸出選択項目２タイトル略称
                    .STR26 = datDB.LENDCMB2TITLE_RNM
                End If
                .STR27 = da_LendUpd.LendCmb2                            '貸出選択項目２コード
                If Not da_LendUpd.LendCmb2 Is Nothing Then                '貸出選択項目２の内容略名
                    ' Same lookup as for choice item 1 but with DIV_CD 4, giving the content name
                    ' (STR28) and, in the next block, the abbreviation (STR29).
                    rowSource = dbLendCmb.Select("MNGITEM_CD='" & cliAcDat.getDtItmValue("XX") & "'" & _
                                                 " AND DIV_CD='" & 4 & "'" & _
                                                 " AND CMB_CD='" & cliAcDat.getDtItmValue(da_LendUpd.LendCmb2) & "'")
                    If rowSource.Length > 0 Then
                        .STR28 = rowSource(0)("CMBCNT_NM").ToString
                    End If
                End If
                If Not da_LendUpd.LendCmb2 Is Nothing Then                '貸出選択項目２の内容略称
                    rowSource = dbLendCmb.Select("MNGITEM_CD='" & cliAcDat.getDtItmValue("XX") & "'" & _
                                                 " AND DIV_CD='" & 4 & "'" & _
                                                 " AND CMB_CD='" & cliAcDat.getDtItmValue(da_LendUpd.LendCmb2) & "'")
                    If rowSource.Length > 0 Then
                        .STR29 = rowSource(0)("CMBCNT_RNM").ToString
                    End If
                End If
                '貸出フリー項目テキスト正式名称
                If Not datDB Is Nothing Then
                    ' Text item titles come from the free-item record, and the entered texts
                    ' (STR32, STR35) come straight from the lending record.
                    .STR30 = datDB.LENDTEXT1TITLE_NM
                End If

                If Not datDB Is Nothing Then                                '貸出フリー項目テキストタイトル略称
                    .STR31 = datDB.LENDTEXT1TITLE_RNM
                End If
                .STR32 = da_LendUpd.LendText1                               '貸出フリー項目テキスト

                If Not datDB Is Nothing Then                                '貸出フリー項目２テキストタイトル正式名称
                    .STR33 = datDB.LENDTEXT2TITLE_NM
                End If

                If Not datDB Is Nothing Then                                '貸出フリー項目２テキストタイトル略称
                    .STR34 = datDB.LENDTEXT2TITLE_RNM
                End If

                .STR35 = da_LendUpd.LendText2                               '貸出フリー項目２テキスト

                If Not datDB Is Nothing Then                                '選択項目１の正式名称
                    .STR36 = datDB.LENDCHK1TITLE_NM
                End If

                If Not datDB Is Nothing Then                                '選択項目１の略称
                    .STR37 = datDB.LENDCHK1TITLE_RNM
                End If

                ' A mark is written only when the check item has a non-empty title. Example:
                ' Check1 = -1 gives "○" and 0 gives "×". With an empty title, STR38 stays unset,
                ' so an unused check item prints no mark.
                If Not datDB Is Nothing AndAlso Not String.IsNullOrEmpty(datDB.LENDCHK1TITLE_NM) Then
                    If da_LendUpd.Check1 = Checked_True Then                '選択項目１の値
                        .STR38 = Checked_True_Mark
                    Else
                        .STR38 = Checked_False_Mark
                    End If
                End If

                If Not datDB Is Nothing Then                                '選択項目２の正式名称
                    .STR39 = datDB.LENDCHK2TITLE_NM
                End If

                If Not datDB Is Nothing Then                                '選択項目２の略称
                    .STR40 = datDB.LENDCHK2TITLE_RNM
                End If

                ' Check item 2 follows the same rule and writes its mark to STR41.
                If Not datDB Is Nothing AndAlso Not String.IsNullOrEmpty(datDB.LENDCHK2TITLE_NM) Then
                    If da_LendUpd.Check2 = Checked_True Then                '選択項目２の値
                        .STR41 = Checked_True_Mark
                    Else
                        .STR41 = Checked_False_Mark
                    End If
                End If

                .STR42 = da_LendUpd.LendCreak                               '貸出担当者
                If Not da_LendUpd.LendCreak Is Nothing Then                 '貸出担当者
                    ' Looks up the lending clerk's staff name by code. With no match, STR43 stays
                    ' unset while the code in STR42 is still printed.
                    rowSource = dbDtSource.Select("STAFF_CD='" & cliAcDat.getDtItmValue(da_LendUpd.LendCreak) & "'")
                    If rowSource.Length > 0 Then
                        .STR43 = rowSource(0)("STAFF_NM").ToString
                    End If
                End If

                .STR44 = da_LendUpd.Remarks                                 '備考
                ' The column titles chosen by the caller, either one item's abbreviations or the
                ' generic labels, fill the last four header fields.
                .STR45 = Div1TitleRnm
                .STR46 = Div2TitleRnm
                .STR47 = Date1TitleRnm
                .STR48 = Date2TitleRnm
            End With

            ' The filled header goes back to the caller, which stores it through exeHeaderIns.
            Return datHead

        Catch ex As Exception
            Throw
        Finally
            ' Clearing the local datHead in Finally does not affect the caller, which already
            ' holds a reference to the returned object.
            datHead = Nothing
            cliPre = Nothing
            cliAcDat = Nothing
            datPre = Nothing
            dbDtSource = Nothing
            datDB = Nothing
            dbMngItemLct = Nothing
            dbLendAim = Nothing
            dbLendCmb = Nothing
            rowSource = Nothing

        End Try

    End Function
    ''' <summary>
    ''' SQLパラメータセット
    ''' </summary>
    ''' <param name="db">DBオブジェクト</param>
    ''' <param name="pRow">対象の行</param>
    Private Sub setParm(ByVal db As clsDB, ByVal pRow() As DataRow, ByVal pMeiNo As Integer, ByVal pblnNamePut As Boolean)

        ' Debug log entry written once per detail row, since this method runs once per insert.
        clsSysMst.logEx(clsSysMst.logLevel.logDBG, "PRINELIN", Me.GetType.Name, "setParm", "貸出管理", "貸出一覧（Report）", "MDB登録パラメータセット START")

        Dim intcnt As Integer
        Dim strNull As String = Nothing
        Dim NowDateValue As DateTime

        Dim dtDateTemp As DateTime
        'ADD MOD 2014/04/11 START
        NowDateValue = Now
        'ADD MOD 2014/04/11 END
        Try
            ' Only the first matched row is used. When pRow is empty, none of the 84 parameters is
            ' bound here.
            If pRow.Length > 0 Then
                ' Walks every parameter name by index, and strItem at the same index names the
                ' source column.
                For intcnt = 0 To strParm.Length - 1
                    With db
                        ' The parameter name alone decides the type code and how its value is
                        ' produced. A new parameter falls into Case Else and is bound as text
                        ' unless it is added to one of the groups.
                        Select Case strParm(intcnt)
                            ' Numeric group: the sort key, display orders and the four check
                            ' values. All are bound with type code 0.
                            Case "@SORTKEY1", _
                                "@MNGITEM_DSPORDER", _
                                "@DIV1_DSPORDER", _
                                "@DIV2_DSPORDER", _
                                "@DOC_DSPORDER", _
                                "@REP_DSPORDER", _
                                "@MNGSTATUS_DSPORDER", _
                                "@KEEPLCT_DSPORDER", _
                                "@LENDCMB1_DSPORDER", _
                                "@LENDCMB2_DSPORDER", _
                                "@MNGITEMCHK1", _
                                "@MNGITEMCHK2", _
                                "@MNGITEMCHK3", _
                                "@MNGITEMCHK4"
                                .setParam(strParm(intcnt), 0)
                                '数値で設定する項目を判断
                                If "@SORTKEY1" = strParm(intcnt) Then                   '追加はここのみ
                                    '連番を設定
                                    .setVal(strParm(intcnt), pMeiNo)
                                Else
                                    ' DBNull.ToString gives "", so both null and empty values
                                    ' are bound as strNull, which is never assigned, so
                                    ' setVal writes NULL.
                                    If String.IsNullOrEmpty(pRow(0)(strItem(intcnt)).ToString) Then
                                        .setVal(strParm(intcnt), strNull)
                                    Else
                                        ' The column text is converted with CInt. Example: "7"
                                        ' becomes 7 and a stored check value "-1" becomes -1. Text
                                        ' that CInt cannot convert throws, and the exception
                                        ' reaches the print method's caller.
                                        .setVal(strParm(intcnt), CInt(pRow(0)(strItem(intcnt)).ToString), False)
                                    End If
                                End If
                            ' Date group: the two free dates, the first and last receiving dates,
                            ' and the last-update time. All are bound with type code 2.
                            Case "@DATE1", _
                                "@DATE2", _
                                "@FIRSTRECEIVING_DT", _
                                "@LASTRECEIVING_DT", _
                                "@LASTUPD_DT"
                                If "@LASTUPD_DT" = strParm(intcnt) Then                 '最終更新日はシステム日付
                                    .setParam(strParm(intcnt), 2)
                                    ' The clock is read at the moment each row is bound, so rows
                                    ' inserted in one print run can carry slightly different
                                    ' last-update times.
                                    NowDateValue = Now
                                    .setVal(strParm(intcnt), NowDateValue)
                                Else
                                    .setParam(strParm(intcnt), 2)
                                    If String.IsNullOrEmpty(pRow(0)(strItem(intcnt)).ToString) Then      ' 最終日付が設定なし の時
                                        .setVal(strParm(intcnt), strNull)
                                    Else
                                        ' The column value goes through CDate. It is then
                                        ' formatted as yyyy/MM/dd and parsed back, which drops any
                                        ' time of day so only the calendar date is stored.
                                        dtDateTemp = CDate(pRow(0)(strItem(intcnt)))
                                        NowDateValue = CDate(dtDateTemp.ToString("yyyy/MM/dd"))
                                        .setVal(strParm(intcnt), NowDateValue)                    '最終日付
                                    End If
                                End If

                            ' Text group: every remaining parameter is bound with type code 5.
                            Case Else
                                Dim pel As Boolean
                                .setParam(strParm(intcnt), 5)       ' VARCHAR型
                                Select Case strParm(intcnt)
                                    Case "@VOLUMEKEY_PARENT"        '親が明細がある場合名称をセット
                                        ' An empty VOLUMEKEY marks a row that may itself be a
                                        ' parent. chkMngItem_Children checks for child items under
                                        ' the same patient, item code and serial number. If
                                        ' children exist, the configured parent label is bound;
                                        ' otherwise strNull is. A non-empty VOLUMEKEY binds the
                                        ' configured child label. The VOLUMEKEY_PARENT column
                                        ' named in strItem is not read.
                                        If String.IsNullOrEmpty(pRow(0)("VOLUMEKEY").ToString) Then

                                            pel = cliMngItemInfo.chkMngItem_Children(pRow(0)("PATIENT_NO").ToString, pRow(0)("MNGITEM_CD").ToString, CInt(pRow(0)("SERIAL_NO").ToString))
                                            If pel = True Then
                                                .setVal(strParm(intcnt), clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT))
                                            Else
                                                .setVal(strParm(intcnt), strNull)
                                            End If
                                        Else
                                            .setVal(strParm(intcnt), clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD))
                                        End If
                                    Case "@LASTUPDUSER_CD"
                                        ' The last-update user comes from the current login, not
                                        ' from the data row.
                                        .setVal(strParm(intcnt), clsSysMst.getLoginId)  'ログインIDセット
                                    ' 患者名　関連　2014/05/02
                                    Case "@PATIENT_NM"
                                        ' When names are not to be printed, a fixed full-width
                                        ' mask replaces the patient name, and a half-width mask
                                        ' replaces the kana name below, so the real names never
                                        ' reach the work table.
                                        If pblnNamePut Then
                                            'ADD START 2013/12/26
                                            .setVal(strParm(intcnt), pRow(0)(strItem(intcnt)).ToString)
                                            'ADD END 2013/12/26
                                        Else
                                            .setVal(strParm(intcnt), "＊＊　＊＊＊")
                                        End If
                                    Case "@PATIENT_KNM"
                                        If pblnNamePut Then
                                            'ADD START 2013/12/26
                                            .setVal(strParm(intcnt), pRow(0)(strItem(intcnt)).ToString)
                                            'ADD END 2013/12/26
                                        Else
                                            .setVal(strParm(intcnt), "** ***")
                                        End If
                                    ' Every other text parameter is bound from its strItem
                                    ' column's text, with DBNull giving an empty string.
                                    Case Else
                                        ' Text fields are bound with ToString, so a null
                                        ' column gives an empty string, which setVal writes as NULL.
                                        .setVal(strParm(intcnt), pRow(0)(strItem(intcnt)).ToString)
                                End Select
                        End Select
                    End With
                Next
            End If
        Catch ex As Exception
            ' Rethrows unchanged. The caller's handler, which also rethrows, passes it further up.
            Throw
        Finally
            ' Resets the locals on every exit. Assigning Nothing to the DateTime gives its default
            ' value.
            strNull = Nothing
            NowDateValue = Nothing
        End Try

    End Sub
End Class

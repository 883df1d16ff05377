' Builds the return-reminder list report. Grid rows that are both selected and updated are
' collected, and their keys become two OR-joined WHERE clauses. Those clauses fetch management
' rows and lending rows; a free-item table supplies the lending titles. One row per selected grid
' row is written to a work table, and clsReportFunc then previews or prints the report. The
' constructor fills four parallel arrays of column and parameter names, which setParm walks by
' index. Callers create the object with its two output flags, call
' exePrint_Henkyakutokusoku_itiran, then Dispose it.
Option Explicit On

Imports XCM
Imports XSP

''' <summary>
''' Holds the per-report configuration: the calling form, the two output flags, the premises
''' identification number and the name tables. The three data-access objects are created afresh
''' inside each print call, not here.
''' </summary>
Public NotInheritable Class PRINELIN020R010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements System.IDisposable

#Region "クラス内変数宣言"
    'クラス参照
    Private cliLendInfo As clsLTI_LENDINFO
    ''' <summary>
    ''' Supplies the free-item table; setParm reads the lending title columns from its first row,
    ''' not from the lending rows.
    ''' </summary>
    Private cliLFI As clsLTM_LENDFREEITEM
    ''' <summary>
    ''' Used twice: exePrint fetches the management rows through it, and setParm calls
    ''' chkMngItem_Children on it for each printed row. exePrint must therefore assign it before
    ''' setParm runs.
    ''' </summary>
    Private cliMngItemInfo As clsLTI_MNGITEMINFO

    ''' <summary>
    ''' The form is used for logging. Its Name is the key for the print settings and the premises
    ''' record, and it is passed on to clsReportFunc.
    ''' </summary>
    Private pFrm As frmBase = Nothing                       '呼出元（フォーム）
    Private pValuePrint As Boolean = False                  '宛先出力
    Private pValueFrm As frmBase = Nothing  '呼出元（フォーム）
    ''' <summary>
    ''' Passed with the form name to the premises lookup in getHedderData, so it selects which
    ''' premises record supplies the header comments.
    ''' </summary>
    Private pValueSikibetuNo As Integer = 0 '識別番号

    ''' <summary>
    ''' Read in two places: getHedderData keeps or clears the left comment, and setParm fills or
    ''' nulls URGED_NM. The constructor always overwrites the default.
    ''' </summary>
    Private DestinationPut As Boolean = True                '宛名を出力するか否か
    ''' <summary>
    ''' When False, setParm writes fixed masked text into PATIENT_NM and PATIENT_KNM instead of the
    ''' real names.
    ''' </summary>
    Private blnNamePut As Boolean = True                    '氏名を出力するか否か

    Private strItem_Mnginfo() As String
    ''' <summary>
    ''' Source column names for the lending rows, index-paired with strParm_Lendinfo. The last two
    ''' entries are empty because their parameters get the login ID and the current time instead.
    ''' </summary>
    Private strItem_Lendinfo() As String
    Private strParm_Mnginfo() As String
    Private strParm_Lendinfo() As String
    ''' <summary>
    ''' Used only as the second bound of the str array allocated inside
    ''' exePrint_Henkyakutokusoku_itiran.
    ''' </summary>
    Private Const CST_IntAccess_DataCnt As Integer = 81     'データテーブルのカラム数

    ''' <summary>
    ''' Written to the header as TITLE_NM. It is also the fallback top comment when the premises
    ''' record is missing or its top comment is empty.
    ''' </summary>
    Private Const LEDGERSHEET_TITLE As String = "返却督促一覧"
#End Region

#Region "デストラクタ"
    ''' <summary>
    ''' Only drops references and resets the flags; no handles or connections are held here. Nothing
    ''' happens when disposing is False.
    ''' </summary>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

            cliLendInfo = Nothing                       '貸出情報使用クラス
            cliLFI = Nothing
            cliMngItemInfo = Nothing
            pFrm = Nothing
            pValuePrint = False
            pValueFrm = Nothing
            DestinationPut = False
            blnNamePut = False
            strItem_Mnginfo = Nothing
            strParm_Mnginfo = Nothing
            strItem_Lendinfo = Nothing
            strParm_Lendinfo = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Runs the managed cleanup, then tells the runtime not to finalize this object again.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        MyBase.Finalize()
        System.GC.SuppressFinalize(Me)

    End Sub

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Fills the four name tables, then stores the form, the two flags and the identification
    ''' number. The cast throws InvalidCastException if pForm does not derive from frmBase.
    ''' </summary>
    Public Sub New(pForm As System.Windows.Forms.Form, pDestinationPutFlg As Boolean, pNamePutFlg As Boolean, psikibetuno As Integer)
        ' New String(85) gives 86 slots, indexes 0 to 85, the same length as strParm_Mnginfo.
        ' setParm indexes both arrays with one counter, so the lengths must stay equal.
        strItem_Mnginfo = New String(85) {}
        strItem_Mnginfo(0) = ""
        strItem_Mnginfo(1) = "GROOPKEY1"
        strItem_Mnginfo(2) = "GROOPKEY2"
        strItem_Mnginfo(3) = "GROOPKEY3"
        strItem_Mnginfo(4) = "URGED_NM"
        strItem_Mnginfo(5) = "MNGITEM_CD"
        strItem_Mnginfo(6) = "MNGITEM_NM"
        strItem_Mnginfo(7) = "MNGITEM_RNM"
        strItem_Mnginfo(8) = "MNGITEM_DSPORDER"
        strItem_Mnginfo(9) = "PATIENT_NO"
        strItem_Mnginfo(10) = "BYOREKI_NO"
        strItem_Mnginfo(11) = "PATIENT_NM"
        strItem_Mnginfo(12) = "PATIENT_KNM"
        strItem_Mnginfo(13) = "GENDER_CD"
        strItem_Mnginfo(14) = "GENDER_NM"
        strItem_Mnginfo(15) = "DIV1TITLE"
        strItem_Mnginfo(16) = "DIV1TITLE_RNM"
        strItem_Mnginfo(17) = "DIV1_CD"
        strItem_Mnginfo(18) = "DIV1_NM"
        strItem_Mnginfo(19) = "DIV1_RNM"
        strItem_Mnginfo(20) = "DIV1_DSPORDER"
        strItem_Mnginfo(21) = "DIV2TITLE"
        strItem_Mnginfo(22) = "DIV2TITLE_RNM"
        strItem_Mnginfo(23) = "DIV2_CD"
        strItem_Mnginfo(24) = "DIV2_NM"
        strItem_Mnginfo(25) = "DIV2_RNM"
        strItem_Mnginfo(26) = "DIV2_DSPORDER"
        strItem_Mnginfo(27) = "DATE1TITLE"
        strItem_Mnginfo(28) = "DATE1TITLE_RNM"
        strItem_Mnginfo(29) = "DATE1"
        strItem_Mnginfo(30) = "DATE2TITLE"
        strItem_Mnginfo(31) = "DATE2TITLE_RNM"
        strItem_Mnginfo(32) = "DATE2"
        strItem_Mnginfo(33) = "DOCTOR_CD"
        strItem_Mnginfo(34) = "DOC_STAFF_NM"
        strItem_Mnginfo(35) = "DOC_DSPORDER"
        strItem_Mnginfo(36) = "FIRSTRECEIVING_DT"
        strItem_Mnginfo(37) = "LASTRECEIVING_DT"
        strItem_Mnginfo(38) = "RECIPIENT_CD"
        strItem_Mnginfo(39) = "REP_STAFF_NM"
        strItem_Mnginfo(40) = "REP_DSPORDER"
        strItem_Mnginfo(41) = "MNGSTATUS_CD"
        strItem_Mnginfo(42) = "MNGSTATUS_NM"
        strItem_Mnginfo(43) = "MNGSTATUS_RNM"
        strItem_Mnginfo(44) = "STATUS_DSPORDER"
        strItem_Mnginfo(45) = "KEEPLCT_CD"
        strItem_Mnginfo(46) = "KEEPLCT_NM"
        strItem_Mnginfo(47) = "KEEPLCT_RNM"
        strItem_Mnginfo(48) = "KEEPLCT_DSPORDER"
        strItem_Mnginfo(49) = "VOLUMEKEY"
        strItem_Mnginfo(50) = "VOLUMEKEY_PARENT"
        strItem_Mnginfo(51) = "MNGITEMCMB1TITLE"
        strItem_Mnginfo(52) = "MNGITEMCMB1TITLE_RNM"
        strItem_Mnginfo(53) = "MNGITEMCMB1"
        strItem_Mnginfo(54) = "LENDCMB1_NM"
        strItem_Mnginfo(55) = "LENDCMB1_RNM"
        strItem_Mnginfo(56) = "LENDCMB1_DSPORDER"
        strItem_Mnginfo(57) = "MNGITEMCMB2TITLE"
        strItem_Mnginfo(58) = "MNGITEMCMB2TITLE_RNM"
        strItem_Mnginfo(59) = "MNGITEMCMB2"
        strItem_Mnginfo(60) = "LENDCMB2_NM"
        strItem_Mnginfo(61) = "LENDCMB2_RNM"
        strItem_Mnginfo(62) = "LENDCMB2_DSPORDER"
        strItem_Mnginfo(63) = "MNGITEMTEXT1"
        strItem_Mnginfo(64) = "MNGITEMTEXT1TITLE"
        strItem_Mnginfo(65) = "MNGITEMTEXT1TITLE_RNM"
        strItem_Mnginfo(66) = "MNGITEMTEXT2"
        strItem_Mnginfo(67) = "MNGITEMTEXT2TITLE"
        strItem_Mnginfo(68) = "MNGITEMTEXT2TITLE_RNM"
        strItem_Mnginfo(69) = "MNGITEMCHK1TITLE"
        strItem_Mnginfo(70) = "MNGITEMCHK1TITLE_RNM"
        strItem_Mnginfo(71) = "MNGITEMCHK1TITLE1"
        strItem_Mnginfo(72) = "MNGITEMCHK1"
        strItem_Mnginfo(73) = "MNGITEMCHK2TITLE"
        strItem_Mnginfo(74) = "MNGITEMCHK2TITLE_RNM"
        strItem_Mnginfo(75) = "MNGITEMCHK2TITLE1"
        strItem_Mnginfo(76) = "MNGITEMCHK2"
        strItem_Mnginfo(77) = "MNGITEMCHK3TITLE"
        strItem_Mnginfo(78) = "MNGITEMCHK3TITLE_RNM"
        strItem_Mnginfo(79) = "MNGITEMCHK3TITLE1"
        strItem_Mnginfo(80) = "MNGITEMCHK3"
        strItem_Mnginfo(81) = "MNGITEMCHK4TITLE"
        strItem_Mnginfo(82) = "MNGITEMCHK4TITLE_RNM"
        strItem_Mnginfo(83) = "MNGITEMCHK4TITLE1"
        strItem_Mnginfo(84) = "MNGITEMCHK4"
        strItem_Mnginfo(85) = "REMARKS"

        ' New String(54) gives 55 slots, matching strParm_Lendinfo, which setParm walks with the
        ' same index.
        strItem_Lendinfo = New String(54) {}
        strItem_Lendinfo(0) = "SLIP_CD"
        strItem_Lendinfo(1) = "LENDAIM_CD"
        strItem_Lendinfo(2) = "LENDAIM_NM"
        strItem_Lendinfo(3) = "LENDAIM_RNM"
        strItem_Lendinfo(4) = "LDAIM_DSPORDER"
        strItem_Lendinfo(5) = "LCT_CD"
        strItem_Lendinfo(6) = "LCT_NM"
        strItem_Lendinfo(7) = "LCT_DSPORDER"
        strItem_Lendinfo(8) = "ISSUE_DT"
        strItem_Lendinfo(9) = "EXPECTBACK_DT"
        strItem_Lendinfo(10) = "URGEDBACK_DT"
        strItem_Lendinfo(11) = "BORROWER_CD"
        strItem_Lendinfo(12) = "BORROWER_NM"
        strItem_Lendinfo(13) = "ST_BOR_DSPORDER"
        strItem_Lendinfo(14) = "ST_BOR_STAFFDIV_CD"
        strItem_Lendinfo(15) = "STD_BOR_STAFFDIV_NM"
        strItem_Lendinfo(16) = "STD_BOR_STAFFDIV_RNM"
        strItem_Lendinfo(17) = "STD_BOR_DSPORDER"
        strItem_Lendinfo(18) = "TAKER_CD"
        strItem_Lendinfo(19) = "TAKER_NM"
        strItem_Lendinfo(20) = "ST_TAK_DSPORDER"
        strItem_Lendinfo(21) = "ST_TAK_STAFFDIV_CD"
        strItem_Lendinfo(22) = "STD_TAK_STAFFDIV_NM"
        strItem_Lendinfo(23) = "STD_TAK_STAFFDIV_RNM"
        strItem_Lendinfo(24) = "STD_TAK_DSPORDER"
        strItem_Lendinfo(25) = "LENDCLERK_CD"
        strItem_Lendinfo(26) = "ST_LDC_STAFF_NM"
        strItem_Lendinfo(27) = "ST_LDC_DSPORDER"
        strItem_Lendinfo(28) = "REMARKS"
        strItem_Lendinfo(29) = "LENDCMB1TITLE_NM"
        strItem_Lendinfo(30) = "LENDCMB1TITLE_RNM"
        strItem_Lendinfo(31) = "LENDCMB1"
        strItem_Lendinfo(32) = "LDCMB1_CMBCNT_NM"
        strItem_Lendinfo(33) = "LDCMB1_CMBCNT_RNM"
        strItem_Lendinfo(34) = "LDCMB1_DSPORDER"
        strItem_Lendinfo(35) = "LENDCMB2TITLE_NM"
        strItem_Lendinfo(36) = "LENDCMB2TITLE_RNM"
        strItem_Lendinfo(37) = "LENDCMB2"
        strItem_Lendinfo(38) = "LDCMB2_CMBCNT_NM"
        strItem_Lendinfo(39) = "LDCMB2_CMBCNT_RNM"
        strItem_Lendinfo(40) = "LDCMB2_DSPORDER"
        strItem_Lendinfo(41) = "LENDTEXT1TITLE_NM"
        strItem_Lendinfo(42) = "LENDTEXT1TITLE_RNM"
        strItem_Lendinfo(43) = "LENDTEXT1"
        strItem_Lendinfo(44) = "LENDTEXT2TITLE_NM"
        strItem_Lendinfo(45) = "LENDTEXT2TITLE_RNM"
        strItem_Lendinfo(46) = "LENDTEXT2"
        strItem_Lendinfo(47) = "LENDCHK1TITLE_NM"
        strItem_Lendinfo(48) = "LENDCHK1TITLE_RNM"
        strItem_Lendinfo(49) = "LENDCHK1"
        strItem_Lendinfo(50) = "LENDCHK2TITLE_NM"
        strItem_Lendinfo(51) = "LENDCHK2TITLE_RNM"
        strItem_Lendinfo(52) = "LENDCHK2"
        ' Left empty because setParm handles @LASTUPDUSER_CD and @LASTUPD_DT in their own branches
        ' and never reads these two column names.
        strItem_Lendinfo(53) = ""
        strItem_Lendinfo(54) = ""

        ' Pairing is by index, not by name. For example, index 54 reads column LENDCMB1_NM into
        ' @MNGITEMCMB1_NM, and index 34 reads DOC_STAFF_NM into @DOC_STAFF_NM, whose work-table
        ' column is DOCTOR_NM.
        strParm_Mnginfo = New String(85) {}
        strParm_Mnginfo(0) = "@SORTKEY1"
        strParm_Mnginfo(1) = "@GROOPKEY1"
        strParm_Mnginfo(2) = "@GROOPKEY2"
        strParm_Mnginfo(3) = "@GROOPKEY3"
        strParm_Mnginfo(4) = "@URGED_NM"
        strParm_Mnginfo(5) = "@MNGITEM_CD"
        strParm_Mnginfo(6) = "@MNGITEM_NM"
        strParm_Mnginfo(7) = "@MNGITEM_RNM"
        strParm_Mnginfo(8) = "@MNGITEM_DSPORDER"
        strParm_Mnginfo(9) = "@PATIENT_NO"
        strParm_Mnginfo(10) = "@BYOREKI_NO"
        strParm_Mnginfo(11) = "@PATIENT_NM"
        strParm_Mnginfo(12) = "@PATIENT_KNM"
        strParm_Mnginfo(13) = "@GENDER_CD"
        strParm_Mnginfo(14) = "@GENDER_NM"
        strParm_Mnginfo(15) = "@DIV1TITLE"
        strParm_Mnginfo(16) = "@DIV1TITLE_RNM"
        strParm_Mnginfo(17) = "@DIV1_CD"
        strParm_Mnginfo(18) = "@DIV1_NM"
        strParm_Mnginfo(19) = "@DIV1_RNM"
        strParm_Mnginfo(20) = "@DIV1_DSPORDER"
        strParm_Mnginfo(21) = "@DIV2TITLE"
        strParm_Mnginfo(22) = "@DIV2TITLE_RNM"
        strParm_Mnginfo(23) = "@DIV2_CD"
        strParm_Mnginfo(24) = "@DIV2_NM"
        strParm_Mnginfo(25) = "@DIV2_RNM"
        strParm_Mnginfo(26) = "@DIV2_DSPORDER"
        strParm_Mnginfo(27) = "@DATE1TITLE"
        strParm_Mnginfo(28) = "@DATE1TITLE_RNM"
        strParm_Mnginfo(29) = "@DATE1"
        strParm_Mnginfo(30) = "@DATE2TITLE"
        strParm_Mnginfo(31) = "@DATE2TITLE_RNM"
        strParm_Mnginfo(32) = "@DATE2"
        strParm_Mnginfo(33) = "@DOCTOR_CD"
        strParm_Mnginfo(34) = "@DOC_STAFF_NM"
        strParm_Mnginfo(35) = "@DOC_DSPORDER"
        strParm_Mnginfo(36) = "@FIRSTRECEIVING_DT"
        strParm_Mnginfo(37) = "@LASTRECEIVING_DT"
        strParm_Mnginfo(38) = "@RECIPIENT_CD"
        strParm_Mnginfo(39) = "@REP_STAFF_NM"
        strParm_Mnginfo(40) = "@REP_DSPORDER"
        strParm_Mnginfo(41) = "@MNGSTATUS_CD"
        strParm_Mnginfo(42) = "@MNGSTATUS_NM"
        strParm_Mnginfo(43) = "@MNGSTATUS_RNM"
        strParm_Mnginfo(44) = "@STATUS_DSPORDER"
        strParm_Mnginfo(45) = "@KEEPLCT_CD"
        strParm_Mnginfo(46) = "@KEEPLCT_NM"
        strParm_Mnginfo(47) = "@KEEPLCT_RNM"
        strParm_Mnginfo(48) = "@KEEPLCT_DSPORDER"
        strParm_Mnginfo(49) = "@VOLUMEKEY"
        strParm_Mnginfo(50) = "@VOLUMEKEY_PARENT"
        strParm_Mnginfo(51) = "@MNGITEMCMB1TITLE"
        strParm_Mnginfo(52) = "@MNGITEMCMB1TITLE_RNM"
        strParm_Mnginfo(53) = "@MNGITEMCMB1"
        strParm_Mnginfo(54) = "@MNGITEMCMB1_NM"
        strParm_Mnginfo(55) = "@MNGITEMCMB1_RNM"
        strParm_Mnginfo(56) = "@MNGITEMCMB1_DSPORDER"
        strParm_Mnginfo(57) = "@MNGITEMCMB2TITLE"
        strParm_Mnginfo(58) = "@MNGITEMCMB2TITLE_RNM"
        strParm_Mnginfo(59) = "@MNGITEMCMB2"
        strParm_Mnginfo(60) = "@MNGITEMCMB2_NM"
        strParm_Mnginfo(61) = "@MNGITEMCMB2_RNM"
        strParm_Mnginfo(62) = "@MNGITEMCMB2_DSPORDER"
        strParm_Mnginfo(63) = "@MNGITEMTEXT1"
        strParm_Mnginfo(64) = "@MNGITEMTEXT1TITLE"
        strParm_Mnginfo(65) = "@MNGITEMTEXT1TITLE_RNM"
        strParm_Mnginfo(66) = "@MNGITEMTEXT2"
        strParm_Mnginfo(67) = "@MNGITEMTEXT2TITLE"
        strParm_Mnginfo(68) = "@MNGITEMTEXT2TITLE_RNM"
        strParm_Mnginfo(69) = "@MNGITEMCHK1TITLE"
        strParm_Mnginfo(70) = "@MNGITEMCHK1TITLE_RNM"
        strParm_Mnginfo(71) = "@MNGITEMCHK1TITLE1"
        strParm_Mnginfo(72) = "@MNGITEMCHK1"
        strParm_Mnginfo(73) = "@MNGITEMCHK2TITLE"
        strParm_Mnginfo(74) = "@MNGITEMCHK2TITLE_RNM"
        strParm_Mnginfo(75) = "@MNGITEMCHK2TITLE1"
        strParm_Mnginfo(76) = "@MNGITEMCHK2"
        strParm_Mnginfo(77) = "@MNGITEMCHK3TITLE"
        strParm_Mnginfo(78) = "@MNGITEMCHK3TITLE_RNM"
        strParm_Mnginfo(79) = "@MNGITEMCHK3TITLE1"
        strParm_Mnginfo(80) = "@MNGITEMCHK3"
        strParm_Mnginfo(81) = "@MNGITEMCHK4TITLE"
        strParm_Mnginfo(82) = "@MNGITEMCHK4TITLE_RNM"
        strParm_Mnginfo(83) = "@MNGITEMCHK4TITLE1"
        strParm_Mnginfo(84) = "@MNGITEMCHK4"
        strParm_Mnginfo(85) = "@REMARKS"

        ' Here too the names differ across the pair. Index 13 reads ST_BOR_DSPORDER into
        ' @BORROWER_DSPORDER, and index 28 reads REMARKS into @LEND_REMARKS, so no two management
        ' and lending parameters share a name.
        strParm_Lendinfo = New String(54) {}
        strParm_Lendinfo(0) = "@SLIP_CD"
        strParm_Lendinfo(1) = "@LENDAIM_CD"
        strParm_Lendinfo(2) = "@LENDAIM_NM"
        strParm_Lendinfo(3) = "@LENDAIM_RNM"
        strParm_Lendinfo(4) = "@LENDAIM_DSPORDER"
        strParm_Lendinfo(5) = "@LCT_CD"
        strParm_Lendinfo(6) = "@LCT_NM"
        strParm_Lendinfo(7) = "@LCT_DSPORDER"
        strParm_Lendinfo(8) = "@ISSUE_DT"
        strParm_Lendinfo(9) = "@EXPECTBACK_DT"
        strParm_Lendinfo(10) = "@URGEDBACK_DT"
        strParm_Lendinfo(11) = "@BORROWER_CD"
        strParm_Lendinfo(12) = "@BORROWER_NM"
        strParm_Lendinfo(13) = "@BORROWER_DSPORDER"
        strParm_Lendinfo(14) = "@BORROWER_DIV_CD"
        strParm_Lendinfo(15) = "@BORROWER_DIV_NM"
        strParm_Lendinfo(16) = "@BORROWER_DIV_RNM"
        strParm_Lendinfo(17) = "@BORROWER_DIV_DSPORDER"
        strParm_Lendinfo(18) = "@TAKER_CD"
        strParm_Lendinfo(19) = "@TAKER_NM"
        strParm_Lendinfo(20) = "@TAKER_DSPORDER"
        strParm_Lendinfo(21) = "@TAKER_DIV_CD"
        strParm_Lendinfo(22) = "@TAKER_DIV_NM"
        strParm_Lendinfo(23) = "@TAKER_DIV_RNM"
        strParm_Lendinfo(24) = "@TAKER_DIV_DSPORDER"
        strParm_Lendinfo(25) = "@LENDCLERK_CD"
        strParm_Lendinfo(26) = "@LENDCLERK_NM"
        strParm_Lendinfo(27) = "@LENDCLERK_DSPORDER"
        strParm_Lendinfo(28) = "@LEND_REMARKS"
        strParm_Lendinfo(29) = "@LENDCMB1TITLE_NM"
        strParm_Lendinfo(30) = "@LENDCMB1TITLE_RNM"
        strParm_Lendinfo(31) = "@LENDCMB1_CD"
        strParm_Lendinfo(32) = "@LENDCMB1_NM"
        strParm_Lendinfo(33) = "@LENDCMB1_RNM"
        strParm_Lendinfo(34) = "@LENDCMB1_DSPORDER"
        strParm_Lendinfo(35) = "@LENDCMB2TITLE_NM"
        strParm_Lendinfo(36) = "@LENDCMB2TITLE_RNM"
        strParm_Lendinfo(37) = "@LENDCMB2_CD"
        strParm_Lendinfo(38) = "@LENDCMB2_NM"
        strParm_Lendinfo(39) = "@LENDCMB2_RNM"
        strParm_Lendinfo(40) = "@LENDCMB2_DSPORDER"
        strParm_Lendinfo(41) = "@LENDTEXT1TITLE_NM"
        strParm_Lendinfo(42) = "@LENDTEXT1TITLE_RNM"
        strParm_Lendinfo(43) = "@LENDTEXT1"
        strParm_Lendinfo(44) = "@LENDTEXT2TITLE_NM"
        strParm_Lendinfo(45) = "@LENDTEXT2TITLE_RNM"
        strParm_Lendinfo(46) = "@LENDTEXT2"
        strParm_Lendinfo(47) = "@LENDCHK1TITLE_NM"
        strParm_Lendinfo(48) = "@LENDCHK1TITLE_RNM"
        strParm_Lendinfo(49) = "@LENDCHK1"
        strParm_Lendinfo(50) = "@LENDCHK2TITLE_NM"
        strParm_Lendinfo(51) = "@LENDCHK2TITLE_RNM"
        strParm_Lendinfo(52) = "@LENDCHK2"
        strParm_Lendinfo(53) = "@LASTUPDUSER_CD"
        strParm_Lendinfo(54) = "@LASTUPD_DT"

        ' The flags are kept for getHedderData and setParm. pValueSikibetuNo is kept for the
        ' premises lookup.
        pFrm = CType(pForm, frmBase)
        DestinationPut = pDestinationPutFlg
        blnNamePut = pNamePutFlg
        pValueSikibetuNo = psikibetuno

    End Sub
#End Region

#Region "帳票出力処理"
    ''' <summary>
    ''' Returns False in three cases: no print setting exists, no grid row qualifies (or
    ''' datHenkaykuUpd is Nothing), or AcPrint reports failure. Returns True once the report has
    ''' been produced. Exceptions are rethrown to the caller. The pValuePrint parameter, not the
    ''' field of the same name, goes to clsReportFunc.
    ''' </summary>
    Public Function exePrint_Henkyakutokusoku_itiran(da As DataGridView, pValuePrint As Boolean, datHenkaykuUpd As datPRINELIN020F010_HenkyakuUpd,
                                                     eTokusaki As PRINELIN020F010.Enum_Tokusaki) As Boolean
        ' Marks the start of the print run in the form's debug log, before any object is created.
        pFrm.log(clsSysMst.logLevel.logDBG, "exePrint_Henkyakutokusoku_itiran", "印刷・プレビュー処理（返却督促一覧） START")     'ログ出力

        Dim cliTSI As clsXTM_PRINTSETTING_ACCESS = Nothing  '使用クラス
        Dim cliCom As clsCom = Nothing                      '共通関数クラス
        Dim dtDetail_Mng As DataTable = Nothing             'データテーブル
        Dim dtDetail_Lend As DataTable = Nothing
        Dim dtFreeItem As DataTable = Nothing
        Dim dr As DataRow()                                 'データセット
        Dim drLend As DataRow()
        Dim dmac As datXTM_PRINTSETTING_ACCESS_OneRec = Nothing  '印刷情報
        Dim datHeader As datHeader = Nothing                '帳票設定用データクラス
        Dim strFilePath As String = Nothing                 '帳票格納パス
        Dim blnKeyExist As Boolean = False
        Dim m As Integer = 1
        Dim intCnt As Integer = 0
        Dim intSerialNo As Integer = 0
        Dim intLendSerialNo As Integer = 0
        Dim strMngItem_cd As String = Nothing
        Dim strPatient_No As String = Nothing
        Dim strWHERE As String = Nothing
        Dim strWHERE_Lend As String = Nothing

        Try
            ' Created per call and kept in fields so that setParm, called later in this method,
            ' can reach cliMngItemInfo.
            cliLendInfo = New clsLTI_LENDINFO
            cliLFI = New clsLTM_LENDFREEITEM
            cliMngItemInfo = New clsLTI_MNGITEMINFO

            cliTSI = New clsXTM_PRINTSETTING_ACCESS   '印刷情報使用クラス
            cliCom = New clsCom                         '共通関数クラス
            ' The header is built before the grid is scanned, from the update data and the
            ' destination type.
            datHeader = getHedderData(datHenkaykuUpd, eTokusaki)  'ヘッダーデータの取得
            ' Print settings are keyed by the calling form's name and this class's name. A missing
            ' setting ends the call with False and no message, before the grid is read.
            dmac = cliTSI.getAccessSettingOneRec(pFrm.Name, Me.GetType().Name)  '印刷情報の取得(MDB)
            If dmac Is Nothing Then Return False        '印刷情報なし

            ' First pass: only collects keys to build the WHERE clauses and counts the qualifying
            ' rows; nothing is written yet.
            For Each pRow As DataGridViewRow In da.Rows
                ' Each grid row must be bound to a DataRowView; an unbound row makes this cast
                ' throw.
                Dim row As DataRow = CType(pRow.DataBoundItem, System.Data.DataRowView).Row
                With row
                    'DBから削除された場合は何もしない
                    If .RowState = System.Data.DataRowState.Deleted Then Continue For

                    '選択かつ更新済みの行のみ対象
                    If .Item("SELECTED").ToString = "-1" AndAlso .Item("UPDATED").ToString = "1" Then

                        '出力データ作成
                        If strWHERE Is Nothing Then
                            ' The first qualifying row opens the clause with WHERE, and later rows
                            ' append OR groups. For example, rows (P1,M1,1,1) and (P2,M2,3,2) give
                            ' the management clause "WHERE (…P1…M1…'1') OR (…P2…M2…'3')". The
                            ' lending clause adds LENDSERIAL_NO, so it picks the exact lending
                            ' record rather than every lending of the item.
                            strWHERE = "WHERE (A.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "'" & " AND A.MNGITEM_CD='" & cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "'" & " AND A.SERIAL_NO='" & .Item("SERIAL_NO").ToString & "') "
                            strWHERE_Lend = "WHERE (LDINFO.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "'" & " AND LDINFO.MNGITEM_CD='" & cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "'" & " AND LDINFO.SERIAL_NO='" & .Item("SERIAL_NO").ToString & "'" & " AND LDINFO.LENDSERIAL_NO='" & .Item("LENDSERIAL_NO").ToString & "') "
                        Else
                            ' The management clause has no LENDSERIAL_NO. Two grid rows for the
                            ' same item with different lendings therefore add two identical OR
                            ' groups, and both still select the same single management row.
                            strWHERE = strWHERE & "OR (A.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "'" & " AND A.MNGITEM_CD='" & cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "'" & " AND A.SERIAL_NO='" & .Item("SERIAL_NO").ToString & "') "
                            strWHERE_Lend = strWHERE_Lend & "OR (LDINFO.PATIENT_NO='" & cliCom.getDtItmValue(.Item("PATIENT_NO").ToString) & "'" & " AND LDINFO.MNGITEM_CD='" & cliCom.getDtItmValue(.Item("MNGITEM_CD").ToString) & "'" & " AND LDINFO.SERIAL_NO='" & .Item("SERIAL_NO").ToString & "'" & " AND LDINFO.LENDSERIAL_NO='" & .Item("LENDSERIAL_NO").ToString & "') "
                        End If
                        ' Counts the qualifying rows. The count sizes the str array in the second
                        ' pass.
                        intCnt = intCnt + 1

                        ' Set for any qualifying row; combined with the datHenkaykuUpd check below
                        ' to decide whether anything is printed.
                        blnKeyExist = True

                    End If

                End With
            Next

            'データあり
            If blnKeyExist = True AndAlso datHenkaykuUpd IsNot Nothing Then
                'データなし
            Else
                ' Shows message E0004 and stops with False when no row qualified or no update data
                ' was supplied. The report is not opened in that case.
                Call clsSysMst.showMsgEx("E0004")            'データがありませんでした
                Return False
            End If


            '管理情報ヘッダーデータ・明細データ
            dtDetail_Mng = cliMngItemInfo.getALL_MngInfo(strWHERE)
            '貸出情報
            dtDetail_Lend = cliLendInfo.getALL_LendInfo(strWHERE_Lend)
            'フリーアイテム
            dtFreeItem = cliLFI.getLendFreeItem

            '帳票・ＣＳＶ出力・プレビュー
            strFilePath = cliCom.setReportPath(dmac.FILE_NM)               '帳票格納パス(パス＋ファイル名）
            ' The Using blocks dispose the report helper and the database object on every exit,
            ' including the early Return False when AcPrint fails.
            Using rfc As New clsReportFunc(pFrm, strFilePath, dmac.REPORT_NM, pValuePrint)
                Using db As New clsDB(clsSysMst.ctlConfigData, False)
                    'ワークの初期化、ヘッダー情報登録
                    rfc.exeWorkDel(db, Me.GetType().Name, "DELETE FROM LTW_URGEDBACK_LIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID", "@PRT_ID", "@HOST_NM")
                    ' The header row goes in before any detail row, inside the same database
                    ' object the detail inserts use.
                    rfc.exeHeaderIns(db, datHeader, True)

                    Dim str(intCnt, PRINELIN020R010.CST_IntAccess_DataCnt) As String
                    With db
                        ' Second pass: it uses the same filter as the first pass, so the same rows
                        ' are visited in the same grid order and numbered by m.
                        For Each pRow As DataGridViewRow In da.Rows
                            Dim row As DataRow = CType(pRow.DataBoundItem, System.Data.DataRowView).Row
                            'DBから削除された場合は何もしない
                            If row.RowState = System.Data.DataRowState.Deleted Then Continue For

                            'パラメータセット
                            If row.Item("SELECTED").ToString = "-1" AndAlso row.Item("UPDATED").ToString = "1" Then

                                '宛先出力用
                                strPatient_No = row.Item("PATIENT_NO").ToString
                                ' These keys are looked up in the two fetched tables with
                                ' DataTable.Select, not sent to the database again.
                                strMngItem_cd = row.Item("MNGITEM_CD").ToString
                                ' CInt throws if SERIAL_NO or LENDSERIAL_NO is empty or not
                                ' numeric, which ends the whole print run.
                                intSerialNo = CInt(row.Item("SERIAL_NO").ToString)
                                intLendSerialNo = CInt(row.Item("LENDSERIAL_NO").ToString)
                                '管理情報列データ取得
                                dr = dtDetail_Mng.Select("PATIENT_NO='" & cliCom.getDtItmValue(strPatient_No) & "' AND MNGITEM_CD='" & cliCom.getDtItmValue(strMngItem_cd) & "' AND SERIAL_NO=" & intSerialNo & "")
                                '貸出情報列データ取得
                                drLend = dtDetail_Lend.Select("PATIENT_NO='" & cliCom.getDtItmValue(strPatient_No) & "' AND MNGITEM_CD='" & cliCom.getDtItmValue(strMngItem_cd) & "' AND SERIAL_NO='" & intSerialNo & "' AND LENDSERIAL_NO=" & intLendSerialNo & "")

                                'MDB貸出管理テーブル（管理情報）
                                .setSQL(
                                    "INSERT INTO LTW_URGEDBACK_LIST_WORK(" &
                                    "HOST_NM," &          '端末名称
                                    "PRT_ID," &           '帳票ID
                                    "SORTKEY1," &
                                    "GROOPKEY1," &
                                    "GROOPKEY2," &
                                    "GROOPKEY3," &
                                    "URGED_NM," &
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
                                    "SLIP_CD," &
                                    "LENDAIM_CD," &
                                    "LENDAIM_NM," &
                                    "LENDAIM_RNM," &
                                    "LENDAIM_DSPORDER," &
                                    "LCT_CD," &
                                    "LCT_NM," &
                                    "LCT_DSPORDER," &
                                    "ISSUE_DT," &
                                    "EXPECTBACK_DT," &
                                    "URGEDBACK_DT," &
                                    "BORROWER_CD," &
                                    "BORROWER_NM," &
                                    "BORROWER_DSPORDER," &
                                    "BORROWER_DIV_CD," &
                                    "BORROWER_DIV_NM," &
                                    "BORROWER_DIV_RNM," &
                                    "BORROWER_DIV_DSPORDER," &
                                    "TAKER_CD," &
                                    "TAKER_NM," &
                                    "TAKER_DSPORDER," &
                                    "TAKER_DIV_CD," &
                                    "TAKER_DIV_NM," &
                                    "TAKER_DIV_RNM," &
                                    "TAKER_DIV_DSPORDER," &
                                    "LENDCLERK_CD," &
                                    "LENDCLERK_NM," &
                                    "LENDCLERK_DSPORDER," &
                                    "LEND_REMARKS," &
                                    "LENDCMB1TITLE_NM," &
                                    "LENDCMB1TITLE_RNM," &
                                    "LENDCMB1_CD," &
                                    "LENDCMB1_NM," &
                                    "LENDCMB1_RNM," &
                                    "LENDCMB1_DSPORDER," &
                                    "LENDCMB2TITLE_NM," &
                                    "LENDCMB2TITLE_RNM," &
                                    "LENDCMB2_CD," &
                                    "LENDCMB2_NM," &
                                    "LENDCMB2_RNM," &
                                    "LENDCMB2_DSPORDER," &
                                    "LENDTEXT1TITLE_NM," &
                                    "LENDTEXT1TITLE_RNM," &
                                    "LENDTEXT1," &
                                    "LENDTEXT2TITLE_NM," &
                                    "LENDTEXT2TITLE_RNM," &
                                    "LENDTEXT2," &
                                    "LENDCHK1TITLE_NM," &
                                    "LENDCHK1TITLE_RNM," &
                                    "LENDCHK1," &
                                    "LENDCHK2TITLE_NM," &
                                    "LENDCHK2TITLE_RNM," &
                                    "LENDCHK2," &
                                    "LASTUPDUSER_CD," &
                                    "LASTUPD_DT" &
                                    " )VALUES(" &
                                    "@HOST_NM," &         '端末名称
                                    "@PRT_ID," &          '帳票ID
                                    "@SORTKEY1," &
                                    "@GROOPKEY1," &
                                    "@GROOPKEY2," &
                                    "@GROOPKEY3," &
                                    "@URGED_NM," &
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
                                    "@STATUS_DSPORDER," &
                                    "@KEEPLCT_CD," &
                                    "@KEEPLCT_NM," &
                                    "@KEEPLCT_RNM," &
                                    "@KEEPLCT_DSPORDER," &
                                    "@VOLUMEKEY," &
                                    "@VOLUMEKEY_PARENT," &
                                    "@MNGITEMCMB1TITLE," &
                                    "@MNGITEMCMB1TITLE_RNM," &
                                    "@MNGITEMCMB1," &
                                    "@MNGITEMCMB1_NM," &
                                    "@MNGITEMCMB1_RNM," &
                                    "@MNGITEMCMB1_DSPORDER," &
                                    "@MNGITEMCMB2TITLE," &
                                    "@MNGITEMCMB2TITLE_RNM," &
                                    "@MNGITEMCMB2," &
                                    "@MNGITEMCMB2_NM," &
                                    "@MNGITEMCMB2_RNM," &
                                    "@MNGITEMCMB2_DSPORDER," &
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
                                    "@SLIP_CD," &
                                    "@LENDAIM_CD," &
                                    "@LENDAIM_NM," &
                                    "@LENDAIM_RNM," &
                                    "@LENDAIM_DSPORDER," &
                                    "@LCT_CD," &
                                    "@LCT_NM," &
                                    "@LCT_DSPORDER," &
                                    "@ISSUE_DT," &
                                    "@EXPECTBACK_DT," &
                                    "@URGEDBACK_DT," &
                                    "@BORROWER_CD," &
                                    "@BORROWER_NM," &
                                    "@BORROWER_DSPORDER," &
                                    "@BORROWER_DIV_CD," &
                                    "@BORROWER_DIV_NM," &
                                    "@BORROWER_DIV_RNM," &
                                    "@BORROWER_DIV_DSPORDER," &
                                    "@TAKER_CD," &
                                    "@TAKER_NM," &
                                    "@TAKER_DSPORDER," &
                                    "@TAKER_DIV_CD," &
                                    "@TAKER_DIV_NM," &
                                    "@TAKER_DIV_RNM," &
                                    "@TAKER_DIV_DSPORDER," &
                                    "@LENDCLERK_CD," &
                                    "@LENDCLERK_NM," &
                                    "@LENDCLERK_DSPORDER," &
                                    "@LEND_REMARKS," &
                                    "@LENDCMB1TITLE_NM," &
                                    "@LENDCMB1TITLE_RNM," &
                                    "@LENDCMB1_CD," &
                                    "@LENDCMB1_NM," &
                                    "@LENDCMB1_RNM," &
                                    "@LENDCMB1_DSPORDER," &
                                    "@LENDCMB2TITLE_NM," &
                                    "@LENDCMB2TITLE_RNM," &
                                    "@LENDCMB2_CD," &
                                    "@LENDCMB2_NM," &
                                    "@LENDCMB2_RNM," &
                                    "@LENDCMB2_DSPORDER," &
                                    "@LENDTEXT1TITLE_NM," &
                                    "@LENDTEXT1TITLE_RNM," &
                                    "@LENDTEXT1," &
                                    "@LENDTEXT2TITLE_NM," &
                                    "@LENDTEXT2TITLE_RNM," &
                                    "@LENDTEXT2," &
                                    "@LENDCHK1TITLE_NM," &
                                    "@LENDCHK1TITLE_RNM," &
                                    "@LENDCHK1," &
                                    "@LENDCHK2TITLE_NM," &
                                    "@LENDCHK2TITLE_RNM," &
                                    "@LENDCHK2," &
                                    "@LASTUPDUSER_CD," &
                                    "@LASTUPD_DT)", False)

                                ' Both fixed parameters use type code 5, the same code setParm
                                ' uses for its text columns.
                                .setParam("@HOST_NM", 5)        '端末名　
                                .setParam("@PRT_ID", 5)        '帳票ID
                                .setVal("@HOST_NM", clsConst.CST_HOST_NM)
                                .setVal("@PRT_ID", Me.GetType().Name)

                                ' Binds every remaining parameter in VALUES order. m becomes
                                ' SORTKEY1, which keeps the report in grid order.
                                Call setParm(db, dr, drLend, dtFreeItem, m, eTokusaki)

                                ' One INSERT per qualifying grid row. The SQL and the parameters
                                ' are set up again on each pass through the loop.
                                .execNonQuery(True)
                                ' m advances only after an insert, so three printed rows get sort
                                ' keys 1, 2 and 3 whatever rows were skipped between them.
                                m = m + 1
                            End If
                        Next
                    End With

                    'プレビュー表示
                    If rfc.AcPrint(dmac.NUMBERPRINTED) = False Then Return False
                End Using
            End Using
            ' Reached only when AcPrint succeeded inside both Using blocks.
            Return True
        Catch ex As Exception
            ' Rethrows with the original stack trace; the cleanup in Finally still runs first.
            Throw
        Finally
            ' Only clears local variables; the field objects created at the start stay assigned
            ' until Dispose.
            dtDetail_Mng = Nothing
            dtDetail_Lend = Nothing
            dtFreeItem = Nothing
            m = Nothing
            If Not strFilePath Is Nothing Then strFilePath = Nothing
            If Not cliTSI Is Nothing Then cliTSI = Nothing
            If Not dmac Is Nothing Then dmac = Nothing
            If Not datHeader Is Nothing Then datHeader = Nothing
            If Not cliCom Is Nothing Then cliCom = Nothing
            dr = Nothing
            drLend = Nothing
            blnKeyExist = Nothing
            intCnt = Nothing
            intSerialNo = Nothing
            intLendSerialNo = Nothing
            strMngItem_cd = Nothing
            strPatient_No = Nothing
            strWHERE = Nothing
            strWHERE_Lend = Nothing
        End Try
    End Function
#End Region

#Region "ヘッダーデータ取得処理"
    ''' <summary>
    ''' Both parameters are untyped, so member access on datHenkaykuUpd is resolved at run time. The
    ''' result carries the report ID, the title, the four premises comments and, in STR1, the
    ''' reminder date.
    ''' </summary>
    Private Function getHedderData(datHenkaykuUpd, eTokusaki) As datHeader
        ' Writes the start of header building to the debug log under the report's module and
        ' screen names.
        clsSysMst.logEx(clsSysMst.logLevel.logDBG, "PRINELIN", Me.GetType().Name, "getHedderData", "貸出管理", "返却督促一覧（Report）", "ヘッダーデータ取得 START")

        Dim cliPremises As clsXTM_PREMISES = Nothing
        Dim dpr As datPremises_OneRec = Nothing
        Try
            getHedderData = New datHeader
            'データの取得
            cliPremises = New clsXTM_PREMISES                                   '施設マスタ情報クラス
            ' The premises record is selected by the form name and the identification number given
            ' to the constructor. A missing record is handled below with defaults.
            dpr = cliPremises.getPremises_OneRec_DataClass(pFrm.Name, pValueSikibetuNo)   '施設マスタの取得(MDB)

            With getHedderData
                .PRT_ID = Me.GetType().Name                         '帳票ID
                .TITLE_NM = LEDGERSHEET_TITLE                       '表題
                'コメントの取得
                If Not dpr Is Nothing Then
                    ' An empty or missing top comment falls back to the report title, so the top
                    ' line is never left blank when a record exists.
                    If String.IsNullOrEmpty(dpr.COMMENT_TOP) = True Then
                        .COMMENT_TOP = LEDGERSHEET_TITLE            '上部コメント
                    Else
                        .COMMENT_TOP = dpr.COMMENT_TOP              '上部コメント
                    End If
                    ' The left comment prints only when the addressee flag is set; otherwise it is
                    ' cleared to Nothing, even if the premises record has one.
                    If DestinationPut = True Then
                        .COMMENT_LEFT = dpr.COMMENT_LEFT            '左部コメント
                    Else
                        .COMMENT_LEFT = Nothing                     '左部コメント
                    End If
                    .COMMENT_RIGHT = dpr.COMMENT_RIGHT              '右部コメント
                    .COMMENT1 = dpr.COMMENT1                        'コメント1
                    .COMMENT2 = dpr.COMMENT2                        'コメント2
                Else
                    ' Without a premises record only the top comment is set; the left, right and
                    ' numbered comments keep their defaults.
                    .COMMENT_TOP = LEDGERSHEET_TITLE                '上部コメント
                End If

                '督促日
                If datHenkaykuUpd.Urgedback_dt.Equals(Nothing) = False Then
                    .STR1 = Format(datHenkaykuUpd.Urgedback_dt, "").ToString
                End If

            End With
            ' The caller needs this object for exeHeaderIns, which is why the Finally block below
            ' leaves it alone.
            Return getHedderData

        Catch ex As Exception
            Throw
        Finally
            ' 戻り値を Finally で Nothing にしない（ヘッダーが渡らず exeHeaderIns が落ちる）
            'If Not getHedderData Is Nothing Then getHedderData = Nothing
            If Not cliPremises Is Nothing Then cliPremises = Nothing
            ' Only the lookup objects are cleared here.
            If Not dpr Is Nothing Then dpr = Nothing
        End Try
    End Function
#End Region

#Region "MDB格納用パラメタセット"
    ''' <summary>
    ''' Binds all management parameters, then all lending parameters, for one work-table row. Only
    ''' element 0 of each row array is read. An empty array skips its whole block, so those
    ''' parameters are not registered for this row.
    ''' </summary>
    Private Sub setParm(db As clsDB, daRow_Mng() As DataRow, daRow_Lend() As DataRow, daLendFreeItem As DataTable, pMeiNo As Integer,
                        eTokusaki As PRINELIN020F010.Enum_Tokusaki)

        clsSysMst.logEx(clsSysMst.logLevel.logDBG, "PRINELIN", Me.GetType().Name, "setParm", "貸出管理", "返却督促一覧（Report）", "MDB登録パラメータセット START")

        Dim i As Integer
        Dim inn As Integer
        Dim blnWorkGet As Boolean
        Dim strValNULL As String = Nothing
        ' Reused as a scratch value for the date branches below, in both blocks.
        Dim dtmNow As New Date
        dtmNow = Now()

        Try

            '管理情報
            If daRow_Mng.Length > 0 Then
                ' The index i selects both the parameter name and its paired source column.
                For i = 0 To strParm_Mnginfo.Length - 1              '指定されたカラム数分まわす
                    With db
                        '下記のカラムはNumber型なので、0固定。その他に関しては0を設定しても問題ない。
                        Select Case strParm_Mnginfo(i)
                            ' These parameters are bound with type code 0, which the existing
                            ' comment describes as the number type. The check and sort fields land
                            ' here as integers.
                            Case "@SORTKEY1", "@MNGITEM_DSPORDER", "@DIV1_DSPORDER", "@DIV2_DSPORDER", "@REP_DSPORDER", "@DOC_DSPORDER",
                                 "@STATUS_DSPORDER", "@KEEPLCT_DSPORDER", "@MNGITEMCMB1_DSPORDER", "@MNGITEMCMB2_DSPORDER",
                                 "@MNGITEMCHK1", "@MNGITEMCHK2", "@MNGITEMCHK3", "@MNGITEMCHK4"
                                .setParam(strParm_Mnginfo(i), 0)

                                ' The reversed Select matches when the current parameter is
                                ' @SORTKEY1. That parameter takes the row number pMeiNo, so the
                                ' empty column name at index 0 is never read.
                                Select Case "@SORTKEY1"
                                    Case strParm_Mnginfo(i)
                                        .setVal(strParm_Mnginfo(i), pMeiNo)

                                    Case Else
                                        ' An empty or DBNull value binds Nothing. Otherwise the
                                        ' text goes through CInt, so "3" binds 3 and non-numeric
                                        ' text throws.
                                        If String.IsNullOrEmpty(daRow_Mng(0).Item(strItem_Mnginfo(i)).ToString) = True Then
                                            .setVal(strParm_Mnginfo(i), strValNULL)
                                        Else
                                            .setVal(strParm_Mnginfo(i), CInt(daRow_Mng(0).Item(strItem_Mnginfo(i)).ToString), False)
                                        End If
                                End Select

                            ' Date columns use type code 2, and the stored value is the date
                            ' alone.
                            Case "@DATE1", "@DATE2", "@FIRSTRECEIVING_DT", "@LASTRECEIVING_DT"
                                blnWorkGet = ("@LASTUPD_DT" = strParm_Mnginfo(i))   '最終更新日
                                If blnWorkGet = True Then
                                    .setParam(strParm_Mnginfo(i), 2)            'パラメータ設定
                                    dtmNow = Now()
                                    .setVal(strParm_Mnginfo(i), dtmNow)                 '値セット
                                Else
                                    .setParam(strParm_Mnginfo(i), 2)            'パラメータ設定

                                    If String.IsNullOrEmpty(daRow_Mng(0).Item(strItem_Mnginfo(i)).ToString) = True Then
                                        .setVal(strParm_Mnginfo(i), strValNULL)
                                    Else
                                        ' The column value is converted straight to Date, so the
                                        ' column must hold a date or date text; anything else
                                        ' throws here.
                                        Dim dt1 As Date = daRow_Mng(0).Item(strItem_Mnginfo(i))
                                        ' Formatting to "yyyy/MM/dd" and parsing back with CDate
                                        ' drops the time of day, so a value taken in the afternoon
                                        ' is stored as midnight of the same day.
                                        dtmNow = CDate(dt1.ToString("yyyy/MM/dd"))
                                        .setVal(strParm_Mnginfo(i), dtmNow)             '値セット(MDBの日付型フィールドには時刻情報なしの値を入れる)
                                    End If
                                End If

                            Case Else
                                ' Every other management parameter is bound as text, type code 5,
                                ' before its value is chosen below.
                                .setParam(strParm_Mnginfo(i), 5)
                                Select Case strParm_Mnginfo(i)
                                    ' If VOLUMEKEY is empty, the item counts as parent-capable. It
                                    ' gets the environment's VOLUMEKEY_PARENT value when
                                    ' chkMngItem_Children finds child items, and NULL when it
                                    ' finds none. A non-empty VOLUMEKEY gets the VOLUMEKEY_CHILD
                                    ' value.
                                    Case "@VOLUMEKEY_PARENT"   '巻数（上位の検査項目コード）
                                        '小項目の設定があるかチェック
                                        If String.IsNullOrEmpty(daRow_Mng(0).Item("VOLUMEKEY").ToString) = True Then
                                            ' This is a database call per printed row, keyed by
                                            ' patient, item and serial number from the management
                                            ' row.
                                            blnWorkGet = cliMngItemInfo.chkMngItem_Children(daRow_Mng(0).Item("PATIENT_NO").ToString, daRow_Mng(0).Item("MNGITEM_CD").ToString, CInt(daRow_Mng(0).Item("SERIAL_NO").ToString))
                                            If blnWorkGet = True Then      'あり
                                                .setVal(strParm_Mnginfo(i), clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT))
                                            Else
                                                .setVal(strParm_Mnginfo(i), strValNULL)
                                            End If
                                        Else                                        '小項目あり
                                            .setVal(strParm_Mnginfo(i), clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD))
                                        End If

                                    ' Grouping keys come from the lending row even inside the
                                    ' management block. A management row without a matching
                                    ' lending row therefore throws IndexOutOfRangeException here.
                                    Case "@GROOPKEY1"
                                        Select Case eTokusaki
                                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Div
                                                ' A display order padded to 10 digits makes text
                                                ' sorting follow numeric order. For example, order 7
                                                ' with code D01 gives "0000000007D01", which sorts
                                                ' before order 12's "0000000012…".
                                                .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("STD_BOR_DSPORDER").ToString.PadLeft(10, "0"c) _
                                                & daRow_Lend(0).Item("ST_BOR_STAFFDIV_CD").ToString)
                                            ' Grouping by borrower name puts the name itself in
                                            ' the first key; the second and third keys below then
                                            ' carry the borrower's order and code and the
                                            ' division's order and code.
                                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Nm
                                                .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("BORROWER_NM").ToString)
                                            ' Location grouping uses the same padding: location
                                            ' display order to 10 digits, followed by the location
                                            ' code.
                                            Case PRINELIN020F010.Enum_Tokusaki.eLct
                                                .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("LCT_DSPORDER").ToString.PadLeft(10, "0"c) _
                                                & daRow_Lend(0).Item("LCT_CD").ToString)
                                            Case Else
                                                .setVal(strParm_Mnginfo(i), strValNULL)
                                        End Select

                                    ' Only borrower-name grouping has a second key: the borrower's
                                    ' padded display order plus the borrower code. Other
                                    ' destination types bind NULL.
                                    Case "@GROOPKEY2"
                                        Select Case eTokusaki
                                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Nm
                                                .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("ST_BOR_DSPORDER").ToString.PadLeft(10, "0"c) _
                        & daRow_Lend(0).Item("BORROWER_CD").ToString)
                                            Case Else
                                                .setVal(strParm_Mnginfo(i), strValNULL)
                                        End Select

                                    ' Only borrower-name grouping has a third key: the division's
                                    ' padded display order plus the division code.
                                    Case "@GROOPKEY3"
                                        Select Case eTokusaki
                                            Case PRINELIN020F010.Enum_Tokusaki.eBor_Nm
                                                .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("STD_BOR_DSPORDER").ToString.PadLeft(10, "0"c) _
                                                & daRow_Lend(0).Item("ST_BOR_STAFFDIV_CD").ToString)
                                            Case Else
                                                .setVal(strParm_Mnginfo(i), strValNULL)
                                        End Select

                                    ' The addressee is printed only when DestinationPut is set. It
                                    ' is the division name, the division name and borrower name
                                    ' joined by one space, or the location name, depending on the
                                    ' destination type.
                                    Case "@URGED_NM"
                                        blnWorkGet = DestinationPut
                                        If blnWorkGet = True Then
                                            Select Case eTokusaki
                                                Case PRINELIN020F010.Enum_Tokusaki.eBor_Div
                                                    .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("STD_BOR_STAFFDIV_NM").ToString)
                                                Case PRINELIN020F010.Enum_Tokusaki.eBor_Nm
                                                    .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("STD_BOR_STAFFDIV_NM").ToString + " " + daRow_Lend(0).Item("BORROWER_NM").ToString)
                                                Case PRINELIN020F010.Enum_Tokusaki.eLct
                                                    .setVal(strParm_Mnginfo(i), daRow_Lend(0).Item("LCT_NM").ToString)
                                                Case Else
                                                    .setVal(strParm_Mnginfo(i), strValNULL)
                                            End Select
                                        Else
                                            .setVal(strParm_Mnginfo(i), strValNULL)
                                        End If

                                    ' With blnNamePut False the kanji name is replaced by a fixed
                                    ' full-width masked text, so the printed row holds no real
                                    ' name.
                                    Case "@PATIENT_NM"
                                        blnWorkGet = blnNamePut
                                        If blnWorkGet = True Then
                                            .setVal(strParm_Mnginfo(i), daRow_Mng(0).Item(strItem_Mnginfo(i)).ToString)
                                        Else
                                            .setVal(strParm_Mnginfo(i), "＊＊　＊＊＊")
                                        End If

                                    ' The kana name is masked the same way, with a half-width
                                    ' masked text.
                                    Case "@PATIENT_KNM"
                                        blnWorkGet = blnNamePut
                                        If blnWorkGet = True Then
                                            .setVal(strParm_Mnginfo(i), daRow_Mng(0).Item(strItem_Mnginfo(i)).ToString)
                                        Else
                                            .setVal(strParm_Mnginfo(i), "** ***")
                                        End If

                                    ' Remaining columns are bound as text. DBNull gives an empty
                                    ' string, which setVal writes as NULL.
                                    Case Else
                                        ' A column name missing from the table makes the DataRow
                                        ' indexer throw ArgumentException before this test is
                                        ' reached.
                                        If daRow_Mng(0).Item(strItem_Mnginfo(i)) Is Nothing Then
                                        Else
                                            .setVal(strParm_Mnginfo(i), daRow_Mng(0).Item(strItem_Mnginfo(i)).ToString)
                                        End If

                                End Select

                        End Select
                    End With
                Next
            End If

            '貸出情報
            If daRow_Lend.Length > 0 Then
                ' Same index pairing as the management loop; inn selects the parameter and its
                ' source column in the lending arrays.
                For inn = 0 To strParm_Lendinfo.Length - 1              '指定されたカラム数分まわす
                    With db
                        '下記のカラムはNumber型なので、0固定。その他に関しては0を設定しても問題ない。
                        Select Case strParm_Lendinfo(inn)
                            ' Numeric lending fields use type code 0. Empty values bind Nothing,
                            ' and other values go through CInt, as in the management block.
                            Case "@LENDAIM_DSPORDER", "@LCT_DSPORDER", "@BORROWER_DSPORDER",
                                 "@BORROWER_DIV_DSPORDER", "@TAKER_DSPORDER", "@TAKER_DIV_DSPORDER",
                                 "@LENDCLERK_DSPORDER", "@LENDCHK1", "@LENDCHK2"
                                .setParam(strParm_Lendinfo(inn), 0)

                                If String.IsNullOrEmpty(daRow_Lend(0).Item(strItem_Lendinfo(inn)).ToString) = True Then
                                    .setVal(strParm_Lendinfo(inn), strValNULL)
                                Else
                                    ' Non-numeric text in any of these lending columns throws here
                                    ' and aborts the insert for the whole run.
                                    .setVal(strParm_Lendinfo(inn), CInt(daRow_Lend(0).Item(strItem_Lendinfo(inn)).ToString), False)
                                End If

                            ' @LASTUPD_DT gets the current time with its time of day kept. The
                            ' other three dates come from the lending row, truncated to the day.
                            Case "@ISSUE_DT", "@EXPECTBACK_DT", "@URGEDBACK_DT", "@LASTUPD_DT"
                                blnWorkGet = ("@LASTUPD_DT" = strParm_Lendinfo(inn))   '最終更新日
                                If blnWorkGet = True Then
                                    .setParam(strParm_Lendinfo(inn), 2)            'パラメータ設定
                                    dtmNow = Now()
                                    .setVal(strParm_Lendinfo(inn), dtmNow)                 '値セット
                                Else
                                    .setParam(strParm_Lendinfo(inn), 2)            'パラメータ設定

                                    If String.IsNullOrEmpty(daRow_Lend(0).Item(strItem_Lendinfo(inn)).ToString) = True Then
                                        .setVal(strParm_Lendinfo(inn), strValNULL)
                                    Else
                                        ' As in the management block, the lending column must hold
                                        ' a date value for this conversion to succeed.
                                        Dim dt1 As Date = daRow_Lend(0).Item(strItem_Lendinfo(inn))
                                        dtmNow = CDate(dt1.ToString("yyyy/MM/dd"))
                                        .setVal(strParm_Lendinfo(inn), dtmNow)             '値セット(MDBの日付型フィールドには時刻情報なしの値を入れる)
                                    End If
                                End If

                            ' The title fields come from the first row of the free-item table, not
                            ' from the lending row, so every printed row gets the same titles.
                            Case "@LENDCHK1TITLE_NM", "@LENDCHK1TITLE_RNM", "@LENDCHK2TITLE_NM", "@LENDCHK2TITLE_RNM",
                                 "@LENDCMB1TITLE_NM", "@LENDCMB1TITLE_RNM", "@LENDCMB2TITLE_NM", "@LENDCMB2TITLE_RNM",
                                 "@LENDTEXT1TITLE_NM", "@LENDTEXT1TITLE_RNM", "@LENDTEXT2TITLE_NM", "@LENDTEXT2TITLE_RNM"

                                .setParam(strParm_Lendinfo(inn), 5)            'パラメータ設定
                                ' An empty free-item table makes Rows(0) throw, so at least one
                                ' free-item row must exist whenever a lending row is found.
                                .setVal(strParm_Lendinfo(inn), daLendFreeItem.Rows(0).Item(strItem_Lendinfo(inn)).ToString)

                            ' The last-update user is the current login ID; no column is read for
                            ' it.
                            Case "@LASTUPDUSER_CD"
                                .setParam(strParm_Lendinfo(inn), 5)            'パラメータ設定
                                .setVal(strParm_Lendinfo(inn), clsSysMst.getLoginId())            'ログインID

                            ' As in the management block, DBNull gives an empty string, which
                            ' setVal writes as NULL.
                            Case Else
                                ' Remaining lending fields are bound as text from the paired
                                ' column.
                                .setParam(strParm_Lendinfo(inn), 5)
                                If daRow_Lend(0).Item(strItem_Lendinfo(inn)) Is Nothing Then
                                Else
                                    .setVal(strParm_Lendinfo(inn), daRow_Lend(0).Item(strItem_Lendinfo(inn)).ToString)
                                End If
                        End Select
                    End With
                Next
            End If

            ' Both blocks are done; the caller runs execNonQuery next, with the parameters set up
            ' by this call.
            Return

        Catch ex As Exception
            Throw
        Finally
            ' Only local values are cleared; nothing bound on db is released here.
            If Not strValNULL Is Nothing Then strValNULL = Nothing
            dtmNow = Nothing

        End Try
    End Sub

#End Region
End Class

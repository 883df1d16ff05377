''' <summary>
''' 共通の定数・区分値と、コンボボックス用の固定リスト（DataTable）。
''' </summary>
Public NotInheritable Class clsConst

    ''' <summary>
    ''' The private constructor means the class cannot be instantiated; everything is reached
    ''' through shared members.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "定数"
    'この端末のホスト名
    Public Shared ReadOnly CST_HOST_NM As String = Environment.MachineName
    '管理者の使用者コード
    Public Const CST_ADMIN_USER As String = "ADMIN"
    'パスワードハッシュの接頭文字
    Public Const CST_PASSWORD_CHAR As String = "BT4"
    '起動状況管理の管理レコード（HOST_NM / FNC_CD）
    Public Const CST_STARTSTATUS_MANEGEMENT As String = "MANAGEMENT"
    '入力中の背景色
    Public Shared ReadOnly CST_ACTIVE_BACK_COLOR As Color = Color.FromArgb(255, 255, 192)
    '入力不可の背景色
    Public Shared ReadOnly CST_INACTIVE_BACK_COLOR As Color = SystemColors.Control
    '必須項目の文字色
    Public Shared ReadOnly CST_REQUIRED_COLOR As Color = Color.Red
    'アイコンの透過色
    Public Shared ReadOnly CST_AICON_COLOR As Color = Color.Magenta
    '選択列の列名
    Public Const CST_CLM_SELECTED As String = "SELECTED"
    'フラグ ON / OFF
    Public Const CST_FLG_ON As String = "1"
    ''' <summary>
    ''' Flags are stored as the strings "1" and "0". They are not Booleans and not the 0/-1 pair
    ''' used by Enum_CheckBox_Flg.
    ''' </summary>
    Public Const CST_FLG_OFF As String = "0"
    '貸出準備伝票の種類（伝票コードの先頭文字）
    Public Const CST_L_PREPARE_TYPE As String = "R"
    '日付の最小値・最大値
    Public Shared ReadOnly DATE_MIN As Date = New Date(1900, 1, 1)
    ''' <summary>
    ''' These are inclusive bounds for open-ended date ranges. Both 1900-01-01 and 9999-12-31 lie
    ''' inside the range of SQL Server datetime, which DATE parameters in clsDB use.
    ''' </summary>
    Public Shared ReadOnly DATE_MAX As Date = New Date(9999, 12, 31)
#End Region

#Region "区分値"
    ''' <summary>
    ''' 貸出単位（MTM_LENDITEM.UNIT_CD）
    ''' </summary>
    Public Enum Enum_LendUnit
        ''' <summary>
        ''' Codes 0 to 3 match the LENDUNIT_CD values built by getLendUnitName. There, 0 is labelled
        ''' 物, and 1 to 3 are 患者, 入院歴 and 科歴.
        ''' </summary>
        None = 0    'なし
        pat = 1     '患者
        hsp = 2     '入院歴
        cli = 3     '科歴
    End Enum

    ''' <summary>
    ''' チェックボックス・選択列の値
    ''' </summary>
    Public Enum Enum_CheckBox_Flg
        Non_Checked = 0
        ''' <summary>
        ''' -1 is the integer value of True in VB (CInt(True) = -1), so a checked value compares
        ''' equal to a converted Boolean.
        ''' </summary>
        Checked = -1
    End Enum

    ''' <summary>
    ''' チェック項目の初期値（LTM_MNGITEM_DEFINITION.MNGITEMCHKn、チェックボックスと同じ値）
    ''' </summary>
    Public Enum Enum_Check
        ''' <summary>
        ''' The numbering is the same as Enum_CheckBox_Flg, so codes from getOnYseNo and checkbox
        ''' values compare directly.
        ''' </summary>
        NoCheck = 0
        Check = -1
    End Enum

    ''' <summary>
    ''' 貸出物コード（MTM_LENDITEM.LENDITEM_CD）
    ''' </summary>
    Public Enum Enum_Lenditem
        KS = 1
        KT = 2
        KO = 3
        TE = 4
        SA = 5
        DISEASE = 6
        MTI_CH = 7
    End Enum

    ''' <summary>
    ''' 基本の貸出物コード
    ''' </summary>
    Public Enum Enum_BasicCat
        emnLend = 1
    End Enum

    ''' <summary>
    ''' 名称の表示先（一覧 / 取込み）
    ''' </summary>
    Public Enum Enum_ColSpreadCate
        GridCate = 0
        ColSpreadCate = 1
    End Enum

    ''' <summary>
    ''' 作成元（日付マスタ）
    ''' </summary>
    Public Enum Enum_MngDefPreCd
        ''' <summary>
        ''' getMngDefDate compares its string argument with CStr of these members, so callers must
        ''' pass "1" or "2", not "01".
        ''' </summary>
        PreYMD = 1
        PrePeriod = 2
    End Enum

    ''' <summary>
    ''' 作成元（組合せマスタ）
    ''' </summary>
    Public Enum Enum_MngDefMstGetFrom
        ''' <summary>
        ''' getMngDefMstGetFrom matches these the same way, against the strings "1" and "2".
        ''' </summary>
        FromMngitemcmb = 1
        FromMngitemcmb2 = 2
    End Enum

    ''' <summary>
    ''' 区分１の入力方法（DIV1TEXT_FLG：0=マスタ、1=テキスト、2=日付）
    ''' </summary>
    Public Enum Enum_MngItemDiv1
        ''' <summary>
        ''' The member names differ from the meanings in the summary. TextVal (0) is master, Amount
        ''' (1) is text and Check (2) is date, as the labels in getDivType show.
        ''' </summary>
        TextVal = 0
        Amount = 1
        Check = 2
    End Enum

    ''' <summary>
    ''' 区分２の入力方法（DIV2TEXT_FLG：0=マスタ、1=テキスト、2=日付）
    ''' </summary>
    Public Enum Enum_MngItemDiv2
        ''' <summary>
        ''' The numeric codes are identical to Enum_MngItemDiv1; getDivType builds its list from
        ''' Enum_MngItemDiv1 alone.
        ''' </summary>
        TextVal = 0
        Amount = 1
        Check = 2
    End Enum

    ''' <summary>
    ''' 貸出組合せの区分（LTM_LENDCMB.DIV_CD）
    ''' </summary>
    Public Enum Enum_LendCmbDiv
        Cmb1 = 1
        Cmb2 = 2
    End Enum

    ''' <summary>
    ''' 自由項目の組合せ区分
    ''' </summary>
    Public Enum Enum_FreeCmb_Flg
        Case1 = 1
        Case2 = 2
    End Enum

    ''' <summary>
    ''' 更新状態（UPDATED 列）
    ''' </summary>
    Public Enum Enum_UpdNew_Flg
        ''' <summary>
        ''' Only the updated value is named. Any other UPDATED value has no member here.
        ''' </summary>
        NewUpdate = 1   '更新済
    End Enum

    ''' <summary>
    ''' 管理状況の固定コード１（LTM_MNGITEMMNGSTATUS.FIXED_CD1）
    ''' </summary>
    Public Enum Enum_MngItemStat_Fix1
        KASISYUTU_TYUU = 2  '貸出中（PRINELIN の各画面は固定コード１が "2" の状況を貸出中として扱う）
    End Enum

    ''' <summary>
    ''' 貸出券コードの使用（環境マスタ UseLendBarcode）
    ''' </summary>
    Public Enum Enum_UseLendBarcode
        使用する = 1
    End Enum

    ''' <summary>
    ''' 貸出券発行ボタンの表示（環境マスタ DspLendBarcodePrint）
    ''' </summary>
    Public Enum Enum_DspLendBarcodePrint
        表示する = 1
    End Enum

    ''' <summary>
    ''' 生年月日の和暦表示（環境マスタ DISPLAY_FORMAT_FLG の値）
    ''' </summary>
    Public Enum Enum_LocalDate_Flg
        JapaneseEra = 1
    End Enum
#End Region

#Region "固定リスト"
    ''' <summary>
    ''' 単位（LENDUNIT_CD, LENDUNIT_NM）
    ''' </summary>
    Public Shared Function getLendUnitName() As DataTable
        ' Codes are strings, not integers. For example, LENDUNIT_CD "1" is labelled 患者, which
        ' matches Enum_LendUnit.pat.
        Return makeTable("LENDUNIT_CD", "LENDUNIT_NM",
                         "0", "物",
                         "1", "患者",
                         "2", "入院歴",
                         "3", "科歴")
    End Function

    ''' <summary>
    ''' データ型（DATATYPE_CD, DATATYPE_NM）
    ''' </summary>
    Public Shared Function getMngDefDataTypeCd() As DataTable
        Return makeTable("DATATYPE_CD", "DATATYPE_NM",
                         "0", "データ型",
                         "1", "画像型",
                         "2", "イニシャル型")
    End Function

    ''' <summary>
    ''' 本日（DATE_CD, DATE_NM）。addBlank が True なら先頭に空行。
    ''' </summary>
    Public Shared Function getMngDefToday(ByVal addBlank As Boolean) As DataTable
        ' Every call builds a new table, so inserting the blank row never changes a list another
        ' caller already holds.
        Dim tbl As DataTable = makeTable("DATE_CD", "DATE_NM",
                                         "1", "本日")
        ' The empty code/name row goes in at index 0, and the real rows keep their order after it.
        If addBlank Then insBlank(tbl)
        Return tbl
    End Function

    ''' <summary>
    ''' 受領者（RECIPIENT_CD, RECIPIENT_NM）。addBlank が True なら先頭に空行。
    ''' </summary>
    Public Shared Function getMngDefRecipient(ByVal addBlank As Boolean) As DataTable
        Dim tbl As DataTable = makeTable("RECIPIENT_CD", "RECIPIENT_NM",
                                         "1", "ログイン使用者",
                                         "2", "借受者")
        If addBlank Then insBlank(tbl)
        Return tbl
    End Function

    ''' <summary>
    ''' 作成元ごとの日付項目（DATE_CD, DATE_NM）。preCd は Enum_MngDefPreCd の値。
    ''' </summary>
    Public Shared Function getMngDefDate(ByVal preCd As String) As DataTable
        ' preCd is compared as a string. "1" gives the three date rows (01 to 03), and "2" gives
        ' the two period rows (11, 12). Anything else, including Nothing, "01" or an empty string,
        ' falls to Case Else.
        Select Case preCd
            Case CStr(Enum_MngDefPreCd.PreYMD)
                Return makeTable("DATE_CD", "DATE_NM",
                                 "01", "処方日",
                                 "02", "入院日",
                                 "03", "退院日")
            Case CStr(Enum_MngDefPreCd.PrePeriod)
                Return makeTable("DATE_CD", "DATE_NM",
                                 "11", "期間開始日",
                                 "12", "期間終了日")
            Case Else
                ' The table is empty but still has both columns, so callers can read the column
                ' names or bind without testing for Nothing.
                Return makeTable("DATE_CD", "DATE_NM")
        End Select
    End Function

    ''' <summary>
    ''' 作成元ごとのマスタ項目（MNGITEMCMB_CD, MNGITEMCMB_NM）。preCd は Enum_MngDefMstGetFrom の値。
    ''' </summary>
    Public Shared Function getMngDefMstGetFrom(ByVal preCd As String) As DataTable
        ' This follows the same string matching as getMngDefDate. "1" gives codes 01 and 02, "2"
        ' gives codes 11 and 12, and anything else gives an empty table with both columns.
        Select Case preCd
            Case CStr(Enum_MngDefMstGetFrom.FromMngitemcmb)
                Return makeTable("MNGITEMCMB_CD", "MNGITEMCMB_NM",
                                 "01", "診療科",
                                 "02", "病棟")
            Case CStr(Enum_MngDefMstGetFrom.FromMngitemcmb2)
                Return makeTable("MNGITEMCMB_CD", "MNGITEMCMB_NM",
                                 "11", "主治医",
                                 "12", "担当医")
            Case Else
                Return makeTable("MNGITEMCMB_CD", "MNGITEMCMB_NM")
        End Select
    End Function

    ''' <summary>
    ''' 一致条件（NOT_CD, NOT_NM）
    ''' </summary>
    Public Shared Function getNotMatch() As DataTable
        Return makeTable("NOT_CD", "NOT_NM",
                         "0", "＝",
                         "1", "≠")
    End Function

    ''' <summary>
    ''' チェック項目の表示（CHK_CD, CHK_NM）
    ''' </summary>
    Public Shared Function getCheckBox() As DataTable
        ' Codes come from CStr of the enum values, so the unchecked row is "0" with an empty name
        ' and the checked row is "-1" with ○.
        Return makeTable("CHK_CD", "CHK_NM",
                         CStr(Enum_CheckBox_Flg.Non_Checked), "",
                         CStr(Enum_CheckBox_Flg.Checked), "○")
    End Function

    ''' <summary>
    ''' チェック項目の初期値（CHK_CD, CHK_NM）。addBlank が True なら先頭に空行。
    ''' </summary>
    Public Shared Function getOnYseNo(ByVal addBlank As Boolean) As DataTable
        ' The codes are the same "0" and "-1" strings as getCheckBox, labelled なし and あり, with an
        ' optional blank row first.
        Dim tbl As DataTable = makeTable("CHK_CD", "CHK_NM",
                                         CStr(Enum_Check.NoCheck), "なし",
                                         CStr(Enum_Check.Check), "あり")
        If addBlank Then insBlank(tbl)
        Return tbl
    End Function

    ''' <summary>
    ''' 区分の入力方法（DIVTYPE_CD, DIVTYPE_NM）
    ''' </summary>
    Public Shared Function getDivType() As DataTable
        ' Code "0" is labelled master, "1" text and "2" date. These labels match the DIV1TEXT_FLG
        ' meanings, not the member names.
        Return makeTable("DIVTYPE_CD", "DIVTYPE_NM",
                         CStr(Enum_MngItemDiv1.TextVal), "マスタ",
                         CStr(Enum_MngItemDiv1.Amount), "テキスト",
                         CStr(Enum_MngItemDiv1.Check), "日付")
    End Function

    ''' <summary>
    ''' 管理物の固定コード１（FIXED_CD）
    ''' </summary>
    Public Shared Function getMngItemFix1() As DataTable
        ' The result is a single FIXED_CD column with an empty string first, so having no fixed
        ' code is a selectable entry. The makeFixTable lists below differ only in their values.
        Return makeFixTable("", "1", "2")
    End Function

    ''' <summary>
    ''' 保管場所の固定コード１（FIXED_CD）
    ''' </summary>
    Public Shared Function getMngItemKeepLctFix1() As DataTable
        Return makeFixTable("", "1", "2")
    End Function

    ''' <summary>
    ''' 保管場所の固定コード２（FIXED_CD）
    ''' </summary>
    Public Shared Function getMngItemKeepLctFix2() As DataTable
        Return makeFixTable("", "1", "2")
    End Function

    ''' <summary>
    ''' 区分１の固定コード１（FIXED_CD）
    ''' </summary>
    Public Shared Function getDiv1Fix1() As DataTable
        ' Division 1 offers only the blank entry and "1".
        Return makeFixTable("", "1")
    End Function

    ''' <summary>
    ''' 0 行・略称の表示の有無（ZERODISPUMU_CD, ZERODISPUMU_NM）
    ''' </summary>
    Public Shared Function getDspZeroRow() As DataTable
        Return makeTable("ZERODISPUMU_CD", "ZERODISPUMU_NM",
                         "0", "なし",
                         "1", "あり")
    End Function

    ''' <summary>
    ''' 並び順（IMPDSP_CD, IMPDSP_NM）：1 表示順、2 コード順
    ''' </summary>
    Public Shared Function getImpDsporder() As DataTable
        Return makeTable("IMPDSP_CD", "IMPDSP_NM",
                         "1", "表示順",
                         "2", "コード順")
    End Function

    ''' <summary>
    ''' コードと名称の2列の表（values はコード、名称の順の繰返し）
    ''' </summary>
    Private Shared Function makeTable(ByVal cdName As String, ByVal nmName As String, ByVal ParamArray values() As String) As DataTable
        ' Values are read in pairs of code then name. With an odd count, the last value has no
        ' partner and is skipped; for example, 5 values give 2 rows. Zero values give an empty
        ' two-column table.
        Dim tbl As New DataTable
        tbl.Columns.Add(cdName, GetType(String))
        tbl.Columns.Add(nmName, GetType(String))
        For i As Integer = 0 To values.Length - 2 Step 2
            tbl.Rows.Add(values(i), values(i + 1))
        Next
        ' AcceptChanges leaves every row Unchanged, so GetChanges on a returned list finds nothing
        ' pending.
        tbl.AcceptChanges()
        Return tbl
    End Function

    ''' <summary>
    ''' One row is added per argument, in the given order, and duplicates are kept.
    ''' </summary>
    Private Shared Function makeFixTable(ByVal ParamArray values() As String) As DataTable
        Dim tbl As New DataTable
        tbl.Columns.Add("FIXED_CD", GetType(String))
        For Each v As String In values
            tbl.Rows.Add(v)
        Next
        tbl.AcceptChanges()
        Return tbl
    End Function

    ''' <summary>
    ''' The table needs at least two columns, like a makeTable result. Only the first two cells are
    ''' set to empty strings.
    ''' </summary>
    Private Shared Sub insBlank(ByVal tbl As DataTable)
        Dim row As DataRow = tbl.NewRow
        row(0) = String.Empty
        row(1) = String.Empty
        tbl.Rows.InsertAt(row, 0)
        ' AcceptChanges runs again so the inserted row is also Unchanged, like the others.
        tbl.AcceptChanges()
    End Sub
#End Region

End Class

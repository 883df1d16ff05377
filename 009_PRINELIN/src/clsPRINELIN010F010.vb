Imports XCM

''' <summary>
''' Screen helper for PRINELIN010F010. It caches master tables on first lookup, and those caches live
''' until Dispose.
''' </summary>
Public NotInheritable Class clsPRINELIN010F010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region "変数宣言"
    ''' <summary>
    ''' The owning form. Every method below first logs through it, and GetPrintParm reads its
    ''' controls by name, so it must be set before any other call and stays the same form for the
    ''' life of this helper.
    ''' </summary>
    Private pFrm As PRINELIN010F010 = Nothing
    ''' <summary>
    ''' A fresh clsCom is created at the start of most methods and stored here. In the shown code it
    ''' only supplies getDtItmValue, which prepares each value before it goes into a filter string.
    ''' </summary>
    Dim cliCom As XSP.clsCom       'xsp共有関数

#Region "マスタ情報格納"
    ''' <summary>
    ''' These caches are filled lazily by the lookup methods and released in Dispose.
    ''' </summary>
    Private daAllStaff As DataTable = Nothing      '職員マスタ
    ''' <summary>
    ''' Location master, filled by GetMngLctInfo on its first call. That method searches it by
    ''' LCT_CD alone.
    ''' </summary>
    Private daAllMngLct As DataTable = Nothing     '所在場所マスタ
    ''' <summary>
    ''' Combo master, filled by GetCmbNm. Rows are matched on item code, combo division and combo
    ''' code together.
    ''' </summary>
    Private daAllLendCmb As DataTable = Nothing    '貸出コンボマスタ
    ''' <summary>
    ''' Management status master, filled by GetMngStatusNm and searched by item code plus status
    ''' code.
    ''' </summary>
    Private daAllMngStatus As DataTable = Nothing  '管理状況マスタ
    ''' <summary>
    ''' Keep location master, filled by GetKeepLctNm and searched by item code plus keep location
    ''' code.
    ''' </summary>
    Private daAllMngKeepLct As DataTable = Nothing '物品保管場所マスタ
#End Region

    ''' <summary>
    ''' Maps check-box codes to display captions. It is built on first use.
    ''' </summary>
    Private htDspOnOff As Hashtable = Nothing      'チェックボックス表示用文言

#End Region

#Region "定数定義"
    Private Const CST_CHR_COMMA As Char = ","c
    Private Const CST_INT_ZERO As Integer = 0
    ''' <summary>
    ''' Used as the fallback copy count when the Excel print setting has no usable NUMBERPRINTED
    ''' value.
    ''' </summary>
    Private Const CST_INT_ONE As Integer = 1
    Private Const CST_INT_TWO As Integer = 2
    ''' <summary>
    ''' This and CST_DOT join the book name, sheet name and macro name into the path passed to
    ''' MacroRun, for example "Book1!Sheet1.Run_PageSet".
    ''' </summary>
    Private Const CST_EXCLAMATION_MARK As String = "!"
    Private Const CST_DOT As String = "."

    ' 検索条件文字列
    Private Const SelWhere As String = "WHERE "
    ''' <summary>
    ''' Placed between two row groups, so the finished filter matches a record when it equals any
    ''' one of the selected rows.
    ''' </summary>
    Private Const SelOr As String = "OR "
    ''' <summary>
    ''' Opens one row group and names the first column with the A. alias.
    ''' </summary>
    Private Const SelPart_1 As String = "(A."
    ''' <summary>
    ''' Ends a column name and opens the quoted value.
    ''' </summary>
    Private Const SelPart_2 As String = "='"
    ''' <summary>
    ''' Closes a quoted value inside a group before the next AND.
    ''' </summary>
    Private Const SelPart_3 As String = "'"
    ''' <summary>
    ''' Joins a further column into the same row group. Every column inside one group must match.
    ''' </summary>
    Private Const SelPart_4 As String = " AND A."
    ''' <summary>
    ''' Closes the last quoted value and the group. The trailing space keeps a following OR apart.
    ''' </summary>
    Private Const SelPart_5 As String = "') "
    ''' <summary>
    ''' Same role as SelPart_1, but for the lending filter with the LDINFO. alias.
    ''' </summary>
    Private Const SelPart_6 As String = "(LDINFO."
    ''' <summary>
    ''' Same role as SelPart_4, for the lending filter.
    ''' </summary>
    Private Const SelPart_7 As String = " AND LDINFO."
    Private Const SelPart_8 As String = " AND "

    ' 部署名表示区分
    Private Const CST_DSP_DPM_NM As String = "1"

    ''' <summary>
    ''' These values are fixed. GetPrintParm maps each member to one report ID and one Excel ID.
    ''' </summary>
    Public Enum Enum_GetParmType
        ''' <summary>
        ''' The numbers skip 2. GetPrintParm selects by member, so the values matter only where a
        ''' caller stores or converts them as numbers.
        ''' </summary>
        AddMeisai = 1 '追加(明細出力)
        Back = 3      '返却
        Upd = 4       '更新
        RcvSin = 5    '受入
        ''' <summary>
        ''' Even though its comment says report only, GetPrintParm sets both a report ID and an
        ''' Excel ID for this member.
        ''' </summary>
        RcvMult = 6   '一括受入(※帳票のみ)
    End Enum

    ''' <summary>
    ''' Tells exePutExcel whether a column is read from the list tables or the lending tables.
    ''' </summary>
    Public Enum Enum_SetTblType
        ''' <summary>
        ''' Columns marked MngItem are read from the list rows or from their added columns.
        ''' </summary>
        MngItem = 1
        ''' <summary>
        ''' Columns marked Lend are read from the lending rows or from their added columns. Those
        ''' tables only have rows when a lending filter was given to GetPrintData.
        ''' </summary>
        Lend = 2
    End Enum

    ' 帳票用定数
    Public Const PRT_ID_PRINELIN010R010 As String = "PRINELIN010R010" '追加(台帳)
    Public Const PRT_ID_PRINELIN010R040 As String = "PRINELIN010R040" '返却
    Public Const PRT_ID_PRINELIN010R050 As String = "PRINELIN010R050" '更新
    Public Const PRT_ID_PRINELIN010R060 As String = "PRINELIN010R060" '受入一連
    Public Const PRT_ID_PRINELIN010R061 As String = "PRINELIN010R061" '一括受入
    ' Excel用定数
    Public Const PRT_ID_PRINELIN010E010 As String = "PRINELIN010E010" '追加(台帳)
    Public Const PRT_ID_PRINELIN010E040 As String = "PRINELIN010E040" '返却
    Public Const PRT_ID_PRINELIN010E050 As String = "PRINELIN010E050" '更新
    Public Const PRT_ID_PRINELIN010E060 As String = "PRINELIN010E060" '受入一連
    Public Const PRT_ID_PRINELIN010E061 As String = "PRINELIN010E061" '一括受入

#Region "更新モード名称定数"
    ''' <summary>
    ''' The short names must match the PROCDIV values shown in the grid.
    ''' </summary>
    Const CST_UpdMode_Add_Nm As String = "追加"
    ''' <summary>
    ''' GetPrintData compares a grid PROCDIV value with this short name and prints the full name in
    ''' UPDMODE.
    ''' </summary>
    Const CST_UpdMode_Add_Rnm As String = "追"
    Const CST_UpdMode_Upd_Nm As String = "更新"
    ''' <summary>
    ''' A PROCDIV value equal to this short name prints as the full update name.
    ''' </summary>
    Const CST_UpdMode_Upd_Rnm As String = "更"
#End Region

    ''' <summary>
    ''' Used as the doctor title both per row in GetPrintData and once in GetPrintParm, in each case
    ''' only when the doctor display flag is Off.
    ''' </summary>
    Const CST_Dsp_DoctorTitle As String = "医師"

#Region "追加項目定義"
    '項目マスタ属性
    ReadOnly AddCol_MngItem_Str() As String = {"MNGITEM_CD",     '管理項目コード
                                               "RECIPIENT_NM", '入力者
                                               "VOLUMEKEY_NM", '分冊記号
                                               "MNGITEMCMB1_NM",
                                               "MNGITEMCMB1_RNM",
                                               "MNGITEMCMB2_NM",
                                               "MNGITEMCMB2_RNM",
                                               "MNGITEMCHK1_NM",
                                               "MNGITEMCHK2_NM",
                                               "MNGITEMCHK3_NM",
                                               "MNGITEMCHK4_NM",
                                               "UPDMODE",
                                               "DOCTORTITLE",
                                               "USER_NM"}          'ユーザーマスタに紐づく表示名称

    ''' <summary>
    ''' Integer columns are added before string columns, which fixes the column order of the added
    ''' table.
    ''' </summary>
    ReadOnly AddCol_MngItem_Int() As String = {"SORTKEY1", '連番
                                               "SERIAL_NO"}         '物番号

    '貸出情報属性
    ReadOnly AddCol_Lend_Str() As String = {"MNGITEM_CD",
                                          "LCT_RNM", '所在場所略名
                                          "LENDCHK1_NM",
                                          "LENDCHK2_NM",
                                          "BACKCLERK_NM",
                                          "LENDINFO_REMARKS"}   '備考(貸出情報)
    ''' <summary>
    ''' The integer columns come first here as well, so daLendAddInfo has SERIAL_NO, LENDSERIAL_NO,
    ''' then MNGITEM_CD, LCT_RNM and the rest, in that order.
    ''' </summary>
    ReadOnly AddCol_Lend_Int() As String = {"SERIAL_NO",
                                            "LENDSERIAL_NO"}   '貸出連番
#End Region


#Region "削除用DELETE SQL"
    'リプリントパターン対応
    ReadOnly DEL_PRT_WORK_SQL() As String = {"DELETE FROM LTW_ADDLIST_WORK WHERE HOST_NM = @HOST_NM",
                                             "DELETE FROM LTW_BACKLIST_WORK WHERE HOST_NM = @HOST_NM",
                                             "DELETE FROM LTW_UPDLIST_WORK WHERE HOST_NM = @HOST_NM",
                                             "DELETE FROM LTW_RCVLIST_WORK WHERE HOST_NM = @HOST_NM"}
#End Region

#End Region

#Region "デフォルト定数"
    ''' <summary>
    ''' exePutExcel runs a macro only when it is given a non-empty name. This public name is there
    ''' for callers to pass in.
    ''' </summary>
    Public Const CST_Macro_Default As String = "Run_PageSet"

#Region "項目名称(初期値)"
    ''' <summary>
    ''' These titles are used when the selection spans more than one management item code.
    ''' </summary>
    Const CST_DEF_DIV1TITLE As String = "区分１"
    ''' <summary>
    ''' Each full title and its short title hold the same text. GetPrintParm copies every pair into
    ''' a new item record when the selection spans several item codes.
    ''' </summary>
    Const CST_DEF_DIV1TITLE_RNM As String = "区分１"
    Const CST_DEF_DIV2TITLE As String = "区分２"
    Const CST_DEF_DIV2TITLE_RNM As String = "区分２"
    Const CST_DEF_DATE1TITLE As String = "日付１"
    Const CST_DEF_DATE1TITLE_RNM As String = "日付１"
    Const CST_DEF_DATE2TITLE As String = "日付２"
    Const CST_DEF_DATE2TITLE_RNM As String = "日付２"
    Const CST_DEF_MNGITEMCMB1TITLE As String = "コンボ１"
    Const CST_DEF_MNGITEMCMB1TITLE_RNM As String = "コンボ１"
    Const CST_DEF_MNGITEMCMB2TITLE As String = "コンボ２"
    Const CST_DEF_MNGITEMCMB2TITLE_RNM As String = "コンボ２"
    Const CST_DEF_MNGITEMTEXT1TITLE As String = "テキスト１"
    Const CST_DEF_MNGITEMTEXT1TITLE_RNM As String = "テキスト１"
    Const CST_DEF_MNGITEMTEXT2TITLE As String = "テキスト２"
    Const CST_DEF_MNGITEMTEXT2TITLE_RNM As String = "テキスト２"
    Const CST_DEF_MNGITEMCHK1TITLE As String = "チェック１"
    Const CST_DEF_MNGITEMCHK1TITLE_RNM As String = "チェック１"
    ''' <summary>
    ''' The TITLE1 constants give each check box a one-character mark, next to its full and short
    ''' titles.
    ''' </summary>
    Const CST_DEF_MNGITEMCHK1TITLE1 As String = "①"
    Const CST_DEF_MNGITEMCHK2TITLE As String = "チェック２"
    Const CST_DEF_MNGITEMCHK2TITLE_RNM As String = "チェック２"
    Const CST_DEF_MNGITEMCHK2TITLE1 As String = "②"
    Const CST_DEF_MNGITEMCHK3TITLE As String = "チェック３"
    Const CST_DEF_MNGITEMCHK3TITLE_RNM As String = "チェック３"
    Const CST_DEF_MNGITEMCHK3TITLE1 As String = "③"
    Const CST_DEF_MNGITEMCHK4TITLE As String = "チェック４"
    Const CST_DEF_MNGITEMCHK4TITLE_RNM As String = "チェック４"
    Const CST_DEF_MNGITEMCHK4TITLE1 As String = "④"
    Const CST_DEF_MNGITEMTEXT3TITLE As String = "テキスト３"
    Const CST_DEF_MNGITEMTEXT3TITLE_RNM As String = "テキスト３"
    ''' <summary>
    ''' The default number title, used with the other defaults when no single item record is read.
    ''' </summary>
    Const CST_DEF_BYOREKITITLE As String = "物番号"
    Const CST_DEF_BYOREKITITLE_RNM As String = "物番号"
#End Region

    ''' <summary>
    ''' Because this default is Off, GetPrintParm's Select Case sets DoctorTitle whenever several
    ''' item codes are selected.
    ''' </summary>
    Const CST_DEF_DOCTORDSP_FLG As clsConst.Enum_CheckBox_Flg = clsConst.Enum_CheckBox_Flg.Non_Checked
#End Region

#Region "構造体定義"
    '帳票出力対象項目アレイ
    Public Structure RptPrmInfo
        ''' <summary>
        ''' The parameter name on the report side that receives the value.
        ''' </summary>
        Public PrmNm_To As String       '帳票用パラメータ名(To)
        ''' <summary>
        ''' The source column. It is Nothing when the short constructor is called without it.
        ''' </summary>
        Public ColNm_From As String     'カラム名(From)
        ''' <summary>
        ''' The database type of the value. It defaults to STRING in the short constructor.
        ''' </summary>
        Public DbType As clsDB.Enum_dbType   'DBタイプ
        ''' <summary>
        ''' Says which pair of tables the source column lives in, like the matching field of
        ''' ExcelDataColInfo.
        ''' </summary>
        Public SetTblType As Enum_SetTblType

        ''' <summary>
        ''' The shorter constructor defaults SetTblType to MngItem.
        ''' </summary>
        Public Sub New(ByVal pPrmNm_To As String, _
                       Optional ByVal pColNm_From As String = Nothing, _
                       Optional ByVal pDbType As clsDB.Enum_dbType = clsDB.Enum_dbType.STRING)
            Me.PrmNm_To = pPrmNm_To
            Me.ColNm_From = pColNm_From
            Me.DbType = pDbType
            Me.SetTblType = Enum_SetTblType.MngItem
        End Sub

        ''' <summary>
        ''' The four-argument constructor is the only way to mark a parameter as Lend.
        ''' </summary>
        Public Sub New(ByVal pPrmNm_To As String, _
                       ByVal pColNm_From As String, _
                       ByVal pDbType As clsDB.Enum_dbType, _
                       ByVal pSetTblType As Enum_SetTblType)
            Me.PrmNm_To = pPrmNm_To
            Me.ColNm_From = pColNm_From
            Me.DbType = pDbType
            Me.SetTblType = pSetTblType
        End Sub
    End Structure

    ''' <summary>
    ''' One cell on the parameter sheet, given by column and row index, with its number format and
    ''' value.
    ''' </summary>
    Public Structure ExcelPrmInfo
        ''' <summary>
        ''' Column index of the target cell. It is taken relative to position (1,1) when exePutExcel
        ''' asks for the cell style.
        ''' </summary>
        Public ColIdx As Integer
        ''' <summary>
        ''' Row index of the target cell on the parameter sheet.
        ''' </summary>
        Public RowIdx As Integer
        ''' <summary>
        ''' The number format applied to this cell before its value is written.
        ''' </summary>
        Public FmtType As String
        ''' <summary>
        ''' The value is always passed as a string. The cell format decides how it is shown.
        ''' </summary>
        Public SetValue As String

        ''' <summary>
        ''' Assigns all four fields as given, with no checks.
        ''' </summary>
        Public Sub New(ByVal pColIdx As Integer, ByVal pRowIdx As Integer, ByVal pFmtType As String, ByVal pSetValue As String)
            ColIdx = pColIdx
            RowIdx = pRowIdx
            FmtType = pFmtType
            SetValue = pSetValue
        End Sub
    End Structure

    ''' <summary>
    ''' FmtType "@" is skipped by the per-column formatting. "yyyy/MM/dd" makes the value go through
    ''' CDate first.
    ''' </summary>
    Public Structure ExcelDataColInfo
        ''' <summary>
        ''' Looked up in the column name sets from GetPrintData to choose between the query table
        ''' and the added-columns table.
        ''' </summary>
        Public ColNm_From As String
        ''' <summary>
        ''' The Excel number format for the whole data column. It also decides whether the value is
        ''' re-formatted as a date.
        ''' </summary>
        Public FmtType As String
        ''' <summary>
        ''' Chooses the list tables or the lending tables for this column.
        ''' </summary>
        Public SetTblType As Enum_SetTblType

        ''' <summary>
        ''' The shorter constructor defaults SetTblType to MngItem.
        ''' </summary>
        Public Sub New(ByVal pColNm_From As String, ByVal pFmtType As String)
            ColNm_From = pColNm_From
            FmtType = pFmtType
            SetTblType = Enum_SetTblType.MngItem
        End Sub
        ''' <summary>
        ''' Use this overload for any column that comes from the lending tables.
        ''' </summary>
        Public Sub New(ByVal pColNm_From As String, ByVal pFmtType As String, ByVal pSetTblType As Enum_SetTblType)
            ColNm_From = pColNm_From
            FmtType = pFmtType
            SetTblType = pSetTblType
        End Sub
    End Structure
#End Region


#Region "パラメータ取得用構造体"
    ''' <summary>
    ''' Built by GetPrintParm. Only the UpdValues member that matches the requested process type is
    ''' filled from the screen. The others keep their default empty fields.
    ''' </summary>
    Public Structure UpdInfo
        ''' <summary>
        ''' Holds either the default titles, when several item codes are selected, or the record
        ''' read for the single selected code.
        ''' </summary>
        Public MngItemInfo As XSP.datLTM_MNGITEM_OneRec
        ''' <summary>
        ''' Read with getLendFreeItemOneRec, which takes no key, so it is the same for every
        ''' selection.
        ''' </summary>
        Public LendFreeInfo As XSP.datLTM_LENDFREEITEMOneRec
        ''' <summary>
        ''' Nothing unless the item's doctor display flag is Off.
        ''' </summary>
        Public DoctorTitle As String
        ''' <summary>
        ''' One of the report ID constants, chosen from the process type.
        ''' </summary>
        Public PrtId_Report As String
        Public PrtId_Excel As String
        ''' <summary>
        ''' Nothing unless the environment setting asks for the department name.
        ''' </summary>
        Public Dpm_Nm As String
        ''' <summary>
        ''' Passed through unchanged from the caller's pPutCount.
        ''' </summary>
        Public PutCount As Integer
        ''' <summary>
        ''' Today's date as text, taken when GetPrintParm runs.
        ''' </summary>
        Public PutDate As String
        Public UpdValues_Back As UpdInfo_Back
        Public UpdValues_Upd As UpdInfo_Upd
        Public UpdValues_RcvSin As UpdInfo_RcvSin
        Public UpdValues_RcvMult As UpdInfo_RcvMult
    End Structure

    ''' <summary>
    ''' Filled only for Back, from the return-panel controls on the form.
    ''' </summary>
    Public Structure UpdInfo_Back
        ''' <summary>
        ''' The date control's text exactly as shown, with no parsing.
        ''' </summary>
        Public Back_Dt As String
        ''' <summary>
        ''' The typed name of the returning person. It is not looked up in the staff master.
        ''' </summary>
        Public PersonOfBack_Nm As String
        ''' <summary>
        ''' Looked up from the staff code selected in cmb182, so it can name a division even when
        ''' the typed name differs.
        ''' </summary>
        Public PersonOfBackDiv_Nm As String
        Public PersonOfBackDiv_Rnm As String
        ''' <summary>
        ''' The return clerk's name and division both come from the staff selected in cmb185.
        ''' </summary>
        Public BackClerk_Nm As String
        Public BackClerkDiv_Nm As String
        Public BackClerkDiv_Rnm As String
    End Structure

    ''' <summary>
    ''' Filled only for Upd. Fields whose control is hidden stay Nothing, except the check captions,
    ''' which then get the Off caption.
    ''' </summary>
    Public Structure UpdInfo_Upd
        Public ByorekiNo As String
        Public Date1 As String
        Public Date2 As String
        Public DoctorNm As String
        Public Cmb1Nm As String
        Public Cmb1Rnm As String
        Public Cmb2Nm As String
        Public Cmb2Rnm As String
        Public Txt1Nm As String
        Public Txt2Nm As String
        Public Txt3Nm As String
        Public Chk1Nm As String
        Public Chk2Nm As String
        Public Chk3Nm As String
        Public Chk4Nm As String
        Public MngStatus_Nm As String
        Public MngStatus_Rnm As String
        Public KeepLct_Nm As String
        Public KeepLct_Rnm As String
        ''' <summary>
        ''' Both receiving dates are copied from their date controls whether or not those controls
        ''' are visible.
        ''' </summary>
        Public FirstReceiving_Dt As String
        Public LastReceiving_Dt As String
        ''' <summary>
        ''' The recipient and both division names come from the staff selected in cmb242.
        ''' </summary>
        Public Recipient_Nm As String
        Public RecipientDiv_Nm As String
        Public RecipientDiv_Rnm As String
    End Structure

    ''' <summary>
    ''' Same shape as UpdInfo_Upd, but read from the receive-panel controls.
    ''' </summary>
    Public Structure UpdInfo_RcvSin
        Public ByorekiNo As String
        Public Date1 As String
        Public Date2 As String
        Public DoctorNm As String
        Public Cmb1Nm As String
        Public Cmb1Rnm As String
        Public Cmb2Nm As String
        Public Cmb2Rnm As String
        Public Txt1Nm As String
        Public Txt2Nm As String
        Public Txt3Nm As String
        Public Chk1Nm As String
        Public Chk2Nm As String
        Public Chk3Nm As String
        Public Chk4Nm As String
        Public MngStatus_Nm As String
        Public MngStatus_Rnm As String
        Public KeepLct_Nm As String
        Public KeepLct_Rnm As String
        ''' <summary>
        ''' Set to an empty string unless rdo489 is checked, and then to the same date as
        ''' LastReceiving_Dt.
        ''' </summary>
        Public FirstReceiving_Dt As String
        Public LastReceiving_Dt As String
        Public Recipient_Nm As String
        Public RecipientDiv_Nm As String
        Public RecipientDiv_Rnm As String
    End Structure

    ''' <summary>
    ''' Filled only for RcvMult, and carries just the receiving date and the recipient.
    ''' </summary>
    Public Structure UpdInfo_RcvMult
        Public Receiving_Dt As String
        Public Recipient_Nm As String
        Public RecipientDiv_Nm As String
        Public RecipientDiv_Rnm As String
    End Structure
#End Region

#Region "Dispose"
    'dispose処理
    Protected Sub Dispose(ByVal disposing As Boolean)
        'アンマネージコードの解放
        If disposing Then
            'IDisposableを実装したオブジェクトのDisposeの呼び出し、Nothing設定を行う。

            Me.cliCom = Nothing
            ' After Dispose, every method that logs through pFrm throws NullReferenceException.
            Me.pFrm = Nothing

            ' The cached master tables belong to this instance and are disposed with it.
            If Not daAllStaff Is Nothing Then
                daAllStaff.Dispose()
            End If
            ' The cache fields are cleared as well as disposed, so each is Nothing again after
            ' this runs.
            Me.daAllStaff = Nothing
            If Not daAllMngLct Is Nothing Then
                daAllMngLct.Dispose()
            End If
            Me.daAllMngLct = Nothing
            If Not daAllLendCmb Is Nothing Then
                daAllLendCmb.Dispose()
            End If
            Me.daAllLendCmb = Nothing
            If Not daAllMngStatus Is Nothing Then
                daAllMngStatus.Dispose()
            End If
            Me.daAllMngStatus = Nothing
            If Not daAllMngKeepLct Is Nothing Then
                daAllMngKeepLct.Dispose()
            End If
            Me.daAllMngKeepLct = Nothing

            ' The caption table is only dropped. Hashtable has no Dispose.
            Me.htDspOnOff = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Can be called twice: on the second pass every cache is already Nothing, so none of the
    ''' Dispose calls runs again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        MyBase.Finalize()
        ' Tells the runtime not to finalize this object after an explicit Dispose.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ' *********************************************************************************
    ' 機能: Newコンストラクタ
    '
    ' 返り値: なし
    ' *********************************************************************************
    Public Sub New(ByVal pForm As PRINELIN010F010)
        MyBase.New()
        ' Nothing is loaded here. Each master cache stays Nothing until the first lookup that
        ' needs it.
        Me.pFrm = pForm

    End Sub

#Region "選択情報リスト取得"
    ' ********************************************************************************
    ' 機能: 選択対象のデータグリッドビューの選択対象情報を返す
    '
    ' 引き数: ByVal da As DataGridView データグリッドビュー
    '         ByVal bSelUpd As Boolean   更新フラグ On：印刷対象時に更新有のみ対象とする場合
    '                                           Off：全てを印刷対象とする場合
    ' 返り値: ArrayList 選択件数、管理項目コード、一覧検索条件、貸出検索条件のリスト
    ' *********************************************************************************
    ''' <summary>
    ''' 選択情報リスト取得
    ''' </summary>
    ''' <param name="da">表示グリッドビュー</param>
    ''' <param name="bSelUpd">更新対象印刷フラグ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSelectedInfo(ByVal da As DataGridView, ByVal bSelUpd As Boolean) As ArrayList
        'ログ出力 Start ***************************************
        pFrm.log(clsSysMst.logLevel.logDBG, "GetSelectedInfo", "選択情報の取得 Start")

        ' Stays Nothing when no grid row qualifies, so callers must check for Nothing before
        ' reading the four items.
        Dim aReturn As ArrayList = Nothing
        Dim bSel As Boolean
        ' Because this is a set, the same item code on several rows counts once. GetPrintParm uses
        ' Count > 1 to choose the default titles.
        Dim hsMngItemCd As HashSet(Of String)
        ' Counts qualifying rows, not distinct codes. Two rows of the same item give 2 here and
        ' one code in the set.
        Dim rowCnt As Integer
        Dim sbWhere As System.Text.StringBuilder
        ' Built row for row alongside sbWhere, so both filters list the same rows in the same
        ' order.
        Dim sbWhere_Lend As System.Text.StringBuilder
        Try
            'オブジェクト宣言
            cliCom = New XSP.clsCom

            ' The return list is created before the loop, but it is only filled once at least one
            ' row has qualified.
            aReturn = New ArrayList

            rowCnt = 0
            hsMngItemCd = New HashSet(Of String)

            ' An empty builder is how the loop recognises the first row group, which gets WHERE
            ' instead of OR.
            sbWhere = New System.Text.StringBuilder(String.Empty)
            sbWhere_Lend = New System.Text.StringBuilder(String.Empty)

            '■選択行取得

            Dim DaRow As DataGridViewRow
            Dim row As DataRow
            ' Rows are read in the grid's current display order, so a sorted grid gives filters in
            ' that order.
            For Each DaRow In da.Rows

                ' The grid must be bound through a DataView so that DataBoundItem is a
                ' DataRowView. Any other binding makes the cast throw.
                row = CType(DaRow.DataBoundItem, DataRowView).Row
                ' Reading items of a deleted DataRow throws, so deleted rows are skipped before
                ' any column is touched.
                If row.RowState = DataRowState.Deleted Then
                    ' Skips the deleted row and goes on to the next one.
                    Continue For
                End If

                '選択フラグ(チェックボックス)確認
                bSel = False
                ' With bSelUpd, only rows that are both checked and flagged as newly updated are
                ' taken. Without it, every non-deleted row is taken.
                If bSelUpd _
                    AndAlso row.Item("SELECTED").ToString = CStr(clsConst.Enum_CheckBox_Flg.Checked) _
                    AndAlso row.Item("UPDATED").ToString = CStr(clsConst.Enum_UpdNew_Flg.NewUpdate) Then
                    ' A checked, newly updated row is printed.
                    bSel = True
                ElseIf Not bSelUpd Then
                    ' With bSelUpd False the check box and update flags are not read at all.
                    bSel = True
                End If

                If bSel = True Then
                    With sbWhere
                        ' Length 0 means no group has been appended yet.
                        If .Length = 0 Then
                            .Append(SelWhere)
                        Else
                            ' Every later row is added as an alternative, not as an extra
                            ' condition.
                            .Append(SelOr)
                        End If
                        ' Two rows give WHERE (A.PATIENT_NO='1' AND A.MNGITEM_CD='01' AND
                        ' A.SERIAL_NO='3') OR (A.PATIENT_NO='2' AND ...). The receiving query must
                        ' alias its table as A.
                        .Append(SelPart_1 & "PATIENT_NO" & SelPart_2 & cliCom.getDtItmValue(row.Item("PATIENT_NO").ToString) & SelPart_3 _
                              & SelPart_4 & "MNGITEM_CD" & SelPart_2 & cliCom.getDtItmValue(row.Item("MNGITEM_CD").ToString) & SelPart_3 _
                              & SelPart_4 & "SERIAL_NO" & SelPart_2 & row.Item("SERIAL_NO").ToString & SelPart_5)
                    End With

                    With sbWhere_Lend
                        ' The lending filter uses the same rule for its first group.
                        If .Length = 0 Then
                            .Append(SelWhere)
                        Else
                            .Append(SelOr)
                        End If
                        ' This filter is the same, plus LENDSERIAL_NO, and uses the LDINFO.
                        ' prefix. The lending query must alias its table that way.
                        .Append(SelPart_6 & "PATIENT_NO" & SelPart_2 & cliCom.getDtItmValue(row.Item("PATIENT_NO").ToString) & SelPart_3 _
                              & SelPart_7 & "MNGITEM_CD" & SelPart_2 & cliCom.getDtItmValue(row.Item("MNGITEM_CD").ToString) & SelPart_3 _
                              & SelPart_7 & "SERIAL_NO" & SelPart_2 & row.Item("SERIAL_NO").ToString & SelPart_3 _
                              & SelPart_7 & "LENDSERIAL_NO" & SelPart_2 & row.Item("LENDSERIAL_NO").ToString & SelPart_5)
                    End With

                    ' Counted only after both filter groups have been appended for this row.
                    rowCnt += 1

                    '管理項目コードを追加
                    hsMngItemCd.Add(row.Item("MNGITEM_CD").ToString)
                End If
            Next DaRow

            '選択行が取得できない場合
            If rowCnt = 0 Then
                'メッセージ表示 Start ***************************************
                Call clsSysMst.showMsgEx("E0004")
                'メッセージ表示 End   ***************************************

                Return Nothing
            End If

            '選択件数
            aReturn.Add(rowCnt)
            'HashSetの管理項目コード
            aReturn.Add(hsMngItemCd)
            '一覧DB検索用SelWhere文
            aReturn.Add(sbWhere.ToString)
            '貸出DB検索用SelWhere文
            aReturn.Add(sbWhere_Lend.ToString)
        Catch ex As Exception
            ' Rethrows the original exception unchanged. The Finally block still runs.
            Throw
        Finally
            'オブジェクト破棄
            hsMngItemCd = Nothing
            ' Clearing these locals does not affect aReturn, which still holds the code set and
            ' the text of both filters.
            sbWhere = Nothing
            sbWhere_Lend = Nothing
        End Try

        ' The list holds, in order, the row count as Integer, the HashSet of item codes, the list
        ' WHERE text and the lending WHERE text. Callers read them by these positions.
        Return aReturn
    End Function
#End Region

#Region "帳票用印刷データ取得"
    ''' <summary>
    ''' 帳票用印刷データ取得
    ''' </summary>
    ''' <param name="da">表示グリッドビュー</param>
    ''' <param name="bSelUpd">更新対象印刷フラグ</param>
    ''' <param name="pNamePutFlg">患者氏名印字フラグ</param>
    ''' <param name="strWhere">Where文</param>
    ''' <param name="strWhereLend">貸出情報Where文(受入の場合のみ)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrintData(ByVal da As DataGridView, ByVal bSelUpd As Boolean, ByVal pNamePutFlg As Boolean, ByVal strWhere As String, Optional ByVal strWhereLend As String = Nothing) As ArrayList
        'ログ出力 Start ***************************************
        pFrm.log(clsSysMst.logLevel.logDBG, "GetPrintData", "帳票用データの取得 Start")

        ' Stays Nothing when no row qualifies. Otherwise it carries eight entries in the fixed
        ' order that exePutExcel reads.
        Dim aReturn As ArrayList = Nothing
        Dim bSel As Boolean
        ' One new row of the added list columns, built per matched grid row.
        Dim aDrMngItemSel As DataRow      '追加項目用データロー
        ' One new row of the added lending columns, built per matched grid row.
        Dim aDrLendSel As DataRow         '貸出追加項目用データロー
        ' The list records that match one grid row's key. Only the first match is used.
        Dim aDrMngItemSels() As DataRow   '一覧抽出データロー
        ' The lending records that match one grid row's four-part key.
        Dim aDrLendSels() As DataRow      '貸出抽出データロー

        ' The full query result for strWhere. Matching rows are copied from it and it is not
        ' returned.
        Dim daMngInfo As DataTable = Nothing        '一覧DB検索結果
        ' Receives one imported list row per matched grid row, in grid order.
        Dim daMngInfoTmp As DataTable = Nothing     '一覧抽出データ
        ' Holds the derived display values. Its row k belongs with row k of daMngInfoTmp.
        Dim daMngAddInfo As DataTable = Nothing     '一覧追加項目データ
        ' Stays Nothing when no lending filter is given.
        Dim daLendInfo As DataTable = Nothing       '貸出DB検索結果
        ' Receives the matched lending rows in grid order.
        Dim daLendInfoTmp As DataTable = Nothing    '貸出抽出データ
        ' Derived lending display values, kept in step with daLendInfoTmp.
        Dim daLendAddInfo As DataTable = Nothing    '貸出追加項目データ

        ' Column names of the imported list table, later used by exePutExcel to pick a source per
        ' column.
        Dim hsMngItmColNm As HashSet(Of String)
        ' Column names of the added list table.
        Dim hsMngAddColNm As HashSet(Of String)
        ' Column names of the imported lending table.
        Dim hsLendColNm As HashSet(Of String)
        ' Column names of the added lending table.
        Dim hsLendAddColNm As HashSet(Of String)
        ' Grid column names, used to test for optional columns such as PROCDIV before reading
        ' them.
        Dim hsDgColumnName As HashSet(Of String)

        ' Counts qualifying grid rows, whether or not a record was found for them.
        Dim rowCnt As Integer
        ' The running print number written to SORTKEY1.
        Dim SortKey1 As Integer
        ' The current row's key values, reused in both Select filters.
        Dim PreMngItemCd As String = Nothing
        Dim PrePatientNo As String = Nothing
        ' Integer, so the filter compares the number's text form. A grid value "007" becomes '7'.
        Dim PreSerialNo As Integer = 0
        Dim PreLendSerialNO As Integer = 0

        ' Loop variable for the grid source's columns.
        Dim ColName As DataColumn
        ' Created, used for one query and disposed right away.
        Dim MngItemInfo As XSP.clsLTI_MNGITEMINFO
        ' Created only when there is a lending filter.
        Dim LendInfo As XSP.clsLTI_LENDINFO

        Try
            ' Fresh helper for getDtItmValue in the Select filters below.
            cliCom = New XSP.clsCom
            '一覧取得
            aReturn = New ArrayList
            ' Filled from the bound table's columns, so it includes columns the grid does not
            ' display.
            hsDgColumnName = New HashSet(Of String)

            ' da.DataSource must itself be a DataTable. A DataView or BindingSource as the data
            ' source makes this cast throw.
            For Each ColName In CType(da.DataSource, DataTable).Columns
                hsDgColumnName.Add(ColName.ColumnName)
            Next ColName

            ' Both counters start at zero on each call, so print numbers always begin at 1.
            rowCnt = 0
            SortKey1 = 0

            ' Created empty up front, so AcceptChanges and the return list work even when a query
            ' returns Nothing.
            daMngInfoTmp = New DataTable
            ' Starts with no columns. The loops below give it the fixed added-column layout.
            daMngAddInfo = New DataTable
            '追加カラム
            For i As Integer = 0 To AddCol_MngItem_Int.GetUpperBound(0)
                ' With the current arrays the table's columns are SORTKEY1, SERIAL_NO, MNGITEM_CD,
                ' RECIPIENT_NM and so on, in array order.
                daMngAddInfo.Columns.Add(AddCol_MngItem_Int(i), GetType(Integer))
            Next
            For i As Integer = 0 To AddCol_MngItem_Str.GetUpperBound(0)
                ' The string columns follow the integer columns, in the order the array lists
                ' them.
                daMngAddInfo.Columns.Add(AddCol_MngItem_Str(i), GetType(String))
            Next


            ' Also created empty, so the return list has a table even without lending data.
            daLendInfoTmp = New DataTable
            daLendAddInfo = New DataTable

            ' Gives daLendAddInfo its two integer columns first.
            For i As Integer = 0 To AddCol_Lend_Int.GetUpperBound(0)
                daLendAddInfo.Columns.Add(AddCol_Lend_Int(i), GetType(Integer))
            Next
            For i As Integer = 0 To AddCol_Lend_Str.GetUpperBound(0)
                ' Then the string columns, matching AddCol_Lend_Str.
                daLendAddInfo.Columns.Add(AddCol_Lend_Str(i), GetType(String))
            Next

            '所在一覧全取得
            MngItemInfo = New XSP.clsLTI_MNGITEMINFO
            Try
                ' strWhere is expected to be the list filter from GetSelectedInfo, so the query
                ' must use the A. alias that filter refers to.
                daMngInfo = MngItemInfo.getALL_MngInfo(strWhere)
            Finally
                If Not MngItemInfo Is Nothing Then
                    ' Disposed in Finally even when the query throws, and the exception still
                    ' propagates.
                    MngItemInfo.Dispose()
                End If
            End Try

            '貸出情報取得
            If Not String.IsNullOrEmpty(strWhereLend) Then
                ' Lending data is read only when a lending filter is given. Without one, every
                ' Lend column has nothing to read.
                LendInfo = New XSP.clsLTI_LENDINFO
                Try
                    ' strWhereLend refers to the LDINFO. alias, as built by GetSelectedInfo.
                    daLendInfo = LendInfo.getALL_LendInfo(strWhereLend)
                Finally
                    If Not LendInfo Is Nothing Then
                        LendInfo.Dispose()
                    End If
                End Try
            End If

            '検索できた場合、抽出用に構造をコピー
            If Not daMngInfo Is Nothing Then
                ' Clone copies the schema only, so ImportRow targets have the query's columns.
                ' Without a query result the tmp table stays column-less, and its name set stays
                ' empty.
                daMngInfoTmp = daMngInfo.Clone
            End If
            If Not daLendInfo Is Nothing Then
                ' Schema only, the same as the list table above.
                daLendInfoTmp = daLendInfo.Clone
            End If
            ' When both queries return Nothing the grid is not scanned, rowCnt stays 0 and E0004
            ' is shown.
            If Not daMngInfo Is Nothing OrElse Not daLendInfo Is Nothing Then
                ' A second pass over the grid with the same selection rule, so the rows printed
                ' are the ones the filters were built from, as long as the grid has not changed in
                ' between.
                For Each DgRow As DataGridViewRow In da.Rows
                    ' Needs DataRowView binding, the same as GetSelectedInfo.
                    Dim drSel As DataRow = CType(DgRow.DataBoundItem, DataRowView).Row
                    If drSel.RowState = DataRowState.Deleted Then
                        ' Deleted rows are skipped before any column is read.
                        Continue For
                    End If

                    '選択フラグ(チェックボックス)確認
                    bSel = False
                    ' The same three-way rule as GetSelectedInfo. Keep both in step, or the
                    ' filters and the printed rows stop matching.
                    If bSelUpd _
                        AndAlso drSel.Item("SELECTED").ToString = CStr(clsConst.Enum_CheckBox_Flg.Checked) _
                        AndAlso drSel.Item("UPDATED").ToString = CStr(clsConst.Enum_UpdNew_Flg.NewUpdate) Then
                        bSel = True
                    ElseIf Not bSelUpd Then
                        bSel = True
                    End If

                    If bSel = True Then
                        ' Keys are taken from the grid row and then matched against the query
                        ' result.
                        PrePatientNo = drSel.Item("PATIENT_NO").ToString
                        ' The item code is one of the three key parts used in both Select filters.
                        PreMngItemCd = drSel.Item("MNGITEM_CD").ToString
                        ' SERIAL_NO must hold a number in every qualifying row. An empty value
                        ' makes the conversion throw.
                        PreSerialNo = CType(drSel.Item("SERIAL_NO").ToString, Integer)

                        ' With no list result this step is skipped, but the lending step below can
                        ' still run.
                        If Not daMngInfo Is Nothing Then
                            '検索SelWhereで印刷データ(患者単一)を検索
                            aDrMngItemSels = daMngInfo.Select("PATIENT_NO=" & "'" & cliCom.getDtItmValue(PrePatientNo) & "'" & " AND " _
                                                        & "MNGITEM_CD=" & "'" & cliCom.getDtItmValue(PreMngItemCd) & "'" & " AND " _
                                                        & "SERIAL_NO=" & "'" & PreSerialNo & "'")

                            '抽出できた場合
                            If aDrMngItemSels.Length > 0 Then
                                ' Masking changes the row in daMngInfo before ImportRow copies it.
                                ' The printed copy carries the masked name, and the grid is not
                                ' touched.
                                If pNamePutFlg = False Then
                                    aDrMngItemSels(0).Item("PATIENT_NM") = "＊＊　＊＊＊"
                                    aDrMngItemSels(0).Item("PATIENT_KNM") = "** ***"
                                End If

                                ' ImportRow copies the row's values and state into the schema
                                ' copy. Only the first match is imported, so duplicate keys print
                                ' once per grid row.
                                daMngInfoTmp.ImportRow(aDrMngItemSels(0))

                                ' NewRow only creates the row with the added-column schema. It is
                                ' not in the table until Rows.Add below.
                                aDrMngItemSel = daMngAddInfo.NewRow
                                With aDrMngItemSel
                                    SortKey1 += 1
                                    ' The item code comes from the matched record, not from the
                                    ' grid.
                                    .Item("MNGITEM_CD") = aDrMngItemSels(0).Item("MNGITEM_CD").ToString
                                    ' Parsed again from the record. A non-numeric SERIAL_NO in the
                                    ' query result throws here.
                                    .Item("SERIAL_NO") = CType(aDrMngItemSels(0).Item("SERIAL_NO").ToString, Integer)
                                    ' SortKey1 only advances when a list row is found. The printed
                                    ' rows are numbered 1 to n in grid order with no gaps.
                                    .Item("SORTKEY1") = SortKey1

                                    '入力者名称(スタッフ名)
                                    If Not IsDBNull(aDrMngItemSels(0).Item("RECIPIENT_CD")) Then
                                        ' A code not in the staff master gives an empty name. A
                                        ' DBNull code leaves RECIPIENT_NM as DBNull.
                                        .Item("RECIPIENT_NM") = Me.GetStaffInfo(aDrMngItemSels(0).Item("RECIPIENT_CD").ToString)("STAFF_NM").ToString
                                    End If

                                    '分冊記号
                                    .Item("VOLUMEKEY_NM") = GetVolumeMark(aDrMngItemSels(0).Item("PATIENT_NO").ToString, aDrMngItemSels(0).Item("MNGITEM_CD").ToString, aDrMngItemSels(0).Item("SERIAL_NO").ToString, aDrMngItemSels(0).Item("VOLUMEKEY").ToString)

                                    'コンボ１～2
                                    If Not IsDBNull(aDrMngItemSels(0).Item("LENDCMB1_NM")) Then
                                        ' The short name is copied without its own DBNull check.
                                        ' DBNull.ToString gives an empty string.
                                        .Item("MNGITEMCMB1_NM") = aDrMngItemSels(0).Item("LENDCMB1_NM").ToString
                                        .Item("MNGITEMCMB1_RNM") = aDrMngItemSels(0).Item("LENDCMB1_RNM").ToString
                                    End If
                                    If Not IsDBNull(aDrMngItemSels(0).Item("LENDCMB2_NM")) Then
                                        ' The same rule for the second combo: the full name's
                                        ' DBNull check guards both assignments.
                                        .Item("MNGITEMCMB2_NM") = aDrMngItemSels(0).Item("LENDCMB2_NM").ToString
                                        .Item("MNGITEMCMB2_RNM") = aDrMngItemSels(0).Item("LENDCMB2_RNM").ToString
                                    End If
                                    'チェック１～４
                                    If Not IsDBNull(aDrMngItemSels(0).Item("MNGITEMCHK1")) Then
                                        ' The stored check code is turned into its caption through
                                        ' the cached caption table. An unknown code prints empty.
                                        .Item("MNGITEMCHK1_NM") = GetDspChkOnOff(aDrMngItemSels(0).Item("MNGITEMCHK1").ToString)
                                    End If
                                    If Not IsDBNull(aDrMngItemSels(0).Item("MNGITEMCHK2")) Then
                                        .Item("MNGITEMCHK2_NM") = GetDspChkOnOff(aDrMngItemSels(0).Item("MNGITEMCHK2").ToString)
                                    End If
                                    If Not IsDBNull(aDrMngItemSels(0).Item("MNGITEMCHK3")) Then
                                        .Item("MNGITEMCHK3_NM") = GetDspChkOnOff(aDrMngItemSels(0).Item("MNGITEMCHK3").ToString)
                                    End If
                                    If Not IsDBNull(aDrMngItemSels(0).Item("MNGITEMCHK4")) Then
                                        .Item("MNGITEMCHK4_NM") = GetDspChkOnOff(aDrMngItemSels(0).Item("MNGITEMCHK4").ToString)
                                    End If

                                    '更新モード
                                    If hsDgColumnName.Contains("PROCDIV") AndAlso Not IsDBNull(drSel.Item("PROCDIV")) Then
                                        ' The short process code shown in the grid is mapped to
                                        ' the full mode name. Any other code leaves UPDMODE as
                                        ' DBNull.
                                        Select Case drSel.Item("PROCDIV").ToString
                                            ' The short add mark prints as the full add mode name.
                                            Case CST_UpdMode_Add_Rnm
                                                .Item("UPDMODE") = CST_UpdMode_Add_Nm
                                            ' The short update mark prints as the full update mode
                                            ' name.
                                            Case CST_UpdMode_Upd_Rnm
                                                .Item("UPDMODE") = CST_UpdMode_Upd_Nm
                                            ' Any other code matches nothing, so UPDMODE keeps its
                                            ' DBNull default.
                                            Case Else
                                        End Select
                                    End If

                                    '医師表示チェックがOFFの場合
                                    If Not IsDBNull(aDrMngItemSels(0).Item("DOCTORDSP_FLG")) _
                                        AndAlso aDrMngItemSels(0).Item("DOCTORDSP_FLG").ToString = CStr(clsConst.Enum_CheckBox_Flg.Non_Checked) Then
                                        ' Decided per row from that record's own flag, separately
                                        ' from the single flag GetPrintParm reads.
                                        .Item("DOCTORTITLE") = CST_Dsp_DoctorTitle
                                    End If

                                    ' The same logged-in user name goes on every printed row.
                                    .Item("USER_NM") = pFrm._userName


                                End With
                                ' The row is added only after every field is set, so a lookup that
                                ' throws leaves no half-filled row.
                                daMngAddInfo.Rows.Add(aDrMngItemSel)
                            End If

                        End If


                        ' A grid row can get a lending row even when no list record was found, so
                        ' the two sets can differ in length.
                        If Not daLendInfo Is Nothing Then
                            ' LENDSERIAL_NO is read from the grid only when lending data was
                            ' loaded. It must then be numeric in every qualifying row.
                            PreLendSerialNO = CType(drSel.Item("LENDSERIAL_NO").ToString, Integer)
                            '検索SelWhereで印刷データ(患者単一)を検索
                            aDrLendSels = daLendInfo.Select("PATIENT_NO=" & "'" & cliCom.getDtItmValue(PrePatientNo) & "'" & " AND " _
                                                                & "MNGITEM_CD=" & "'" & cliCom.getDtItmValue(PreMngItemCd) & "'" & " AND " _
                                                                & "SERIAL_NO=" & "'" & PreSerialNo & "'" & " AND " _
                                                                & "LENDSERIAL_NO=" & "'" & PreLendSerialNO & "'")


                            If aDrLendSels.Length > 0 Then
                                ' Only the first lending match is imported, with the same
                                ' duplicate rule as the list rows.
                                daLendInfoTmp.ImportRow(aDrLendSels(0))

                                ' Created from the lending added-column schema and filled below.
                                aDrLendSel = daLendAddInfo.NewRow
                                With aDrLendSel

                                    ' Key values are copied from the lending record. The two
                                    ' integer keys are parsed from text.
                                    .Item("MNGITEM_CD") = aDrLendSels(0).Item("MNGITEM_CD").ToString
                                    .Item("SERIAL_NO") = CType(aDrLendSels(0).Item("SERIAL_NO").ToString, Integer)
                                    ' LENDSERIAL_NO is parsed from the record and must be numeric
                                    ' there too.
                                    .Item("LENDSERIAL_NO") = CType(aDrLendSels(0).Item("LENDSERIAL_NO").ToString, Integer)
                                    '所在場所
                                    If Not IsDBNull(aDrLendSels(0).Item("LCT_CD")) Then
                                        ' The item code is passed, but GetMngLctInfo filters on
                                        ' LCT_CD only, so the first location with that code gives
                                        ' the short name.
                                        .Item("LCT_RNM") = GetMngLctInfo(aDrLendSels(0).Item("MNGITEM_CD").ToString, aDrLendSels(0).Item("LCT_CD").ToString)("LCT_RNM").ToString
                                    End If

                                    'チェック１～２
                                    If Not IsDBNull(aDrLendSels(0).Item("LENDCHK1")) Then
                                        ' Lending check codes become captions in the same way as
                                        ' the list check boxes.
                                        .Item("LENDCHK1_NM") = GetDspChkOnOff(aDrLendSels(0).Item("LENDCHK1").ToString)
                                    End If
                                    If Not IsDBNull(aDrLendSels(0).Item("LENDCHK2")) Then
                                        .Item("LENDCHK2_NM") = GetDspChkOnOff(aDrLendSels(0).Item("LENDCHK2").ToString)
                                    End If

                                    '返却者名称(スタッフ名)
                                    If Not IsDBNull(aDrLendSels(0).Item("BACKCLERK_CD")) Then
                                        ' An unknown clerk code gives an empty name. A DBNull code
                                        ' leaves BACKCLERK_NM as DBNull.
                                        .Item("BACKCLERK_NM") = Me.GetStaffInfo(aDrLendSels(0).Item("BACKCLERK_CD").ToString)("STAFF_NM").ToString
                                    End If

                                    '備考(貸出情報)
                                    If Not IsDBNull(aDrLendSels(0).Item("REMARKS")) Then
                                        ' The lending record's REMARKS is printed under the
                                        ' LENDINFO_REMARKS name, apart from any list remarks
                                        ' column.
                                        .Item("LENDINFO_REMARKS") = aDrLendSels(0).Item("REMARKS").ToString
                                    End If

                                End With
                                ' Added only after every lookup for this row has finished.
                                daLendAddInfo.Rows.Add(aDrLendSel)
                            End If

                        End If
                        ' rowCnt counts every qualifying grid row, even when neither lookup found
                        ' it. So E0004 appears only when nothing qualified or neither query
                        ' returned a table.
                        rowCnt += 1
                    End If
                Next DgRow

            End If
            '選択行が取得できない場合
            If rowCnt = 0 Then
                'メッセージ表示 Start ***************************************
                Call clsSysMst.showMsgEx("E0004")
                'メッセージ表示 End   ***************************************

                Return Nothing
            End If


            '編集済印字データ一時保存へcommit
            daMngInfoTmp.AcceptChanges()
            ' All four tables are committed here, so every imported and added row is Unchanged
            ' when returned.
            daMngAddInfo.AcceptChanges()
            daLendInfoTmp.AcceptChanges()
            daLendAddInfo.AcceptChanges()

            ' Each set stays empty when its query returned Nothing. exePutExcel then takes every
            ' column of that kind from the added table.
            hsMngItmColNm = New HashSet(Of String)
            hsMngAddColNm = New HashSet(Of String)
            hsLendColNm = New HashSet(Of String)
            hsLendAddColNm = New HashSet(Of String)

            '所在取得データがある場合
            If Not daMngInfo Is Nothing Then
                ' Taken from the schema copy, so the set equals the query's columns.
                For Each MngCol As DataColumn In daMngInfoTmp.Columns
                    hsMngItmColNm.Add(MngCol.ColumnName)
                Next MngCol


                ' Filled only when the list query returned data. Otherwise exePutExcel sees an
                ' empty set for the added columns too.
                For Each MngAddCol As DataColumn In daMngAddInfo.Columns
                    hsMngAddColNm.Add(MngAddCol.ColumnName)
                Next MngAddCol
            End If

            '貸出情報取得データがある場合
            If Not daLendInfo Is Nothing Then
                ' Filled only when lending data was read.
                For Each LendCol As DataColumn In daLendInfoTmp.Columns
                    hsLendColNm.Add(LendCol.ColumnName)
                Next LendCol


                ' Lending added-column names follow the same rule.
                For Each LendAddCol As DataColumn In daLendAddInfo.Columns
                    hsLendAddColNm.Add(LendAddCol.ColumnName)
                Next LendAddCol
            End If

            '一覧抽出データ
            aReturn.Add(daMngInfoTmp)
            ' Position 1: list column names. Positions 0 to 7 alternate table and name set in the
            ' order exePutExcel expects.
            aReturn.Add(hsMngItmColNm)
            '一覧追加項目データ
            aReturn.Add(daMngAddInfo)
            ' Position 3: added list column names.
            aReturn.Add(hsMngAddColNm)
            '貸出抽出データ
            aReturn.Add(daLendInfoTmp)
            ' Position 5: lending column names.
            aReturn.Add(hsLendColNm)
            '貸出追加項目データ
            aReturn.Add(daLendAddInfo)
            ' Position 7: added lending column names.
            aReturn.Add(hsLendAddColNm)
        Catch ex As Exception
            ' Rethrows as is. The Finally block below still runs.
            Throw
        Finally
            'オブジェクト破棄
            If Not daMngInfoTmp Is Nothing Then daMngInfoTmp.Dispose()
            ' These are the same objects placed in aReturn, so the caller receives tables that
            ' have already had Dispose called. exePutExcel disposes them again after writing.
            daMngInfoTmp = Nothing
            If Not daMngAddInfo Is Nothing Then daMngAddInfo.Dispose()
            daMngAddInfo = Nothing
            If Not daLendInfoTmp Is Nothing Then daLendInfoTmp.Dispose()
            daLendInfoTmp = Nothing
            If Not daLendAddInfo Is Nothing Then daLendAddInfo.Dispose()
            daLendAddInfo = Nothing
            aDrMngItemSels = Nothing
            aDrLendSels = Nothing
            aDrMngItemSel = Nothing
            aDrLendSel = Nothing
            ' Only the local reference is cleared. The set is not returned.
            hsDgColumnName = Nothing
        End Try

        ' Returns the eight-item list, or leaves earlier with Nothing after E0004.
        Return aReturn
    End Function

#End Region

#Region "印刷用パラメータ取得"
    ''' <summary>
    ''' 印刷用パラメータ取得
    ''' </summary>
    ''' <param name="eGetParmType">印刷対象処理区分</param>
    ''' <param name="hsMngItemCd">項目ハッシュ</param>
    ''' <param name="pPutCount">出力件数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrintParm(ByVal eGetParmType As Enum_GetParmType, ByVal hsMngItemCd As HashSet(Of String), ByVal pPutCount As Integer) As UpdInfo
        'ログ出力 Start ***************************************
        Me.pFrm.log(clsSysMst.logLevel.logDBG, "GetPrintParm", "帳票用パラメータ情報の取得 Start")

        'オブジェクト宣言
        Dim cliLendFree As XSP.clsLTM_LENDFREEITEM
        ' Reads the item record for a single selected code.
        Dim cliMngItem As XSP.clsLTM_MNGITEM
        ' Created here and released in Finally. No call is made on it in this method.
        Dim cliMngItemExStatus As XSP.clsLTM_MNGITEMMNGSTATUS

        ' A structure, so it is already zeroed. Reassigning it below changes nothing.
        Dim UpdReturn As New UpdInfo

        'コンボキーから名称取得用
        Dim hashCmb As Hashtable = Nothing      'コンボ名称
        ' Holds the last keep location lookup for the chosen process type.
        Dim hashKeepLct As Hashtable = Nothing      '保管場所
        'スタッフ情報取得用
        Dim hashStaff As Hashtable = Nothing
        ' Holds the last management status lookup.
        Dim hashMngStatus As Hashtable = Nothing   '管理状況

        Try
            ' Fresh helper, the same as in the other entry points.
            cliCom = New XSP.clsCom

            ' A new UpdInfo with every field Nothing or zero.
            UpdReturn = New UpdInfo
            ' The master readers are created before any branching, whichever process type is
            ' requested.
            cliMngItem = New XSP.clsLTM_MNGITEM
            cliLendFree = New XSP.clsLTM_LENDFREEITEM
            ' Kept for the lifetime of the call only.
            cliMngItemExStatus = New XSP.clsLTM_MNGITEMMNGSTATUS

            '印刷項目名称取得
            If hsMngItemCd.Count > 1 Then
                '選択された明細の管理項目コードが複数の場合、名称はデフォルト値とする。
                UpdReturn.MngItemInfo = New XSP.datLTM_MNGITEM_OneRec
                ' A fresh record is filled entirely from the default title constants.
                With UpdReturn.MngItemInfo
                    ' The two division titles use the default full and short texts.
                    .DIV1TITLE = CST_DEF_DIV1TITLE
                    .DIV1TITLE_RNM = CST_DEF_DIV1TITLE_RNM

                    .DIV2TITLE = CST_DEF_DIV2TITLE
                    .DIV2TITLE_RNM = CST_DEF_DIV2TITLE_RNM

                    .DATE1TITLE = CST_DEF_DATE1TITLE
                    .DATE1TITLE_RNM = CST_DEF_DATE1TITLE_RNM

                    .DATE2TITLE = CST_DEF_DATE2TITLE
                    .DATE2TITLE_RNM = CST_DEF_DATE2TITLE_RNM

                    .MNGITEMCMB1TITLE = CST_DEF_MNGITEMCMB1TITLE
                    .MNGITEMCMB1TITLE_RNM = CST_DEF_MNGITEMCMB1TITLE_RNM

                    .MNGITEMCMB2TITLE = CST_DEF_MNGITEMCMB2TITLE
                    .MNGITEMCMB2TITLE_RNM = CST_DEF_MNGITEMCMB2TITLE_RNM

                    .MNGITEMTEXT1TITLE = CST_DEF_MNGITEMTEXT1TITLE
                    .MNGITEMTEXT1TITLE_RNM = CST_DEF_MNGITEMTEXT1TITLE_RNM

                    .MNGITEMTEXT2TITLE = CST_DEF_MNGITEMTEXT2TITLE
                    .MNGITEMTEXT2TITLE_RNM = CST_DEF_MNGITEMTEXT2TITLE_RNM

                    .MNGITEMCHK1TITLE = CST_DEF_MNGITEMCHK1TITLE
                    .MNGITEMCHK1TITLE_RNM = CST_DEF_MNGITEMCHK1TITLE_RNM
                    ' The one-character mark completes the title set for check box 1. The other
                    ' three follow the same pattern.
                    .MNGITEMCHK1TITLE1 = CST_DEF_MNGITEMCHK1TITLE1

                    .MNGITEMCHK2TITLE = CST_DEF_MNGITEMCHK2TITLE
                    .MNGITEMCHK2TITLE_RNM = CST_DEF_MNGITEMCHK2TITLE_RNM
                    .MNGITEMCHK2TITLE1 = CST_DEF_MNGITEMCHK2TITLE1

                    .MNGITEMCHK3TITLE = CST_DEF_MNGITEMCHK3TITLE
                    .MNGITEMCHK3TITLE_RNM = CST_DEF_MNGITEMCHK3TITLE_RNM
                    .MNGITEMCHK3TITLE1 = CST_DEF_MNGITEMCHK3TITLE1

                    .MNGITEMCHK4TITLE = CST_DEF_MNGITEMCHK4TITLE
                    .MNGITEMCHK4TITLE_RNM = CST_DEF_MNGITEMCHK4TITLE_RNM
                    .MNGITEMCHK4TITLE1 = CST_DEF_MNGITEMCHK4TITLE1

                    .MNGITEMTEXT3TITLE = CST_DEF_MNGITEMTEXT3TITLE
                    .MNGITEMTEXT3TITLE_RNM = CST_DEF_MNGITEMTEXT3TITLE_RNM

                    ' The number title also falls back to its default.
                    .BYOREKITITLE = CST_DEF_BYOREKITITLE
                    .BYOREKITITLE_RNM = CST_DEF_BYOREKITITLE_RNM

                    ' The default flag is Off, so with several codes the doctor title is always
                    ' filled in below.
                    .DOCTORDSP_FLG = CST_DEF_DOCTORDSP_FLG

                End With

            Else
                'HashSetの値を配列にCopy
                Dim aMngItem(0) As String
                ' The set holds at most one code here. An empty set leaves aMngItem(0) as Nothing,
                ' and Nothing is passed as the code.
                hsMngItemCd.CopyTo(aMngItem)
                '項目CDを指定
                UpdReturn.MngItemInfo = cliMngItem.getMngItem_OneRec(aMngItem(0))
                ' At this point MngItemInfo holds that code's own titles and flag. Its
                ' DOCTORDSP_FLG drives the Select Case below.
                aMngItem = Nothing
            End If

            '貸出項目名称取得
            UpdReturn.LendFreeInfo = cliLendFree.getLendFreeItemOneRec

            ' Only the Off value sets DoctorTitle. Any other flag leaves it Nothing.
            Select Case UpdReturn.MngItemInfo.DOCTORDSP_FLG
                ' Both the default record and a single item record are judged by this same test.
                Case clsConst.Enum_CheckBox_Flg.Non_Checked
                    '【任意】医師設定をしない
                    UpdReturn.DoctorTitle = CST_Dsp_DoctorTitle
            End Select

            '帳票ID
            Select Case eGetParmType
                ' Each process type maps to a matching pair, for example Back gives R040 and E040,
                ' and Upd gives R050 and E050.
                Case Enum_GetParmType.AddMeisai
                    UpdReturn.PrtId_Report = PRT_ID_PRINELIN010R010
                    UpdReturn.PrtId_Excel = PRT_ID_PRINELIN010E010
                Case Enum_GetParmType.Back
                    UpdReturn.PrtId_Report = PRT_ID_PRINELIN010R040
                    UpdReturn.PrtId_Excel = PRT_ID_PRINELIN010E040
                Case Enum_GetParmType.Upd
                    UpdReturn.PrtId_Report = PRT_ID_PRINELIN010R050
                    UpdReturn.PrtId_Excel = PRT_ID_PRINELIN010E050
                Case Enum_GetParmType.RcvSin
                    UpdReturn.PrtId_Report = PRT_ID_PRINELIN010R060
                    UpdReturn.PrtId_Excel = PRT_ID_PRINELIN010E060
                Case Enum_GetParmType.RcvMult
                    UpdReturn.PrtId_Report = PRT_ID_PRINELIN010R061
                    UpdReturn.PrtId_Excel = PRT_ID_PRINELIN010E061
            End Select

            '部署名(環境マスタより取得)
            UpdReturn.Dpm_Nm = Me.GetDpmNm

            ' The count is not checked against the selection. Whatever the caller passes is
            ' printed.
            UpdReturn.PutCount = pPutCount
            ' The slash in the format is the culture's date separator. Under a culture with
            ' another separator, that separator is printed.
            UpdReturn.PutDate = Now.ToString("yyyy/MM/dd")

            ' These are structures, so the UpdValues fields for other process types stay at their
            ' empty defaults.
            UpdReturn.UpdValues_Back = New UpdInfo_Back
            ' Every call starts these two as fresh empty structures. RcvSin and RcvMult keep their
            ' zeroed defaults from the new UpdInfo.
            UpdReturn.UpdValues_Upd = New UpdInfo_Upd

            Select Case eGetParmType
                ' The return panel's controls are read whether or not they are visible.
                Case Enum_GetParmType.Back
                    '**** 返却 ****
                    UpdReturn.UpdValues_Back = New UpdInfo_Back
                    '返却日
                    UpdReturn.UpdValues_Back.Back_Dt = Me.pFrm.dte180PRINELIN010F010.Text
                    '返却者名
                    UpdReturn.UpdValues_Back.PersonOfBack_Nm = Me.pFrm.txt183PRINELIN010F010.Text
                    '返却者部署(選択値)
                    hashStaff = Me.GetStaffInfo(Me.pFrm.cmb182PRINELIN010F010.Text)
                    ' cmb182's Text is used as a staff code. An unknown code gives empty division
                    ' names.
                    UpdReturn.UpdValues_Back.PersonOfBackDiv_Nm = hashStaff("STAFFDIV_NM").ToString
                    UpdReturn.UpdValues_Back.PersonOfBackDiv_Rnm = hashStaff("STAFFDIV_RNM").ToString

                    ' The clerk's staff record is read afresh, replacing the previous hash.
                    hashStaff = Me.GetStaffInfo(Me.pFrm.cmb185PRINELIN010F010.Text)
                    ' The clerk's name is looked up. The returning person's name above is typed
                    ' in.
                    UpdReturn.UpdValues_Back.BackClerk_Nm = hashStaff("STAFF_NM").ToString
                    UpdReturn.UpdValues_Back.BackClerkDiv_Nm = hashStaff("STAFFDIV_NM").ToString
                    UpdReturn.UpdValues_Back.BackClerkDiv_Rnm = hashStaff("STAFFDIV_RNM").ToString

                ' For the update panel, every optional field is read only when its control is
                ' visible.
                Case Enum_GetParmType.Upd

                    '**** 更新 ****
                    UpdReturn.UpdValues_Upd = New UpdInfo_Upd
                    '番号入力
                    If Me.pFrm.txt223PRINELIN010F010.Visible = True Then
                        ' A hidden number box leaves ByorekiNo as Nothing.
                        UpdReturn.UpdValues_Upd.ByorekiNo = Me.pFrm.txt223PRINELIN010F010.Text
                    End If
                    '日付1
                    If Me.pFrm.dte225PRINELIN010F010.Visible = True Then
                        UpdReturn.UpdValues_Upd.Date1 = Me.pFrm.dte225PRINELIN010F010.Text
                    End If
                    '日付2
                    If Me.pFrm.dte227PRINELIN010F010.Visible = True Then
                        UpdReturn.UpdValues_Upd.Date2 = Me.pFrm.dte227PRINELIN010F010.Text
                    End If
                    '医師
                    If Me.pFrm.cmb235PRINELIN010F010.Visible = True Then
                        ' cmb235's Text is taken as a staff code. Only the staff name is kept.
                        UpdReturn.UpdValues_Upd.DoctorNm = Me.GetStaffInfo(Me.pFrm.cmb235PRINELIN010F010.Text)("STAFF_NM").ToString
                    End If

                    'コンボ１～２
                    If Me.pFrm.cmb245PRINELIN010F010.Visible = True Then
                        ' The item code comes from the header combo, so a combo code is resolved
                        ' within the currently chosen management item.
                        hashCmb = Me.GetCmbNm(Me.pFrm.cmb204PRINELIN010F010.Text, clsConst.Enum_FreeCmb_Flg.Case1, Me.pFrm.cmb245PRINELIN010F010.Text)
                        ' An unknown or empty combo code gives empty names, because GetCmbNm
                        ' presets its keys.
                        UpdReturn.UpdValues_Upd.Cmb1Nm = hashCmb("CMBCNT_NM").ToString
                        UpdReturn.UpdValues_Upd.Cmb1Rnm = hashCmb("CMBCNT_RNM").ToString
                    End If
                    If Me.pFrm.cmb248PRINELIN010F010.Visible = True Then
                        ' Same as combo 1 but with the Case2 division, so a code used in both
                        ' divisions resolves per division.
                        hashCmb = Me.GetCmbNm(Me.pFrm.cmb204PRINELIN010F010.Text, clsConst.Enum_FreeCmb_Flg.Case2, Me.pFrm.cmb248PRINELIN010F010.Text)
                        UpdReturn.UpdValues_Upd.Cmb2Nm = hashCmb("CMBCNT_NM").ToString
                        UpdReturn.UpdValues_Upd.Cmb2Rnm = hashCmb("CMBCNT_RNM").ToString

                    End If

                    'テキスト
                    If Me.pFrm.txt251PRINELIN010F010.Visible = True Then
                        ' Free text is copied as typed.
                        UpdReturn.UpdValues_Upd.Txt1Nm = Me.pFrm.txt251PRINELIN010F010.Text
                    End If
                    If Me.pFrm.txt253PRINELIN010F010.Visible = True Then
                        UpdReturn.UpdValues_Upd.Txt2Nm = Me.pFrm.txt253PRINELIN010F010.Text
                    End If
                    'チェック
                    UpdReturn.UpdValues_Upd.Chk1Nm = Me.GetDspChkOnOff(Me.pFrm.chk254PRINELIN010F010)
                    ' Each check caption goes through the control overload, which treats a hidden
                    ' box as Off.
                    UpdReturn.UpdValues_Upd.Chk2Nm = Me.GetDspChkOnOff(Me.pFrm.chk255PRINELIN010F010)
                    UpdReturn.UpdValues_Upd.Chk3Nm = Me.GetDspChkOnOff(Me.pFrm.chk256PRINELIN010F010)
                    UpdReturn.UpdValues_Upd.Chk4Nm = Me.GetDspChkOnOff(Me.pFrm.chk257PRINELIN010F010)

                    'テキスト
                    If Me.pFrm.txt259PRINELIN010F010.Visible = True Then
                        ' The third text field has its own visibility rule, like the other two.
                        UpdReturn.UpdValues_Upd.Txt3Nm = Me.pFrm.txt259PRINELIN010F010.Text
                    End If

                    '管理状況
                    hashMngStatus = Me.GetMngStatusNm(Me.pFrm.cmb204PRINELIN010F010.Text, Me.pFrm.cmb229PRINELIN010F010.Text)
                    ' Resolved within the item chosen in cmb204. An empty status code gives empty
                    ' names.
                    UpdReturn.UpdValues_Upd.MngStatus_Nm = hashMngStatus("MNGSTATUS_NM").ToString
                    UpdReturn.UpdValues_Upd.MngStatus_Rnm = hashMngStatus("MNGSTATUS_RNM").ToString

                    '保管場所
                    hashKeepLct = Me.GetKeepLctNm(Me.pFrm.cmb204PRINELIN010F010.Text, Me.pFrm.cmb232PRINELIN010F010.Text)
                    ' Keep location names also depend on cmb204's item code.
                    UpdReturn.UpdValues_Upd.KeepLct_Nm = hashKeepLct("KEEPLCT_NM").ToString
                    UpdReturn.UpdValues_Upd.KeepLct_Rnm = hashKeepLct("KEEPLCT_RNM").ToString

                    '初回入庫日
                    UpdReturn.UpdValues_Upd.FirstReceiving_Dt = Me.pFrm.dte238PRINELIN010F010.Text
                    '最終入庫日
                    UpdReturn.UpdValues_Upd.LastReceiving_Dt = Me.pFrm.dte240PRINELIN010F010.Text

                    '入力者(選択値)
                    hashStaff = Me.GetStaffInfo(Me.pFrm.cmb242PRINELIN010F010.Text)
                    ' The recipient's name and division come from one staff lookup.
                    UpdReturn.UpdValues_Upd.Recipient_Nm = hashStaff("STAFF_NM").ToString
                    UpdReturn.UpdValues_Upd.RecipientDiv_Nm = hashStaff("STAFFDIV_NM").ToString
                    UpdReturn.UpdValues_Upd.RecipientDiv_Rnm = hashStaff("STAFFDIV_RNM").ToString

                ' The receive-single panel, read the same way from its 4xx controls.
                Case Enum_GetParmType.RcvSin
                    '**** 受入(単一) ****
                    UpdReturn.UpdValues_RcvSin = New UpdInfo_RcvSin
                    '番号入力
                    If Me.pFrm.txt423PRINELIN010F010.Visible = True Then
                        ' A hidden number box leaves ByorekiNo as Nothing here too.
                        UpdReturn.UpdValues_RcvSin.ByorekiNo = Me.pFrm.txt423PRINELIN010F010.Text
                    End If
                    '日付1
                    If Me.pFrm.dte425PRINELIN010F010.Visible = True Then
                        UpdReturn.UpdValues_RcvSin.Date1 = Me.pFrm.dte425PRINELIN010F010.Text
                    End If
                    '日付2
                    If Me.pFrm.dte427PRINELIN010F010.Visible = True Then
                        UpdReturn.UpdValues_RcvSin.Date2 = Me.pFrm.dte427PRINELIN010F010.Text
                    End If
                    '医師
                    If Me.pFrm.cmb442PRINELIN010F010.Visible = True Then
                        UpdReturn.UpdValues_RcvSin.DoctorNm = Me.GetStaffInfo(Me.pFrm.cmb442PRINELIN010F010.Text)("STAFF_NM").ToString
                    End If

                    'コンボ１～2
                    If Me.pFrm.cmb435PRINELIN010F010.Visible = True Then
                        ' The receive screen uses cmb403 as its item code instead of cmb204.
                        hashCmb = Me.GetCmbNm(Me.pFrm.cmb403PRINELIN010F010.Text, clsConst.Enum_FreeCmb_Flg.Case1, Me.pFrm.cmb435PRINELIN010F010.Text)       '現在選択コンボ
                        ' Names come from the Case1 division of the item chosen in cmb403.
                        UpdReturn.UpdValues_RcvSin.Cmb1Nm = hashCmb("CMBCNT_NM").ToString
                        UpdReturn.UpdValues_RcvSin.Cmb1Rnm = hashCmb("CMBCNT_RNM").ToString
                    End If

                    If Me.pFrm.cmb449PRINELIN010F010.Visible = True Then
                        hashCmb = Me.GetCmbNm(Me.pFrm.cmb403PRINELIN010F010.Text, clsConst.Enum_FreeCmb_Flg.Case2, Me.pFrm.cmb449PRINELIN010F010.Text)         '現在選択コンボ
                        UpdReturn.UpdValues_RcvSin.Cmb2Nm = hashCmb("CMBCNT_NM").ToString
                        UpdReturn.UpdValues_RcvSin.Cmb2Rnm = hashCmb("CMBCNT_RNM").ToString

                    End If

                    'テキスト
                    If Me.pFrm.txt438PRINELIN010F010.Visible = True Then
                        ' Text fields are copied only when visible.
                        UpdReturn.UpdValues_RcvSin.Txt1Nm = Me.pFrm.txt438PRINELIN010F010.Text
                    End If
                    If Me.pFrm.txt440PRINELIN010F010.Visible = True Then
                        UpdReturn.UpdValues_RcvSin.Txt2Nm = Me.pFrm.txt440PRINELIN010F010.Text
                    End If
                    'チェック
                    UpdReturn.UpdValues_RcvSin.Chk1Nm = Me.GetDspChkOnOff(Me.pFrm.chk444PRINELIN010F010)
                    ' Hidden check boxes give the Off caption, the same as in the update panel.
                    UpdReturn.UpdValues_RcvSin.Chk2Nm = Me.GetDspChkOnOff(Me.pFrm.chk445PRINELIN010F010)
                    UpdReturn.UpdValues_RcvSin.Chk3Nm = Me.GetDspChkOnOff(Me.pFrm.chk446PRINELIN010F010)
                    UpdReturn.UpdValues_RcvSin.Chk4Nm = Me.GetDspChkOnOff(Me.pFrm.chk447PRINELIN010F010)

                    'テキスト３
                    If Me.pFrm.txt459PRINELIN010F010.Visible = True Then
                        ' Copied only when the control is visible.
                        UpdReturn.UpdValues_RcvSin.Txt3Nm = Me.pFrm.txt459PRINELIN010F010.Text
                    End If

                    '管理状況
                    hashMngStatus = Me.GetMngStatusNm(Me.pFrm.cmb403PRINELIN010F010.Text, Me.pFrm.cmb429PRINELIN010F010.Text)
                    ' Status names are resolved within cmb403's item.
                    UpdReturn.UpdValues_RcvSin.MngStatus_Nm = hashMngStatus("MNGSTATUS_NM").ToString
                    UpdReturn.UpdValues_RcvSin.MngStatus_Rnm = hashMngStatus("MNGSTATUS_RNM").ToString

                    '保管場所
                    hashKeepLct = Me.GetKeepLctNm(Me.pFrm.cmb403PRINELIN010F010.Text, Me.pFrm.cmb432PRINELIN010F010.Text)
                    ' Keep location names are resolved within cmb403's item.
                    UpdReturn.UpdValues_RcvSin.KeepLct_Nm = hashKeepLct("KEEPLCT_NM").ToString
                    UpdReturn.UpdValues_RcvSin.KeepLct_Rnm = hashKeepLct("KEEPLCT_RNM").ToString

                    '初回入庫日
                    If Me.pFrm.rdo489PRINELIN010F010.Checked = True Then
                        ' dte452 feeds both receiving dates, so on a first receipt the first and
                        ' last dates are equal.
                        UpdReturn.UpdValues_RcvSin.FirstReceiving_Dt = Me.pFrm.dte452PRINELIN010F010.Text
                    Else
                        ' Set to an empty string rather than Nothing when this is not a first
                        ' receipt.
                        UpdReturn.UpdValues_RcvSin.FirstReceiving_Dt = ""
                    End If
                    '最終入庫日
                    UpdReturn.UpdValues_RcvSin.LastReceiving_Dt = Me.pFrm.dte452PRINELIN010F010.Text

                    '入力者(選択値)
                    hashStaff = Me.GetStaffInfo(Me.pFrm.cmb456PRINELIN010F010.Text)
                    ' The recipient's name and division come from cmb456's staff code.
                    UpdReturn.UpdValues_RcvSin.Recipient_Nm = hashStaff("STAFF_NM").ToString
                    UpdReturn.UpdValues_RcvSin.RecipientDiv_Nm = hashStaff("STAFFDIV_NM").ToString
                    UpdReturn.UpdValues_RcvSin.RecipientDiv_Rnm = hashStaff("STAFFDIV_RNM").ToString
                ' Batch receive reads just two controls.
                Case Enum_GetParmType.RcvMult
                    '**** 受入(一括) ****
                    UpdReturn.UpdValues_RcvMult = New UpdInfo_RcvMult
                    '最終入庫日(入庫日)
                    UpdReturn.UpdValues_RcvMult.Receiving_Dt = Me.pFrm.dte462PRINELIN010F010.Text
                    '入力者(選択値)
                    hashStaff = Nothing
                    ' An unknown staff code gives empty names rather than an error.
                    hashStaff = Me.GetStaffInfo(Me.pFrm.cmb464PRINELIN010F010.Text)
                    UpdReturn.UpdValues_RcvMult.Recipient_Nm = hashStaff("STAFF_NM").ToString
                    UpdReturn.UpdValues_RcvMult.RecipientDiv_Nm = hashStaff("STAFFDIV_NM").ToString
                    UpdReturn.UpdValues_RcvMult.RecipientDiv_Rnm = hashStaff("STAFFDIV_RNM").ToString
            End Select

        Catch ex As Exception
            ' Rethrows unchanged. Fields set before the failure are lost with the discarded
            ' structure.
            Throw

        Finally
            'オブジェクト開放
            cliMngItem = Nothing
            ' Only local references are cleared. Nothing here is disposed.
            cliLendFree = Nothing
            cliMngItemExStatus = Nothing
            hashStaff = Nothing
            hashCmb = Nothing
            hashMngStatus = Nothing
            hashKeepLct = Nothing
        End Try

        ' Returns the structure by value, so the caller gets its own copy.
        Return UpdReturn
    End Function
#End Region

#Region "名称関連取得"

#Region "チェックOn/Off文言取得"
    ''' <summary>
    ''' チェックボックスON/OFF文言
    ''' </summary>
    ''' <param name="pChkCtl"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDspChkOnOff(ByVal pChkCtl As CheckBox) As String
        ' Log entry written before the control is examined.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetDspChkOnOff", "チェックボックス表示用文言を取得 Start")

        ' Any exception is rethrown as is.
        Try
            ' Replaced with a fresh helper, the same as in the other methods.
            cliCom = New XSP.clsCom
            ' Holds the flag code as text for the string overload.
            Dim sOnOff As String
            ' A hidden check box counts as Off even if Checked is True.
            If pChkCtl.Visible = True AndAlso pChkCtl.Checked = True Then
                ' Visible and checked gives the Checked flag code.
                sOnOff = CStr(clsConst.Enum_CheckBox_Flg.Checked)
            Else
                ' Any other state, hidden or unchecked, gives the Non_Checked code.
                sOnOff = CStr(clsConst.Enum_CheckBox_Flg.Non_Checked)
            End If

            ' The string overload turns the code into its caption, so both overloads return the
            ' same text for the same state.
            Return GetDspChkOnOff(sOnOff)

        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' <summary>
    ''' チェックボックスON/OFF文言
    ''' </summary>
    ''' <param name="pChkCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDspChkOnOff(ByVal pChkCd As String) As String
        ' Also logged when called from the control overload, so one check logs twice.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetDspChkOnOff", "チェックボックス表示用文言を取得 Start")

        ' Errors from building the caption table propagate to the caller.
        Try
            ' Fresh helper. This overload does not use it.
            cliCom = New XSP.clsCom
            ' Empty is the result for any code not found in the table.
            Dim sReturn As String = String.Empty
            ' The caption table is loaded once per instance and is not refreshed until Dispose
            ' clears it.
            If htDspOnOff Is Nothing Then
                ' The table is assigned before it is filled, which is why a failure below leaves
                ' it partly built.
                htDspOnOff = New Hashtable
                ' The source DataTable is disposed when the Using block ends. Only the copied
                ' strings stay.
                Using daCheckBox As DataTable = XCM.clsConst.getCheckBox()

                    ' Every row of the check box definition becomes one code-to-caption entry.
                    For Each dr As DataRow In daCheckBox.Rows
                        ' Hashtable.Add throws on a duplicate CHK_CD. A failure here leaves a
                        ' partly filled table that is not rebuilt, because it is no longer
                        ' Nothing.
                        htDspOnOff.Add(dr.Item("CHK_CD").ToString, dr.Item("CHK_NM").ToString)
                    Next dr

                End Using
            End If

            ' An unknown code gives an empty string.
            If Not htDspOnOff Is Nothing AndAlso htDspOnOff.Contains(pChkCd) Then
                ' Keys are compared exactly, so the code text must match CHK_CD exactly.
                sReturn = htDspOnOff.Item(pChkCd).ToString
            End If
            ' Returns the caption, or an empty string.
            Return sReturn


        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "分冊記号文言取得"
    ''' <summary>
    ''' 分冊記号文言取得
    ''' </summary>
    ''' <param name="pPatientNo"></param>
    ''' <param name="pMngItmCd"></param>
    ''' <param name="pSerialNo"></param>
    ''' <param name="pVolumeKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetVolumeMark(ByVal pPatientNo As String, _
                                  ByVal pMngItmCd As String, _
                                  ByVal pSerialNo As String, _
                                  ByVal pVolumeKey As String) As String
        ' Logs on every call, including each printed row in GetPrintData.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetVolumeMark", "分冊キーの記号を取得 Start")

        'オブジェクト宣言
        Dim cliMngItemInfo As XSP.clsLTI_MNGITEMINFO

        ' Stays empty when the record has no volume key and no children.
        Dim GetStr As String = String.Empty
        ' Errors from the child check propagate.
        Try
            ' Fresh helper. It is not used in this method.
            cliCom = New XSP.clsCom
            ' A new reader for each call. It is not disposed here.
            cliMngItemInfo = New XSP.clsLTI_MNGITEMINFO
            '分冊記号の判定
            If String.IsNullOrEmpty(pVolumeKey) Then
                ' pSerialNo must be numeric, or the conversion throws.
                If cliMngItemInfo.chkMngItem_Children(pPatientNo, pMngItmCd, CType(pSerialNo, Integer)) = True Then
                    ' The parent mark comes from the environment settings, and only when the item
                    ' has children.
                    GetStr = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT)
                End If
            Else
                ' Any non-empty volume key gets the child mark without a database check.
                GetStr = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD)
            End If

        Catch ex As Exception
            ' Rethrows unchanged.
            Throw

        Finally
            ' Only the reference is cleared.
            cliMngItemInfo = Nothing
        End Try

        ' Returns the parent mark, the child mark, or an empty string.
        Return GetStr
    End Function
#End Region

#Region "スタッフ関連情報取得"
    ''' <summary>
    ''' スタッフ関連情報(区分コード、区分名称、スタッフ区分略名)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetStaffInfo(ByVal pStaffCd As String) As Hashtable
        ' Logs on every lookup, including once per printed row.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetStaffInfo", "職員関連情報を取得 Start")

        'オブジェクト宣言
        Dim cliStaff As XSP.clsXTM_STAFF
        ' Always returned with all five keys.
        Dim hashReturn As Hashtable

        ' Errors, including those from loading the master, propagate.
        Try
            cliCom = New XSP.clsCom
            Dim rows() As DataRow
            Dim aDataRow As DataRow
            ' New on each call, so callers may keep or change the hash freely.
            hashReturn = New Hashtable
            ' Every key is added up front, so callers can call ToString on any of them. An unknown
            ' or empty code gives empty names, not Nothing.
            With hashReturn
                ' The code is echoed back even when it is not found.
                .Add("STAFF_CD", pStaffCd)
                .Add("STAFFDIV_CD", String.Empty)
                .Add("STAFFDIV_NM", String.Empty)
                .Add("STAFFDIV_RNM", String.Empty)
                .Add("STAFF_NM", String.Empty)
            End With

            ' The staff list is loaded on first use and kept until Dispose. If the load returns
            ' Nothing, it is tried again on the next call.
            If daAllStaff Is Nothing Then
                ' The reader is created only when the cache is empty.
                cliStaff = New XSP.clsXTM_STAFF
                ' The whole staff master is loaded once, and later lookups filter the cached
                ' table.
                daAllStaff = cliStaff.getALL_Staff
            End If

            '検索
            If Not (daAllStaff Is Nothing OrElse String.IsNullOrEmpty(pStaffCd)) Then
                ' The code is compared as quoted text after getDtItmValue prepares it.
                rows = daAllStaff.Select("STAFF_CD" & "=" & "'" & cliCom.getDtItmValue(pStaffCd) & "'")
                'データがある場合
                If rows.Length > 0 Then
                    ' Only the first match is used if codes repeat.
                    aDataRow = rows(0)
                    ' The four keys are overwritten with the master values. A DBNull value becomes
                    ' an empty string.
                    hashReturn("STAFFDIV_CD") = aDataRow("STAFFDIV_CD").ToString
                    hashReturn("STAFFDIV_NM") = aDataRow("STAFFDIV_NM").ToString
                    hashReturn("STAFFDIV_RNM") = aDataRow("STAFFDIV_RNM").ToString
                    hashReturn("STAFF_NM") = aDataRow("STAFF_NM").ToString

                    aDataRow = Nothing
                End If
                ' Only the local array is cleared. The cache stays filled.
                rows = Nothing
            End If

        Catch ex As Exception
            Throw
        Finally
            ' Only the reference is cleared.
            cliStaff = Nothing
        End Try

        ' Returns the hash with the staff values, or with the preset empty values.
        Return hashReturn
    End Function
#End Region

#Region "コンボ名称取得"
    ''' <summary>
    ''' コンボ(区分)に紐付く名称を取得(フリーコンボ１～２)
    ''' </summary>
    ''' <param name="pMngItmCd"></param>
    ''' <param name="pDiv_Cd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCmbNm(ByVal pMngItmCd As String, _
                             ByVal pDiv_Cd As XCM.clsConst.Enum_FreeCmb_Flg, _
                             ByVal pCmbCd As String) As Hashtable
        ' Logs once per combo lookup.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetCmbNm", "コンボ名称を取得 Start")

        'オブジェクト宣言
        Dim cliLendCmb As XSP.clsLTM_LENDCMB

        ' Always set before the lookup, so it is never Nothing on return.
        Dim hashReturn As Hashtable = Nothing
        Try
            cliCom = New XSP.clsCom
            Dim rows() As DataRow
            Dim aDataRow As DataRow

            hashReturn = New Hashtable
            ' The keys are preset in the same way, so a missing combo entry gives empty names.
            With hashReturn
                ' The combo code is echoed, like STAFF_CD in GetStaffInfo.
                .Add("CMB_CD", pCmbCd)
                .Add("CMBCNT_NM", String.Empty)
                .Add("CMBCNT_RNM", String.Empty)
            End With

            If daAllLendCmb Is Nothing Then
                ' Created only for the first load.
                cliLendCmb = New XSP.clsLTM_LENDCMB
                ' The whole combo master is cached on first use.
                daAllLendCmb = cliLendCmb.getAll_LendCmb
            End If

            '検索
            If Not (daAllLendCmb Is Nothing OrElse String.IsNullOrEmpty(pCmbCd)) Then
                ' Only an empty combo code skips the search. An empty item code still searches and
                ' simply matches nothing.
                rows = daAllLendCmb.Select("MNGITEM_CD=" & "'" & cliCom.getDtItmValue(pMngItmCd) & "'" & " AND " _
                                         & "DIV_CD=" & "'" & cliCom.getDtItmValue(CInt(pDiv_Cd).ToString) & "'" & " AND " _
                                         & "CMB_CD=" & "'" & cliCom.getDtItmValue(pCmbCd) & "'")

                'データがある場合
                If rows.Length > 0 Then
                    ' First match only.
                    aDataRow = rows(0)
                    hashReturn("CMBCNT_NM") = aDataRow("CMBCNT_NM").ToString
                    hashReturn("CMBCNT_RNM") = aDataRow("CMBCNT_RNM").ToString

                    aDataRow = Nothing
                End If
                rows = Nothing
            End If


        Catch ex As Exception
            ' Rethrows unchanged.
            Throw
        Finally
            cliLendCmb = Nothing
        End Try

        ' Both name keys are always present.
        Return hashReturn
    End Function
#End Region

#Region "管理状況名称取得"
    ' ********************************************************************************
    ' 機能: 管理状況名称を取得
    '
    ' 引き数: pMngItmCd 管理項目コード、pStatusCd 管理状況コード
    ' 返り値: Hashtable 管理状況コード、名称、略名
    ' *********************************************************************************
    ''' <summary>
    ''' 管理状況名称を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMngStatusNm(ByVal pMngItmCd As String, ByVal pStatusCd As String) As Hashtable
        ' Logs once per status lookup.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetMngStatusNm", "管理状況を取得 Start")

        'オブジェクト宣言
        Dim cliLendCmb As XSP.clsLTM_MNGITEMMNGSTATUS

        ' Assigned before the lookup, and returned with all three keys.
        Dim hashReturn As Hashtable
        Try
            cliCom = New XSP.clsCom
            Dim rows() As DataRow
            Dim aDataRow As DataRow

            hashReturn = New Hashtable
            ' The keys are preset, so callers can read both names without a Nothing check.
            With hashReturn
                ' The status code is echoed back under MNGSTATUS_CD.
                .Add("MNGSTATUS_CD", pStatusCd)
                .Add("MNGSTATUS_NM", String.Empty)
                .Add("MNGSTATUS_RNM", String.Empty)
            End With

            If daAllMngStatus Is Nothing Then
                ' Created only when the cache is empty.
                cliLendCmb = New XSP.clsLTM_MNGITEMMNGSTATUS
                ' The full status list for all items is cached, and later calls filter it by item
                ' code.
                daAllMngStatus = cliLendCmb.getMngItemMngStatusAllList
            End If

            '検索
            If Not (daAllMngStatus Is Nothing OrElse String.IsNullOrEmpty(pStatusCd)) Then
                ' Both item code and status code must match. An empty item code simply finds
                ' nothing.
                rows = daAllMngStatus.Select("MNGITEM_CD=" & "'" & cliCom.getDtItmValue(pMngItmCd) & "'" & " AND " _
                                            & "MNGSTATUS_CD=" & "'" & cliCom.getDtItmValue(pStatusCd) & "'")
                'データがある場合
                If rows.Length > 0 Then
                    aDataRow = rows(0)
                    ' A DBNull name becomes an empty string.
                    hashReturn("MNGSTATUS_NM") = aDataRow("MNGSTATUS_NM").ToString
                    hashReturn("MNGSTATUS_RNM") = aDataRow("MNGSTATUS_RNM").ToString

                    aDataRow = Nothing
                End If
                rows = Nothing
            End If

        Catch ex As Exception
            ' Rethrows unchanged.
            Throw
        Finally
            cliLendCmb = Nothing
        End Try

        ' Returns the preset or the found names.
        Return hashReturn
    End Function
#End Region

#Region "保管場所名称取得"
    ''' <summary>
    ''' 保管場所名称取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKeepLctNm(ByVal pMngItmCd As String, ByVal pKeepLctCd As String) As Hashtable
        ' Logs once per keep location lookup.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetKeepLctNm", "保管場所を取得 Start")

        'オブジェクト宣言
        Dim cliLendCmb As XSP.clsLTM_MNGITEMKEEPLCT

        ' Assigned before the lookup, and returned with all three keys.
        Dim hashReturn As Hashtable
        Try
            cliCom = New XSP.clsCom
            Dim rows() As DataRow
            Dim aDataRow As DataRow

            hashReturn = New Hashtable
            ' The keys are preset, so callers can read both names without a Nothing check.
            With hashReturn
                .Add("MNGITEM_CD", pKeepLctCd)
                .Add("KEEPLCT_NM", String.Empty)
                .Add("KEEPLCT_RNM", String.Empty)
            End With

            If daAllMngKeepLct Is Nothing Then
                ' Created only for the first load.
                cliLendCmb = New XSP.clsLTM_MNGITEMKEEPLCT
                ' The full keep location list is cached on first use.
                daAllMngKeepLct = cliLendCmb.getMngKeepLctListAll
            End If

            '検索
            If Not (daAllMngKeepLct Is Nothing OrElse String.IsNullOrEmpty(pKeepLctCd)) Then
                ' Both codes must match. The first match wins.
                rows = daAllMngKeepLct.Select("MNGITEM_CD=" & "'" & cliCom.getDtItmValue(pMngItmCd) & "'" & " AND " _
                                                & "KEEPLCT_CD=" & "'" & cliCom.getDtItmValue(pKeepLctCd) & "'")
                'データがある場合
                If rows.Length > 0 Then
                    aDataRow = rows(0)
                    ' A DBNull name becomes an empty string.
                    hashReturn("KEEPLCT_NM") = aDataRow("KEEPLCT_NM").ToString
                    hashReturn("KEEPLCT_RNM") = aDataRow("KEEPLCT_RNM").ToString

                    aDataRow = Nothing
                End If
                rows = Nothing
            End If

        Catch ex As Exception
            ' Rethrows unchanged.
            Throw
        Finally
            cliLendCmb = Nothing
        End Try

        ' Returns the names, or empty strings when nothing was found.
        Return hashReturn

    End Function

#End Region

#Region "所在場所取得"
    ''' <summary>
    ''' 所在場所取得
    ''' </summary>
    ''' <param name="pMngLctCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMngLctInfo(ByVal pMngItmCd As String, ByVal pMngLctCd As String) As Hashtable
        ' Logs once per location lookup, which is once per printed lending row.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetMngLctInfo", "所在場所を取得 Start")

        'オブジェクト宣言
        Dim cliMngLct As XSP.clsLTM_MNGITEMLCT

        ' Assigned before the lookup, with two keys.
        Dim hashReturn As Hashtable
        Try
            cliCom = New XSP.clsCom
            Dim rows() As DataRow
            Dim aDataRow As DataRow

            hashReturn = New Hashtable
            ' The keys are preset, so an unknown location gives an empty short name.
            With hashReturn
                ' The location code is echoed back.
                .Add("LCT_CD", pMngLctCd)
                .Add("LCT_RNM", String.Empty)
            End With

            If daAllMngLct Is Nothing Then
                ' Created only for the first load.
                cliMngLct = New XSP.clsLTM_MNGITEMLCT
                ' The whole location master is cached, across every item.
                daAllMngLct = cliMngLct.getAll_MngLct
            End If

            '検索
            If Not (daAllMngLct Is Nothing OrElse String.IsNullOrEmpty(pMngLctCd)) Then
                ' The first row with this location code is used.
                rows = daAllMngLct.Select("LCT_CD" & "=" & "'" & cliCom.getDtItmValue(pMngLctCd) & "'")
                'データがある場合
                If rows.Length > 0 Then
                    ' The first row with the code, whatever its item.
                    aDataRow = rows(0)
                    ' Only the short name is returned. A DBNull value becomes an empty string.
                    hashReturn("LCT_RNM") = aDataRow("LCT_RNM").ToString

                    aDataRow = Nothing
                End If
                rows = Nothing
            End If

        Catch ex As Exception
            ' Rethrows unchanged.
            Throw
        Finally
            cliMngLct = Nothing
        End Try

        ' Returns the hash with both keys present.
        Return hashReturn
    End Function
#End Region

#Region "部署名取得"
    ''' <summary>
    ''' 部署名取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDpmNm() As String
        ' Called once per GetPrintParm.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetDpmNm", "部署名取得 Start")

        'オブジェクト宣言
        Dim hspNameInfo As XSP.clsXTM_HSPNAME

        ' Stays Nothing unless the setting selects the department name.
        Dim GetStr As String = Nothing
        Try
            '台帳管理用に追加する固定項目である部署名を取得する。
            '取得方法は環境マスタに設定する。
            Dim SetType As String = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ExtendedAddPrintSettingType)
            ' The department name is filled only when the environment setting equals "1". Any
            ' other setting returns Nothing.
            If SetType = CST_DSP_DPM_NM Then
                ' Read fresh on each call. This value is not cached.
                hspNameInfo = New XSP.clsXTM_HSPNAME
                ' The department name from the single hospital name record is used.
                GetStr = hspNameInfo.getHspName_OneRec_DataClass.DPM_NM
            End If

        Catch ex As Exception
            Throw

        Finally
            hspNameInfo = Nothing
        End Try

        ' Returns the department name or Nothing. GetPrintParm stores it as is.
        Return GetStr
    End Function
#End Region

#End Region

#Region "DB関連"

    ' *********************************************************************************
    ' 機能: ワークテーブル削除
    '
    ' 引き数: なし
    ' 返り値: なし
    ' *********************************************************************************
    ''' <summary>
    ''' ワークテーブル(XTW_HEADER_WORK)削除
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DelWorkTbl()
        ' Logs before the database is touched.
        pFrm.log(clsSysMst.logLevel.logDBG, "DelWorkTbl", "ワークテーブル削除 Start")

        ' Errors after the rollback are rethrown to the caller.
        Try
            cliCom = New XSP.clsCom
            ' The database object is released when the Using block ends, after the commit or the
            ' rollback.
            Using cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                ' Every statement below runs on this one connection and transaction.
                With cliDB
                    'トランザクション開始状態
                    Dim tranStartedFlg As Boolean
                    ' An inner Try, so a failure can be rolled back before the exception leaves.
                    Try
                        ' All five deletes run in one transaction, so the work rows for this host
                        ' are removed together or not at all.
                        .ctlTran(XCM.clsDB.Enum_TranCtl.tranStart)

                        'ワークテーブル削除
                        .setSQL("DELETE FROM XTW_HEADER_WORK WHERE HOST_NM = @HOST_NM AND ( PRT_ID = @PRT_ID_1 OR PRT_ID = @PRT_ID_2 OR PRT_ID = @PRT_ID_3 OR PRT_ID = @PRT_ID_4 OR PRT_ID = @PRT_ID_5 ) ")
                        ' Rows are limited to this machine's HOST_NM, so work rows of other hosts
                        ' are kept.
                        .setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                        .setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                        .setParam("@PRT_ID_1", XCM.clsDB.Enum_dbType.STRING)
                        ' The header work rows are matched by the report IDs, not the Excel IDs.
                        .setVal("@PRT_ID_1", PRT_ID_PRINELIN010R010)
                        .setParam("@PRT_ID_2", XCM.clsDB.Enum_dbType.STRING)
                        .setVal("@PRT_ID_2", PRT_ID_PRINELIN010R040)
                        .setParam("@PRT_ID_3", XCM.clsDB.Enum_dbType.STRING)
                        .setVal("@PRT_ID_3", PRT_ID_PRINELIN010R050)
                        .setParam("@PRT_ID_4", XCM.clsDB.Enum_dbType.STRING)
                        .setVal("@PRT_ID_4", PRT_ID_PRINELIN010R060)
                        .setParam("@PRT_ID_5", XCM.clsDB.Enum_dbType.STRING)
                        .setVal("@PRT_ID_5", PRT_ID_PRINELIN010R061)
                        ' Removes the header rows of all five reports at once, whichever report
                        ' was printed.
                        .execNonQuery()

                        'リプリントパターン対応
                        For intCnt As Integer = 0 To DEL_PRT_WORK_SQL.Length - 1
                            'ワークテーブル削除
                            .setSQL(DEL_PRT_WORK_SQL(intCnt).ToString)
                            ' Parameters are declared again for each statement after setSQL.
                            .setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                            .setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                            .execNonQuery()
                        Next

                        'トランザクションCommit
                        .ctlTran(XCM.clsDB.Enum_TranCtl.tranCom)

                    Catch ex As Exception
                        'トランザクション開始ならRollback
                        tranStartedFlg = cliDB.statTran
                        ' Rolls back only when the transaction is still open, so a failure before
                        ' or at tranStart skips the rollback.
                        If tranStartedFlg = True Then
                            cliDB.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack)
                        End If
                        ' The original exception is rethrown after the rollback.
                        Throw
                    End Try
                End With
            End Using
        Catch ex As Exception
            ' Rethrows unchanged.
            Throw
        End Try
    End Sub
#End Region

#Region "Excel出力情報取得　＆　Excel出力処理"

    ''' <summary>
    ''' Excel用印刷設定情報取得
    ''' </summary>
    ''' <param name="pPrtId"></param>
    ''' <param name="pFilePath">【参照渡し】</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrintSettingExcel(ByVal pPrtId As String, _
                                ByRef pFilePath As String) As XSP.datXTM_PRINTSETTING_EXCEL_OneRec
        ' Logs before the setting lookup.
        pFrm.log(clsSysMst.logLevel.logDBG, "GetPrintSettingExcel", "Excel用印刷設定情報の取得 Start")

        'オブジェクト宣言
        Dim cliExcel As XSP.clsExcelFunc
        ' Released in Finally.
        Dim cliPrintSettingEx As XSP.clsXTM_PRINTSETTING_EXCEL

        ' Stays Nothing when no setting is found.
        Dim PrtSettingExInfo As XSP.datXTM_PRINTSETTING_EXCEL_OneRec = Nothing

        Try
            ' Fresh helper. It is not used in this method.
            cliCom = New XSP.clsCom
            ' A new reader on each call.
            cliPrintSettingEx = New XSP.clsXTM_PRINTSETTING_EXCEL
            ' Passed to the setting lookup as a helper object.
            cliExcel = New XSP.clsExcelFunc

            ' The setting is keyed by the form's Name plus the report ID, and pFilePath is passed
            ' on by reference.
            PrtSettingExInfo = cliPrintSettingEx.getChkExcelSettingOneRec(pFrm.Name, pPrtId, pFilePath, cliExcel)
            ' No Excel print setting for this form and report ID gives Nothing, and the caller has
            ' to stop there.
            If PrtSettingExInfo Is Nothing Then
                ' Returns early. The copy count check below is skipped.
                Return Nothing
            End If

            ' A missing, non-numeric, zero or negative copy count becomes 1. OrElse keeps the
            ' comparison from running on a non-numeric value.
            If IsNumeric(PrtSettingExInfo.NUMBERPRINTED) = False OrElse PrtSettingExInfo.NUMBERPRINTED <= 0 Then
                ' For example, a value of 0 or an empty value becomes 1 copy.
                PrtSettingExInfo.NUMBERPRINTED = CST_INT_ONE
            End If

        Catch ex As Exception
            ' Rethrows unchanged.
            Throw

        Finally
            ' Only references are cleared.
            cliPrintSettingEx = Nothing
            cliExcel = Nothing
        End Try

        ' Returns the setting with a copy count of at least 1.
        Return PrtSettingExInfo
    End Function

    ''' <summary>
    ''' Excel出力処理
    ''' </summary>
    ''' <param name="pPrintFlg"></param>
    ''' <param name="pPrtSetting"></param>
    ''' <param name="pFilePath"></param>
    ''' <param name="pArData"></param>
    ''' <param name="pDataColInfo"></param>
    ''' <param name="pPrmShtInfo"></param>
    ''' <param name="pRunMacro"></param>
    ''' <param name="pPutStartCol"></param>
    ''' <param name="pPutStartRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function exePutExcel(ByVal pPrintFlg As Boolean, _
                                ByVal pPrtSetting As XSP.datXTM_PRINTSETTING_EXCEL_OneRec, _
                                ByVal pFilePath As String, _
                                ByVal pArData As ArrayList, _
                                ByVal pDataColInfo() As ExcelDataColInfo, _
                                ByVal pPrmShtInfo() As ExcelPrmInfo, _
                                ByVal pRunMacro As String, _
                                Optional ByVal pPutStartCol As Integer = 1, _
                                Optional ByVal pPutStartRow As Integer = 2) As Boolean
        ' Logs before any table is read.
        pFrm.log(clsSysMst.logLevel.logDBG, "exePutExcel", "Excel出力 Start")

        ' Set but not returned. Success returns True directly.
        Dim blnReturn As Boolean = False

        'オブジェクト宣言
        Dim cliExcel As XSP.clsExcelFunc

        ' All four tables are taken from pArData and disposed in Finally.
        Dim daLendInfoTmp As DataTable = Nothing
        Dim daLendAddInfo As DataTable = Nothing
        Dim daMngInfoTmp As DataTable = Nothing
        Dim daMngAddInfo As DataTable = Nothing
        ' Holds the single macro argument.
        Dim aColName() As String = Nothing

        Dim hsLendColNm As HashSet(Of String)
        Dim hsLendAddColNm As HashSet(Of String)
        Dim hsMngItmColNm As HashSet(Of String)
        Dim hsMngAddColNm As HashSet(Of String)

        ' Per-column formats go to sheet column i + 1. With the default start column 1 that is the
        ' column where entry i's values are written.
        Dim intColIns As Integer = 1
        ' Counts the rows written to aOutDataTbl, and is passed to the macro.
        Dim intRowCnt As Integer

        ' The origin that parameter cell positions are taken from.
        Dim pMemberInfo As New XSP.clsExcel.PosInfo(1, 1)

        ' The last sheet column of the data area.
        Dim intPutCol As Integer
        ' The last zero-based row index of the data.
        Dim intPutRow As Integer
        Dim cliDataRow As DataRow
        ' Holds the style text for one parameter cell.
        Dim strStyleMember As String = Nothing

        ' A row-by-column grid of text, written to the sheet in one call.
        Dim aOutDataTbl(,) As String

        Try
            ' Fresh helper. It is not used below.
            cliCom = New XSP.clsCom
            ' Passed to initExcel to set up the sheet objects.
            cliExcel = New XSP.clsExcelFunc

            ' pArData must be in the order GetPrintData builds it: list rows, their column names,
            ' added list columns, their names, lending rows, their names, added lending columns,
            ' their names.
            daMngInfoTmp = CType(pArData(0), DataTable)
            ' Used to decide whether a MngItem column comes from the query table or the added
            ' table.
            hsMngItmColNm = CType(pArData(1), HashSet(Of String))
            daMngAddInfo = CType(pArData(2), DataTable)
            hsMngAddColNm = CType(pArData(3), HashSet(Of String))
            daLendInfoTmp = CType(pArData(4), DataTable)
            hsLendColNm = CType(pArData(5), HashSet(Of String))
            daLendAddInfo = CType(pArData(6), DataTable)
            hsLendAddColNm = CType(pArData(7), HashSet(Of String))

            ' intPutRow is the last zero-based row index, not a count, and intPutCol is the last
            ' sheet column. With 3 rows, 5 columns, start column 1 and start row 2, the values go
            ' to columns 1 to 5 and rows 2 to 4.
            intPutRow = daMngInfoTmp.Rows.Count - 1
            ' For example, 5 data columns at start column 1 give a last column of 5.
            intPutCol = pDataColInfo.Length - 1 + pPutStartCol

            ' Upper bounds are used, so 3 rows and 5 columns give a 3 by 5 array.
            ReDim aOutDataTbl(intPutRow, pDataColInfo.GetUpperBound(0))
            ' Starts at zero and tracks i.
            intRowCnt = 0
            ' The row count is taken from the list table only. Lending tables with more rows are
            ' not read past it.
            For i As Integer = 0 To daMngInfoTmp.Rows.Count - 1
                ' データカラムのLoop
                For j As Integer = 0 To pDataColInfo.GetUpperBound(0)
                    ' Chooses the table pair for this column.
                    If pDataColInfo(j).SetTblType = Enum_SetTblType.MngItem Then

                        '一覧抽出データに列がある場合と追加項目に列がある場合あり
                        If hsMngItmColNm.Contains(pDataColInfo(j).ColNm_From) Then
                            ' Query columns take priority. A name in both tables is read from the
                            ' query row.
                            cliDataRow = daMngInfoTmp.Rows(i)
                        Else
                            ' Row i of each of the four tables is read together. This only lines
                            ' up while every printed row found a match in both the list query and
                            ' the lending query.
                            cliDataRow = daMngAddInfo.Rows(i)
                        End If
                    Else

                        '貸出抽出データに列がある場合と追加項目に列がある場合あり
                        If hsLendColNm.Contains(pDataColInfo(j).ColNm_From) Then
                            ' The same priority for the lending tables.
                            cliDataRow = daLendInfoTmp.Rows(i)
                        Else
                            ' Any column marked Lend needs the lending tables to have at least as
                            ' many rows as daMngInfoTmp. Otherwise Rows(i) throws.
                            cliDataRow = daLendAddInfo.Rows(i)
                        End If
                    End If

                    ' A column name found in neither table for its SetTblType makes Item throw, so
                    ' each ColNm_From must exist in one of them.
                    If IsDBNull(cliDataRow.Item(pDataColInfo(j).ColNm_From)) Then
                        ' DBNull is written as an empty cell, whatever the format.
                        aOutDataTbl(intRowCnt, j) = String.Empty
                    Else
                        ' Non-null values start as plain text and are refined by format below.
                        aOutDataTbl(intRowCnt, j) = cliDataRow.Item(pDataColInfo(j).ColNm_From).ToString

                        '日付書式の時に変換
                        Select Case pDataColInfo(j).FmtType
                            ' Only this exact format string gets date normalisation. Other date
                            ' formats keep the stored text.
                            Case "yyyy/MM/dd"
                                If String.IsNullOrEmpty(cliDataRow.Item(pDataColInfo(j).ColNm_From).ToString) Then
                                    aOutDataTbl(intRowCnt, j) = String.Empty
                                Else
                                    ' CDate parses the stored text with the current culture. Text
                                    ' that is not a date throws InvalidCastException and stops the
                                    ' whole export.
                                    aOutDataTbl(intRowCnt, j) = CDate(cliDataRow.Item(pDataColInfo(j).ColNm_From).ToString).ToString("yyyy/MM/dd")
                                End If
                            ' Every other format keeps the text, with empty text written as empty.
                            Case Else
                                If String.IsNullOrEmpty(cliDataRow.Item(pDataColInfo(j).ColNm_From).ToString) Then
                                    aOutDataTbl(intRowCnt, j) = String.Empty
                                Else
                                    aOutDataTbl(intRowCnt, j) = cliDataRow.Item(pDataColInfo(j).ColNm_From).ToString
                                End If
                        End Select

                    End If

                Next j

                ' One increment per list row, so at the end this equals the row count.
                intRowCnt += 1
            Next i

            ' Only a message is shown here. Every row stays in aOutDataTbl and is still written to
            ' the data sheet.
            If intRowCnt > 10000 Then
                '印刷件数が10,000件を超えました。%1件以降は印字されません。
                Call Me.pFrm.showMsg("I0023", "10000", "10001", Nothing)
            End If

            'マクロ実行時の引数(パラメータ)
            aColName = New String() {Str(intRowCnt)}

            ' The macro argument is made with Str, which puts a leading space before a positive
            ' number, so 3 rows pass " 3". pPrintFlg is handed to each Excel wrapper.
            Using xlApp As New XSP.clsExcel(pPrintFlg)
                Dim xlRange As New XSP.clsExcel.PosInfo(1, 1)
                ' The books and book wrappers also get pPrintFlg.
                Using xlBooks As New XSP.clsExcelBooks(xlApp, pPrintFlg)
                    ' A new book, whose first sheet is used as the anchor for the copied template
                    ' sheets.
                    Using xlBook As New XSP.clsExcelBook(xlBooks, pPrintFlg)
                        ' Any failure inside marks the Excel objects with setError before they are
                        ' disposed.
                        Try
                            ' Sheets of the new book.
                            Using xlSheets As New XSP.clsExcelSheets(xlBook)
                                ' One sheet wrapper, moved between sheets with SetSheet.
                                Using OFrmSheet As New XSP.clsExcelSheet
                                    'xls操作モジュール初期化
                                    Call cliExcel.initExcel(xlSheets, OFrmSheet)
                                    ' 読込むフォームのシート設定
                                    Call OFrmSheet.SetSheet(xlSheets, 1)

                                    ' 基本Excelオブジェクトの作成
                                    Using xlBookBase As New XSP.clsExcelBook(xlBooks, pFilePath, True)
                                        ' Inner handler for the template copy alone.
                                        Try
                                            ' パラメータシートをコピー
                                            Using xlSheetsBase As New XSP.clsExcelSheets(xlBookBase)
                                                ' The template's sheets are copied after sheet 1 of
                                                ' the new book. The template book is then closed
                                                ' when its Using block ends, so only the copy is
                                                ' edited.
                                                Call xlSheetsBase.CopyAfterSheets(OFrmSheet)
                                            End Using
                                        Catch ex As Exception
                                            ' The template book is marked before the exception
                                            ' leaves its Using block.
                                            xlBookBase.setError()
                                            ' The exception continues to the outer handler, which
                                            ' marks the other Excel objects.
                                            Throw
                                        End Try
                                    End Using

                                    ' Range helper for formats and values.
                                    Using xlRg As New XSP.clsExcelRange
                                        ' Disposed with the range helper.
                                        Using xlRow As New XSP.clsExcelRow
                                            '▼パラシートに出力値設定------------------------------------------------------------------
                                            ' シートを名称指定で設定する
                                            Call OFrmSheet.SetSheet(xlSheets, "パラメータ")

                                            ' One cell is written per entry. An empty array writes
                                            ' nothing.
                                            For i As Integer = 0 To pPrmShtInfo.GetUpperBound(0)
                                                With pPrmShtInfo(i)
                                                    ' 書式A (固定)
                                                    strStyleMember = xlApp.getCellStyle(pMemberInfo, New XSP.clsExcel.PosInfo(.ColIdx, .RowIdx))
                                                    ' The format is applied before the value is written.
                                                    Call xlRg.SetMultiFormat(OFrmSheet, strStyleMember, .FmtType)
                                                    ' The value goes into the same cell the style text
                                                    ' points at.
                                                    Call xlRg.SetRangeValue(OFrmSheet, strStyleMember, .SetValue)
                                                End With
                                            Next
                                            '▲パラシートに出力値設定------------------------------------------------------------------

                                            '▼データシートに出力値設定 ----------------------------------------------------------------
                                            '値設定のシートを選択する
                                            Call OFrmSheet.SetSheet(xlSheets, "データ")

                                            'PUT可能列分、書式設定
                                            Call Me.SetFormat(xlApp, xlRg, OFrmSheet, pPutStartCol, intPutCol, intPutRow, pPutStartRow, "@")

                                            ' A second pass adds the non-text formats over the
                                            ' text format applied to the whole area.
                                            For i As Integer = 0 To pDataColInfo.GetUpperBound(0)
                                                With pDataColInfo(i)
                                                    ' Text columns were already covered by the format
                                                    ' for the whole area.
                                                    If .FmtType = "@" Then
                                                        'フォーマットがTextの場合は設定不要
                                                        Continue For
                                                    End If

                                                    'フォーマット設定　テキスト以外は、全行にフォーマットを行う
                                                    Call Me.SetFormat(xlApp, xlRg, OFrmSheet, i + intColIns, i + intColIns, intPutRow, pPutStartRow, .FmtType)
                                                End With
                                            Next


                                            'PUT可能列～PUT可能行にデータ出力------------------------------------------------------------
                                            Call xlRg.SetAreaValue(OFrmSheet.Worksheet, pPutStartCol, pPutStartRow, intPutCol, intPutRow + pPutStartRow, aOutDataTbl)
                                            '▲データシートに出力値設定-----------------------------------------------------------------
                                        End Using
                                    End Using

                                    '▼シート整理--------------------------------------------------------------------------------
                                    ' パラメータシートを削除
                                    Call OFrmSheet.SetSheet(xlSheets, 1)
                                    ' This deletes whatever sheet is at index 1 once the template
                                    ' sheets have been copied in after it.
                                    Call OFrmSheet.Delete()

                                    '印刷対象以外の印刷オプションはクリア
                                    Call OFrmSheet.SetSheet(xlSheets, pPrtSetting.SHEET_NM)
                                    ' Makes the sheet named in the print setting the active one,
                                    ' for the macro and for printing.
                                    Call OFrmSheet.SheetSelect()
                                    ' Passing Nothing leaves the sheet without a right footer.
                                    Call OFrmSheet.setRightFooter(Nothing)

                                    ' The macro is called on the selected sheet, with the row
                                    ' count as its one argument.
                                    If Not String.IsNullOrEmpty(pRunMacro) Then
                                        'マクロ実行(マクロは「sheet1」で設定しておく)
                                        Call xlApp.MacroRun(xlBook.getName & CST_EXCLAMATION_MARK & OFrmSheet.getName & CST_DOT & pRunMacro, aColName)
                                    End If


                                    ' In print mode the sheet is printed NUMBERPRINTED times.
                                    ' Otherwise Excel is made visible with the form as owner, and
                                    ' nothing is printed.
                                    If pPrintFlg = True Then
                                        ' 印刷モードの時、EXCEL印刷する
                                        Call OFrmSheet.putPrintOut(pPrtSetting.NUMBERPRINTED)
                                    Else
                                        ' 表示モードの時、EXCELを表示する
                                        Call xlApp.setVisible(True, pFrm)
                                    End If
                                End Using
                            End Using
                        Catch ex As Exception
                            ' All three outer objects are marked before the exception leaves their
                            ' Using blocks.
                            xlApp.setError()
                            xlBooks.setError()
                            xlBook.setError()
                            ' Rethrows unchanged.
                            Throw
                        End Try
                    End Using
                End Using
            End Using

            ' Success always returns True. Any failure leaves by exception, so callers never see
            ' False.
            Return True

        Catch ex As Exception
            ' Rethrows unchanged. The Finally block still disposes the tables.
            Throw

        Finally
            ' Only the reference is cleared.
            cliExcel = Nothing
            ' Drops the output array.
            aOutDataTbl = Nothing
            ' Only the reference is cleared.
            cliDataRow = Nothing

            ' The four tables passed in pArData are disposed here. The caller must not use that
            ' list again after this call.
            If Not daMngInfoTmp Is Nothing Then daMngInfoTmp.Dispose()
            ' Cleared after disposal.
            daMngInfoTmp = Nothing
            If Not daMngAddInfo Is Nothing Then daMngAddInfo.Dispose()
            ' Cleared after disposal.
            daMngAddInfo = Nothing
            If Not daLendInfoTmp Is Nothing Then daLendInfoTmp.Dispose()
            ' Cleared after disposal.
            daLendInfoTmp = Nothing
            If Not daLendAddInfo Is Nothing Then daLendAddInfo.Dispose()
            ' Cleared after disposal.
            daLendAddInfo = Nothing

            ' The name sets are only dereferenced.
            hsMngItmColNm = Nothing
            hsMngAddColNm = Nothing
            hsLendColNm = Nothing
            hsLendAddColNm = Nothing

            ' The macro argument array is released.
            aColName = Nothing
        End Try
    End Function


#Region "EXCELの書式設定"

    ''' <summary>
    ''' The objects are passed ByRef but never reassigned here.
    ''' </summary>
    Private Sub SetFormat(ByRef xlApp As XSP.clsExcel, _
                          ByRef xlRange As XSP.clsExcelRange, _
                          ByRef xlOSheet As XSP.clsExcelSheet, _
                          ByVal From_X As Integer, _
                          ByVal To_X As Integer, _
                          ByVal To_Y As Integer, _
                          ByVal pPutStartRow As Integer, _
                          ByVal strFormat As String)
        ' Logs once per formatted range, so once for the whole area plus once per non-text column.
        pFrm.log(clsSysMst.logLevel.logDBG, "SetFormat", "Excel書式設定 Start")

        ' Holds the style text for one range.
        Dim strStyle As String
        ' Rethrows any Excel error unchanged.
        Try
            ' The range runs from row pPutStartRow to row To_Y + pPutStartRow. With To_Y = 2 and
            ' start row 2, rows 2 to 4 are formatted, which is three rows.
            strStyle = xlApp.getMultiCellStyle(New XSP.clsExcel.PosInfo(1, 1), New XSP.clsExcel.PosInfo(From_X, pPutStartRow), New XSP.clsExcel.PosInfo(To_X, To_Y + pPutStartRow))
            ' Applies strFormat to every cell of the range.
            Call xlRange.SetMultiFormat(xlOSheet, strStyle, strFormat)

        Catch ex As Exception
            ' Rethrows unchanged.
            Throw
        Finally
            ' Only the local is cleared.
            strStyle = Nothing
        End Try
    End Sub
#End Region

#End Region


End Class

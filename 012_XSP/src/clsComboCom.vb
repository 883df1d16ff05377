''' <summary>
''' コンボの一覧（DataSource にする DataTable）をマスタから作ります。列名は各コンボの DisplayMember・ValueMember・DisplayMemberEx です。
''' </summary>
Public Class clsComboCom

#Region "列挙"
    ''' <summary>
    ''' 一覧の種類
    ''' </summary>
    Public Enum Enum_ComboType
        ''' <summary>
        ''' Which list a value yields is decided in getCombo, not by its name. For example, WDAY
        ''' returns departments and TIMEZONE returns wards.
        ''' </summary>
        STAFF = 0                       '職員（STAFF_CD, STAFF_NM）
        Doctor = 1                      '医師（STAFF_CD, STAFF_NM）
        MNGITEM = 2                     '管理物（MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, FIXED_CD1, MNGITEM_COPY_CD）
        ComboType_LendAim = 3           '貸出目的（LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM）
        GENDER = 4                      '性別（GENDER_CD, GENDER_NM）
        AREA_CMB = 5                    '地区（AREA_CD, AREA_NM）
        WDAY = 6                        '診療科（DEPT_CD, DEPT_NM, DEPT_RNM）
        TIMEZONE = 7                    '病棟（WARD_CD, WARD_NM, WARD_RNM）
        TYPE_REG_STATUS = 8             '登録状況（REG_STATUS_CD, REG_STATUS_NM）
        LENDITEM_MNGSTATUS_KS = 9       '貸出物１の管理状況（MNGSTATUS_CD, MNGSTATUS_NM）
        LENDITEM_MNGSTATUS_KT = 10      '貸出物１の保管場所（KEEPLCT_CD, KEEPLCT_NM）
        LENDITEM_MNGSTATUS_KO = 11      '貸出物１の整理状況（ARG_STATUS_CD, ARG_STATUS_NM）
        LENDITEM_MNGSTATUS_CHOU = 12    '貸出物２の管理状況
        LENDITEM_MNGSTATUS_TEIRI = 13   '貸出物２の保管場所
        LENDITEM_MNGSTATUS_SA = 14      '貸出物３の管理状況
        LENDITEM_MNGSTATUS_AE = 15      '貸出物３の保管場所
        LENDITEM_MNGSTATUS_ZA = 16      '貸出物４の管理状況
        LENDITEM_MNGSTATUS_AT = 17      '貸出物４の保管場所
        LENDITEM_MNGSTATUS_TK = 18      '貸出物５の管理状況
        LENDITEM_MNGSTATUS_KN = 19      '貸出物５の保管場所
    End Enum
#End Region

#Region "定数"
    Private Const CST_SQL_STAFF As String = "SELECT STAFF_CD, STAFF_NM FROM XTM_STAFF ORDER BY DSPORDER, STAFF_CD"
    ''' <summary>
    ''' The parameter value is clsXTM_STAFF.CST_STAFFDIV_DOCTOR, which getCombo passes to getTable.
    ''' </summary>
    Private Const CST_SQL_DOCTOR As String = "SELECT STAFF_CD, STAFF_NM FROM XTM_STAFF WHERE STAFFDIV_CD = @STAFFDIV_CD ORDER BY DSPORDER, STAFF_CD"
    Private Const CST_SQL_MNGITEM As String = "SELECT MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, FIXED_CD1, MNGITEM_COPY_CD FROM LTM_MNGITEM ORDER BY DSPORDER, MNGITEM_CD"
    Private Const CST_SQL_LENDAIM As String = "SELECT LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM FROM LTM_LENDAIM ORDER BY DSPORDER, LENDAIM_CD"
    Private Const CST_SQL_GENDER As String = "SELECT GENDER_CD, GENDER_NM FROM XTM_GENDER ORDER BY GENDER_CD"
    Private Const CST_SQL_AREA As String = "SELECT AREA_CD, AREA_NM FROM MTM_AREA ORDER BY AREA_CD"
    Private Const CST_SQL_DEPT As String = "SELECT DEPT_CD, DEPT_NM, DEPT_RNM FROM MTM_DEPT ORDER BY DEPT_CD"
    Private Const CST_SQL_WARD As String = "SELECT WARD_CD, WARD_NM, WARD_RNM FROM MTM_WARD ORDER BY DSPORDER, WARD_CD"
    Private Const CST_SQL_MNGSTATUS As String = "SELECT MNGSTATUS_CD, MNGSTATUS_NM FROM MTM_LENDITEM_MNGSTATUS WHERE LENDITEM_CD = @LENDITEM_CD ORDER BY MNGSTATUS_CD"
    ' {0} は一覧の列名の頭（REG_STATUS など）
    Private Const CST_SQL_COMBO As String = "SELECT ITEM_CD AS {0}_CD, ITEM_NM AS {0}_NM FROM XTM_COMBO WHERE COMBO_ID = @COMBO_ID ORDER BY DSPORDER, ITEM_CD"
#End Region

    ''' <summary>
    ''' 一覧を返します。
    ''' </summary>
    ''' <param name="db">接続</param>
    ''' <param name="type">一覧の種類</param>
    Public Function getCombo(ByVal db As clsDB, ByVal type As Enum_ComboType) As DataTable
        ' Each case returns at once. A value outside the enum reaches the final line.
        Select Case type
            Case Enum_ComboType.STAFF
                Return getTable(db, CST_SQL_STAFF)
            Case Enum_ComboType.Doctor
                ' getTable takes the SQL and, where needed, one parameter name and its value.
                Return getTable(db, CST_SQL_DOCTOR, "@STAFFDIV_CD", clsXTM_STAFF.CST_STAFFDIV_DOCTOR)
            Case Enum_ComboType.MNGITEM
                Return getTable(db, CST_SQL_MNGITEM)
            Case Enum_ComboType.ComboType_LendAim
                Return getTable(db, CST_SQL_LENDAIM)
            Case Enum_ComboType.GENDER
                Return getTable(db, CST_SQL_GENDER)
            Case Enum_ComboType.AREA_CMB
                Return getTable(db, CST_SQL_AREA)
            Case Enum_ComboType.WDAY
                Return getTable(db, CST_SQL_DEPT)
            Case Enum_ComboType.TIMEZONE
                Return getTable(db, CST_SQL_WARD)
            Case Enum_ComboType.TYPE_REG_STATUS
                Return getCodeList(db, "REG_STATUS", "REG_STATUS")
            Case Enum_ComboType.LENDITEM_MNGSTATUS_KS
                ' KS, KT, KO, TE and SA each have a management status and a keep location entry.
                ' The one exception is LENDITEM_MNGSTATUS_KO, which returns the item-independent
                ' ARG_STATUS list.
                Return getMngStatus(db, clsConst.Enum_Lenditem.KS)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_KT
                Return getKeepLct(db, clsConst.Enum_Lenditem.KS)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_KO
                Return getCodeList(db, "ARG_STATUS", "ARG_STATUS")
            Case Enum_ComboType.LENDITEM_MNGSTATUS_CHOU
                Return getMngStatus(db, clsConst.Enum_Lenditem.KT)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_TEIRI
                Return getKeepLct(db, clsConst.Enum_Lenditem.KT)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_SA
                Return getMngStatus(db, clsConst.Enum_Lenditem.KO)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_AE
                Return getKeepLct(db, clsConst.Enum_Lenditem.KO)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_ZA
                Return getMngStatus(db, clsConst.Enum_Lenditem.TE)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_AT
                Return getKeepLct(db, clsConst.Enum_Lenditem.TE)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_TK
                Return getMngStatus(db, clsConst.Enum_Lenditem.SA)
            Case Enum_ComboType.LENDITEM_MNGSTATUS_KN
                Return getKeepLct(db, clsConst.Enum_Lenditem.SA)
        End Select
        ' An unknown type returns a table with no columns and no rows, so a bound combo shows an
        ' empty list.
        Return New DataTable
    End Function

    ''' <summary>
    ''' 貸出物の管理状況（MTM_LENDITEM_MNGSTATUS）
    ''' </summary>
    Private Function getMngStatus(ByVal db As clsDB, ByVal item As clsConst.Enum_Lenditem) As DataTable
        ' CStr(CInt(item)) sends the enum's number as text. For example, an item whose value is 2
        ' is sent as "2".
        Return getTable(db, CST_SQL_MNGSTATUS, "@LENDITEM_CD", CStr(CInt(item)))
    End Function

    ''' <summary>
    ''' 貸出物の保管場所（XTM_COMBO の KEEPLCT_貸出物コード）
    ''' </summary>
    Private Function getKeepLct(ByVal db As clsDB, ByVal item As clsConst.Enum_Lenditem) As DataTable
        ' The combo ID is "KEEPLCT_" followed by the item number, for example KEEPLCT_2. Every
        ' keep-location list shares the column names KEEPLCT_CD and KEEPLCT_NM.
        Return getCodeList(db, "KEEPLCT_" & CStr(CInt(item)), "KEEPLCT")
    End Function

    ''' <summary>
    ''' XTM_COMBO の一覧（列は 頭_CD, 頭_NM）
    ''' </summary>
    Private Function getCodeList(ByVal db As clsDB, ByVal comboId As String, ByVal prefix As String) As DataTable
        ' The prefix goes into the SQL text and the combo ID goes in as a parameter, so the same
        ' SQL template serves every code list.
        Return getTable(db, String.Format(CST_SQL_COMBO, prefix), "@COMBO_ID", comboId)
    End Function

End Class

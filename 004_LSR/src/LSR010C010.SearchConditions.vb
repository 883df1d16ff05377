' Declares, as data, the filter conditions of a form with three tabs, then sets up the tabs. Each
' protected array holds one entry per condition: a chk-prefixed control name, the column it
' targets (a BI, MII or LI alias, or SDB and SDK for staff divisions; several columns are joined
' by tab characters), a condition kind from clsLSR000CFnc, and the input controls whose values
' fill named database parameters of a given type. Range kinds pair cFrom and cTo controls, and
' pattern kinds pair cLike text with a cMatch integer. The constructor fills the tab codes and
' titles and builds the form.
Partial Public Class LSR010C010
    Inherits LSR000C010

    ''' <summary>
    ''' Declared with an upper bound of 2, so it holds three Boolean flags at indexes 0 to 2, each
    ''' False until assigned.
    ''' </summary>
    Private _Condition(2) As Boolean

    ''' <summary>
    ''' 患者基本エリアの検索項目
    ''' </summary>
    ''' <remarks>汎用クラス:clsLSR000CFnc
    ''' に記載された定数名で宣言する<remarks>
    Protected CONTROLS_BI() As clsLSR000CInp =
         {
          New clsLSR000CInp("chk002LSR010C010", "BI.PATIENT_NO", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("msk003LSR010C010", ENUM_CTYPE.cFrom, "@PATIENT_NO_FROM", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("msk005LSR010C010", ENUM_CTYPE.cTo, "@PATIENT_NO_TO", XCM.clsDB.Enum_dbType.STRING)}),
          New clsLSR000CInp("chk006LSR010C010", "BI.PATIENT_KNM" & vbTab & "BI.PREVIOUS1_KNM" & vbTab & "BI.PREVIOUS2_KNM", clsLSR000CFnc.CST_FNC_PATIENT_SPE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt007LSR010C010", ENUM_CTYPE.cLike, "@PATIENT_KNM", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik008LSR010C010", ENUM_CTYPE.cMatch, "@RDO_PATIENT_KNM", XCM.clsDB.Enum_dbType.INTEGER)}),
          New clsLSR000CInp("chk013LSR010C010", "BI.PATIENT_NM" & vbTab & "BI.PREVIOUS1_NM" & vbTab & "BI.PREVIOUS2_NM", clsLSR000CFnc.CST_FNC_PATIENT_SPE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt014LSR010C010", ENUM_CTYPE.cLike, "@PATIENT_NM", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik015LSR010C010", ENUM_CTYPE.cMatch, "@RDO_PATIENT_NM", XCM.clsDB.Enum_dbType.INTEGER)}),
          New clsLSR000CInp("chk020LSR010C010", "BI.GENDER_CD", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb021LSR010C010", ENUM_CTYPE.cNormal, "@GENDER_CD", XCM.clsDB.Enum_dbType.STRING)}),
          New clsLSR000CInp("chk023LSR010C010", "BI.BIRTH_DT", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte024LSR010C010", ENUM_CTYPE.cFrom, "@BIRTH_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte026LSR010C010", ENUM_CTYPE.cTo, "@BIRTH_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
          New clsLSR000CInp("chk257LSR010C010", "BI.FIRSTHSPVST_DT", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte258LSR010C010", ENUM_CTYPE.cFrom, "@FIRSTHSPVST_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte260LSR010C010", ENUM_CTYPE.cTo, "@FIRSTHSPVST_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
          New clsLSR000CInp("chk027LSR010C010", "BI.LASTHSPVST_DT", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte028LSR010C010", ENUM_CTYPE.cFrom, "@LASTHSPVST_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte030LSR010C010", ENUM_CTYPE.cTo, "@LASTHSPVST_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
          New clsLSR000CInp("chk031LSR010C010", "BI.LASTLEFTHSP_DT", clsLSR000CFnc.CST_FNC_RANGE,
         New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte032LSR010C010", ENUM_CTYPE.cFrom, "@LASTLEFTHSP_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte034LSR010C010", ENUM_CTYPE.cTo, "@LASTLEFTHSP_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
          New clsLSR000CInp("chk042LSR010C010", "BI.REMARKS", clsLSR000CFnc.CST_FNC_LIKE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt043LSR010C010", ENUM_CTYPE.cLike, "@REMARKS_BI", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik044LSR010C010", ENUM_CTYPE.cMatch, "@RDO_REMARKS_BI", XCM.clsDB.Enum_dbType.INTEGER)})
         }

    ''' <summary>
    ''' 患者管理情報エリアの検索項目
    ''' </summary>
    ''' <remarks>汎用クラス:clsLSR000CFnc
    ''' に記載された定数名で宣言する<remarks>
    Protected CONTROLS_MI() As clsLSR000CInp =
      {
      New clsLSR000CInp("chk051LSR010C010", "MII.MNGITEM_CD", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb052LSR010C010", ENUM_CTYPE.cNormal, "@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk055LSR010C010", "MII.DIV1_CD", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb056LSR010C010", ENUM_CTYPE.cNormal, "@DIV1_CD", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk059LSR010C010", "MII.DIV1_CD", clsLSR000CFnc.CST_FNC_LIKE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt060LSR010C010", ENUM_CTYPE.cLike, "@DIV1_CD", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik061LSR010C010", ENUM_CTYPE.cMatch, "@RDO_DIV1_CD", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk067LSR010C010", "MII.DIV1_CD", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte068LSR010C010", ENUM_CTYPE.cFrom, "@DIV1_CD_FROM", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("dte070LSR010C010", ENUM_CTYPE.cTo, "@DIV1_CD_TO", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk072LSR010C010", "MII.DIV2_CD", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb073LSR010C010", ENUM_CTYPE.cNormal, "@DIV2_CD", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk076LSR010C010", "MII.DIV2_CD", clsLSR000CFnc.CST_FNC_LIKE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt077LSR010C010", ENUM_CTYPE.cLike, "@DIV2_CD", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik078LSR010C010", ENUM_CTYPE.cMatch, "@RDO_DIV2_CD", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk084LSR010C010", "MII.DIV2_CD", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte085LSR010C010", ENUM_CTYPE.cFrom, "@DIV2_CD_FROM", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("dte087LSR010C010", ENUM_CTYPE.cTo, "@DIV2_CD_TO", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk088LSR010C010", "MII.MNGSTATUS_CD", clsLSR000CFnc.CST_FNC_NOT_EQ,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb089LSR010C010", ENUM_CTYPE.cNone, "@MNGSTATUS_CD", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("cmb091LSR010C010", ENUM_CTYPE.cSelect, "@MNGSTATUS_CD", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk092LSR010C010", "MII.KEEPLCT_CD", clsLSR000CFnc.CST_FNC_NOT_EQ,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb093LSR010C010", ENUM_CTYPE.cNone, "@KEEPLCT_CD", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("cmb095LSR010C010", ENUM_CTYPE.cSelect, "@KEEPLCT_CD", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk096LSR010C010", "MII.DATE1", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte097LSR010C010", ENUM_CTYPE.cFrom, "@DATE1_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte099LSR010C010", ENUM_CTYPE.cTo, "@DATE1_TO", XCM.clsDB.Enum_dbType.DATE)}),
        New clsLSR000CInp("chk100LSR010C010", "MII.DATE2", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte101LSR010C010", ENUM_CTYPE.cFrom, "@DATE2_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte103LSR010C010", ENUM_CTYPE.cTo, "@DATE2_TO", XCM.clsDB.Enum_dbType.DATE)}),
        New clsLSR000CInp("chk104LSR010C010", "MII.MNGITEMTEXT1", clsLSR000CFnc.CST_FNC_LIKE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt105LSR010C010", ENUM_CTYPE.cLike, "@MNGITEMTEXT1", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik106LSR010C010", ENUM_CTYPE.cMatch, "@RDO_MNGITEMTEXT1", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk111LSR010C010", "MII.MNGITEMTEXT2", clsLSR000CFnc.CST_FNC_LIKE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt112LSR010C010", ENUM_CTYPE.cLike, "@MNGITEMTEXT2", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik113LSR010C010", ENUM_CTYPE.cMatch, "@RDO_MNGITEMTEXT2", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk118LSR010C010", "MII.MNGITEMCMB1", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb119LSR010C010", ENUM_CTYPE.cNormal, "@MNGITEMCMB1", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk121LSR010C010", "MII.MNGITEMCMB2", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb122LSR010C010", ENUM_CTYPE.cNormal, "@MNGITEMCMB2", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk124LSR010C010", "MII.MNGITEMCHK1", clsLSR000CFnc.CST_FNC_YESNO,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb125LSR010C010", ENUM_CTYPE.cCheck, "@MNGITEMCHK1", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk126LSR010C010", "MII.MNGITEMCHK2", clsLSR000CFnc.CST_FNC_YESNO,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb127LSR010C010", ENUM_CTYPE.cCheck, "@MNGITEMCHK2", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk128LSR010C010", "MII.MNGITEMCHK3", clsLSR000CFnc.CST_FNC_YESNO,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb129LSR010C010", ENUM_CTYPE.cCheck, "@MNGITEMCHK3", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk130LSR010C010", "MII.MNGITEMCHK4", clsLSR000CFnc.CST_FNC_YESNO,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb131LSR010C010", ENUM_CTYPE.cCheck, "@MNGITEMCHK4", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk132LSR010C010", "MII.BYOREKI_NO", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt133LSR010C010", ENUM_CTYPE.cFrom, "@BYOREKI_NO_FROM", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("txt135LSR010C010", ENUM_CTYPE.cTo, "@BYOREKI_NO_TO", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk136LSR010C010", "MII.DOCTOR_CD", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb138LSR010C010", ENUM_CTYPE.cNormal, "@DOCTOR_CD", XCM.clsDB.Enum_dbType.STRING)}),
        New clsLSR000CInp("chk140LSR010C010", "MII.REMARKS", clsLSR000CFnc.CST_FNC_LIKE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt141LSR010C010", ENUM_CTYPE.cLike, "@REMARKS_MII", XCM.clsDB.Enum_dbType.STRING),
                                                New clsLSR000CInp.clsLinkControls("lik142LSR010C010", ENUM_CTYPE.cMatch, "@RDO_REMARKS_MII", XCM.clsDB.Enum_dbType.INTEGER)}),
        New clsLSR000CInp("chk147LSR010C010", "MII.FIRSTRECEIVING_DT", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte148LSR010C010", ENUM_CTYPE.cFrom, "@FIRSTRECEIVING_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte150LSR010C010", ENUM_CTYPE.cTo, "@FIRSTRECEIVING_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
        New clsLSR000CInp("chk151LSR010C010", "MII.LASTRECEIVING_DT", clsLSR000CFnc.CST_FNC_RANGE,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte152LSR010C010", ENUM_CTYPE.cFrom, "@LASTRECEIVING_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                                New clsLSR000CInp.clsLinkControls("dte154LSR010C010", ENUM_CTYPE.cTo, "@LASTRECEIVING_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
        New clsLSR000CInp("chk155LSR010C010", "MII.RECIPIENT_CD", clsLSR000CFnc.CST_FNC_NORMAL,
          New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb157LSR010C010", ENUM_CTYPE.cNormal, "@RECIPIENT_CD", XCM.clsDB.Enum_dbType.STRING)})
      }

    ''' <summary>
    '''貸出情報エリアの検索項目
    ''' </summary>
    ''' <remarks>汎用クラス:clsLSR000CFnc
    ''' に記載された定数名で宣言する<remarks>
    Protected CONTROLS_LI() As clsLSR000CInp =
    {
    New clsLSR000CInp("chk160LSR010C010", "LI.SLIP_CD", clsLSR000CFnc.CST_FNC_RANGE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("msk161LSR010C010", ENUM_CTYPE.cFrom, "@SLIP_CD_FROM", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("msk163LSR010C010", ENUM_CTYPE.cTo, "@SLIP_CD_TO", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk164LSR010C010", "LI.LENDAIM_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb165LSR010C010", ENUM_CTYPE.cNormal, "@LENDAIM_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk167LSR010C010", "LI.LCT_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb168LSR010C010", ENUM_CTYPE.cNormal, "@LCT_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk265LSR010C010", "LI.LCT_NM", clsLSR000CFnc.CST_FNC_LIKE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt266LSR010C010", ENUM_CTYPE.cLike, "@LCT_NM", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("lik267LSR010C010", ENUM_CTYPE.cMatch, "@LCT_NM", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk170LSR010C010", "LI.ISSUE_DT", clsLSR000CFnc.CST_FNC_RANGE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte171LSR010C010", ENUM_CTYPE.cFrom, "@ISSUE_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                          New clsLSR000CInp.clsLinkControls("dte173LSR010C010", ENUM_CTYPE.cTo, "@ISSUE_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
    New clsLSR000CInp("chk174LSR010C010", "LI.EXPECTBACK_DT", clsLSR000CFnc.CST_FNC_RANGE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte175LSR010C010", ENUM_CTYPE.cFrom, "@EXPECTBACK_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                          New clsLSR000CInp.clsLinkControls("dte177LSR010C010", ENUM_CTYPE.cTo, "@EXPECTBACK_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
    New clsLSR000CInp("chk178LSR010C010", "LI.URGEDBACK_DT", clsLSR000CFnc.CST_FNC_RANGE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte179LSR010C010", ENUM_CTYPE.cFrom, "@URGEDBACK_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                          New clsLSR000CInp.clsLinkControls("dte181LSR010C010", ENUM_CTYPE.cTo, "@URGEDBACK_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
    New clsLSR000CInp("chk182LSR010C010", "LI.LENDCLERK_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb184LSR010C010", ENUM_CTYPE.cNormal, "@LENDCLERK_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk186LSR010C010", "SDB.STAFFDIV_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb187LSR010C010", ENUM_CTYPE.cNormal, "@BORROWER_DIV_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk189LSR010C010", "LI.BORROWER_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb191LSR010C010", ENUM_CTYPE.cNormal, "@BORROWER_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk193LSR010C010", "LI.BORROWER_NM", clsLSR000CFnc.CST_FNC_LIKE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt194LSR010C010", ENUM_CTYPE.cLike, "@BORROWER_NM", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("lik195LSR010C010", ENUM_CTYPE.cMatch, "@RDO_BORROWER_NM", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk200LSR010C010", "SDK.STAFFDIV_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb201LSR010C010", ENUM_CTYPE.cNormal, "@TAKER_DIV_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk203LSR010C010", "LI.TAKER_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb205LSR010C010", ENUM_CTYPE.cNormal, "@TAKER_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk207LSR010C010", "LI.TAKER_NM", clsLSR000CFnc.CST_FNC_LIKE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt208LSR010C010", ENUM_CTYPE.cLike, "@TAKER_NM", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("lik209LSR010C010", ENUM_CTYPE.cMatch, "@RDO_TAKER_NM", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk214LSR010C010", "LI.BACK_DT", clsLSR000CFnc.CST_FNC_RANGE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("dte215LSR010C010", ENUM_CTYPE.cFrom, "@BACK_DT_FROM", XCM.clsDB.Enum_dbType.DATE),
                                          New clsLSR000CInp.clsLinkControls("dte217LSR010C010", ENUM_CTYPE.cTo, "@BACK_DT_TO", XCM.clsDB.Enum_dbType.DATE)}),
    New clsLSR000CInp("chk218LSR010C010", "LI.PERSONOFBACK_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb220LSR010C010", ENUM_CTYPE.cNormal, "@PERSONOFBACK_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk258LSR010C010", "LI.PERSONOFBACK_NM", clsLSR000CFnc.CST_FNC_LIKE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt259LSR010C010", ENUM_CTYPE.cLike, "@PERSONOFBACK_NM", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("lik260LSR010C010", ENUM_CTYPE.cMatch, "@PERSONOFBACK_NM", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk222LSR010C010", "LI.BACKCLERK_CD", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb224LSR010C010", ENUM_CTYPE.cNormal, "@BACKCLERK_CD", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk226LSR010C010", "LI.REMARKS", clsLSR000CFnc.CST_FNC_LIKE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt227LSR010C010", ENUM_CTYPE.cLike, "@REMARKS_LI", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("lik228LSR010C010", ENUM_CTYPE.cMatch, "@RDO_REMARKS_LI", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk233LSR010C010", "LI.LENDTEXT1", clsLSR000CFnc.CST_FNC_LIKE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt234LSR010C010", ENUM_CTYPE.cLike, "@LENDTEXT1", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("lik235LSR010C010", ENUM_CTYPE.cMatch, "@RDO_LENDTEXT1", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk240LSR010C010", "LI.LENDTEXT2", clsLSR000CFnc.CST_FNC_LIKE,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("txt241LSR010C010", ENUM_CTYPE.cLike, "@LENDTEXT2", XCM.clsDB.Enum_dbType.STRING),
                                          New clsLSR000CInp.clsLinkControls("lik242LSR010C010", ENUM_CTYPE.cMatch, "@RDO_LENDTEXT2", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk247LSR010C010", "LI.LENDCMB1", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb248LSR010C010", ENUM_CTYPE.cNormal, "@LENDCMB1", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk250LSR010C010", "LI.LENDCMB2", clsLSR000CFnc.CST_FNC_NORMAL,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb251LSR010C010", ENUM_CTYPE.cNormal, "@LENDCMB2", XCM.clsDB.Enum_dbType.STRING)}),
    New clsLSR000CInp("chk253LSR010C010", "LI.LENDCHK1", clsLSR000CFnc.CST_FNC_YESNO,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb254LSR010C010", ENUM_CTYPE.cCheck, "@LENDCHK1", XCM.clsDB.Enum_dbType.INTEGER)}),
    New clsLSR000CInp("chk255LSR010C010", "LI.LENDCHK2", clsLSR000CFnc.CST_FNC_YESNO,
    New clsLSR000CInp.clsLinkControls() {New clsLSR000CInp.clsLinkControls("cmb256LSR010C010", ENUM_CTYPE.cCheck, "@LENDCHK2", XCM.clsDB.Enum_dbType.INTEGER)})
    }

    ''' <summary>
    ''' No explicit base call is made, so MyBase.New runs first, then the instance field
    ''' initializers build the BI, MII and LI arrays, and only then does this body run. Code reached
    ''' from the LSR000C010 constructor therefore still sees those three arrays as Nothing. The
    ''' arrays store control names as strings rather than control references, which is why they can
    ''' be built before InitializeComponent creates any control.
    ''' </summary>
    Public Sub New()
        ' Three table codes, one per tab, kept in the same order as the titles on the next line.
        ' For example, position 0 pairs code 1 with the first title, and position 2 pairs code 3
        ' with the last. The order also follows the declaration order of the BI, MII and LI
        ' arrays, so adding or reordering a tab means changing both lists in step.
        Me.C_TABLE_CD = New System.Int32() {1, 2, 3}
        ' The titles read "basic", "managed items" and "lending". Keep this list at the same
        ' length and order as C_TABLE_CD so that each code still lines up with its title.
        Me.C_TAB_TITLE = New String() {"基本", "管理物", "貸出"}
        ' This runs after the codes and titles are set, so anything it does can already read them.
        ' The control names listed in the three arrays, such as chk002LSR010C010 or
        ' msk003LSR010C010, refer to controls by text only, so renaming a control also means
        ' editing its string in the arrays.
        Me.InitializeComponent()

    End Sub

End Class

Partial Class BCP010F020
    Inherits BCP.BCP000F010

    Public Sub New(ByVal pUnit As XCM.clsConst.Enum_LendUnit)
        MyBase.New()

        '本体の値を格納
        fret = XCM.frmBase.Enum_FormReturn.ERROR

        '<<TAB事の初期化 情報タブ>>
        TABCONTROLS_001 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk004BCP010F020", Enum_Tbl_CD.XTI_BASICINFO, "XTI_BASICINFO.PATIENT_NO", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("msk005BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("msk007BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk008BCP010F020", Enum_Tbl_CD.XTI_BASICINFO, "XTI_BASICINFO.PATIENT_KNM", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_LIKE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("txt009BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("lik010BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_LIKE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk011BCP010F020", Enum_Tbl_CD.XTI_BASICINFO, "XTI_BASICINFO.GENDER_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb012BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                })
        }

        '<<TAB事の初期化 入院履歴タブ>>
        TABCONTROLS_002 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk015BCP010F020", Enum_Tbl_CD.MTI_HSP, "MTI_HSP.HSP_HISTORY_NO", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("num016BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.INTEGER),
                    New XSP.datSearchInput.clsLinkControls("num018BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.INTEGER)
                }),
            New XSP.datSearchInput("chk019BCP010F020", Enum_Tbl_CD.MTI_HSP, "MTI_HSP.BYOREKI_NO", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("msk020BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("msk022BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk023BCP010F020", Enum_Tbl_CD.MTI_HSP, "MTI_HSP.HSP_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte024BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte026BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk027BCP010F020", Enum_Tbl_CD.MTI_HSP, "MTI_HSP.OUT_HSP_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte028BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte030BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk031BCP010F020", Enum_Tbl_CD.MTI_HSP, "MTI_HSP.DEPT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb032BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk034BCP010F020", Enum_Tbl_CD.MTI_HSP, "MTI_HSP.WARD_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb035BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk037BCP010F020", Enum_Tbl_CD.MTI_HSP, "MTI_HSP.DOCTOR_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb039BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                })
        }

        '<<TAB事の初期化 入院中タブ>>
        TABCONTROLS_003 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk042BCP010F020", Enum_Tbl_CD.MTI_CH, "MTI_CH.BYOREKI_NO", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("msk043BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("msk045BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk046BCP010F020", Enum_Tbl_CD.MTI_CH, "MTI_CH.START_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte047BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte049BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk050BCP010F020", Enum_Tbl_CD.MTI_CH, "MTI_CH.END_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte051BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte053BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk054BCP010F020", Enum_Tbl_CD.MTI_CH, "MTI_CH.DEPT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb055BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk057BCP010F020", Enum_Tbl_CD.MTI_CH, "MTI_CH.WARD_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb058BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk060BCP010F020", Enum_Tbl_CD.MTI_CH, "MTI_CH.DOCTOR_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb062BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                })
        }

        '<<TAB事の初期化 事前タブ>>
        TABCONTROLS_004 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk065BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.RECORD_RECEIPT_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte066BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte068BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk069BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.RECORD_MNGSTATUS_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb070BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb072BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk073BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.RECORD_KEEPLCT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb074BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb076BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk077BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.RECORD_ARG_STATUS_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb078BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb080BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk081BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.RECORD_RECIPIENT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb083BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                })
        }

        '<<TAB事の初期化 事後タブ>>
        TABCONTROLS_005 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk086BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.SUMMARY_RECEIPT_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte087BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte089BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk090BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.SUMMARY_MNGSTATUS_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb091BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb093BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk094BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.SUMMARY_KEEPLCT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb095BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb097BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk098BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.SUMMARY_MAKER_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb100BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk102BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.SUMMARY_APPROVAL_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte103BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte105BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                })
        }

        '<<TAB事の初期化 その他1タブ>>
        TABCONTROLS_006 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk107BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER1_RECEIPT_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte108BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte110BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk111BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER1_MNGSTATUS_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb112BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb114BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk115BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER1_KEEPLCT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb116BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb118BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                })
        }

        '<<TAB事の初期化 その他2タブ>>
        TABCONTROLS_007 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk120BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER2_RECEIPT_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte121BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte123BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk124BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER2_MNGSTATUS_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb125BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb127BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk128BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER2_KEEPLCT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb129BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb131BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                })
        }

        '<<TAB事の初期化 その他3タブ>>
        TABCONTROLS_008 = New XSP.datSearchInput() {
            New XSP.datSearchInput("chk133BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER3_RECEIPT_DT", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("dte134BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.DATE),
                    New XSP.datSearchInput.clsLinkControls("dte136BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.DATE)
                }),
            New XSP.datSearchInput("chk137BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER3_MNGSTATUS_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb138BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb140BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                }),
            New XSP.datSearchInput("chk141BCP010F020", Enum_Tbl_CD.MTI_LENDITM, "MTI_LENDITM.OTHER3_KEEPLCT_CD", XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New XSP.datSearchInput.clsLinkControls() {
                    New XSP.datSearchInput.clsLinkControls("cmb142BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                    New XSP.datSearchInput.clsLinkControls("cmb144BCP010F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_NOTUSE, XCM.clsDB.Enum_dbType.STRING)
                })
        }

        '作成時点での表示単位として初期値をセットする
        Me.InitializeComponent()

        Me.pValueUnit = pUnit

    End Sub

End Class

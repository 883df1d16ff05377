' Fills the loan-inquiry search panel with its choices when it loads, and releases that state when
' it is disposed. Load creates one client per master table and reads each list into a DataTable
' field. It binds those tables, plus a few small fixed tables built here, to the combo boxes, then
' hides optional loan-item controls that have no title. Disposed clears the same fields that Load
' fills. The other handlers respond to tab changes and check-box changes: tab changes move focus,
' and check-box changes call setTitle with the identifier of the tab that owns the box.
Imports XSP
Imports XCM.clsSysMst
Imports XSP.clsXTM_GENDER
Imports XSP.clsLTM_MNGITEM
Imports XSP.clsXTM_STAFF
Imports XSP.clsLTM_LENDAIM
Imports XSP.clsLTM_MNGITEMLCT
Imports XSP.clsLTM_LENDCMB
Imports XSP.clsXTM_STAFFDIV
Imports XSP.clsLTM_DIV1
Imports XSP.clsLTM_DIV2
Imports XSP.clsLTM_MNGITEMMNGSTATUS
Imports XSP.clsLTM_MNGITEMKEEPLCT
Imports XSP.clsLTM_LENDFREEITEM
Imports XSP.clsStaff
Imports XSP.clsCom


Partial Public Class LSR010C010
    Inherits LSR000C010

    '******************************************************************
    ' 機能       ：貸出照会 検索条件部
    '******************************************************************

#Region "定数定義"

#End Region

#Region "変数定義"

#End Region

#Region "Controls"
#End Region

#Region "Form event"

    ''' <summary>
    ''' Order matters here: every client and master table is read before the combos that depend on
    ''' them are bound. The fixed lookup tables are built before their copies are made.
    ''' </summary>
    Private Sub LSR010C010_Load(
                    ByVal sender As Object,
                        ByVal e As System.EventArgs) _
                        Handles MyBase.Load

        ' In the designer the method returns early, so no master data is queried and
        ' TopLevelControl is not cast to XCM.frmBase.
        If Me.DesignMode Then Exit Sub

        ' This log call sits outside the Try, so a failure here is not passed to ErrorProc.
        DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logNML, _
                                            "LSR010C010_Load", _
                                            "フォームロードイベント")

        ' Any exception ends the load at the failing step and goes to ErrorProc. Combos and
        ' visibility settings after that point are left as the designer set them.
        Try
            ' These clients are kept in fields so that Disposed can clear them.
            cliGender = New clsXTM_GENDER()
            cliMngItem = New clsLTM_MNGITEM()
            cliStaff = New clsXTM_STAFF()
            cliLendAim = New clsLTM_LENDAIM()
            cliMngItemLct = New clsLTM_MNGITEMLCT()
            cliLendCmb = New clsLTM_LENDCMB()
            cliStaffDiv = New clsXTM_STAFFDIV()
            cliDiv1 = New clsLTM_DIV1()
            cliDiv2 = New clsLTM_DIV2()
            cliMngStatus = New clsLTM_MNGITEMMNGSTATUS()
            clikeepLct = New clsLTM_MNGITEMKEEPLCT()
            cliLFI = New clsLTM_LENDFREEITEM()
            cliStaffButton = New clsStaff()
            cliCom = New clsCom()

            ' All_Controls is created before AddControlClass runs at the end of the load.
            All_Controls = New ArrayList

            ' The list is stored in a field and also bound directly, so the combo shows the same
            ' rows the field holds.
            pdtGender = cliGender.getGenderList()
            Me.cmb021LSR010C010.DataSource = pdtGender

            Dim strDateStyle As String
            ' The display-format setting is compared with CStr of the enum value, which is its
            ' numeric text.
            strDateStyle = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.DISPLAY_FORMAT_FLG)
            ' When the setting matches the Japanese-era flag, both date fields use that style. Any
            ' other value, including an empty one, falls through to the Western calendar style.
            If strDateStyle = CStr(XCM.clsConst.Enum_LocalDate_Flg.JapaneseEra) Then
                Me.dte024LSR010C010.DateStyle = XCM.BT_Date.Enum_DateStyle.JADate
                Me.dte026LSR010C010.DateStyle = XCM.BT_Date.Enum_DateStyle.JADate
            Else
                Me.dte024LSR010C010.DateStyle = XCM.BT_Date.Enum_DateStyle.SEIREKI
                Me.dte026LSR010C010.DateStyle = XCM.BT_Date.Enum_DateStyle.SEIREKI
            End If

            ' The managed-item list is read here but bound only after the related master tables
            ' below have been read.
            pdtMngItem = cliMngItem.getMngItemList()

            ' Doctors and all staff come from the same client through two separate queries.
            pdtDoctor = cliStaff.getDoctorList()
            Me.cmb138LSR010C010.DataSource = pdtDoctor
            pdtStaff = cliStaff.getALL_Staff()
            Me.cmb157LSR010C010.DataSource = pdtStaff

            ' These four tables are only held in fields here; no combo in this method is bound to
            ' them.
            pdtDiv1 = cliDiv1.getDiv1ListAll()

            pdtDiv2 = cliDiv2.getDiv2ListAll()

            pdtMngStatus = cliMngStatus.getMngItemMngStatusAllList()

            pdtKeepLct = clikeepLct.getMngKeepLctListAll()

            pdtLendCmb = cliLendCmb.getAll_LendCmb()
            '管理物の一覧は、選んだ管理物で絞り込むマスタを読んでから設定する（設定で先頭の管理物が選ばれる）
            Me.cmb052LSR010C010.DataSource = pdtMngItem

            ' A fixed two-row table of comparison operators. Each row's code column holds the
            ' operator and its name column holds the display text.
            pdtCondition1 = New DataTable
            With pdtCondition1
                .Columns.Clear()
                .Columns.Add(C_CONDITION_CD)
                .Columns.Add(C_CONDITION_NM)
                .Rows.Clear()
                ' The "=" row has empty display text, so the default choice shows blank while "<>"
                ' shows its label.
                .Rows.Add("=", "")
                .Rows.Add("<>", "以外")
            End With
            Me.cmb091LSR010C010.DataSource = pdtCondition1
            ' Setting index 0 after binding makes "=" the initial condition rather than leaving
            ' the combo with no selection.
            Me.cmb091LSR010C010.SelectedIndex = 0

            ' Each combo gets its own Copy of the table. Two combos bound to the same DataTable in
            ' one BindingContext share a CurrencyManager, so changing one would move the other.
            pdtCondition2 = pdtCondition1.Copy()
            Me.cmb095LSR010C010.DataSource = pdtCondition2
            Me.cmb095LSR010C010.SelectedIndex = 0

            ' A fixed yes/no table with codes "1" and "0". It is copied into the four management
            ' check combos and later into the two free-item check combos.
            pdtMngCheck1 = New DataTable
            With pdtMngCheck1
                .Columns.Clear()
                .Columns.Add(C_CHECK_CD)
                .Columns.Add(C_CHECK_NM)
                .Rows.Clear()
                ' Because "1" comes first, SelectedIndex 0 makes every yes/no combo start on
                ' "yes".
                .Rows.Add("1", "はい")
                .Rows.Add("0", "いいえ")
            End With
            Me.cmb125LSR010C010.DataSource = pdtMngCheck1
            Me.cmb125LSR010C010.SelectedIndex = 0

            pdtMngCheck2 = pdtMngCheck1.Copy()
            Me.cmb127LSR010C010.DataSource = pdtMngCheck2
            Me.cmb127LSR010C010.SelectedIndex = 0
            pdtMngCheck3 = pdtMngCheck1.Copy()
            Me.cmb129LSR010C010.DataSource = pdtMngCheck3
            Me.cmb129LSR010C010.SelectedIndex = 0
            pdtMngCheck4 = pdtMngCheck1.Copy()
            Me.cmb131LSR010C010.DataSource = pdtMngCheck4
            Me.cmb131LSR010C010.SelectedIndex = 0

            pdtLendAim = cliLendAim.getLendAimList()
            Me.cmb165LSR010C010.DataSource = pdtLendAim

            pdtMngItemLct = cliMngItemLct.getAll_MngLct()
            Me.cmb168LSR010C010.DataSource = pdtMngItemLct

            ' Lend clerk, borrower, returner, return clerk and taker each get an independent copy
            ' of the all-staff table, for the same reason as the condition copies.
            pdtLendClerk = pdtStaff.Copy()
            Me.cmb184LSR010C010.DataSource = pdtLendClerk

            pdtBorrower = pdtStaff.Copy()
            Me.cmb191LSR010C010.DataSource = pdtBorrower

            ' The borrower department table is read once and copied below for the taker department
            ' combo.
            pdtBorrowerDiv = cliStaffDiv.getAllStaffDiv()
            Me.cmb187LSR010C010.DataSource = pdtBorrowerDiv

            pdtPersonOfBack = pdtStaff.Copy()
            Me.cmb220LSR010C010.DataSource = pdtPersonOfBack

            pdtBackClerk = pdtStaff.Copy()
            Me.cmb224LSR010C010.DataSource = pdtBackClerk

            pdtTaker = pdtStaff.Copy()
            Me.cmb205LSR010C010.DataSource = pdtTaker

            ' Copying pdtBorrowerDiv means this must run after the department list has been read.
            pdtTakerDiv = pdtBorrowerDiv.Copy()
            Me.cmb201LSR010C010.DataSource = pdtTakerDiv

            ' Both free-item combo lists use the same first argument and differ only in the number
            ' passed, 3 or 4.
            pdtLendCmb3 = cliLendCmb.getLendCmbList("XX", 3)
            Me.cmb248LSR010C010.DataSource = pdtLendCmb3

            pdtLendCmb4 = cliLendCmb.getLendCmbList("XX", 4)
            Me.cmb251LSR010C010.DataSource = pdtLendCmb4

            ' Copied from pdtMngCheck1, so these combos also start on the "1" row.
            pdtCheck1 = pdtMngCheck1.Copy
            Me.cmb254LSR010C010.DataSource = pdtCheck1
            Me.cmb254LSR010C010.SelectedIndex = 0

            pdtCheck2 = pdtCheck1.Copy
            Me.cmb256LSR010C010.DataSource = pdtCheck2
            Me.cmb256LSR010C010.SelectedIndex = 0

            ' Only the first row of the free-item settings is used. If the table is Nothing or has
            ' no rows, the six check boxes keep their designer text, and the visibility checks
            ' below go by that text.
            pdtLendFreeItem = cliLFI.getLendFreeItem()
            If Not pdtLendFreeItem Is Nothing AndAlso _
                pdtLendFreeItem.Rows.Count > 0 Then
                ' Each title column becomes the caption of its check box, and an empty caption
                ' later hides the box and its inputs.
                Me.chk233LSR010C010.Text = pdtLendFreeItem.Rows(0)("LENDTEXT1TITLE_NM").ToString

                Me.chk240LSR010C010.Text = pdtLendFreeItem.Rows(0)("LENDTEXT2TITLE_NM").ToString

                Me.chk247LSR010C010.Text = pdtLendFreeItem.Rows(0)("LENDCMB1TITLE_NM").ToString

                Me.chk250LSR010C010.Text = pdtLendFreeItem.Rows(0)("LENDCMB2TITLE_NM").ToString

                Me.chk253LSR010C010.Text = pdtLendFreeItem.Rows(0)("LENDCHK1TITLE_NM").ToString

                Me.chk255LSR010C010.Text = pdtLendFreeItem.Rows(0)("LENDCHK2TITLE_NM").ToString

            End If

            ' A free-item group is shown only when its check box has a non-empty caption. For
            ' example, an empty LENDTEXT1TITLE_NM hides chk233, txt234 and lik235 together.
            If String.IsNullOrEmpty(chk233LSR010C010.Text) = True Then
                chk233LSR010C010.Visible = False
                txt234LSR010C010.Visible = False
                lik235LSR010C010.Visible = False
            Else
                chk233LSR010C010.Visible = True
                txt234LSR010C010.Visible = True
                lik235LSR010C010.Visible = True
            End If

            If String.IsNullOrEmpty(chk240LSR010C010.Text) = True Then
                chk240LSR010C010.Visible = False
                txt241LSR010C010.Visible = False
                lik242LSR010C010.Visible = False
            Else
                chk240LSR010C010.Visible = True
                txt241LSR010C010.Visible = True
                lik242LSR010C010.Visible = True
            End If

            If String.IsNullOrEmpty(chk247LSR010C010.Text) = True Then
                chk247LSR010C010.Visible = False
                cmb248LSR010C010.Visible = False
                lbl249LSR010C010.Visible = False
            Else
                chk247LSR010C010.Visible = True
                cmb248LSR010C010.Visible = True
                lbl249LSR010C010.Visible = True
            End If

            If String.IsNullOrEmpty(chk250LSR010C010.Text) = True Then
                chk250LSR010C010.Visible = False
                cmb251LSR010C010.Visible = False
                lbl252LSR010C010.Visible = False
            Else
                chk250LSR010C010.Visible = True
                cmb251LSR010C010.Visible = True
                lbl252LSR010C010.Visible = True
            End If

            ' The two check-type free items have only a check box and a combo to toggle, with no
            ' third label or link control.
            If String.IsNullOrEmpty(chk253LSR010C010.Text) = True Then
                chk253LSR010C010.Visible = False
                cmb254LSR010C010.Visible = False
            Else
                chk253LSR010C010.Visible = True
                cmb254LSR010C010.Visible = True
            End If

            If String.IsNullOrEmpty(chk255LSR010C010.Text) = True Then
                chk255LSR010C010.Visible = False
                cmb256LSR010C010.Visible = False
            Else
                chk255LSR010C010.Visible = True
                cmb256LSR010C010.Visible = True
            End If

            ' Selecting the tab control and then chk002 places the initial focus on the first
            ' check box of the basic-info page.
            Me.tab001LSR000C010.Select()
            Me.chk002LSR010C010.Select()

            ' Called once all the bindings above are set, so each combo has its final list.
            cmb021LSR010C010.setDropDownWidth()
            cmb052LSR010C010.setDropDownWidth()
            cmb056LSR010C010.setDropDownWidth()
            cmb073LSR010C010.setDropDownWidth()
            cmb089LSR010C010.setDropDownWidth()
            cmb091LSR010C010.setDropDownWidth()
            cmb093LSR010C010.setDropDownWidth()
            cmb095LSR010C010.setDropDownWidth()
            cmb119LSR010C010.setDropDownWidth()
            cmb122LSR010C010.setDropDownWidth()
            cmb125LSR010C010.setDropDownWidth()
            cmb127LSR010C010.setDropDownWidth()
            cmb129LSR010C010.setDropDownWidth()
            cmb131LSR010C010.setDropDownWidth()
            cmb138LSR010C010.setDropDownWidth()
            cmb157LSR010C010.setDropDownWidth()
            cmb165LSR010C010.setDropDownWidth()
            cmb168LSR010C010.setDropDownWidth()
            cmb184LSR010C010.setDropDownWidth()
            cmb187LSR010C010.setDropDownWidth()
            cmb191LSR010C010.setDropDownWidth()
            cmb201LSR010C010.setDropDownWidth()
            cmb205LSR010C010.setDropDownWidth()
            cmb220LSR010C010.setDropDownWidth()
            cmb224LSR010C010.setDropDownWidth()
            cmb248LSR010C010.setDropDownWidth()
            cmb251LSR010C010.setDropDownWidth()
            cmb254LSR010C010.setDropDownWidth()
            cmb256LSR010C010.setDropDownWidth()

            ' Edit Start ----
            AddControlClass()
            ' Edit End ----
        Catch oExcept As Exception
            ' ErrorProc receives every exception from the load steps above, with the second
            ' argument set to True.
            DirectCast(TopLevelControl, XCM.frmBase).ErrorProc(oExcept, True)
        End Try

    End Sub

    ''' <summary>
    ''' Only drops references to the clients and tables; nothing here calls Dispose on them. The
    ''' empty Try exists so the Finally block runs.
    ''' </summary>
    Private Sub LSR010C010_Disposed(
                    ByVal sender As Object,
                        ByVal e As System.EventArgs) _
                        Handles Me.Disposed

        ' The clearing happens in Finally, so it runs even though the Try block is empty.
        Try
        Catch oExcept As Exception
        Finally
            cliGender = Nothing
            cliMngItem = Nothing
            cliStaff = Nothing
            cliLendAim = Nothing
            cliMngItemLct = Nothing
            cliLendCmb = Nothing
            cliStaffDiv = Nothing
            cliDiv1 = Nothing
            cliDiv2 = Nothing
            cliMngStatus = Nothing
            clikeepLct = Nothing
            cliLFI = Nothing
            cliStaffButton = Nothing
            VisibleControl = Nothing
            pdtGender = Nothing
            pdtMngItem = Nothing
            pdtDoctor = Nothing
            pdtStaff = Nothing
            pdtCondition1 = Nothing
            pdtCondition2 = Nothing
            pdtMngCheck1 = Nothing
            pdtMngCheck2 = Nothing
            pdtMngCheck3 = Nothing
            pdtMngCheck4 = Nothing
            pdtDiv1 = Nothing
            pdtDiv2 = Nothing
            pdtMngStatus = Nothing
            pdtKeepLct = Nothing
            pdtLendFreeItem = Nothing
            pdtLendCmb = Nothing
            pdtLendAim = Nothing
            pdtMngItemLct = Nothing
            pdtLendClerk = Nothing
            pdtBorrower = Nothing
            pdtBorrowerDiv = Nothing
            pdtPersonOfBack = Nothing
            pdtBackClerk = Nothing
            pdtTaker = Nothing
            pdtTakerDiv = Nothing
            pdtLendCmb3 = Nothing
            pdtLendCmb4 = Nothing
            pdtCheck1 = Nothing
            pdtCheck2 = Nothing
            pdtLendFreeItem = Nothing

            ' All_Controls is cleared last, after the tables and clients.
            All_Controls = Nothing

        End Try
    End Sub

#End Region

#Region "Control Event"


    ''' <summary>
    ''' The same message is logged either way: normal level when the tab control can take focus,
    ''' error level when it cannot.
    ''' </summary>
    Private Sub tab001LSR000C010_SelectedIndexChanged(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs) _
                Handles tab001LSR000C010.SelectedIndexChanged

        ' CanFocus is false while the control is hidden or disabled, for instance when the tab
        ' changes during setup.
        If tab001LSR000C010.CanFocus = True Then
            DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logNML, "tab001LSR010C010_SelectedIndexChanged", "タブページ変更イベント")
        Else
            DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logERR, "tab001LSR010C010_SelectedIndexChanged", "タブページ変更イベント")
        End If

        Try

            ' Focus moves to the first check box of the newly selected page. A page not listed
            ' here leaves focus unchanged, and a null SelectedTab throws into ErrorProc.
            If tab001LSR000C010.SelectedTab.Equals(tpg001LSR010C010) = True Then
                chk002LSR010C010.Focus()
            ElseIf tab001LSR000C010.SelectedTab.Equals(tpg049LSR010C010) = True Then
                chk051LSR010C010.Focus()
            ElseIf tab001LSR000C010.SelectedTab.Equals(tpg159LSR010C010) = True Then
                chk160LSR010C010.Focus()
            End If

        Catch oExcept As Exception
            DirectCast(TopLevelControl, XCM.frmBase).ErrorProc(oExcept, True)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking the managed-item master box clears the dependent boxes on its tab. Checking it
    ''' changes nothing else here.
    ''' </summary>
    Private Sub chk051LSR010C010_CheckedChanged(
               ByVal sender As System.Object,
               ByVal e As System.EventArgs) _
               Handles chk051LSR010C010.CheckedChanged

        If chk051LSR010C010.CanFocus = True Then
            DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logNML, "chk051LSR010C010_CheckedChanged", "管理物チェック変更イベント")
        Else
            DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logERR, "chk051LSR010C010_CheckedChanged", "管理物チェック変更イベント")
        End If

        Try
            ' Only the False case acts. chk147, chk151 and chk155 keep their state. Each box
            ' cleared here raises its own CheckedChanged, so MngItemInfo_CheckedChanged, and
            ' through it setTitle, runs again for every box that was checked.
            If chk051LSR010C010.Checked = False Then
                chk055LSR010C010.Checked = False
                chk059LSR010C010.Checked = False
                chk067LSR010C010.Checked = False
                chk072LSR010C010.Checked = False
                chk076LSR010C010.Checked = False
                chk084LSR010C010.Checked = False
                chk088LSR010C010.Checked = False
                chk092LSR010C010.Checked = False
                chk096LSR010C010.Checked = False
                chk100LSR010C010.Checked = False
                chk104LSR010C010.Checked = False
                chk111LSR010C010.Checked = False
                chk118LSR010C010.Checked = False
                chk121LSR010C010.Checked = False
                chk124LSR010C010.Checked = False
                chk126LSR010C010.Checked = False
                chk128LSR010C010.Checked = False
                chk130LSR010C010.Checked = False
                chk132LSR010C010.Checked = False
                chk136LSR010C010.Checked = False
                chk140LSR010C010.Checked = False
            End If
        Catch oExcept As Exception
            DirectCast(TopLevelControl, XCM.frmBase).ErrorProc(oExcept, True)
        End Try

    End Sub

    ''' <summary>
    ''' Every basic-info check box, including chk257, is routed here, so any change re-runs setTitle
    ''' for the basic tab.
    ''' </summary>
    Private Sub BasicInfo_CheckedChanged(
                    ByVal sender As System.Object,
                    ByVal e As System.EventArgs) _
                    Handles chk002LSR010C010.CheckedChanged,
                     chk006LSR010C010.CheckedChanged,
                     chk013LSR010C010.CheckedChanged,
                     chk020LSR010C010.CheckedChanged,
                     chk023LSR010C010.CheckedChanged,
                     chk027LSR010C010.CheckedChanged,
                     chk031LSR010C010.CheckedChanged,
                     chk042LSR010C010.CheckedChanged,
                     chk257LSR010C010.CheckedChanged


        DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logNML, "BasicInfo_CheckedChanged", "検索条件変更時（基本）")

        Try
            ' The tab identifier, not the sender, decides what setTitle works on, so all senders
            ' in the list are treated alike.
            setTitle(ENUM_TAB_NO.BasicInfo)

        Catch oExcept As Exception
            DirectCast(TopLevelControl, XCM.frmBase).ErrorProc(oExcept, True)
        End Try

    End Sub

    ''' <summary>
    ''' chk051 is handled both here and in chk051LSR010C010_CheckedChanged, so one change runs both
    ''' handlers.
    ''' </summary>
    Private Sub MngItemInfo_CheckedChanged(
                  ByVal sender As System.Object,
                  ByVal e As System.EventArgs) _
                  Handles chk051LSR010C010.CheckedChanged, chk059LSR010C010.CheckedChanged, chk067LSR010C010.CheckedChanged,
                     chk055LSR010C010.CheckedChanged,
                     chk072LSR010C010.CheckedChanged,
                     chk076LSR010C010.CheckedChanged,
                     chk084LSR010C010.CheckedChanged,
                     chk088LSR010C010.CheckedChanged,
                     chk092LSR010C010.CheckedChanged,
                     chk096LSR010C010.CheckedChanged,
                     chk100LSR010C010.CheckedChanged,
                     chk104LSR010C010.CheckedChanged,
                     chk111LSR010C010.CheckedChanged,
                     chk118LSR010C010.CheckedChanged,
                     chk121LSR010C010.CheckedChanged,
                     chk124LSR010C010.CheckedChanged,
                     chk126LSR010C010.CheckedChanged,
                     chk128LSR010C010.CheckedChanged,
                     chk130LSR010C010.CheckedChanged,
                     chk132LSR010C010.CheckedChanged,
                     chk136LSR010C010.CheckedChanged,
                     chk140LSR010C010.CheckedChanged,
                     chk147LSR010C010.CheckedChanged,
                     chk151LSR010C010.CheckedChanged,
                     chk155LSR010C010.CheckedChanged


        DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logNML, "MngItemInfo_CheckedChanged", "検索条件変更時（管理物）")

        Try
            setTitle(ENUM_TAB_NO.MngItemInfo)

        Catch oExcept As Exception
            DirectCast(TopLevelControl, XCM.frmBase).ErrorProc(oExcept, True)
        End Try
    End Sub

    ''' <summary>
    ''' This handler also covers the free-item check boxes, including those hidden during load
    ''' because their caption was empty.
    ''' </summary>
    Private Sub LendInfo_CheckedChanged(
                  ByVal sender As System.Object,
                  ByVal e As System.EventArgs) _
                  Handles chk160LSR010C010.CheckedChanged,
                     chk164LSR010C010.CheckedChanged,
                     chk167LSR010C010.CheckedChanged,
                     chk170LSR010C010.CheckedChanged,
                     chk174LSR010C010.CheckedChanged,
                     chk178LSR010C010.CheckedChanged,
                     chk182LSR010C010.CheckedChanged,
                     chk186LSR010C010.CheckedChanged,
                     chk189LSR010C010.CheckedChanged,
                     chk193LSR010C010.CheckedChanged,
                     chk200LSR010C010.CheckedChanged,
                     chk203LSR010C010.CheckedChanged,
                     chk207LSR010C010.CheckedChanged,
                     chk214LSR010C010.CheckedChanged,
                     chk218LSR010C010.CheckedChanged,
                     chk222LSR010C010.CheckedChanged,
                     chk226LSR010C010.CheckedChanged,
                     chk233LSR010C010.CheckedChanged,
                     chk240LSR010C010.CheckedChanged,
                     chk247LSR010C010.CheckedChanged,
                     chk250LSR010C010.CheckedChanged,
                     chk253LSR010C010.CheckedChanged,
                     chk255LSR010C010.CheckedChanged,
                     chk258LSR010C010.CheckedChanged,
                     chk265LSR010C010.CheckedChanged



        DirectCast(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logNML, "LendInfo_CheckedChanged", "検索条件変更時（貸出）")

        Try
            ' Passes the loan-info tab identifier, as the other two handlers do for their own
            ' tabs.
            setTitle(ENUM_TAB_NO.LendInfo)

        Catch oExcept As Exception
            DirectCast(TopLevelControl, XCM.frmBase).ErrorProc(oExcept, True)
        End Try
    End Sub

#End Region


#Region "Control Method"


#End Region

#Region "Private Method"

#End Region


End Class

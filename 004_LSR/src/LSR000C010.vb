' Implements a search-condition panel built around the tab control tab001LSR000C010, meant to be
' specialised by subclasses that override the Overridable members. setCondition restores a saved
' search by reading the user's rows from LTT_RESULT_DSP2 and writing each CTRL_VAL into the
' control named by CTRL_CD. Clear walks the same control tree in reverse and resets every value.
' setTitle marks a tab with ★ when any check box inside it is ticked. ProcessCmdKey routes F1–F12
' and Enter keys to the overridable handlers. Almost every member logs through the hosting form
' cast to XCM.frmBase, so the panel must sit on such a form.
Imports XCM.clsSysMst.logLevel
Public Class LSR000C010
#Region " Column Names 'tab001LSR000C010' "

    '条件有り時タブタイトルマーク
    Public Const C_CONDITION As String = "★"

    '条件コード
    Public Const C_CONDITION_CD As String = "CONDITION_CD"

    '条件名称
    Public Const C_CONDITION_NM As String = "CONDITION_NM"

    'チェック項目コード
    Public Const C_CHECK_CD As String = "CHECK_CD"

    'チェック項目名称
    Public Const C_CHECK_NM As String = "CHECK_NM"

#End Region
#Region " Fields "

   
    ''' <summary>
    ''' Holds the rows most recently loaded by setCondition; each call replaces it, and it is
    ''' assigned nowhere else in this class.
    ''' </summary>
    Private pdtCondition As DataTable

    ''' <summary>
    ''' Standard Windows key-down message codes; ProcessCmdKey dispatches only these two, so key-up
    ''' and character messages go straight to the base handler.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104

#End Region
    '-------------------------------------------------------------------------------
    ' コンボ定数
    '-------------------------------------------------------------------------------

    '''<summary>文字列選択方法</summary>
    Public Enum Enum_StringSelType

        ''' <summary>前方一致</summary>
        Prev = 1

        ''' <summary>後方一致</summary>
        Back = 2

        ''' <summary>前後方一致</summary>
        Both = 3

        ''' <summary>完全一致</summary>
        Exact = 4

    End Enum
    ''' <summary>
    ''' No explicit values, so UnChecked is 0 and Checked is 1.
    ''' </summary>
    Public Enum ENUM_CHECK
        UnChecked
        Checked
    End Enum

    '-------------------------------------------------------------------------------
    '　　　　　　　　　　　Fields & Properties
    '-------------------------------------------------------------------------------
    Public VisibleControl As Collection

    ''' <summary>
    ''' Values are fixed explicitly, so cNone is 10 rather than the next number in sequence;
    ''' anything storing these numbers depends on them staying as written.
    ''' </summary>
    Public Enum ENUM_CTYPE
        cNormal = 0
        cFrom = 1
        cTo = 2
        cSelect = 3
        cCheck = 4
        cLike = 5
        cMatch = 6
        cNone = 10
    End Enum

#Region " Abstractmethods (Public)  "

    ''' <summary>CustomPropertyプロパティタブ、タブページタイトル</summary>
    Public Overridable Property Tab_Title(ByVal iIdx As Integer) As String
        Get
            ' The base returns Nothing, which VB concatenates as an empty string. Without an
            ' override, setTitle therefore produces titles made only of the mark and spaces.
            Return Nothing
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
    '''<summary>CustomPropertyプロパティタブ、テーブルコード</summary>
    Public Overridable ReadOnly Property Table_Cd(ByVal iIdx As Integer) As Int32
        Get
            ' Nothing converted to Int32 is 0, so the base reports table code 0 for every index.
            Return Nothing
        End Get
    End Property


    ''' <summary>
    '''  タブコントロールのタブ毎表示条件情報を取得します。
    ''' </summary>
    ''' <value>タブのインデックス</value>
    ''' <returns>タブ情報クラス</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False), System.ComponentModel.Description("タブ毎の条件有無を取得します。"), System.ComponentModel.Category("カスタムプロパティ")> _
    Default Public Overridable Property Condition(ByVal iTabIndex As Integer) As Boolean
        Get
            ' Default property, so ctl(i) reads it. The base getter always returns False and the
            ' setter discards its value, so the flag setTitle writes is kept only if a subclass
            ' overrides this.
            Return False
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    ''' <summary>存在するタブ数を取得します。</summary>
    ''' <returns>タブ数</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("カスタムプロパティ"), _
     System.ComponentModel.Description("タブ毎の条件有り数を取得します。")> _
    Public Overridable ReadOnly Property CondCount() As Integer
        Get
            ' False widens to Integer 0, so the base reports zero tabs with conditions.
            Return False
        End Get
    End Property

#End Region
#Region " Methods (public)  "
    ''' <summary>
    ''' 検索条件情報取得処理をメソッド名で実行
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <param name="cls"></param>
    ''' <returns>検索条件情報取得処理結果</returns>
    ''' <remarks></remarks>
    Public Function ExecuteFunction(ByVal ctl As LSR000C010, ByVal cls As clsLSR000CInp, _
                                    ByVal iTab_No As Integer, ByVal clsR As clsLSR000COut) As clsLSR000COut

        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "ExecuteFunction", "検索条件情報取得処理をメソッド名で実行")

        Try

            ' Reflection lets cls.Func choose the method at run time. The first InvokeMember calls
            ' the clsLSR000CFnc constructor that accepts these four arguments.
            Dim oType As Type = GetType(clsLSR000CFnc)

            Dim oCtl As Object = oType.InvokeMember(Nothing, Reflection.BindingFlags.CreateInstance, Nothing, Nothing, New Object() {ctl, cls, iTab_No, clsR})

            ' Calls the method named by cls.Func on the new instance with the same four arguments.
            ' An unknown name raises MissingMethodException, and an exception inside the target
            ' arrives wrapped in TargetInvocationException. A Nothing result stays Nothing after
            ' the cast.
            Return CType(oType.InvokeMember(cls.Func, Reflection.BindingFlags.InvokeMethod, Nothing, oCtl, New Object() {ctl, cls, iTab_No, clsR}), clsLSR000COut)

        Catch ex As Exception

            Throw

        End Try

    End Function
    ''' <summary>
    ''' 検索条件クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()

        CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "Clear", "検索条件をすべてクリアします。")

        Try

            ' Starts at the panel itself, so every nested control on every tab page is reset.
            ClearControlValue(Me)

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary> 
    ''' 検索条件値を画面に設定する
    ''' </summary>
    ''' <param name="iSearch_No"></param>
    ''' <remarks></remarks>
    Public Sub setCondition(ByVal iSearch_No As Integer)

        CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "setCondition", "検索条件値を画面に設定します。")

        Dim ctl As Control
        Dim dr As DataRow

        Try

            '検索条件取得
            pdtCondition = getResult_Dsp2(iSearch_No)

            ' An empty or missing result leaves the controls untouched. Clear is not called first,
            ' so controls with no saved row keep their current values.
            If pdtCondition IsNot Nothing AndAlso pdtCondition.Rows.Count > 0 Then

                For Each dr In pdtCondition.Rows

                    ' Rows whose CTRL_CD matches no control are skipped. If two rows name the same
                    ' control, the later SERIAL_NO overwrites the earlier one.
                    ctl = findControl(dr("CTRL_CD").ToString)

                    If ctl IsNot Nothing Then
                        ' Select Case True runs the first matching type test. A check box row
                        ' means "checked", and its CTRL_VAL is ignored.
                        Select Case True
                            Case TypeOf (ctl) Is XCM.BT_CheckBox
                                CType(ctl, XCM.BT_CheckBox).Checked = True
                            Case TypeOf (ctl) Is XCM.BT_Like
                                ' The stored string is converted to the enum through its number. A
                                ' non-numeric value throws and aborts the rest of the restore.
                                CType(ctl, XCM.BT_Like).MatchingCriteria = CType(dr("CTRL_VAL").ToString, XCM.BT_Like.Enum_MatchingCriteria)
                            Case TypeOf (ctl) Is XCM.BT_Date
                                ' CDate parses with the current culture, so a stored date the
                                ' culture cannot read throws here.
                                CType(ctl, XCM.BT_Date).DateValue = CDate(dr("CTRL_VAL").ToString)
                            Case TypeOf (ctl) Is XCM.BT_MultiComboBox
                                CType(ctl, XCM.BT_MultiComboBox).SelectedValue = dr("CTRL_VAL").ToString
                            Case Else
                                ctl.Text = dr("CTRL_VAL").ToString
                        End Select
                    End If

                Next

            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Searches all descendants by Name and returns the first match, or Nothing if none is found.
    ''' Controls.Find throws on a Nothing or empty name.
    ''' </summary>
    Public Function findControl(ByVal strControlName As String) As Control
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "findControl", "コントロール名よりコントロールを取得")

        findControl = Nothing

        Try

            Dim pc() As Control
            pc = Me.Controls.Find(strControlName, True)

            If pc.Length > 0 Then
                findControl = CType(pc(0), Control)
            End If


        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Reports True when the control named by link.LinkControl has no input. If no control has that
    ''' name, ctrl is Nothing and the final branch raises NullReferenceException, so the name must
    ''' exist.
    ''' </summary>
    Public Function checkControlEmpty(ByVal link As clsLSR000CInp.clsLinkControls) As Boolean

        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "checkControlEmpty", "コントロール未入力判定")

        Dim ctrl As Control
        Dim dt As Date

        Try
            ctrl = findControl(link.LinkControl)

            If TypeOf ctrl Is XCM.BT_Date Then

                dt = CType(ctrl, XCM.BT_Date).DateValue

                ' ClearControlValue assigns Nothing to DateValue, which for Date is Date.MinValue,
                ' so a cleared date counts as empty here.
                If dt.Equals(Date.MinValue) Then
                    Return True
                Else
                    Return False
                End If

            ElseIf TypeOf ctrl Is XCM.BT_MultiComboBox Then

                If CType(ctrl, XCM.BT_MultiComboBox).SelectedValue Is Nothing Then
                    Return True
                Else
                    Return False
                End If

            Else

                ' Empty Text is always empty. A BT_Mask whose Text is non-empty still counts as
                ' empty when its own IsNullOrEmpty reports True.
                If String.IsNullOrEmpty(ctrl.Text) Then
                    Return True
                Else
                    If TypeOf ctrl Is XCM.BT_Mask AndAlso CType(ctrl, XCM.BT_Mask).IsNullOrEmpty Then
                        Return True
                    Else
                        Return False
                    End If

                End If
            End If


        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' タブページタイトルをセットする。
    ''' </summary>
    ''' <param name="iIdx"></param>
    ''' <remarks></remarks>
    Public Sub setTitle(ByVal iIdx As Integer)
        ' iIdx must be a valid TabPages index. Example with Tab_Title returning "基本": a ticked
        ' check box anywhere on the page gives "★基本 ", and otherwise " 基本 ".
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "setTitle", "タブページタイトル設定")

        Try

            '条件指定されていたら
            If Me.chkChecked(Me.tab001LSR000C010.TabPages(iIdx)) = True Then
                Me.Condition(iIdx) = True
                ' The mark sits in front of the title; in the other branch a leading space takes
                ' its place.
                Me.tab001LSR000C010.TabPages(iIdx).Text = C_CONDITION & Me.Tab_Title(iIdx) & Space(1)
            Else
                Me.Condition(iIdx) = False
                Me.tab001LSR000C010.TabPages(iIdx).Text = Space(1) & Me.Tab_Title(iIdx) & Space(1)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Clone copies only the schema, so the result has dtFrom's columns and only the imported rows.
    ''' Nothing for dtFrom gives Nothing, and an empty array gives an empty table with that schema.
    ''' </summary>
    Public Function getTableFromRows(ByVal dtFrom As DataTable, ByVal row() As DataRow) As DataTable
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "getTableFromRows", "DataRowsをDataTableに変換")

        If dtFrom Is Nothing Then Return Nothing

        Dim dt As DataTable = dtFrom.Clone
        Dim r As DataRow

        Try
            For Each r In row
                ' ImportRow copies the row's values and state into dt without detaching it from
                ' its source table.
                dt.ImportRow(r)
            Next
        Catch ex As Exception
            Throw
        End Try

        Return dt

    End Function

#End Region
#Region " Methods (private)  "

    ''' <summary>
    ''' コントロール内の検索条件有無チェック（再帰）
    ''' </summary>
    ''' <param name="pctl">チェックコントロール</param>
    ''' <returns>検索条件有無</returns>
    ''' <remarks></remarks>
    Private Function chkChecked(ByVal pctl As Control) As Boolean
        ' Depth-first search of pctl. A control with children is recursed into and never tested
        ' itself, so only leaf BT_CheckBox controls count. Example: TabPage > GroupBox > ticked
        ' BT_CheckBox returns True.
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "chkChecked", "コントロール内の検索条件有無チェック（再帰）")
        ' Response変数初期化
        Dim fnRtn As Boolean = False
        Dim ctl As Control

        Try

            '引数のコントロール配下分だけループ
            For Each ctl In pctl.Controls
                '配下があればに再帰実行
                If ctl.Controls.Count > 0 Then
                    ' A False result from a subtree is overwritten by later siblings, so only a
                    ' True stops the search early.
                    fnRtn = Me.chkChecked(ctl)
                    If fnRtn = True Then
                        ' Jumps past the rest of the loop to return as soon as one ticked box is
                        ' found.
                        GoTo CHK_END
                    End If
                Else
                    If TypeOf (ctl) Is XCM.BT_CheckBox Then
                        '配下がなければチェック判定 チェックボックスのチェック状態
                        If CType(ctl, XCM.BT_CheckBox).Checked = True Then
                            fnRtn = True
                            GoTo CHK_END
                        End If
                    End If

                End If
            Next

CHK_END:

            Return fnRtn

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Reads the saved controls for the current user and one search number, ordered by SERIAL_NO,
    ''' so setCondition applies them in that order. The Using block disposes the clsDB connection
    ''' object even when the query throws.
    ''' </summary>
    Private Function getResult_Dsp2(ByVal iSearch_No As Integer) As DataTable
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "getResult_Dsp2", "LTW_検索処理結果表示２取得")

        Dim dt As DataTable

        '検索文の作成、検索実行
        Try
            Using cDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With cDB
                    Try

                        '結果表示2テーブル取得
                        dt = New DataTable
                        .setSQLDa("SELECT  USER_CD, " & _
                                         " SEARCH_NO, " & _
                                         " SERIAL_NO, " & _
                                         " SCREEN_CD, " & _
                                         " CTRL_CD, " & _
                                         " CTRL_VAL, " & _
                                         " LASTUPDUSER_CD" & _
                                   " FROM LTT_RESULT_DSP2 RD2" & _
                                  " WHERE USER_CD = @USER_CD  " & _
                                    " AND SEARCH_NO = @SEARCH_NO" & _
                               " ORDER BY SERIAL_NO", False)
                        .setParamDa("@USER_CD", XCM.clsDB.Enum_dbType.STRING) 'Ｃ＃への移行時USER_CD検索必須項目に変更
                        ' The user code comes from the hosting form, so each user sees only their
                        ' own saved conditions.
                        .setValDa("@USER_CD", CType(Me.TopLevelControl, XCM.frmBase)._userID)
                        .setParamDa("@SEARCH_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        .setValDa("@SEARCH_NO", iSearch_No)
                        ' Fills dt in place. A search number with no rows returns an empty table,
                        ' not Nothing.
                        .execQueryDa(dt)

                        Return dt

                    Catch ex As SqlClient.SqlException
                        Throw
                    Catch ex As Exception
                        Throw
                    End Try

                End With
            End Using

        Catch ex As Exception

            Throw

        End Try


    End Function

    ''' <summary>
    ''' コントロールの値をクリア（再帰）
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <remarks></remarks>
    Private Sub ClearControlValue(ByVal ctl As Control)
        ' Children are cleared before their container is examined, so containers skipped below
        ' still have their contents reset.
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "ClearControlValue", "コントロールの値をクリア（再帰）")

        Dim c As Control

        Try
            For Each c In ctl.Controls

                If c.Controls.Count > 0 Then
                    Call ClearControlValue(c)

                End If

                Select Case True
                    ' Buttons need this empty case; without it Case Else would blank their
                    ' caption.
                    Case TypeOf c Is Button
                        'Ｉｆだと動かない
                    Case TypeOf c Is Label, TypeOf c Is GroupBox, TypeOf c Is TabPage
                        ' reset no value need
                        Continue For
                    Case TypeOf c Is CheckBox
                        CType(c, CheckBox).Checked = False
                    Case TypeOf c Is RadioButton
                        ' Only the radio button with TabIndex 0 is checked. With AutoCheck, that
                        ' unchecks its siblings in the same container, restoring a default choice.
                        If CType(c, RadioButton).TabIndex = 0 Then
                            CType(c, RadioButton).Checked = True
                        End If
                    Case TypeOf c Is XCM.BT_Date
                        ' Assigning Nothing stores Date.MinValue, the value checkControlEmpty
                        ' treats as empty.
                        CType(c, XCM.BT_Date).DateValue = Nothing
                    Case TypeOf c Is XCM.BT_Like
                        CType(c, XCM.BT_Like).MatchingCriteria = XCM.BT_Like.Enum_MatchingCriteria.cForward
                    Case TypeOf c Is XCM.BT_MultiComboBox
                        ' A drop-down list whose DataTable has rows goes back to its first item.
                        ' An empty or missing source has its Text cleared, and a non-DataTable
                        ' source fails the cast.
                        If CType(c, XCM.BT_MultiComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then 'MultiComboBox
                            If CType(c, XCM.BT_MultiComboBox).DataSource IsNot Nothing Then
                                If CType(CType(c, XCM.BT_MultiComboBox).DataSource, DataTable).Rows.Count > 0 Then
                                    CType(c, XCM.BT_MultiComboBox).SelectedIndex = 0
                                Else
                                    CType(c, XCM.BT_MultiComboBox).Text = Nothing
                                End If
                            Else
                                CType(c, XCM.BT_MultiComboBox).Text = Nothing
                            End If
                        Else
                            ' Editable combos only have their typed text cleared.
                            CType(c, XCM.BT_MultiComboBox).Text = Nothing
                            If CType(c, XCM.BT_MultiComboBox).StaffCombo Then
                                CType(c, XCM.BT_MultiComboBox).Text = Nothing
                            End If
                        End If
                    Case Else
                        ' Any other control, such as a text box, gets empty Text.
                        c.Text = Nothing
                End Select
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region
#Region " Abstractmethods (Protected)  "

    ''' <summary>
    ''' The base returns Nothing; subclasses are expected to build the search result.
    ''' </summary>
    Public Overridable Function getSearchInfo() As clsLSR000COut

        Return Nothing

    End Function

#End Region
#Region " Methods Procedure (private)  "

    ''' <summary>
    ''' Opens XSP030F010 as a dialog for the focused staff combo, passing the combo's name,
    ''' LinkControl and DoctorFlg. It returns False when the focused control is not a staff combo,
    ''' so the key is treated as unhandled.
    ''' </summary>
    Public Overridable Function StaffFormProc() As Boolean
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "StaffFormProc", "職員検索処理（F1）")

        Try
            If TypeOf Me.ActiveControl Is XCM.BT_MultiComboBox = True Then
                If CType(Me.ActiveControl, XCM.BT_MultiComboBox).StaffCombo Then
                    '職員検索画面呼び出し
                    Call CType(Me.TopLevelControl, XCM.frmBase).nextForm(New XSP.XSP030F010(Me.ActiveControl.Name, CType(Me.ActiveControl, XCM.BT_MultiComboBox).LinkControl, XSP.XSP030F010.Enum_ExeMode.Dialog, CType(Me.ActiveControl, XCM.BT_MultiComboBox).DoctorFlg))
                    ' Returns True once the staff form is opened, so the key counts as handled.
                    Return True

                End If
            End If

        Catch ex As Exception
            Throw
        End Try

        Return False

    End Function

#End Region
#Region " F1 to F12 Method (public , protected) "

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F1KeyProc() As Boolean
        ' Returning False reports the key as unhandled, so Windows Forms keeps processing it
        ' normally; subclasses override a handler to claim its key.
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F2KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F3KeyProc() As Boolean
        Return False
    End Function
    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F4KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F5KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F6KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F7KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F8KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F9KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[□区分]</remarks>
    Public Overridable Function F10KeyProc() As Boolean
        ' Cycles through tabs: with three tabs, index 0 goes to 1, 1 goes to 2, and 2 wraps to 0.
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logNML, "F10KeyProc", "Ｆ１０キー押下処理")

        Try
            If tab001LSR000C010.SelectedIndex < tab001LSR000C010.TabPages.Count - 1 Then
                tab001LSR000C010.SelectedIndex += 1
            Else
                '最後のタブの時は最初に移動
                tab001LSR000C010.SelectedIndex = 0
            End If

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <returns></returns>
    ''' <remarks>(前検索)デフォルト処理[■区分]不可</remarks>
    Public Overridable Function F11KeyProc() As Boolean
        Return False
    End Function

    ''' <returns></returns>
    ''' <remarks>close処理</remarks>
    Public Overridable Function F12KeyProc() As Boolean

        ' Disabling validation first means leaving the focused control during close does not run
        ' its validation.
        Me.AutoValidate = AutoValidate.Disable

        ' DirectCast requires the top-level control to be an XCM.frmBase instance.
        DirectCast(Me.TopLevelControl, XCM.frmBase).Close()

        Return True

    End Function

    ''' <returns></returns>
    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function ShiftF12KeyProc() As Boolean
        Return False
    End Function
#End Region
#Region " Others methods Procedure (public)  "

    ''' <remarks></remarks>
    Public Overridable Function EnterProc() As Boolean

        ' Moves focus to the next tab-stop control, descending into containers and wrapping at the
        ' end; ShiftEnterProc does the same backwards.
        Try
            '[データグリッド]はデフォルト処理
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <remarks>デフォルト処理[■区分]不可</remarks>
    Public Overridable Function ShiftEnterProc() As Boolean
        Try
            '[データグリッド]はデフォルト処理
            Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region
#Region " Others methods Procedure (Interface)  "

    ''' <summary>
    ''' Empty in the base class, so any call does nothing unless a subclass overrides it.
    ''' </summary>
    Public Overridable Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)

    End Sub

#End Region
    ''' <summary>
    ''' コマンドキー処理
    ''' </summary>
    ''' <param name="msg">メッセージ</param>
    ''' <param name="KeyData">キー種別</param>
    ''' <returns>処理判定</returns>
    ''' <remarks></remarks>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal KeyData As System.Windows.Forms.Keys) As Boolean
        ' KeyData includes modifiers, so Keys.F1 matches only plain F1. Combinations without their
        ' own case, such as Ctrl+F1, fall through to the base call below.
        Call CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "ProcessCmdKey", "コマンドキー処理 Start")

        Try
            'キーが押された場合に処理を行う
            If msg.Msg = WM_KEYDOWN OrElse msg.Msg = WM_SYSKEYDOWN Then

                Select Case True

                    Case KeyData.Equals(Keys.F1)
                        ' F1 opens the staff search only when the focused combo is a staff combo
                        ' that accepts input; otherwise it goes to the overridable F1KeyProc.
                        If TypeOf Me.ActiveControl Is XCM.BT_MultiComboBox AndAlso CType(Me.ActiveControl, XCM.BT_MultiComboBox).StaffCombo AndAlso CType(Me.ActiveControl, XCM.BT_MultiComboBox).CanInput Then
                            Return Me.StaffFormProc()
                        Else
                            Return Me.F1KeyProc
                        End If

                    Case KeyData.Equals(Keys.F2)
                        Return Me.F2KeyProc

                    Case KeyData.Equals(Keys.F3)
                        Return Me.F3KeyProc

                    Case KeyData.Equals(Keys.F4)
                        Return Me.F4KeyProc

                    Case KeyData.Equals(Keys.F5)
                        Return Me.F5KeyProc

                    Case KeyData.Equals(Keys.F6)
                        Return Me.F6KeyProc

                    Case KeyData.Equals(Keys.F7)
                        Return Me.F7KeyProc

                    Case KeyData.Equals(Keys.F8)
                        Return Me.F8KeyProc

                    Case KeyData.Equals(Keys.F9)
                        Return Me.F9KeyProc

                    Case KeyData.Equals(Keys.F10)
                        Return Me.F10KeyProc

                    Case KeyData.Equals(Keys.F11)
                        Return Me.F11KeyProc

                    Case KeyData.Equals(Keys.F12)
                        Return Me.F12KeyProc()

                    Case KeyData.Equals(Keys.F12 Or Keys.Shift)
                        Return Me.ShiftF12KeyProc()

                    Case KeyData.Equals(Keys.Enter)
                        Select Case True
                            ' Enter in a grid moves focus to the next control instead of the
                            ' grid's own handling.
                            Case TypeOf Me.ActiveControl Is DataGridView
                                Me.EnterProc()
                                Return True
                            Case TypeOf Me.ActiveControl Is XCM.BT_MultiComboBox
                                Me.EnterProc()
                                ' After leaving a multi-combo, the whole form is redrawn.
                                Me.TopLevelControl.Refresh()
                                Return True
                            ' Returning False leaves Enter to the button's normal handling.
                            Case TypeOf Me.ActiveControl Is Button
                                Return False
                            Case TypeOf Me.ActiveControl Is XCM.BT_Button
                                Return False
                            Case Else
                                Return Me.EnterProc
                        End Select

                    Case KeyData.Equals(Keys.Enter Or Keys.Shift)
                        Select Case True
                            Case TypeOf Me.ActiveControl Is DataGridView
                                Me.ShiftEnterProc()
                                Return True
                            Case TypeOf Me.ActiveControl Is XCM.BT_MultiComboBox
                                Me.ShiftEnterProc()
                                Return True
                            Case TypeOf Me.ActiveControl Is Button
                                Return False
                            Case TypeOf Me.ActiveControl Is XCM.BT_Button
                                Return False
                            Case Else
                                Return Me.ShiftEnterProc
                        End Select

                    ' Unmatched keys leave the Select and reach MyBase.ProcessCmdKey.
                    Case Else

                End Select
            End If

        Catch ex As Exception
            ' A failing handler is reported through the form's ErrorProc, and execution then
            ' continues to the default processing below.
            Call CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        End Try

        'デフォルト処理
        Return MyBase.ProcessCmdKey(msg, KeyData)

    End Function

End Class

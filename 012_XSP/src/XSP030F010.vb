Imports XCM

''' <summary>
''' 職員検索画面。職員（医師のみの指定なら医師）を職員区分・氏名（部分一致）で絞り込んで選び、
''' 呼出し元のコンボ（名前で指定）に職員コードを、名称の表示先（名前で指定）に氏名を書き込みます。
''' 呼出し元の rcvData には、キー "XSP030F010"、確定時は処理結果 OK と値「職員コード」、
''' 終了時は処理結果 CANCEL と値 Nothing を返します。
''' </summary>
Public Class XSP030F010

#Region "列挙"
    ''' <summary>
    ''' 起動モード
    ''' </summary>
    Public Enum Enum_ExeMode
        Dialog = 0              '職員を選んで呼出し元のコンボに入れる
    End Enum
#End Region

#Region "定数"
    Private Const CST_MSG_NODATA As String = "E0004"        '処理対象データがありません。
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>呼出し元の職員コンボの名前</summary>
    Private pComboName As String = Nothing
    ''' <summary>呼出し元の職員名の表示先の名前</summary>
    Private pLinkName As String = Nothing
    ''' <summary>起動モード</summary>
    Private pMode As Enum_ExeMode = Enum_ExeMode.Dialog
    ''' <summary>医師のみ</summary>
    Private pDoctorFlg As Boolean = False
    ''' <summary>検索対象の職員</summary>
    Private pStaff As DataTable = Nothing
    ''' <summary>親画面に返す処理結果と値</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
    ''' <summary>
    ''' Holds the staff code chosen in F7KeyProc; it stays Nothing on any other close.
    ''' </summary>
    Private pRetValue As String = Nothing
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 職員検索画面を作ります。
    ''' </summary>
    ''' <param name="comboName">呼出し元の職員コンボの名前</param>
    ''' <param name="linkName">呼出し元の職員名の表示先の名前</param>
    ''' <param name="mode">起動モード</param>
    ''' <param name="doctorFlg">医師だけを検索する場合は True</param>
    Public Sub New(ByVal comboName As String, ByVal linkName As String, ByVal mode As Enum_ExeMode, ByVal doctorFlg As Boolean)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' comboName and linkName are looked up on the owner only at confirm time, in
        ' setOwnerControls.
        pComboName = comboName
        pLinkName = linkName
        pMode = mode
        ' The flag is used once, in Load, to choose which staff list is loaded.
        pDoctorFlg = doctorFlg
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP030F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP030F010_Load", "職員検索画面 表示 START")
        Try
            ' setOwnerControls later searches this owner's controls, so the owner must be the form
            ' that holds the named combo and label.
            pFrm = CType(Me.Owner, frmBase)
            ' F7KeyProc reads the cells of c01010XSP030F010 and c02010XSP030F010 as the code and
            ' the name, so those designer columns must keep those bindings.
            dgv010XSP030F010.AutoGenerateColumns = False

            '検索対象の職員
            Dim cliStaff As New clsXTM_STAFF
            ' The list is loaded once. exeSearch filters it in memory, so F11 does not query
            ' again, and staff changes made while the form is open are not seen.
            pStaff = If(pDoctorFlg, cliStaff.getDoctorList(), cliStaff.getALL_Staff())

            '職員区分（先頭は全区分）
            Dim tblDiv As DataTable = New clsXTM_STAFFDIV().getAllStaffDiv()
            ' A blank row is inserted at index 0 so the combo's first entry means all divisions.
            ' The table must have the STAFFDIV_CD and STAFFDIV_NM columns for these assignments to
            ' succeed.
            Dim rowAll As DataRow = tblDiv.NewRow()
            rowAll("STAFFDIV_CD") = String.Empty
            rowAll("STAFFDIV_NM") = String.Empty
            tblDiv.Rows.InsertAt(rowAll, 0)
            cmb006XSP030F010.DisplayMember = "STAFFDIV_NM"
            cmb006XSP030F010.ValueMember = "STAFFDIV_CD"
            cmb006XSP030F010.DataSource = tblDiv
            cmb006XSP030F010.SelectedIndex = 0

            ' The search runs on open with no division and an empty name, so the whole loaded list
            ' is shown at once.
            exeSearch()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP030F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP030F010_FormClosing", "職員検索画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' The key is the form's Name, and the value is the staff code or Nothing.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, pRetValue))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP030F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP030F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP030F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP030F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn009XSP030F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn009XSP030F010.Click
        Try
            F11KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub dgv010XSP030F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv010XSP030F010.CellDoubleClick
        Try
            ' RowIndex is -1 for the header row, so a header double-click does not confirm.
            If e.RowIndex >= 0 Then
                F7KeyProc()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ７キー：選んだ職員を呼出し元に書き込んで確定</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "確定 START")
        ' CurrentRow is Nothing when the current filter left no rows.
        If dgv010XSP030F010.CurrentRow Is Nothing Then
            showMsg(CST_MSG_NODATA)
            Return True
        End If
        Dim staffCd As String = CStr(dgv010XSP030F010.CurrentRow.Cells(c01010XSP030F010.Name).Value)
        Dim staffNm As String = CStr(dgv010XSP030F010.CurrentRow.Cells(c02010XSP030F010.Name).Value)
        ' The owner's controls are written before Close, so they are already updated when backForm
        ' runs in FormClosing.
        setOwnerControls(staffCd, staffNm)
        pRetValue = staffCd
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function

    ''' <summary>Ｆ１１キー：検索</summary>
    Public Overrides Function F11KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F11KeyProc", "検索 START")
        exeSearch()
        Return True
    End Function
#End Region

#Region "検索"
    ''' <summary>
    ''' 職員区分と氏名（部分一致）で絞り込んで一覧に表示します。
    ''' </summary>
    Private Sub exeSearch()
        ' Both the blank first row ("") and no selection (Nothing) count as empty, so neither
        ' filters by division.
        Dim divCd As String = CStr(cmb006XSP030F010.SelectedValue)
        Dim name As String = txt008XSP030F010.Text.Trim
        ' Clone copies only the schema. The result keeps the columns the grid expects, and pStaff
        ' is left whole for later searches.
        Dim tbl As DataTable = pStaff.Clone()
        For Each row As DataRow In pStaff.Rows
            ' Codes are compared as text through ToString, and a DBNull code becomes "".
            If Not String.IsNullOrEmpty(divCd) AndAlso row("STAFFDIV_CD").ToString <> divCd Then
                Continue For
            End If
            ' Ordinal matching is exact, with no case, kana or width folding. "田" matches "山田太郎",
            ' but half-width "ﾔﾏﾀﾞ" does not match "ヤマダ".
            If Not String.IsNullOrEmpty(name) AndAlso row("STAFF_NM").ToString.IndexOf(name, StringComparison.Ordinal) < 0 Then
                Continue For
            End If
            tbl.ImportRow(row)
        Next
        ' Each search binds a new table, replacing the previous result.
        dgv010XSP030F010.DataSource = tbl
        If tbl.Rows.Count = 0 Then
            showMsgBar(CST_MSG_NODATA)
        Else
            clearMsgBar()
        End If
    End Sub
#End Region

#Region "呼出し元への書込み"
    ''' <summary>
    ''' 呼出し元のコンボで職員コードを選び（一覧に無ければコードを表示し）、名称の表示先に氏名を表示します。
    ''' </summary>
    Private Sub setOwnerControls(ByVal staffCd As String, ByVal staffNm As String)
        ' The search includes nested containers of the owner, and only the first match is written.
        Dim found() As Control = pFrm.Controls.Find(pComboName, True)
        If found.Length > 0 Then
            ' A BT_MultiComboBox is set through clsCom.setComboValue; any other control just has
            ' its Text set to the code.
            If TypeOf found(0) Is BT_MultiComboBox Then
                Call New clsCom().setComboValue(CType(found(0), BT_MultiComboBox), staffCd)
            Else
                found(0).Text = staffCd
            End If
        End If
        ' The name target is optional. With pLinkName empty, only the code is written.
        If Not String.IsNullOrEmpty(pLinkName) Then
            found = pFrm.Controls.Find(pLinkName, True)
            If found.Length > 0 Then
                found(0).Text = staffNm
            End If
        End If
    End Sub
#End Region

End Class

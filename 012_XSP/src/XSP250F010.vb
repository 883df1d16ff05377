Imports XCM

''' <summary>
''' 区分検索画面。管理物の区分１（LTM_DIV1）または区分２（LTM_DIV2）を一覧から選びます。
''' 呼出し元の rcvData には、キー "XSP250F010"、確定時は処理結果 OK と値 DictionaryEntry
''' （Key は ENUM_DIV_FLG.Div1／Div2、Value は区分コード）、終了時は処理結果 CANCEL と値 Nothing を返します。
''' </summary>
Public Class XSP250F010

#Region "列挙"
    ''' <summary>
    ''' 区分の種類
    ''' </summary>
    Public Enum ENUM_DIV_FLG
        ''' <summary>
        ''' Div1 and Div2 equal the divNo values 1 and 2 that callers pass to the constructor. Any
        ''' other number still converts, and every If in the Load handler then takes the 区分２ branch.
        ''' </summary>
        Div1 = 1                '区分１
        Div2 = 2                '区分２
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' The same message code is used twice. At load it goes to the message bar when the filtered
    ''' list is empty. In F7KeyProc it goes to a message box when there is no current row.
    ''' </summary>
    Private Const CST_MSG_NODATA As String = "E0004"        '処理対象データがありません。
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>区分の種類</summary>
    Private pDiv As ENUM_DIV_FLG = ENUM_DIV_FLG.Div1
    ''' <summary>管理物コード</summary>
    Private pMngItemCd As String = Nothing
    ''' <summary>親画面に返す処理結果と値</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
    ''' <summary>
    ''' This stays Nothing unless F7KeyProc confirms a row. Closing therefore sends either CANCEL
    ''' with Nothing or OK with a DictionaryEntry.
    ''' </summary>
    Private pRetValue As Object = Nothing
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 区分検索画面を作ります。
    ''' </summary>
    ''' <param name="divNo">区分の種類（1：区分１、2：区分２）</param>
    ''' <param name="mngItemCd">管理物コード</param>
    Public Sub New(ByVal divNo As Integer, ByVal mngItemCd As String)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' CType does not check the range, so pDiv can hold an undefined enum value.
        pDiv = CType(divNo, ENUM_DIV_FLG)
        pMngItemCd = mngItemCd
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP250F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP250F010_Load", "区分検索画面 表示 START")
        Try
            ' If the owner is not a frmBase, the cast throws and ErrorProc handles it. If there is
            ' no owner, pFrm stays Nothing and closing reports nothing back.
            pFrm = CType(Me.Owner, frmBase)
            ' Only the designer columns are shown. Their bindings are set below according to the
            ' division.
            dgv007XSP250F010.AutoGenerateColumns = False

            '見出し（管理物の区分の名称）と一覧の列
            Dim divName As String = If(pDiv = ENUM_DIV_FLG.Div1, "区分１", "区分２")
            ' The prefix picks the bound columns. For example, Div2 binds DIV2_CD, DIV2_NM and
            ' DIV2_RNM.
            Dim prefix As String = If(pDiv = ENUM_DIV_FLG.Div1, "DIV1", "DIV2")
            Dim rec As datLTM_MNGITEM_OneRec = Nothing
            Using cliMngItem As New clsLTM_MNGITEM
                rec = cliMngItem.getMngItem_OneRec(pMngItemCd)
            End Using
            ' When the management item is not found, lbl006 is left as designed and the heading
            ' keeps the default division name.
            If rec IsNot Nothing Then
                lbl006XSP250F010.Text = pMngItemCd & "　" & rec.MNGITEM_NM
                Dim title As String = If(pDiv = ENUM_DIV_FLG.Div1, rec.DIV1TITLE, rec.DIV2TITLE)
                ' A title that is Nothing or empty falls back to 区分１ or 区分２.
                If Not String.IsNullOrEmpty(title) Then
                    divName = title
                End If
            End If
            lbl002XSP250F010.Text = divName & "検索"
            Me.Text = lbl002XSP250F010.Text
            ' The first column holds the code. F7KeyProc reads this column's cell as the returned
            ' value.
            c01007XSP250F010.DataPropertyName = prefix & "_CD"
            c02007XSP250F010.DataPropertyName = prefix & "_NM"
            c03007XSP250F010.DataPropertyName = prefix & "_RNM"

            '管理物の区分
            Dim all As DataTable = If(pDiv = ENUM_DIV_FLG.Div1, New clsLTM_DIV1().getDiv1ListAll(), New clsLTM_DIV2().getDiv2ListAll())
            ' Clone copies only the columns. Rows are then imported only when their MNGITEM_CD,
            ' taken as a string, equals pMngItemCd.
            Dim tbl As DataTable = all.Clone()
            For Each row As DataRow In all.Rows
                If row("MNGITEM_CD").ToString = pMngItemCd Then
                    tbl.ImportRow(row)
                End If
            Next
            dgv007XSP250F010.DataSource = tbl
            ' An empty result only shows a message. The form stays open so the user can still
            ' cancel.
            If tbl.Rows.Count = 0 Then
                showMsgBar(CST_MSG_NODATA)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP250F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP250F010_FormClosing", "区分検索画面 終了 START")
        Try
            ' This runs before the result is reported, on every close path, including the Close
            ' call in F7KeyProc.
            setCloseFlg()
            ' The key is the form's Name and the value is pRetValue. On a cancel this pairs with
            ' CANCEL and Nothing.
            If pFrm IsNot Nothing Then
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, pRetValue))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' pFrm is cleared so that a later FormClosing on this form does not call backForm a
            ' second time.
            pFrm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The button runs the same confirm as the F7 key and a grid double-click.
    ''' </summary>
    Private Sub btn003XSP250F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP250F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The button delegates to F12KeyProc.
    ''' </summary>
    Private Sub btn004XSP250F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP250F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub dgv007XSP250F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv007XSP250F010.CellDoubleClick
        Try
            ' RowIndex is -1 for the column header, so double-clicking the header does nothing.
            If e.RowIndex >= 0 Then
                F7KeyProc()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ７キー：選んだ区分で確定</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "確定 START")
        ' CurrentRow is Nothing when the grid has no rows. Returning True keeps the form open
        ' without a result.
        If dgv007XSP250F010.CurrentRow Is Nothing Then
            showMsg(CST_MSG_NODATA)
            Return True
        End If
        ' The key is the division kind, so the caller can tell a 区分１ code from a 区分２ code.
        pRetValue = New DictionaryEntry(pDiv, CStr(dgv007XSP250F010.CurrentRow.Cells(c01007XSP250F010.Name).Value))
        fret = frmBase.Enum_FormReturn.OK
        ' Close raises FormClosing, which sends fret and pRetValue. Both must therefore be set
        ' before this line.
        Me.Close()
        Return True
    End Function
#End Region

End Class

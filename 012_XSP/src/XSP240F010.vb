Imports XCM

''' <summary>
''' 管理物検索画面。管理物（LTM_MNGITEM）、または管理物グループ（ほかの管理物のコピー元になっている管理物）を一覧から選びます。
''' 呼出し元の rcvData には、キー "XSP240F010"、確定時は処理結果 OK と値「管理物コード」、
''' 終了時は処理結果 CANCEL と値 Nothing を返します。
''' </summary>
Public Class XSP240F010

#Region "列挙"
    ''' <summary>
    ''' 検索の種類
    ''' </summary>
    Public Enum Enum_XSP240_SearchType
        ''' <summary>
        ''' Lists every item returned by getMngItemList without filtering.
        ''' </summary>
        IN_MNGITEM = 0          '全管理物
        ''' <summary>
        ''' Keeps only items that at least one other item names as its copy source, as selected by
        ''' getGroupItems.
        ''' </summary>
        IN_MNGITEM_GRP = 1      '管理物グループ（コピー元の管理物）
    End Enum
#End Region

#Region "定数"
    Private Const CST_MSG_NODATA As String = "E0004"        '処理対象データがありません。
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>検索の種類</summary>
    Private pSearchType As Enum_XSP240_SearchType = Enum_XSP240_SearchType.IN_MNGITEM
    ''' <summary>呼出し元の指定（マスタメンテナンスからは True）</summary>
    Private pMstFlg As Boolean = False
    ''' <summary>親画面に返す処理結果と値</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
    ''' <summary>
    ''' Stays Nothing on cancel. On confirm it holds the item code taken from the selected row.
    ''' </summary>
    Private pRetValue As String = Nothing
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 管理物検索画面を作ります（全管理物）。
    ''' </summary>
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 管理物検索画面を作ります。
    ''' </summary>
    ''' <param name="searchType">検索の種類</param>
    ''' <param name="mstFlg">呼出し元の指定（マスタメンテナンスからは True）</param>
    Public Sub New(ByVal searchType As Enum_XSP240_SearchType, ByVal mstFlg As Boolean)
        ' Runs the parameterless constructor first, so InitializeComponent has finished before the
        ' search type and flag are stored.
        Me.New()
        pSearchType = searchType
        ' Stored but not read by any code in this class.
        pMstFlg = mstFlg
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP240F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP240F010_Load", "管理物検索画面 表示 START")
        Try
            pFrm = CType(Me.Owner, frmBase)
            dgv005XSP240F010.AutoGenerateColumns = False
            If pSearchType = Enum_XSP240_SearchType.IN_MNGITEM_GRP Then
                ' The group search differs only in its heading, window text and filtered rows. The
                ' columns are the same.
                lbl002XSP240F010.Text = "管理物グループ検索"
                Me.Text = lbl002XSP240F010.Text
            End If

            Dim tbl As DataTable
            Using cliMngItem As New clsLTM_MNGITEM
                ' The whole list is loaded once when the form loads. This screen has no search
                ' conditions.
                tbl = cliMngItem.getMngItemList()
            End Using
            If pSearchType = Enum_XSP240_SearchType.IN_MNGITEM_GRP Then
                ' Group filtering happens in memory, on the table already loaded.
                tbl = getGroupItems(tbl)
            End If
            dgv005XSP240F010.DataSource = tbl
            If tbl.Rows.Count = 0 Then
                showMsgBar(CST_MSG_NODATA)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP240F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP240F010_FormClosing", "管理物検索画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, pRetValue))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP240F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP240F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP240F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP240F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub dgv005XSP240F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv005XSP240F010.CellDoubleClick
        Try
            ' RowIndex -1 is the column header row, so double-clicking a header does not confirm.
            If e.RowIndex >= 0 Then
                F7KeyProc()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ７キー：選んだ管理物で確定</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "確定 START")
        If dgv005XSP240F010.CurrentRow Is Nothing Then
            showMsg(CST_MSG_NODATA)
            Return True
        End If
        ' Returns the code held in designer column c01005 of the current row.
        pRetValue = CStr(dgv005XSP240F010.CurrentRow.Cells(c01005XSP240F010.Name).Value)
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function
#End Region

#Region "管理物グループ"
    ''' <summary>
    ''' 管理物のうち、いずれかの管理物のコピー元（MNGITEM_COPY_CD）になっているもの
    ''' </summary>
    Private Shared Function getGroupItems(ByVal tbl As DataTable) As DataTable
        Dim grpCds As New List(Of String)
        For Each row As DataRow In tbl.Rows
            ' Rows without a copy source add nothing. A code named by several rows is added once
            ' per row, which does not affect the Contains check below.
            If Not row.IsNull("MNGITEM_COPY_CD") Then
                grpCds.Add(row("MNGITEM_COPY_CD").ToString)
            End If
        Next
        ' Clone copies only the columns, not the rows, so ImportRow can add the chosen rows with
        ' the same layout.
        Dim ret As DataTable = tbl.Clone()
        For Each row As DataRow In tbl.Rows
            ' For example, A has no source, B and C name A, and D names B. The collected codes are
            ' A, A and B, so only rows A and B are kept.
            If grpCds.Contains(row("MNGITEM_CD").ToString) Then
                ret.ImportRow(row)
            End If
        Next
        Return ret
    End Function
#End Region

End Class

Option Strict Off

Imports System.Runtime.InteropServices

''' <summary>
''' 帳票（Access レポート）の出力。
''' 呼出し元は帳票ワーク（XTW_HEADER_WORK と帳票ごとのワークテーブル）に、この端末（HOST_NM）と
''' 帳票ID（PRT_ID）をキーにして行を書き、DB 接続を閉じてから AcPrint を呼びます。
''' AcPrint は Access を遅延バインディング（CreateObject("Access.Application")）で起動し、
''' 帳票ファイルのレポートを印刷（printFlg=True）またはプレビュー（printFlg=False）します。
''' レポートはワークテーブルのこの端末の行を読みます。
''' </summary>
Public Class clsReportFunc
    Implements IDisposable

#Region "定数"
    'Access の ProgId
    Private Const CST_ACCESS_PROGID As String = "Access.Application"
    'Access の定数（AcView, AcObjectType, AcCloseSave, AcQuitOption）
    Private Const acViewPreview As Integer = 2
    ''' <summary>
    ''' Declared locally because late binding gives no access to Access's own enumerations; the
    ''' values are passed straight into the COM calls below.
    ''' </summary>
    Private Const acReport As Integer = 3
    Private Const acSaveNo As Integer = 2
    Private Const acQuitSaveNone As Integer = 2

    'ヘッダーワークの削除・登録
    Private Const CST_SQL_DEL_HEADER As String =
        "DELETE FROM XTW_HEADER_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID"
    ''' <summary>
    ''' Number of STR columns, STR1 through STR(CST_STR_CNT). getHeaderInsSql and both loops in
    ''' exeHeaderIns read it, so the SQL columns, the parameters and the datHeader fields stay in
    ''' step.
    ''' </summary>
    Private Const CST_STR_CNT As Integer = 48
#End Region

#Region "変数"
    ''' <summary>
    ''' Optional. When set, it supplies logging, error display and the default update user; when
    ''' Nothing, AcPrint rethrows instead.
    ''' </summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>
    ''' Full path of the report database opened by Access; it can be empty when the instance only
    ''' deletes work rows.
    ''' </summary>
    Private pReportPath As String = Nothing
    Private pReportName As String = Nothing
    ''' <summary>
    ''' True prints and quits Access; False leaves a visible preview open for the user.
    ''' </summary>
    Private pPrintFlg As Boolean = True
    ''' <summary>
    ''' Guards Dispose so the form reference is cleared only once.
    ''' </summary>
    Private disposed As Boolean = False
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 帳票を指定します（ワークの削除だけに使う場合は帳票ファイルを空にできます）。
    ''' </summary>
    ''' <param name="frm">呼出し元フォーム（ログ・エラー表示に使います）</param>
    ''' <param name="reportPath">帳票ファイルのフルパス（clsCom.setReportPath）</param>
    ''' <param name="reportName">帳票ファイルの中のレポート名</param>
    ''' <param name="printFlg">True:印刷　False:プレビュー</param>
    Public Sub New(ByVal frm As frmBase, ByVal reportPath As String, ByVal reportName As String, ByVal printFlg As Boolean)
        ' Only stores the arguments; nothing opens until a work method or AcPrint is called.
        pFrm = frm
        pReportPath = reportPath
        pReportName = reportName
        pPrintFlg = printFlg
    End Sub
#End Region

#Region "ワーク"
    ''' <summary>
    ''' この端末の帳票ヘッダー（XTW_HEADER_WORK）を削除します。
    ''' </summary>
    ''' <param name="db">DB</param>
    ''' <param name="prtId">帳票ID</param>
    ''' <param name="autoTran">True ならこの削除をコミットします（clsDB.execNonQuery の autoTran）</param>
    Public Sub exeHeaderDel(ByVal db As clsDB, ByVal prtId As String, Optional ByVal autoTran As Boolean = True)
        ' delHeader only prepares the DELETE, so execNonQuery must follow for anything to run.
        delHeader(db, clsConst.CST_HOST_NM, prtId)
        ' With autoTran False the delete joins the caller's transaction and the caller commits.
        db.execNonQuery(autoTran)
    End Sub

    ''' <summary>
    ''' 帳票ヘッダーを XTW_HEADER_WORK に登録します（同じ端末・帳票IDの前の行は置き換えます）。
    ''' HOST_NM、LASTUPDUSER_CD、LASTUPD_DT が未設定なら、端末名、ログインユーザ、現在日時で登録します。
    ''' </summary>
    ''' <param name="db">DB</param>
    ''' <param name="header">ヘッダー</param>
    ''' <param name="autoTran">True なら削除と登録を 1 つのトランザクションでコミットします（開始済みのトランザクションはそのまま）</param>
    Public Sub exeHeaderIns(ByVal db As clsDB, ByVal header As datHeader, Optional ByVal autoTran As Boolean = True)
        ' An empty HOST_NM falls back to this terminal's name, which is the key the report reads.
        Dim hostNm As String = header.HOST_NM
        If String.IsNullOrEmpty(hostNm) Then
            hostNm = clsConst.CST_HOST_NM
        End If
        Dim userCd As String = header.LASTUPDUSER_CD
        ' The user is taken from the form only when the header has none and a form exists;
        ' otherwise userCd stays empty or Nothing.
        If String.IsNullOrEmpty(userCd) AndAlso pFrm IsNot Nothing Then
            userCd = pFrm._userID
        End If
        Dim updDt As DateTime = Now
        ' LASTUPD_DT is text. Text that IsDate rejects is ignored silently and the current time is
        ' used.
        If Not String.IsNullOrEmpty(header.LASTUPD_DT) AndAlso IsDate(header.LASTUPD_DT) Then
            updDt = CDate(header.LASTUPD_DT)
        End If

        ' A transaction is started here only if autoTran is set and none is open. Inside a
        ' caller's transaction, both statements join it and the caller commits or rolls back.
        Dim ownTran As Boolean = autoTran AndAlso Not db.statTran()
        Try
            If ownTran Then
                db.ctlTran(clsDB.Enum_TranCtl.tranStart)
            End If

            ' The old row for the same host and report ID is removed first, so the INSERT replaces
            ' it rather than adding a second row.
            delHeader(db, hostNm, header.PRT_ID)
            ' False leaves the commit to the block below, so the delete and insert succeed or fail
            ' together.
            db.execNonQuery(False)

            ' Parameters are declared here and then given values. Each name must match a column in
            ' getHeaderInsSql with an "@" added.
            db.setSQL(getHeaderInsSql(), False)
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@PRT_ID", clsDB.Enum_dbType.STRING)
            db.setParam("@TITLE_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@DPM_NM", clsDB.Enum_dbType.STRING)
            ' Declares @STR1 to @STR48, matching the column list built from the same constant.
            For i As Integer = 1 To CST_STR_CNT
                db.setParam("@STR" & i, clsDB.Enum_dbType.STRING)
            Next
            db.setParam("@COMMENT_TOP", clsDB.Enum_dbType.STRING)
            db.setParam("@COMMENT_LEFT", clsDB.Enum_dbType.STRING)
            db.setParam("@COMMENT_RIGHT", clsDB.Enum_dbType.STRING)
            db.setParam("@COMMENT1", clsDB.Enum_dbType.STRING)
            db.setParam("@COMMENT2", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            ' The only non-string parameter, so updDt is sent as a date, not text.
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

            db.setVal("@HOST_NM", hostNm)
            db.setVal("@PRT_ID", header.PRT_ID)
            db.setVal("@TITLE_NM", header.TITLE_NM)
            db.setVal("@DPM_NM", header.DPM_NM)
            For i As Integer = 1 To CST_STR_CNT
                ' Reflection reads datHeader's public field STR1, STR2 and so on. A missing field
                ' makes GetField return Nothing, and GetValue then fails, so datHeader must have
                ' every STR field up to CST_STR_CNT.
                db.setVal("@STR" & i, CStr(GetType(datHeader).GetField("STR" & i).GetValue(header)))
            Next
            db.setVal("@COMMENT_TOP", header.COMMENT_TOP)
            db.setVal("@COMMENT_LEFT", header.COMMENT_LEFT)
            db.setVal("@COMMENT_RIGHT", header.COMMENT_RIGHT)
            db.setVal("@COMMENT1", header.COMMENT1)
            db.setVal("@COMMENT2", header.COMMENT2)
            db.setVal("@LASTUPDUSER_CD", userCd)
            db.setVal("@LASTUPD_DT", updDt)
            ' The insert also runs without committing; the commit happens only under ownTran.
            db.execNonQuery(False)

            If ownTran Then
                db.ctlTran(clsDB.Enum_TranCtl.tranCom)
            End If
        Catch ex As Exception
            ' Rolls back only a transaction this method started and only if it is still open, then
            ' rethrows. A caller's transaction is left for the caller to handle.
            If ownTran AndAlso db.statTran() Then
                db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
            End If
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 帳票ワークのこの端末・帳票IDの行を削除します（SQL は呼出し元が渡します）。
    ''' </summary>
    ''' <param name="db">DB</param>
    ''' <param name="prtId">帳票ID</param>
    ''' <param name="sql">DELETE 文</param>
    ''' <param name="prtIdParam">SQL の帳票IDのパラメータ名</param>
    ''' <param name="hostParam">SQL のホスト名のパラメータ名</param>
    Public Sub exeWorkDel(ByVal db As clsDB, ByVal prtId As String, ByVal sql As String, ByVal prtIdParam As String, ByVal hostParam As String)
        ' The caller supplies the DELETE text and both parameter names, which must appear in sql
        ' exactly as given.
        db.setSQL(sql, False)
        db.setParam(prtIdParam, clsDB.Enum_dbType.STRING)
        db.setParam(hostParam, clsDB.Enum_dbType.STRING)
        db.setVal(prtIdParam, prtId)
        db.setVal(hostParam, clsConst.CST_HOST_NM)
        ' This overload always commits on its own, so it cannot join a caller's transaction.
        db.execNonQuery(True)
    End Sub

    ''' <summary>
    ''' 帳票ワークのこの端末の行を削除します（SQL は呼出し元が渡します）。
    ''' </summary>
    ''' <param name="db">DB</param>
    ''' <param name="sql">DELETE 文</param>
    ''' <param name="hostParam">SQL のホスト名のパラメータ名</param>
    ''' <param name="autoTran">True ならこの削除をコミットします（clsDB.execNonQuery の autoTran）</param>
    Public Sub exeWorkDel(ByVal db As clsDB, ByVal sql As String, ByVal hostParam As String, ByVal autoTran As Boolean)
        ' Filters on the host only, so it removes this terminal's rows for every report ID in that
        ' work table.
        db.setSQL(sql, False)
        db.setParam(hostParam, clsDB.Enum_dbType.STRING)
        db.setVal(hostParam, clsConst.CST_HOST_NM)
        db.execNonQuery(autoTran)
    End Sub

    ''' <summary>
    ''' Prepares the header DELETE without executing it; each caller runs execNonQuery with its own
    ''' commit choice.
    ''' </summary>
    Private Sub delHeader(ByVal db As clsDB, ByVal hostNm As String, ByVal prtId As String)
        db.setSQL(CST_SQL_DEL_HEADER, False)
        db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
        db.setParam("@PRT_ID", clsDB.Enum_dbType.STRING)
        db.setVal("@HOST_NM", hostNm)
        db.setVal("@PRT_ID", prtId)
    End Sub

    Private Shared Function getHeaderInsSql() As String
        Dim cols As New List(Of String)
        cols.AddRange(New String() {"HOST_NM", "PRT_ID", "TITLE_NM", "DPM_NM"})
        For i As Integer = 1 To CST_STR_CNT
            cols.Add("STR" & i)
        Next
        cols.AddRange(New String() {"COMMENT_TOP", "COMMENT_LEFT", "COMMENT_RIGHT", "COMMENT1", "COMMENT2", "LASTUPDUSER_CD", "LASTUPD_DT"})
        Return "INSERT INTO XTW_HEADER_WORK (" & String.Join(",", cols) & ") VALUES (@" & String.Join(",@", cols) & ")"
    End Function
#End Region

#Region "印刷"
    ''' <summary>
    ''' Access を起動して帳票ファイルを開き、レポートを印刷（copies 部）またはプレビューします。
    ''' プレビューは Access の画面を利用者に任せます（閉じるのは利用者）。
    ''' 失敗した場合はエラーを記録・表示して False を返します。
    ''' </summary>
    ''' <param name="copies">印刷部数（1 未満は 1 部）</param>
    ''' <returns>True:正常　False:異常</returns>
    Public Function AcPrint(ByVal copies As Integer) As Boolean
        ' Declared outside Try so that Catch and Finally can reach the COM object.
        Dim acApp As Object = Nothing
        Try
            If pFrm IsNot Nothing Then
                pFrm.log(clsSysMst.logLevel.logDBG, "AcPrint", "帳票出力 START " & pReportPath & " " & pReportName & If(pPrintFlg, " 印刷 " & copies & "部", " プレビュー"))
            End If
            ' A value such as 0 or -1 from the print settings is raised to one copy.
            If copies < 1 Then
                copies = 1
            End If

            ' Starts a new Access instance through late binding; Option Strict Off lets the member
            ' calls below compile without the Access type library.
            acApp = CreateObject(CST_ACCESS_PROGID)
            If pPrintFlg Then
                acApp.OpenCurrentDatabase(pReportPath)
                ' The report is opened in preview even when printing, because PrintOut prints the
                ' active object and the report must be open first.
                acApp.DoCmd.OpenReport(pReportName, acViewPreview)
                acApp.DoCmd.PrintOut(Copies:=copies)
                ' The report is closed without saving and Access quits, so no instance stays
                ' behind after printing.
                acApp.DoCmd.Close(acReport, pReportName, acSaveNo)
                acApp.CloseCurrentDatabase()
                acApp.Quit(acQuitSaveNone)
            Else
                ' Made visible before the report opens so the user sees the preview window.
                acApp.Visible = True
                acApp.OpenCurrentDatabase(pReportPath)
                acApp.DoCmd.OpenReport(pReportName, acViewPreview)
                ' UserControl hands the instance to the user, so releasing the COM reference below
                ' does not close the preview.
                acApp.UserControl = True
            End If
            Return True

        Catch ex As Exception
            '印刷の途中で失敗した Access は閉じる
            If acApp IsNot Nothing AndAlso pPrintFlg Then
                Try
                    acApp.Quit(acQuitSaveNone)
                Catch ex2 As Exception
                    'ignore
                End Try
            End If
            ' Without a form there is nowhere to show the error, so it is rethrown; Finally still
            ' releases the COM object.
            If pFrm Is Nothing Then
                Throw
            End If
            pFrm.ErrorProc(ex, True)
            Return False
        Finally
            ' Releases the runtime wrapper in both paths. In print mode Access has already quit;
            ' in preview mode it stays open under user control.
            If acApp IsNot Nothing AndAlso Marshal.IsComObject(acApp) Then
                Marshal.FinalReleaseComObject(acApp)
            End If
            acApp = Nothing
        End Try
    End Function
#End Region

#Region "破棄"
    ''' <summary>
    ''' Only drops the form reference; calling Dispose again does nothing more.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposed Then
            pFrm = Nothing
        End If
        disposed = True
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

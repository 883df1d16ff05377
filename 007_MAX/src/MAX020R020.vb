' Prints a report for a parent form from data prepared in a work table. The constructor stores the
' form, the preview flag, the title, the search condition, the search criteria, the table code and
' the print pattern for later use. exeReport is the entry point. It looks up the print settings
' for the form and class, builds the report path, and opens a report helper and a database
' connection. Inside that connection it deletes old header and work rows, calls exeReportPre,
' stops when GetPrtDatCnt finds no rows, and only then inserts the header and prints.
Imports XCM.clsEnum
Imports XCM.ConstCm
Imports XCM.MSG
Imports XCM.clsSysMst
Imports XSP.clsMapConst
Imports XSP.clsFuncConst

Partial Public Class MAX020R020
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region " Const "

    '***************************************************************************
    '*  CAStronクラス名定義
    '***************************************************************************
    Private Const CST_LOG_PRODUCT As String = "診療情報管理"
    ''' <summary>
    ''' Both log constants go into every logEx call, so log lines from this class can be filtered by
    ''' product and by class.
    ''' </summary>
    Private Const CST_LOG_CLASS As String = "未入力チェック印刷"

    ' 疾患コンボボタン
    Private Const sBTN_PTN_1_1 As String = "btn075MAX020F010"
    ''' <summary>
    ''' Button control names on the MAX020F010 form, grouped into patterns 1 to 6; within a group
    ''' the constant index is the order, so the numeric part of a name is not always ascending (for
    ''' example 2_9 is btn145 while 2_8 is btn172).
    ''' </summary>
    Private Const sBTN_PTN_1_2 As String = "btn078MAX020F010"
    Private Const sBTN_PTN_1_3 As String = "btn081MAX020F010"
    Private Const sBTN_PTN_1_4 As String = "btn084MAX020F010"
    Private Const sBTN_PTN_1_5 As String = "btn087MAX020F010"
    Private Const sBTN_PTN_1_6 As String = "btn090MAX020F010"
    Private Const sBTN_PTN_1_7 As String = "btn093MAX020F010"
    Private Const sBTN_PTN_1_8 As String = "btn096MAX020F010"
    Private Const sBTN_PTN_1_9 As String = "btn099MAX020F010"
    Private Const sBTN_PTN_1_10 As String = "btn102MAX020F010"
    Private Const sBTN_PTN_1_11 As String = "btn112MAX020F010"
    Private Const sBTN_PTN_1_12 As String = "btn115MAX020F010"
    Private Const sBTN_PTN_1_13 As String = "btn118MAX020F010"
    Private Const sBTN_PTN_1_14 As String = "btn126MAX020F010"


    ''' <summary>
    ''' Pattern 2 buttons; sBTN_PTN_2_9 deliberately breaks the ascending numbering, so keep the
    ''' index-to-name mapping when editing.
    ''' </summary>
    Private Const sBTN_PTN_2_1 As String = "btn137MAX020F010"
    Private Const sBTN_PTN_2_2 As String = "btn154MAX020F010"
    Private Const sBTN_PTN_2_3 As String = "btn157MAX020F010"
    Private Const sBTN_PTN_2_4 As String = "btn160MAX020F010"
    Private Const sBTN_PTN_2_5 As String = "btn163MAX020F010"
    Private Const sBTN_PTN_2_6 As String = "btn166MAX020F010"
    Private Const sBTN_PTN_2_7 As String = "btn169MAX020F010"
    Private Const sBTN_PTN_2_8 As String = "btn172MAX020F010"
    Private Const sBTN_PTN_2_9 As String = "btn145MAX020F010"
    Private Const sBTN_PTN_2_10 As String = "btn175MAX020F010"
    Private Const sBTN_PTN_2_11 As String = "btn178MAX020F010"
    Private Const sBTN_PTN_2_12 As String = "btn181MAX020F010"
    Private Const sBTN_PTN_2_13 As String = "btn184MAX020F010"
    Private Const sBTN_PTN_2_14 As String = "btn189MAX020F010"
    Private Const sBTN_PTN_2_15 As String = "btn194MAX020F010"

    ''' <summary>
    ''' Pattern 3 buttons; sBTN_PTN_3_13 holds btn206, which is lower than 3_1, so don't sort these
    ''' by name.
    ''' </summary>
    Private Const sBTN_PTN_3_1 As String = "btn209MAX020F010"
    Private Const sBTN_PTN_3_2 As String = "btn212MAX020F010"
    Private Const sBTN_PTN_3_3 As String = "btn215MAX020F010"
    Private Const sBTN_PTN_3_4 As String = "btn218MAX020F010"
    Private Const sBTN_PTN_3_5 As String = "btn221MAX020F010"
    Private Const sBTN_PTN_3_6 As String = "btn224MAX020F010"
    Private Const sBTN_PTN_3_7 As String = "btn227MAX020F010"
    Private Const sBTN_PTN_3_8 As String = "btn230MAX020F010"
    Private Const sBTN_PTN_3_9 As String = "btn233MAX020F010"
    Private Const sBTN_PTN_3_10 As String = "btn236MAX020F010"
    Private Const sBTN_PTN_3_11 As String = "btn239MAX020F010"
    Private Const sBTN_PTN_3_12 As String = "btn242MAX020F010"
    Private Const sBTN_PTN_3_13 As String = "btn206MAX020F010"
    Private Const sBTN_PTN_3_14 As String = "btn245MAX020F010"
    Private Const sBTN_PTN_3_15 As String = "btn248MAX020F010"
    Private Const sBTN_PTN_3_16 As String = "btn251MAX020F010"
    Private Const sBTN_PTN_3_17 As String = "btn254MAX020F010"
    Private Const sBTN_PTN_3_18 As String = "btn257MAX020F010"
    Private Const sBTN_PTN_3_19 As String = "btn260MAX020F010"
    Private Const sBTN_PTN_3_20 As String = "btn263MAX020F010"

    ''' <summary>
    ''' Pattern 4 buttons; the last entry, btn275, is numerically the lowest of the group.
    ''' </summary>
    Private Const sBTN_PTN_4_1 As String = "btn278MAX020F010"
    Private Const sBTN_PTN_4_2 As String = "btn281MAX020F010"
    Private Const sBTN_PTN_4_3 As String = "btn284MAX020F010"
    Private Const sBTN_PTN_4_4 As String = "btn287MAX020F010"
    Private Const sBTN_PTN_4_5 As String = "btn290MAX020F010"
    Private Const sBTN_PTN_4_6 As String = "btn293MAX020F010"
    Private Const sBTN_PTN_4_7 As String = "btn275MAX020F010"

    ''' <summary>
    ''' Pattern 5 buttons; as in pattern 4, the seventh entry, btn305, comes before the first
    ''' numerically.
    ''' </summary>
    Private Const sBTN_PTN_5_1 As String = "btn308MAX020F010"
    Private Const sBTN_PTN_5_2 As String = "btn311MAX020F010"
    Private Const sBTN_PTN_5_3 As String = "btn314MAX020F010"
    Private Const sBTN_PTN_5_4 As String = "btn317MAX020F010"
    Private Const sBTN_PTN_5_5 As String = "btn320MAX020F010"
    Private Const sBTN_PTN_5_6 As String = "btn323MAX020F010"
    Private Const sBTN_PTN_5_7 As String = "btn305MAX020F010"

    ''' <summary>
    ''' Pattern 6 buttons; this group has six entries and none out of sequence.
    ''' </summary>
    Private Const sBTN_PTN_6_1 As String = "btn367MAX020F010"
    Private Const sBTN_PTN_6_2 As String = "btn370MAX020F010"
    Private Const sBTN_PTN_6_3 As String = "btn373MAX020F010"
    Private Const sBTN_PTN_6_4 As String = "btn378MAX020F010"
    Private Const sBTN_PTN_6_5 As String = "btn381MAX020F010"
    Private Const sBTN_PTN_6_6 As String = "btn384MAX020F010"

#End Region

#Region " Private変数 "
    ' 親フォーム
    Dim pForm As XCM.frmBase = Nothing
    ' 印刷先（プレビュー：True）
    Dim pPrint As Boolean = False
    ' 帳票タイトル
    Dim pTitle As String = Nothing
    ' 帳票サブタイトル
    Dim pSubTitle As String = Nothing
    ' マスタ検索画面の検索条件
    Dim pCondition As String = Nothing
    ' 印刷パターン
    Dim pPattern As String = Nothing
    ' クライテリア
    Dim pCliSearch As XSP.clsSearch
    ' テーブルコード
    Dim pTblCd As String = Nothing
#End Region

#Region " IDisposable Members "

    ''' <summary>
    ''' With disposing True, only the references and values held by this instance are cleared; no
    ''' database or report object is owned here.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            pForm = Nothing
            pPrint = False
            pTitle = Nothing
            pCondition = Nothing
            pCliSearch = Nothing
            pPattern = 0
        End If

    End Sub

    'Disposeメソッドによるクラスの破棄を行い、リソースを解放する
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Clears the fields first; SuppressFinalize then stops the runtime from running the
        ' finalizer again for an instance already cleaned up.
        Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region " コンストラクタ "
    ''' <summary>
    ''' pCliSearch is ByRef, but only the object reference is copied into the field, so a later
    ''' reassignment of the caller's variable is not seen here; changes to the shared object are.
    ''' </summary>
    Public Sub New(ByVal pForm As XCM.frmBase, ByVal pPrint As Boolean, ByVal pTitle As String, _
                   ByVal pCondition As String, ByRef pCliSearch As XSP.clsSearch, ByVal pTblCd As String, ByVal pPattern As String)
        MyBase.New()
        Me.pForm = pForm
        Me.pPrint = pPrint
        Me.pTitle = pTitle
        Me.pCondition = pCondition
        Me.pCliSearch = pCliSearch
        Me.pTblCd = pTblCd
        Me.pPattern = pPattern
    End Sub

#End Region

#Region " □帳票出力処理 exeReport()"
    '処理概要/* *****************************************************  */
    '/*      1.帳票定義取得処理                                        */
    '/*      2.事前処理(exeReportPre)                                  */
    '/*      　帳票出力対象データの取得処理を行う                      */
    '/*      3.ヘッダー情報登録処理                                    */
    '/*      4.ワークデータ抽出処理                                    */
    '/*      5.発行処理                                                */
    '/*                                                                */
    '/*  機能説明                                                      */
    '/*      帳票出力処理を行う。                                      */
    '/*                                                                */
    '/*  返り値                                                        */
    '/*      真(True) : 正常処理 / 偽(False) : アプリケーションエラー  */
    '/*      　　　　 : システムエラー                                 */
    '/* *****************************************************  *///
    Friend Function exeReport() As Boolean

        '開始ログ出力(INFO) 
        logEx(logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "exeReport", CST_LOG_PRODUCT, CST_LOG_CLASS, _
           "帳票出力処理 Start")

        ' All locals start as Nothing so the Finally block can clear them whatever step fails.
        Dim clsApr As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim clsCom As XSP.clsCom = Nothing
        Dim sngl As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim sFullPath As String = Nothing
        Dim bRtn As Boolean = False

        Try
            clsApr = New XSP.clsXTM_PRINTSETTING_ACCESS
            clsCom = New XSP.clsCom

            '----------------------------
            '1.帳票定義取得処理
            '----------------------------
            sngl = clsApr.getAccessSettingOneRec(pForm.Name, Me.GetType.Name)
            ' No print setting row for this form and class name means the report may not be
            ' printed; the method returns False without a message.
            If sngl Is Nothing Then
                Return False    '権限なし
            End If

            '印刷処理の呼び出し
            sFullPath = clsCom.setReportPath(sngl.FILE_NM)

            ' The Using block makes sure the report helper is disposed on every return path below,
            ' including the early Returns inside the inner database block.
            Using pReportFnc As New XSP.clsReportFunc(pForm, sFullPath, sngl.REPORT_NM, pPrint)
                '---------------------------- 
                '2.事前処理 
                '---------------------------- 
                Using pDB As New XCM.clsDB(clsSysMst.ctlConfigData, False)

                    'ヘッダーデータ削除
                    pReportFnc.exeHeaderDel(pDB, Me.GetType.Name, True)
                    'ワークデータ削除
                    pReportFnc.exeWorkDel(pDB, " DELETE " & _
                                               vbTab & "FROM " & _
                                               vbTab & vbTab & "MTW_CHK_OBJECT  " & _
                                               "WHERE " & _
                                               vbTab & vbTab & "HOST_NM = @HOST_NM", "@HOST_NM", True)

                    ' exeReportPre runs after the old header and work rows are deleted, so it
                    ' works against an empty slate for this host. A False result aborts with no
                    ' header inserted.
                    If Not exeReportPre(pDB) Then
                        Return False
                    End If
                    '---------------------------- 
                    '2.帳票出力対象データが存在しない場合
                    '---------------------------- 
                    If Me.GetPrtDatCnt(pDB) = 0 Then
                        ' With no rows to print, message E0004 is shown. bRtn is still False at
                        ' this point, so the caller gets False without any print attempt.
                        pForm.showMsg("E0004", Nothing, Nothing)
                        Return bRtn
                    End If

                    'ヘッダーデータ登録
                    pReportFnc.exeHeaderIns(pDB, getHeaderData(), True)

                End Using

                '---------------------------- 
                '3.印刷処理 
                '---------------------------- 
                If pReportFnc.AcPrint(sngl.NUMBERPRINTED) = False Then
                    bRtn = False
                Else
                    bRtn = True
                End If

            End Using
            ' True only when AcPrint reported success; every earlier exit returns False.
            Return bRtn

        Catch ex As Exception
            ' A bare Throw rethrows the exception with its stack trace intact; there is no logging
            ' or message here, so the caller must handle it.
            Throw
        Finally
            ' These references are cleared on success, early return and exception alike;
            ' pReportFnc and pDB are already disposed by their Using blocks.
            clsApr = Nothing
            sngl = Nothing
            clsCom = Nothing
        End Try

    End Function
#End Region


End Class

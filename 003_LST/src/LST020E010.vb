' Writes loan statistics into an Excel template. ExePutExcel resolves the template path, checks
' that the file exists and that it holds both a parameter sheet and a data sheet, and checks the
' row and column limits. It then hands the sheet data and vertical-axis items to a fresh
' clsLST010F010, whose PutExcel does the output. Each failed check shows a message and returns
' False, and Dispose releases that helper and clears every reference.
Option Explicit On

Imports System.Data.SqlClient
Imports XCM.clsSysMst
Imports XCM.clsComFnc
Imports XCM.clsConst
Imports XCM.msgConst
Imports LST.LST010F010
Imports LST.sqlLST010F010

Public NotInheritable Class LST020E010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements System.IDisposable

    Protected disposed As Boolean = False
    ''' <summary>
    ''' Cleanup runs once: only cliLST010F010 is disposed, the other references are set to Nothing,
    ''' and the disposed flag turns later calls into no-ops.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If (Not Me.disposed) Then
            If cliLST010F010 IsNot Nothing Then
                cliLST010F010.Dispose()
            End If

            pFrm = Nothing
            cliCom = Nothing
            cliLST010F010 = Nothing
            cliExcelFunc = Nothing
        End If
        disposed = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Form given to New. ExePutExcel logs through it on its first line and passes it to each
    ''' helper call, so calls must come before Dispose clears it.
    ''' </summary>
    Private pFrm As XCM.frmBase = Nothing
    Private cliLST010F010 As clsLST010F010 = New clsLST010F010
    Private cliCom As XSP.clsCom = New XSP.clsCom
    Private cliExcelFunc As XSP.clsExcelFunc = New XSP.clsExcelFunc
    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="pForm">XCM.frmBase</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pForm As System.Windows.Forms.Form)

        '自画面情報を格納
        pFrm = pForm
    End Sub

    ''' <summary>
    ''' Template used when no file name is given; cliCom.setExcelTemplatePath turns it into a full
    ''' path.
    ''' </summary>
    Private Const CST_DEFAULT_TEMPLATE_FILENAME As String = "汎用.xls"

    ''' <summary>
    ''' 出力処理(帳票出力⇒Excel出力⇒)
    ''' </summary>
    ''' <param name="pParmSheetData">シート情報</param>
    ''' <param name="cTate">縦軸項目一覧</param>
    ''' <param name="pFileNm">ファイル名</param>
    ''' <param name="pSheetNm">シート名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExePutExcel(ByVal pParmSheetData As clsLST010F010.PrmShtData _
                                , ByVal cTate As List(Of clsLST010F010.clsTate) _
                                , ByVal pFileNm As String _
                                , ByVal pSheetNm As String) As Boolean

        Me.pFrm.log(XCM.clsSysMst.logLevel.logDBG, "ExePutExcel", "帳票Excel出力処理 Start")
        Dim ret As Boolean = False
        Try
            ' A new helper for each call, so the sheet data and axis list assigned below never
            ' carry over from an earlier output.
            cliLST010F010 = New clsLST010F010 '画面クラス
            cliLST010F010.pPrmShtData = pParmSheetData '帳票出力用パラメータシートデータ設定

            Dim path As String
            If String.IsNullOrEmpty(pFileNm) Then
                '既存ファイル選択なしの場合、汎用テンプレートのパス
                path = cliCom.setExcelTemplatePath(CST_DEFAULT_TEMPLATE_FILENAME)
            Else
                path = Me.cliLST010F010.GetFileNmForStatistics(pFrm, pFileNm, True)
            End If

            'ファイルがない場合、エラーメッセージ表示し、処理を終了
            If Not System.IO.File.Exists(path) Then

                showMsgEx("E0003", {"雛型ファイルが存在しない", "出力", String.Concat("必要ファイル：", path)})
                Return ret
            End If

            Dim sheetNmArray As ArrayList = Me.cliExcelFunc.getSheetNames(path)

            Dim templateCount As Integer = 0
            '雛型ファイルをオープンし、
            '雛型シートが存在しない場合、エラーメッセージ表示し、処理を終了
            For i As Integer = 0 To sheetNmArray.Count - 1
                ' Counts sheets named exactly パラメータ or データ, and two matches are needed. For
                ' example, sheets パラメータ, データ and a summary sheet give 2 and pass, while a workbook
                ' with only データ gives 1 and is rejected.
                If sheetNmArray(i).ToString = "パラメータ" _
                    Or sheetNmArray(i).ToString = "データ" Then
                    templateCount += 1

                End If
            Next

            If templateCount < 2 Then
                showMsgEx("E0003", {"雛型シートが存在しない", "出力", Nothing})
                Return ret
            End If

            Dim errMsgID As String = String.Empty
            Dim errMsgPrm() As String = Nothing
            ' On False, the message ID and parameters held in errMsgID and errMsgPrm after the
            ' check are shown as they are.
            If Me.cliLST010F010.ChkMaxRowColForExcel(pFrm, cTate, path, True, errMsgID, errMsgPrm) = False Then
                showMsgEx(errMsgID, errMsgPrm)
                Return ret
            End If
            cliLST010F010.cPutTate = cTate
            ' ret is PutExcel's own result; an exception from any step is rethrown to the caller
            ' rather than turned into False.
            ret = cliLST010F010.PutExcel(pFrm, False, path, pSheetNm, True)

            Return ret
        Catch ex As Exception
            ' 例外が発生した時の処理
            Throw
        End Try
    End Function

End Class

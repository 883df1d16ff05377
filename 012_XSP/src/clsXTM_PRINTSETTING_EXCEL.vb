''' <summary>
''' 帳票出力設定（Excel）マスタ（XTM_PRINTSETTING_EXCEL）の参照。
''' </summary>
Public Class clsXTM_PRINTSETTING_EXCEL

    ''' <summary>
    ''' The same lookup shape as the Access settings, but reading SHEET_NM instead of REPORT_NM.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT FILE_NM, SHEET_NM, NUMBERPRINTED FROM XTM_PRINTSETTING_EXCEL " &
        "WHERE SCREEN_CD=@SCREEN_CD AND PRT_ID=@PRT_ID"

    ''' <summary>
    ''' 画面と帳票IDの Excel 出力設定を返します。無い場合は Nothing。
    ''' </summary>
    ''' <param name="screenCd">画面ID（呼出し元フォームの Name）</param>
    ''' <param name="prtId">帳票ID（Excel 出力クラスの名前）</param>
    Public Function getExcelSettingOneRec(ByVal screenCd As String, ByVal prtId As String) As datXTM_PRINTSETTING_EXCEL_OneRec
        Dim lst As New ArrayList
        ' Using disposes the connection even when the Return inside it is taken.
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL(CST_SQL_SEL, False)
            db.setParam("@SCREEN_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@PRT_ID", clsDB.Enum_dbType.STRING)
            db.setVal("@SCREEN_CD", screenCd, False)
            db.setVal("@PRT_ID", prtId, False)
            ' Only the first matching row is returned.
            If db.execQuery(GetType(datXTM_PRINTSETTING_EXCEL_OneRec), lst, False) > 0 Then
                Return CType(lst(0), datXTM_PRINTSETTING_EXCEL_OneRec)
            End If
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' 画面と帳票IDの Excel 出力設定を読み、雛型ファイルを確かめて返します。
    ''' templatePath が空の場合は、雛型フォルダの FILE_NM（空なら 帳票ID.xls）を入れて返します。
    ''' 設定が無い、出力するシート名が無い、雛型ファイルが無い場合はメッセージを表示して Nothing を返します。
    ''' </summary>
    ''' <param name="screenCd">画面ID（呼出し元フォームの Name）</param>
    ''' <param name="prtId">帳票ID（Excel 出力クラスの名前）</param>
    ''' <param name="templatePath">【参照渡し】雛型ファイルのフルパス</param>
    ''' <param name="excelFunc">雛型ファイル名の確認に使う Excel 補助機能</param>
    Public Function getChkExcelSettingOneRec(ByVal screenCd As String, ByVal prtId As String,
                                             ByRef templatePath As String, ByVal excelFunc As clsExcelFunc) As datXTM_PRINTSETTING_EXCEL_OneRec
        ' Goes through getExcelSettingOneRec, so the lookup opens its own connection.
        Dim rec As datXTM_PRINTSETTING_EXCEL_OneRec = getExcelSettingOneRec(screenCd, prtId)
        Dim msgId As String = Nothing
        Dim msgParams() As String = Nothing

        ' Checks run in this order: setting missing, then sheet name empty, then template file.
        ' Each failure shows message E0003 with the reason, the action and the screen/report pair,
        ' then returns Nothing.
        If rec Is Nothing Then
            clsSysMst.showMsgEx("E0003", New String() {"Excel出力設定が存在しない", "出力", "画面：" & screenCd & "　帳票：" & prtId})
            Return Nothing
        End If
        If String.IsNullOrEmpty(rec.SHEET_NM) Then
            clsSysMst.showMsgEx("E0003", New String() {"Excel出力設定のシート名が設定されていない", "出力", "画面：" & screenCd & "　帳票：" & prtId})
            Return Nothing
        End If
        ' A path supplied by the caller is only checked, never rebuilt. Otherwise it is built from
        ' FILE_NM, or from prtId plus ".xls", e.g. prtId RPT01 with empty FILE_NM gives
        ' setExcelTemplatePath("RPT01.xls"). Being ByRef, the caller sees the built path even if
        ' the next check fails.
        If String.IsNullOrEmpty(templatePath) Then
            templatePath = New clsCom().setExcelTemplatePath(If(String.IsNullOrEmpty(rec.FILE_NM), prtId & ".xls", rec.FILE_NM))
        End If
        ' chkFileName fills msgId and msgParams on failure, and they are shown as they are.
        If Not excelFunc.chkFileName(templatePath, msgId, msgParams) Then
            clsSysMst.showMsgEx(msgId, msgParams)
            Return Nothing
        End If
        Return rec
    End Function

End Class

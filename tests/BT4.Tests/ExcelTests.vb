Imports System.IO
Imports ClosedXML.Excel
Imports XSP

''' <summary>
''' Excel 出力（XSP の Excel クラス、Excel は stubs/Excel の代役）：雛型ブックをコピーしてパラメータ・データを書き、
''' 保存・印刷・プレビューする。代役は印刷とプレビューのたびにブックの写しを印刷フォルダー（環境定義 PrintDir）に置く。
''' 手順は呼出し元（LSR010F050 → LSR010E050.exeExcel、clsLST010F010.PutExcel → PutExcelDataForPrev、
''' clsPRINELIN010F010.GetPrintSettingExcel → exePutExcel）と同じ。
''' テストの Excel 出力設定は SCREEN_CD 'TEXC010F010'。
''' </summary>
Public Class ExcelTests
    Implements IDisposable

    ''' <summary>
    ''' The screen code scopes every setting row this class inserts; cleanup deletes only rows with
    ''' this code.
    ''' </summary>
    Private Const SCREEN_CD As String = "TEXC010F010"

    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>
    ''' xUnit creates a new instance for each test. Clearing the setting rows here and in Dispose
    ''' means rows inserted by one test never reach another.
    ''' </summary>
    Public Sub New()
        cleanup()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        cleanup()
    End Sub

#Region "補助"
    Private Shared Sub cleanup()
        exec("DELETE FROM XTM_PRINTSETTING_EXCEL WHERE SCREEN_CD = '" & SCREEN_CD & "'")
    End Sub

    ''' <summary>
    ''' Snapshot of the print folder. When the folder does not exist yet, the result is an empty
    ''' array, so the Except in newPrintFiles still works on a first run.
    ''' </summary>
    Private Shared Function printFiles() As String()
        Dim dir As String = clsSysMst.ctlConfigData.PrintDir
        If Not Directory.Exists(dir) Then
            Return New String() {}
        End If
        Return Directory.GetFiles(dir)
    End Function

    ''' <summary>手順の前後で増えた印刷フォルダーのファイルのうち、名前が suffix で終わるもの</summary>
    Private Shared Function newPrintFiles(ByVal before As String(), ByVal suffix As String) As String()
        Return printFiles().Except(before).Where(Function(f) f.EndsWith(suffix)).ToArray()
    End Function

    Private Shared Function openBook(ByVal path As String) As XLWorkbook
        Using ms As New MemoryStream(File.ReadAllBytes(path))
            Return New XLWorkbook(ms)
        End Using
    End Function
#End Region

    ''' <summary>
    ''' 雛型の流れ（LSR010F050 の Excel ボタン → LSR010E050.exeExcel）：設定の雛型のシートを新しいブックにコピーし、
    ''' パラメータシートとデータシートを書式の後に書いて出力フォルダーに保存し、画面表示（プレビュー）する。
    ''' </summary>
    <Fact>
    Public Sub TemplateFlowWritesParameterAndDataSheetsToOutputWorkbook()
        Dim cliCom As New clsCom
        Directory.CreateDirectory(cliCom.getExcelFolder())
        'LSR010F050 の画面ロード：雛型のパスとシート名（出力ファイル名）
        Dim drExcel As datXTM_PRINTSETTING_EXCEL_OneRec = New clsXTM_PRINTSETTING_EXCEL().getExcelSettingOneRec("LSR010F050", "LSR010E050")
        Dim pValueTemp As String = Path.Combine(clsSysMst.getTemplatePath(), drExcel.FILE_NM)
        Dim pValuePut As String = drExcel.SHEET_NM
        Dim outPath As String = cliCom.setExcelPutPath(cliCom.getFileName(pValuePut) & ".xls")
        If File.Exists(outPath) Then File.Delete(outPath)
        Dim before As String() = printFiles()

        'LSR010E050.exeExcel（グリッドで選択された 2 行）
        Dim cliExcelFunc As New clsExcelFunc
        ' getChkExcelSettingOneRec returns Nothing when the setting row or the template is missing
        ' (see the last test); here both are expected to exist.
        Dim rec As datXTM_PRINTSETTING_EXCEL_OneRec = New clsXTM_PRINTSETTING_EXCEL().getChkExcelSettingOneRec("LSR010F050", "LSR010E050", pValueTemp, cliExcelFunc)
        Assert.NotNull(rec)
        Dim rows As String()() = {New String() {"00012", "山田　太郎", "ﾔﾏﾀﾞ ﾀﾛｳ", "", "", "", "", "1", "男", "1970/02/03", "2020/04/01", "2024/05/06", "", "備考"},
                                  New String() {"00034", "鈴木　花子", "ｽｽﾞｷ ﾊﾅｺ", "", "", "", "", "2", "女", "1985/12/31", "2021/01/02", "", "", ""}}
        Dim iRow1 As Integer = rows.Length
        Dim strAryDat(rows.Length, 14) As String
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To 13
                strAryDat(r, c) = rows(r)(c)
            Next
        Next
        Dim intExcelPageTitle As New XSP.clsExcel.PosInfo(1, 1)
        Dim intExcelParam() As XSP.clsExcel.PosInfo = {New XSP.clsExcel.PosInfo(2, 1), New XSP.clsExcel.PosInfo(2, 2), New XSP.clsExcel.PosInfo(2, 3)}

        Using cliGetExcel As New XSP.clsExcel(False)
            Using objExcels As New XSP.clsExcelBooks(cliGetExcel, False)
                Using objExcel As New XSP.clsExcelBook(objExcels, False)
                    Using objWorksheets As New XSP.clsExcelSheets(objExcel)
                        Using objWorksheet As New XSP.clsExcelSheet()
                            ' A new book with no sheets gets one. Otherwise every sheet but the
                            ' first is deleted, counting down so the remaining indexes stay valid.
                            ' Sheet 1 is then the anchor after which the template sheets are
                            ' copied.
                            If objWorksheets.Count = 0 Then
                                objWorksheets.Add()
                            Else
                                For intSheetCnt As Integer = objWorksheets.Count To 2 Step -1
                                    objWorksheet.SetSheet(objWorksheets, intSheetCnt)
                                    objWorksheet.Delete()
                                Next
                            End If
                            objWorksheet.SetSheet(objWorksheets, 1)
                            Using objWSheetsTemp As New XSP.clsExcelBook(objExcels, pValueTemp, True)
                                Using objWSheetsTemps As New XSP.clsExcelSheets(objWSheetsTemp)
                                    objWSheetsTemps.CopyAfterSheets(objWorksheet)
                                End Using
                            End Using
                            objWorksheet.SetSheet(objWorksheets, 1)
                            objWorksheet.Delete()

                            Using xlRng As New XSP.clsExcelRange
                                Using objInsOrkSheet As New XSP.clsExcelRow
                                    objWorksheet.SetSheet(objWorksheets, "パラメータ")
                                    xlRng.SetMultiFormat(objWorksheet, cliGetExcel.getMultiCellStyle(intExcelPageTitle, New XSP.clsExcel.PosInfo(2, 1), New XSP.clsExcel.PosInfo(2, 8)), "@")
                                    xlRng.SetRangeValue(objWorksheet, cliGetExcel.getCellStyle(intExcelPageTitle, intExcelParam(0)), cliCom.getFileName(pValuePut))
                                    xlRng.SetRangeValue(objWorksheet, cliGetExcel.getCellStyle(intExcelPageTitle, intExcelParam(1)), CStr(iRow1))
                                    xlRng.SetRangeValue(objWorksheet, cliGetExcel.getCellStyle(intExcelPageTitle, intExcelParam(2)), Now.ToString("yyyy/MM/dd"))

                                    objWorksheet.SetSheet(objWorksheets, "データ")
                                    ' The data area A2:N4 (columns 1–14, rows 2 to iRow1+2) is set
                                    ' to text first, then columns J–M (10–13) are set to a date
                                    ' format. This order keeps "00012" as text with its leading
                                    ' zeros while J2 becomes a DateTime. Doing it the other way
                                    ' round would leave the dates as text.
                                    xlRng.SetMultiFormat(objWorksheet, cliGetExcel.getMultiCellStyle(intExcelPageTitle, New XSP.clsExcel.PosInfo(1, 2), New XSP.clsExcel.PosInfo(14, iRow1 + 2)), "@")
                                    xlRng.SetMultiFormat(objWorksheet, cliGetExcel.getMultiCellStyle(intExcelPageTitle, New XSP.clsExcel.PosInfo(10, 2), New XSP.clsExcel.PosInfo(13, iRow1 + 2)), "yyyy/MM/dd")
                                    xlRng.SetAreaValue(objWorksheet.Worksheet, 1, 2, 14, (iRow1 + 2), strAryDat)
                                End Using
                            End Using

                            objWorksheet.SetSheet(objWorksheets, rec.SHEET_NM)
                            objWorksheet.SheetSelect()
                            objWorksheet.setRightFooter(Nothing)
                            ' The macro is addressed as book!sheet.Run_PageSet on the selected
                            ' report sheet. It gets the data row count through Str, which adds a
                            ' leading space for positive numbers (Str(2) gives " 2").
                            cliGetExcel.MacroRun(objExcel.getName & "!" & objWorksheet.getName & ".Run_PageSet", New String() {Str(iRow1)})
                            objExcel.SaveAs(cliCom.setExcelPutPath(cliCom.getFileName(pValuePut) & ".xls"))
                            Using frm As New Form
                                cliGetExcel.setVisible(True, frm)
                            End Using
                        End Using
                    End Using
                End Using
            End Using
        End Using

        Using wb As XLWorkbook = openBook(outPath)
            '雛型のシートだけ（新しいブックの最初のシートは削除済み）
            Assert.Equal(New String() {"データ", "パラメータ", "患者基本一覧"}, wb.Worksheets.OrderBy(Function(s) s.Position).Select(Function(s) s.Name).ToArray())
            Dim prm As IXLWorksheet = wb.Worksheet("パラメータ")
            Assert.Equal("患者基本一覧", prm.Cell("B1").GetString())
            '文字列の書式なので件数は文字列のまま
            Assert.Equal(XLDataType.Text, prm.Cell("B2").DataType)
            Assert.Equal("2", prm.Cell("B2").GetString())
            Dim dat As IXLWorksheet = wb.Worksheet("データ")
            Assert.True(dat.Row(1).IsEmpty())
            Assert.Equal(XLDataType.Text, dat.Cell("A2").DataType)
            Assert.Equal("00012", dat.Cell("A2").GetString())
            Assert.Equal("鈴木　花子", dat.Cell("B3").GetString())
            '日付の列（10～13）は後から日付の書式にしたので日付
            Assert.Equal(XLDataType.DateTime, dat.Cell("J2").DataType)
            Assert.Equal(New DateTime(1970, 2, 3), dat.Cell("J2").GetDateTime())
            Assert.Equal("yyyy/MM/dd", dat.Cell("J2").Style.NumberFormat.Format)
            Assert.Equal("備考", dat.Cell("N2").GetString())
            Assert.True(dat.Row(4).IsEmpty())
        End Using
        Assert.Single(newPrintFiles(before, "_患者基本一覧_プレビュー.xlsx"))
        File.Delete(outPath)
    End Sub

    ''' <summary>
    ''' 統計表の流れ（clsLST010F010.PutExcel の印刷 → PutExcelDataForPrev）：定型書式（BT4LST.xls）の見出しの列を
    ''' 横軸の数まで範囲のコピーで広げ、縦軸の行数に合わせて行を挿入（または削除）して値を書き、1 部印刷する。
    ''' 書式の配置：施設名 A1、リスト名 A2、対象期間 A3、指定区分 A5、横軸の見出し B5～（1 列ずつ）、縦軸 A6～、値 B6～。
    ''' </summary>
    <Theory>
    <InlineData(6, 3)>
    <InlineData(2, 1)>
    Public Sub StatisticsSheetFlowFitsColumnsAndRowsAndPrints(ByVal tateCnt As Integer, ByVal yokoCnt As Integer)
        Const CST_SHT As String = "貸出管理＿貸出・未返却＿書式"
        ' Points hold (X = column, Y = row): vertical-axis titles start at A6, horizontal headings
        ' at B5, and values at B6.
        Dim StartTitleTate As New Point(1, 6)
        Dim StartTitleYoko As New Point(2, 5)
        Dim StartData As New Point(2, 6)
        Dim StepTitleYoko As Integer = 1
        ' BT4LST.xls is read from the test's base directory.
        Dim pFileNm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BT4LST.xls")
        Dim before As String() = printFiles()

        Using xlApp As New XSP.clsExcel(True)
            Dim homePos As New XSP.clsExcel.PosInfo(1, 1)
            Using xlOBooks As New XSP.clsExcelBooks(xlApp, True)
                Using xlOBook As New XSP.clsExcelBook(xlOBooks, True)
                    Using xlOSheets As New XSP.clsExcelSheets(xlOBook)
                        Using xlOSheet As New XSP.clsExcelSheet
                            If xlOSheets.Count = 0 Then
                                xlOSheets.Add()
                            Else
                                For ix As Integer = xlOSheets.Count To 2 Step -1
                                    xlOSheet.SetSheet(xlOSheets, ix)
                                    xlOSheet.Delete()
                                Next ix
                            End If
                            xlOSheet.SetSheet(xlOSheets, 1)
                            Using xlBook As New XSP.clsExcelBook(xlOBooks, pFileNm, True)
                                Using xlSheets As New XSP.clsExcelSheets(xlBook)
                                    xlSheets.CopyAfterSheets(xlOSheet)
                                End Using
                            End Using
                            '業務量統計以外：業務量の書式シートを削除
                            For i As Integer = xlOSheets.Count To 1 Step -1
                                xlOSheet.SetSheet(xlOSheets, i)
                                If xlOSheet.getSheetName = "貸出管理＿業務量＿書式" Then
                                    xlOSheet.Delete()
                                    Exit For
                                End If
                            Next i
                            xlOSheet.SetSheet(xlOSheets, 1)

                            Using xlRange As New XSP.clsExcelRange
                                'PutExcelDataForPrev
                                xlOSheet.SetSheet(xlOSheets, CST_SHT)
                                Dim intColFrom As Integer = StartTitleYoko.X
                                Dim intColTo As Integer = StartTitleYoko.X + yokoCnt - 1
                                ' Columns are widened only when there is more than one heading.
                                ' For yokoCnt 3, intColTo is 4: the source is B5:B9 (column 2,
                                ' rows 5 to intRowMax0 = 9) and the destination is C5:D9, so the
                                ' one-column format repeats twice. For yokoCnt 1, intColTo is 2
                                ' and nothing is copied.
                                If intColFrom < intColTo Then
                                    Dim intRowMax0 As Integer = StartTitleTate.Y + 3
                                    Dim strStyleFrom As String = xlApp.getMultiCellStyle(homePos, New XSP.clsExcel.PosInfo(intColFrom, StartTitleYoko.Y), New XSP.clsExcel.PosInfo(StartData.X + StepTitleYoko - 1, intRowMax0))
                                    Dim strStyleTo As String = xlApp.getMultiCellStyle(homePos, New XSP.clsExcel.PosInfo(intColFrom + StepTitleYoko, StartTitleYoko.Y), New XSP.clsExcel.PosInfo(intColTo, intRowMax0))
                                    Using basRange As New XSP.clsExcelRange(xlOSheet, strStyleFrom)
                                        Using newRange As New XSP.clsExcelRange(xlOSheet, strStyleTo)
                                            basRange.Copy(newRange)
                                        End Using
                                    End Using
                                End If
                                ' Case 3 leaves the sheet unchanged, so the format holds four data
                                ' rows (6–9). For tateCnt 2 (intRowMax 1), rows 8 and 7 are
                                ' deleted. For tateCnt 6 (intRowMax 5), two rows are inserted at
                                ' the third row, and that row is copied to rows 9 to 10 (intMaxRow
                                ' 9 to 9+5-3-1), giving rows 6–11.
                                Dim intRowMax As Integer = tateCnt - 1
                                Using cellRow1 As New XSP.clsExcelRow(xlOSheet, StartTitleTate.Y + 1),
                                      cellRow2 As New XSP.clsExcelRow(xlOSheet, StartTitleTate.Y + 2),
                                      cellRow3 As New XSP.clsExcelRow(xlOSheet, StartTitleTate.Y + 3)
                                    Select Case intRowMax
                                        Case 1
                                            cellRow2.Delete()
                                            cellRow1.Delete()
                                        Case 2
                                            cellRow2.Delete()
                                        Case 3
                                        Case Else
                                            For i As Integer = 0 To intRowMax - 3 - 1
                                                cellRow2.Insert()
                                            Next i
                                            Dim intMaxRow As Integer = StartTitleTate.Y + 2 + 1
                                            Using newRow As New XSP.clsExcelRow(xlOSheet, xlApp.getMultiRowStyle(homePos.X, intMaxRow, intMaxRow + intRowMax - 3 - 1))
                                                cellRow2.Copy(newRow)
                                            End Using
                                    End Select
                                End Using
                                xlRange.SetRangeValue(xlOSheet, xlApp.getCellStyle(homePos, New XSP.clsExcel.PosInfo(1, 1)), "テスト病院")
                                xlRange.SetRangeValue(xlOSheet, xlApp.getCellStyle(homePos, New XSP.clsExcel.PosInfo(1, 5)), "借用者部門")
                                For cntCol As Integer = 0 To yokoCnt - 1 Step StepTitleYoko
                                    xlRange.SetRangeValue(xlOSheet, xlApp.getCellStyle(homePos, New XSP.clsExcel.PosInfo(StartTitleYoko.X + cntCol, StartTitleYoko.Y)), "目的" & cntCol)
                                Next
                                Dim tempArray(tateCnt - 1, 0) As String
                                Dim detArray(tateCnt - 1, yokoCnt - 1) As String
                                For r As Integer = 0 To tateCnt - 1
                                    tempArray(r, 0) = "部門" & r
                                    For c As Integer = 0 To yokoCnt - 1
                                        detArray(r, c) = If(r = c, "－", CStr(r * 10 + c + 1))
                                    Next
                                Next
                                ' intColMax holds the last data row, 6 + tateCnt - 1 (11 for
                                ' tateCnt 6). intColIdx holds the last data column, 2 + yokoCnt -
                                ' 1.
                                Dim intColMax As Integer = StartTitleTate.Y + tempArray.GetLength(0) - 1
                                Dim intColIdx As Integer = StartData.X + yokoCnt - 1
                                xlRange.SetAreaValue(xlOSheet.Worksheet, StartTitleTate.X, StartTitleTate.Y, StartTitleTate.X, intColMax, tempArray)
                                xlRange.SetAreaValue(xlOSheet.Worksheet, StartData.X, StartData.Y, intColIdx, intColMax, detArray)
                            End Using

                            xlOSheet.SetSheet(xlOSheets, 1)
                            xlOSheet.Delete()
                            xlOSheet.SetSheet(xlOSheets, 1)
                            xlOSheet.SheetSelect()
                            xlOSheet.putPrintOut(1)
                        End Using
                    End Using
                End Using
            End Using
        End Using

        Dim printed As String() = newPrintFiles(before, "_" & CST_SHT & "_1部.xlsx")
        Assert.Single(printed)
        Using wb As XLWorkbook = openBook(printed(0))
            Assert.Equal(1, wb.Worksheets.Count)
            Dim ws As IXLWorksheet = wb.Worksheet(CST_SHT)
            Assert.Equal("テスト病院", ws.Cell("A1").GetString())
            Dim lastRow As Integer = 6 + tateCnt - 1
            Dim lastCol As Integer = 2 + yokoCnt - 1
            Assert.Equal("目的" & (yokoCnt - 1), ws.Cell(5, lastCol).GetString())
            Assert.Equal("部門" & (tateCnt - 1), ws.Cell(lastRow, 1).GetString())
            Assert.Equal("－", ws.Cell(6, 2).GetString())
            ' The value is written as a string but is expected to read back as a number.
            Assert.Equal((tateCnt - 1) * 10 + 1, ws.Cell(lastRow, 2).GetDouble())
            '罫線は表の最後の行・列まで（コピーした列と挿入した行を含む）、その下には無い
            For r As Integer = 5 To lastRow
                Assert.Equal(XLBorderStyleValues.Thin, ws.Cell(r, lastCol).Style.Border.BottomBorder)
                Assert.Equal(XLBorderStyleValues.Thin, ws.Cell(r, 1).Style.Border.BottomBorder)
            Next
            Assert.Equal(XLBorderStyleValues.None, ws.Cell(lastRow + 1, 1).Style.Border.BottomBorder)
            Assert.True(ws.Row(lastRow + 1).IsEmpty())
        End Using
    End Sub

    ''' <summary>
    ''' 部数の印刷（clsPRINELIN010F010.GetPrintSettingExcel → exePutExcel の印刷）：雛型のパスは設定の FILE_NM から作られ、
    ''' 設定のシートが NUMBERPRINTED 部印刷される。
    ''' </summary>
    <Fact>
    Public Sub PrintFlowPrintsSettingSheetNumberOfCopies()
        Const PRT_ID As String = "TEXC010E010"
        ' Setting row with three copies; cleanup removes it after the test.
        exec("INSERT INTO XTM_PRINTSETTING_EXCEL (SCREEN_CD, PRT_ID, FILE_NM, SHEET_NM, NUMBERPRINTED) VALUES ('" & SCREEN_CD & "', '" & PRT_ID & "', N'PRINELIN010E010.xls', N'追加台帳', 3)")
        Dim before As String() = printFiles()

        'GetPrintSettingExcel
        Dim pFilePath As String = Nothing
        Dim pPrtSetting As datXTM_PRINTSETTING_EXCEL_OneRec = New clsXTM_PRINTSETTING_EXCEL().getChkExcelSettingOneRec(SCREEN_CD, PRT_ID, pFilePath, New clsExcelFunc)
        Assert.NotNull(pPrtSetting)
        Assert.Equal(Path.Combine(clsSysMst.ctlConfigData.TemplateDir, "PRINELIN010E010.xls"), pFilePath)
        ' A copy count that is not numeric or not positive falls back to 1; here it is 3, so it
        ' stays.
        If IsNumeric(pPrtSetting.NUMBERPRINTED) = False OrElse pPrtSetting.NUMBERPRINTED <= 0 Then
            pPrtSetting.NUMBERPRINTED = 1
        End If

        'exePutExcel（パラメータ：列, 行, 書式, 値）
        Dim prmShtInfo As Object()() = {New Object() {2, 1, "@", "カルテ"}, New Object() {2, 2, "yyyy/MM/dd", "2024/04/01"}}
        Dim aOutDataTbl(,) As String = {{"0001", "患者Ａ", "2024/03/01"}, {"0002", "患者Ｂ", "2024/03/02"}}
        Dim pPutStartCol As Integer = 1
        Dim pPutStartRow As Integer = 2
        ' With 2 rows of 3 columns, intPutRow is 1 and intPutCol is 3-1+1 = 3, so the data area is
        ' A2:C3.
        Dim intPutRow As Integer = aOutDataTbl.GetLength(0) - 1
        Dim intPutCol As Integer = aOutDataTbl.GetLength(1) - 1 + pPutStartCol
        Dim pMemberInfo As New XSP.clsExcel.PosInfo(1, 1)
        Dim cliExcel As New XSP.clsExcelFunc
        Using xlApp As New XSP.clsExcel(True)
            Using xlBooks As New XSP.clsExcelBooks(xlApp, True)
                Using xlBook As New XSP.clsExcelBook(xlBooks, True)
                    Using xlSheets As New XSP.clsExcelSheets(xlBook)
                        Using OFrmSheet As New XSP.clsExcelSheet
                            ' initExcel prepares the new book's sheets before sheet 1 is taken as
                            ' the anchor for the copied template sheets.
                            Call cliExcel.initExcel(xlSheets, OFrmSheet)
                            Call OFrmSheet.SetSheet(xlSheets, 1)
                            Using xlBookBase As New XSP.clsExcelBook(xlBooks, pFilePath, True)
                                Using xlSheetsBase As New XSP.clsExcelSheets(xlBookBase)
                                    Call xlSheetsBase.CopyAfterSheets(OFrmSheet)
                                End Using
                            End Using
                            Using xlRg As New XSP.clsExcelRange
                                Call OFrmSheet.SetSheet(xlSheets, "パラメータ")
                                For Each p As Object() In prmShtInfo
                                    Dim strStyleMember As String = xlApp.getCellStyle(pMemberInfo, New XSP.clsExcel.PosInfo(CInt(p(0)), CInt(p(1))))
                                    Call xlRg.SetMultiFormat(OFrmSheet, strStyleMember, CStr(p(2)))
                                    Call xlRg.SetRangeValue(OFrmSheet, strStyleMember, CStr(p(3)))
                                Next
                                Call OFrmSheet.SetSheet(xlSheets, "データ")
                                Call xlRg.SetMultiFormat(OFrmSheet, xlApp.getMultiCellStyle(New XSP.clsExcel.PosInfo(1, 1), New XSP.clsExcel.PosInfo(pPutStartCol, pPutStartRow), New XSP.clsExcel.PosInfo(intPutCol, intPutRow + pPutStartRow)), "@")
                                ' Column C of rows 2–3 gets the date format after the whole area
                                ' was set to text, so C3 reads back as 2024/03/02.
                                Call xlRg.SetMultiFormat(OFrmSheet, xlApp.getMultiCellStyle(New XSP.clsExcel.PosInfo(1, 1), New XSP.clsExcel.PosInfo(3, pPutStartRow), New XSP.clsExcel.PosInfo(3, intPutRow + pPutStartRow)), "yyyy/MM/dd")
                                Call xlRg.SetAreaValue(OFrmSheet.Worksheet, pPutStartCol, pPutStartRow, intPutCol, intPutRow + pPutStartRow, aOutDataTbl)
                            End Using
                            Call OFrmSheet.SetSheet(xlSheets, 1)
                            Call OFrmSheet.Delete()
                            Call OFrmSheet.SetSheet(xlSheets, pPrtSetting.SHEET_NM)
                            Call OFrmSheet.SheetSelect()
                            Call OFrmSheet.setRightFooter(Nothing)
                            ' The macro receives the data row count, intPutRow+1 = 2.
                            Call xlApp.MacroRun(xlBook.getName & "!" & OFrmSheet.getName & ".Run_PageSet", New String() {Str(intPutRow + 1)})
                            ' A single print call with the configured count. The expected file
                            ' name carries the sheet and the count: _追加台帳_3部.xlsx.
                            Call OFrmSheet.putPrintOut(pPrtSetting.NUMBERPRINTED)
                        End Using
                    End Using
                End Using
            End Using
        End Using

        Dim printed As String() = newPrintFiles(before, "_追加台帳_3部.xlsx")
        Assert.Single(printed)
        ' No other copy-count file may appear, so the three copies come from one print, not three.
        Assert.Empty(newPrintFiles(before, "部.xlsx").Except(printed))
        Using wb As XLWorkbook = openBook(printed(0))
            ' TabActive confirms that SheetSelect made the setting's sheet the active one.
            Assert.True(wb.Worksheet("追加台帳").TabActive)
            Assert.Equal("カルテ", wb.Worksheet("パラメータ").Cell("B1").GetString())
            Assert.Equal(New DateTime(2024, 4, 1), wb.Worksheet("パラメータ").Cell("B2").GetDateTime())
            Dim dat As IXLWorksheet = wb.Worksheet("データ")
            Assert.Equal("0002", dat.Cell("A3").GetString())
            Assert.Equal("患者Ａ", dat.Cell("B2").GetString())
            Assert.Equal(New DateTime(2024, 3, 2), dat.Cell("C3").GetDateTime())
        End Using
    End Sub

    ''' <summary>
    ''' 設定の確認：設定の行が無い場合と、雛型ファイルが無い場合は、メッセージを表示して Nothing（呼出し元は出力しない）。
    ''' </summary>
    <Fact>
    Public Sub SettingCheckStopsWithoutRowOrTemplate()
        ' This setting row names a template file that is not in the template folder.
        exec("INSERT INTO XTM_PRINTSETTING_EXCEL (SCREEN_CD, PRT_ID, FILE_NM, SHEET_NM, NUMBERPRINTED) VALUES ('" & SCREEN_CD & "', 'TEXC010E020', N'TEXC_NO_SUCH_TEMPLATE.xls', N'一覧', 1)")
        Dim cls As New clsXTM_PRINTSETTING_EXCEL
        ' While the watcher is in use, Saw checks that a message box with the given text was
        ' shown.
        Using w As New MsgBoxWatcher()
            Dim path1 As String = Nothing
            ' There is no setting row for this PRT_ID, so the result is Nothing with the
            ' no-setting message.
            Assert.Null(cls.getChkExcelSettingOneRec(SCREEN_CD, "TEXC010E099", path1, New clsExcelFunc))
            Assert.True(w.Saw("Excel出力設定が存在しないため、出力できません。"))

            Dim path2 As String = Nothing
            ' The row exists but its template does not, so the result is Nothing. path2 is still
            ' filled with the computed template path.
            Assert.Null(cls.getChkExcelSettingOneRec(SCREEN_CD, "TEXC010E020", path2, New clsExcelFunc))
            Assert.Equal(Path.Combine(clsSysMst.ctlConfigData.TemplateDir, "TEXC_NO_SUCH_TEMPLATE.xls"), path2)
            Assert.True(w.Saw("雛型ファイルが存在しないため、出力できません。"))
        End Using
    End Sub

End Class

''' <summary>
''' Exports the selected rows of the detail registration list to Excel for printing or preview.
''' exePrint takes the grid selection and the name option from the parent form and asks the
''' clsPRINELIN010F010 helper for the selected info, the print rows and the print parameters. It
''' then looks up the Excel print setting, builds the parameter-sheet cells with SetPrmShtInfo, and
''' hands everything to exePutExcel. SetPrmShtInfo reads strCndInfo, so it must run after
''' GetPrintParm has filled that field. The fixed DataShtInfo array sets the data-sheet column names
''' and cell formats.
''' </summary>
Public NotInheritable Class PRINELIN010E010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    ''' <summary>
    ''' Set only by the constructor. Every log call and the grid and radio-button lookups go through
    ''' it, so an instance built with Nothing fails at the first log call in exePrint.
    ''' </summary>
    Private pFrm As PRINELIN010F010 = Nothing                                   '親フォーム

    ''' <summary>
    ''' Recreated at each exePrint call and bound to the parent form.
    ''' </summary>
    Private cliPRINELIN010F010 As clsPRINELIN010F010

    ''' <summary>
    ''' Filled by GetPrintParm in exePrint. SetPrmShtInfo reads PutCount, Dpm_Nm and PutDate from
    ''' it, and exePrint reads PrtId_Excel to pick the Excel setting.
    ''' </summary>
    Private strCndInfo As clsPRINELIN010F010.UpdInfo                                 '検索条件用構造体

    ''' <summary>
    ''' Holds the three parameter-sheet cells that SetPrmShtInfo builds and exePutExcel writes.
    ''' </summary>
    Private sParmShtInfo() As clsPRINELIN010F010.ExcelPrmInfo                            '印刷パラメータシート情報(出力項目設定)

    ''' <summary>
    ''' Each entry pairs a data column name with an Excel number format: "@" for text, "yyyy/MM/dd"
    ''' for the four date columns. The array is passed to exePutExcel together with the print rows.
    ''' </summary>
    Private ReadOnly DataShtInfo() As clsPRINELIN010F010.ExcelDataColInfo = {
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_CD", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_RNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("BYOREKI_NO", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NO", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_KNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("GENDER_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("DIV1_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("DIV1_RNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("DIV2_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("DIV2_RNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("DATE1", "yyyy/MM/dd"),
                                New clsPRINELIN010F010.ExcelDataColInfo("DATE2", "yyyy/MM/dd"),
                                New clsPRINELIN010F010.ExcelDataColInfo("DOC_STAFF_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("FIRSTRECEIVING_DT", "yyyy/MM/dd"),
                                New clsPRINELIN010F010.ExcelDataColInfo("LASTRECEIVING_DT", "yyyy/MM/dd"),
                                New clsPRINELIN010F010.ExcelDataColInfo("RECIPIENT_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_RNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_RNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("VOLUMEKEY_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_RNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_RNM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT1", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT2", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK1_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK2_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK3_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK4_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("REMARKS", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("USER_NM", "@"),
                                New clsPRINELIN010F010.ExcelDataColInfo("UPDMODE", "@")
                            }

    ''' <summary>
    ''' Column 8, that is column H, receives every parameter value.
    ''' </summary>
    Private Const Col_H As Integer = 8                                          '格納基点列

    ''' <summary>
    ''' The parameter cells use rows 1, 6 and 7, filled with the output count, Dpm_Nm and PutDate.
    ''' </summary>
    Private Const Row_1 As Integer = 1                                          '出力行1
    Private Const Row_6 As Integer = 6                                          '出力行6
    Private Const Row_7 As Integer = 7                                          '出力行7

    ''' <summary>
    ''' Only drops references, and only when disposing is True; a False call does nothing.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            pFrm = Nothing

            cliPRINELIN010F010 = Nothing

            strCndInfo = Nothing                                                 '検索条件用構造体

            sParmShtInfo = Nothing                                               '印刷パラメータシート情報(出力項目設定)

            strCndInfo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Releases references through Dispose(True) and then tells the garbage collector not to
    ''' finalize this object.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        MyBase.Finalize()

        GC.SuppressFinalize(Me)
    End Sub

    '-------------------------------------------------------------------------------
    '　処　理　概　要：コンストラクタ
    '　特記すべき事項：無
    '　　　　　　引数：pForm As PRINELIN010F010 親フォーム
    '　　　　　　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub New(ByVal pForm As PRINELIN010F010)
        '親フォーム、PrgID設定
        pFrm = pForm

    End Sub

#Region "印刷処理"
    '-------------------------------------------------------------------------------
    '　処　理　概　要：印刷処理
    '　特記すべき事項：なし
    '　　　　　　引数：pPrintFlg As Boolean 印刷フラグ
    '　　　　　　戻値：Boolean
    '-------------------------------------------------------------------------------
    Public Function exePrint(ByVal pPrintFlg As Boolean) As Boolean
        '印刷準備処理
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "exePrint", "印刷・プレビュー処理（明細登録一覧） Start")


        ' Nothing on return from GetPrintSettingExcel means no Excel setting exists for the print
        ' ID.
        Dim prmExcelSheet As XSP.datXTM_PRINTSETTING_EXCEL_OneRec = Nothing                    'EXCEL設定情報

        Dim arlOutData1 As ArrayList = Nothing                 '印刷データシート用データ

        Dim objParam As ArrayList = Nothing                                             '取得データ用配列

        Dim oXspcls As XSP.clsExcelFunc

        ' Starts as Nothing, is passed to GetPrintSettingExcel and then to exePutExcel as the
        ' output location.
        Dim FilePath As String = Nothing                                   '出力先保持

        Try
            oXspcls = New XSP.clsExcelFunc()


            cliPRINELIN010F010 = New clsPRINELIN010F010(pFrm)

            '明細一覧を選択しているかチェックする
            Dim dgv As DataGridView = pFrm.dgv063PRINELIN010F010
            ' Stays False here and is passed to GetPrintData as its second argument.
            Dim blnSelUpd As Boolean = False
            ' The name radio button: with 有り checked, GetPrintData prints patient names unmasked.
            Dim blnNamePut As Boolean = pFrm.rdo074PRINELIN010F010.Checked

            ' AddMeisai is the parameter type given to GetPrintParm for this list.
            Dim getParmType As clsPRINELIN010F010.Enum_GetParmType = clsPRINELIN010F010.Enum_GetParmType.AddMeisai

            objParam = cliPRINELIN010F010.GetSelectedInfo(dgv, True)
            ' Nothing from GetSelectedInfo ends the run with False before any data is read or
            ' exported.
            If objParam Is Nothing Then
                Return False
            End If

            ' Layout of objParam: index 0 is the count, index 1 is the set of management item
            ' codes, index 2 is the WHERE clause for the selected rows. CInt throws if index 0 is
            ' not numeric.
            Dim putCount As Integer = CInt(objParam(0).ToString())
            ' DirectCast throws InvalidCastException if index 1 is not a HashSet(Of String).
            Dim hsMngItemCd As HashSet(Of String) = DirectCast(objParam(1), HashSet(Of String))

            Dim strWhere As String = objParam(2).ToString

            ' The WHERE clause from GetSelectedInfo restricts the print rows to the selected grid
            ' rows.
            arlOutData1 = cliPRINELIN010F010.GetPrintData(dgv, blnSelUpd, blnNamePut, strWhere, Nothing)


            ' Must come before GetPrintSettingExcel and SetPrmShtInfo, because both read fields of
            ' strCndInfo.
            strCndInfo = cliPRINELIN010F010.GetPrintParm(getParmType, hsMngItemCd, putCount)

            prmExcelSheet = cliPRINELIN010F010.GetPrintSettingExcel(strCndInfo.PrtId_Excel, FilePath)

            If prmExcelSheet Is Nothing Then
                Return False
            End If

            SetPrmShtInfo()

            ' Sends the print flag, the Excel setting, the path, the rows, the column layout and
            ' the parameter cells, plus the literal arguments "Run_PageSet", 1 and 2.
            Dim result As Boolean = cliPRINELIN010F010.exePutExcel(pPrintFlg, prmExcelSheet, FilePath, _
                                                              arlOutData1, DataShtInfo, sParmShtInfo, _
                                                              "Run_PageSet", 1, 2)
            ' The result only decides whether the completion message is shown. Once the export
            ' call returns, exePrint returns True.
            If result Then
                oXspcls.putCompleateMsg(pPrintFlg)
            End If

            Return True

        Catch ex As Exception
            ' Rethrows with the original stack, and the Finally block still clears the locals.
            Throw

        Finally
            prmExcelSheet = Nothing                                              'EXCEL設定情報
            arlOutData1 = Nothing                                          '印刷データシート用データ
            oXspcls = Nothing                                                       'EXCELクラス

        End Try

    End Function

    ''' <summary>
    ''' Replaces sParmShtInfo with a new three-element array on each call. Example: with PutCount
    ''' 12, cell H1 gets "12" in General format, while H6 and H7 get Dpm_Nm and PutDate as text.
    ''' </summary>
    Public Sub SetPrmShtInfo()
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "SetPrmShtInfo", "パラメータシート情報設定 Start")

        Try
            'パラメータシート設定の作成
            With Me
                .sParmShtInfo = {
                                New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_1, "General", strCndInfo.PutCount.ToString),
                                New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_6, "@", strCndInfo.Dpm_Nm),
                                New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_7, "@", strCndInfo.PutDate)
                            }
            End With

        Catch ex As Exception
            ' Any failure goes unchanged to the caller, and sParmShtInfo keeps its previous value.
            Throw

        End Try
    End Sub

#End Region

End Class

' Runs the load, shown and closing events of a form that counts records failing consistency
' checks, grouped by category, and builds report titles from the selected check. Load reads
' environment settings and groups controls into arrays: 25 item check boxes in seven category
' arrays, 25 count labels, 25 print buttons, and a list of 32 check box names. That list is the 25
' items plus the seven check boxes GetPrintTitle uses as category headers. Shown passes the name
' list to LoadLastValue, and closing passes it to SaveLastValue unless cancelFlg is set, then
' clears the arrays. The counting functions run SQL chosen through setSQL and return row counts,
' while GetMTI_HSP_CHK1 checks each admission record in a loop and shows its progress on the
' message bar.
Imports XCM
Imports XCM.clsSysMst
Imports XCM.clsDB
Imports XCM.Const_XCM

Partial Public Class MAX030F010
    Inherits MAX000F020

#Region "コントロール定義"
#End Region

#Region "フォームイベント"
    '************************************************************************************************
    '* 処理概要 : ロード処理
    '* 
    '* 戻り値   : なし
    '************************************************************************************************
    Private Sub MAX030F010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load can be raised for a form that is already disposed; returning here skips reading
        ' settings and building arrays for controls that no longer exist.
        If Me.IsDisposed Then
            Return
        End If
        log(logLevel.logNML, "MAX030F010_Load", "論理チェック画面＿初期設定 Start")

        Try
            '------------------------------------------------------------------------------------
            '変数初期化
            '------------------------------------------------------------------------------------
            strENV0005 = ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0005)
            ' These settings go into form-level fields, so they stay set after this handler ends;
            ' none of the handlers in this class reads them.
            strENV0067 = ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0067)
            strENV0071 = ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0071)
            strENV0078 = ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0078)
            strENV0079 = ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0079)


            'プロジェクトごとにコントロール配列をセットする
            '入院
            chkObjs_HSP = New BT_CheckBox() { _
                    chk004MAX030F010, chk007MAX030F010, chk010MAX030F010, chk013MAX030F010, chk016MAX030F010 _
                    , chk019MAX030F010, chk022MAX030F010 _
                                                  }
            '死亡
            chkObjs_DEATH = New BT_CheckBox() { _
                        chk027MAX030F010 _
                                                   }
            'CH
            chkObjs_CH = New BT_CheckBox() { _
                chk033MAX030F010, chk036MAX030F010, chk039MAX030F010, chk042MAX030F010 _
                                           }
            '手術
            chkObjs_OPE = New BT_CheckBox() { _
                chk047MAX030F010, chk050MAX030F010, chk053MAX030F010, chk056MAX030F010 _
                                          }
            '科・病棟
            chkObjs_WARD = New BT_CheckBox() { _
                                chk061MAX030F010, chk064MAX030F010, chk067MAX030F010, chk070MAX030F010, chk073MAX030F010 _
                                               }
            '救急
            chkObjs_EME = New BT_CheckBox() { _
                chk078MAX030F010, chk081MAX030F010 _
                                          }
            'CB
            chkObjs_CB = New BT_CheckBox() { _
                chk086MAX030F010, chk089MAX030F010 _
                                          }

            'プロジェクトごとにコントロール配列をセットする（件数表示関連）
            lblObjs_Cnt = New Label() { _
                 lbl005MAX030F010, lbl008MAX030F010, lbl011MAX030F010, lbl014MAX030F010, lbl017MAX030F010 _
                 , lbl020MAX030F010, lbl023MAX030F010, lbl028MAX030F010, lbl034MAX030F010, lbl037MAX030F010 _
                 , lbl040MAX030F010, lbl043MAX030F010, lbl048MAX030F010, lbl051MAX030F010, lbl054MAX030F010 _
                 , lbl057MAX030F010, lbl062MAX030F010, lbl065MAX030F010, lbl068MAX030F010, lbl071MAX030F010 _
                 , lbl074MAX030F010, lbl079MAX030F010, lbl082MAX030F010, lbl087MAX030F010, lbl090MAX030F010 _
                               }
            '印刷ボタン用
            btnObjs_Prt = New Button() {btn006MAX030F010, btn009MAX030F010, btn012MAX030F010, btn015MAX030F010, btn018MAX030F010,
                              btn021MAX030F010, btn024MAX030F010, btn029MAX030F010, btn035MAX030F010, btn038MAX030F010,
                              btn041MAX030F010, btn044MAX030F010, btn049MAX030F010, btn052MAX030F010, btn055MAX030F010,
                              btn058MAX030F010, btn063MAX030F010, btn066MAX030F010, btn069MAX030F010, btn072MAX030F010,
                              btn075MAX030F010, btn080MAX030F010, btn083MAX030F010, btn088MAX030F010, btn091MAX030F010}

            'プロジェクトごとに初期値セット対象コントロールをセットする
            strLastValues = New String() { _
                               chk002MAX030F010.Name, chk004MAX030F010.Name, chk007MAX030F010.Name, chk010MAX030F010.Name, chk013MAX030F010.Name _
                               , chk016MAX030F010.Name, chk019MAX030F010.Name, chk022MAX030F010.Name, chk025MAX030F010.Name _
                               , chk027MAX030F010.Name, chk031MAX030F010.Name, chk033MAX030F010.Name, chk036MAX030F010.Name, chk039MAX030F010.Name _
                               , chk042MAX030F010.Name, chk045MAX030F010.Name, chk047MAX030F010.Name, chk050MAX030F010.Name _
                               , chk053MAX030F010.Name, chk056MAX030F010.Name, chk059MAX030F010.Name _
                                                  , chk061MAX030F010.Name, chk064MAX030F010.Name, chk067MAX030F010.Name _
                                                  , chk070MAX030F010.Name, chk073MAX030F010.Name _
                                                  , chk076MAX030F010.Name _
                                                  , chk078MAX030F010.Name, chk081MAX030F010.Name _
                                                  , chk084MAX030F010.Name, chk086MAX030F010.Name, chk089MAX030F010.Name _
                                             }

            '------------------------------------------------------------------------------------
            'チェック表示をクリア
            '------------------------------------------------------------------------------------
            ClearDsp(MAX000F020.ENUM_SET_CONTROL.ENUM_LOAD)

        Catch ex As Exception
            '共通例外処理(キャンセルして終了）
            ErrorProc(ex, True)

            ' Reached only when a step above threw, so the control arrays and the name list may be
            ' only partly built at this point.
            CancelProc()
        End Try
    End Sub

    '************************************************************************************************
    '* 処理概要 : 画面表示処理
    '* 
    '* 戻り値   : なし
    '************************************************************************************************
    Private Sub MAX030F010_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Logged before the Try, so this entry is written even if restoring values fails.
        log(logLevel.logNML, "MAX030F010_Shown", "論理チェック画面＿表示 Start")

        ' The wait cursor is set inside the Try so the Finally puts back the default cursor
        ' whether or not LoadLastValue throws.
        Try
            '(待機時はカーソルを待機マークにする)
            Cursor = Cursors.WaitCursor

            '最終引継値をコントロールにセット
            LoadLastValue(strLastValues, Nothing)

        Catch ex As Exception
            '共通例外処理
            ErrorProc(ex, True)

        Finally
            '終了処理
            Cursor = Cursors.Default

        End Try

    End Sub

    '************************************************************************************************
    '* 処理概要 : 画面破棄処理
    '* 
    '* 戻り値   : なし
    '************************************************************************************************
    Private Sub MAX030F010_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        log(logLevel.logNML, "MAX030F010_Disposed", "論理チェック画面＿破棄 Start")

        Try
            ' Current values are written back only when the form was not cancelled; the Finally
            ' below still runs in both cases.
            If Not cancelFlg Then
                '現在値を保存
                SaveLastValue(strLastValues, Nothing)
            End If

        Catch ex As Exception
            '共通例外処理
            ErrorProc(ex, True)

        Finally
            'オブジェクト破棄
            strLastValues = Nothing
            ' These references are cleared even if saving failed, so any code that reads these
            ' arrays after closing gets Nothing.
            chkObjs_HSP = Nothing
            chkObjs_DEATH = Nothing
            chkObjs_CH = Nothing
            chkObjs_OPE = Nothing
            chkObjs_WARD = Nothing
            chkObjs_EME = Nothing
            chkObjs_CB = Nothing
        End Try

    End Sub
#End Region

#Region "プライベートメソッド"
    '------------------------------------------------------------------------------------------------------
    '帳票名を取得
    '------------------------------------------------------------------------------------------------------
    Private Function GetPrintTitle(ByVal obtn As Button) As String
        ' Builds a report title from the clicked print button: the header check box of its
        ' category, its own item check box, and a description.
        log(logLevel.logDBG, "GetPrintTitle", "帳票名取得処理 Start")

        ' Stays Nothing unless the button matches one of the cases below, so callers get Nothing
        ' for any other button.
        Dim strResult As String = Nothing
        Dim strWork As String = Nothing

        Try
            '比較するコントロールを格納する変数
            Dim chkCtrlVal As CheckBox = Nothing
            Dim chkCtrlNo As CheckBox = Nothing

            ' Select Case True takes the first Case whose test is True; "Is" compares object
            ' references, so only these exact button instances match.
            Select Case True
                '入院
                Case obtn Is btn006MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk002MAX030F010
                    chkCtrlNo = chk004MAX030F010
                    ' Takes the caption after the first full-width closing parenthesis; if the
                    ' caption has none, IndexOf gives -1 and Substring(0) returns the whole
                    ' caption. For example, a caption "1）abc" gives "abc".
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn009MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk002MAX030F010
                    chkCtrlNo = chk007MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn012MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk002MAX030F010
                    chkCtrlNo = chk010MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn015MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk002MAX030F010
                    chkCtrlNo = chk013MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn018MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk002MAX030F010
                    chkCtrlNo = chk016MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn021MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk002MAX030F010
                    chkCtrlNo = chk019MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn024MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk002MAX030F010
                    chkCtrlNo = chk022MAX030F010
                    ' Only this inpatient item adds a fixed suffix to the caption-derived text.
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1) + "が違う"

                '死亡
                Case obtn Is btn029MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk025MAX030F010
                    chkCtrlNo = chk027MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)

                'CH
                Case obtn Is btn035MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk031MAX030F010
                    chkCtrlNo = chk033MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn038MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk031MAX030F010
                    chkCtrlNo = chk036MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn041MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk031MAX030F010
                    chkCtrlNo = chk039MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn044MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk031MAX030F010
                    chkCtrlNo = chk042MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                    '手術
                Case obtn Is btn049MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk045MAX030F010
                    chkCtrlNo = chk047MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn052MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk045MAX030F010
                    chkCtrlNo = chk050MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn055MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk045MAX030F010
                    chkCtrlNo = chk053MAX030F010
                    ' This item and the next use fixed description text instead of the check box
                    ' caption.
                    strWork = "術前日数が計算値と違う"
                Case obtn Is btn058MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk045MAX030F010
                    chkCtrlNo = chk056MAX030F010
                    strWork = "術後日数が計算値と違う"
                    '科・病棟
                Case obtn Is btn063MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk059MAX030F010
                    chkCtrlNo = chk061MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn066MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk059MAX030F010
                    chkCtrlNo = chk064MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn069MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk059MAX030F010
                    chkCtrlNo = chk067MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn072MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk059MAX030F010
                    chkCtrlNo = chk070MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn075MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk059MAX030F010
                    chkCtrlNo = chk073MAX030F010
                    ' Like the two surgery items, this ward item uses a fixed description rather
                    ' than its caption.
                    strWork = "科歴内の病棟前後関係が違う"

                    '救急
                Case obtn Is btn080MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk076MAX030F010
                    chkCtrlNo = chk078MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn083MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk076MAX030F010
                    chkCtrlNo = chk081MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)

                    'CB
                Case obtn Is btn088MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk084MAX030F010
                    chkCtrlNo = chk086MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)
                Case obtn Is btn091MAX030F010
                    'コントロールを設定
                    chkCtrlVal = chk084MAX030F010
                    chkCtrlNo = chk089MAX030F010
                    strWork = chkCtrlNo.Text.Substring(chkCtrlNo.Text.IndexOf("）") + 1)

                ' An unmatched button leaves both check boxes Nothing, so the guard below skips
                ' building a title.
                Case Else
            End Select

            ' Both check boxes must be set, which holds for every matched Case above.
            If Not chkCtrlVal Is Nothing AndAlso Not chkCtrlNo Is Nothing Then
                ' Spaces are removed from the shared label text, then the first character of the
                ' header caption, a full-width dash, the first character of the item caption and
                ' the description in full-width parentheses are appended. Label "A B", header
                ' "1x", item "2y" and description "abc" give "AB1－2,（abc）". An empty caption makes
                ' Substring(0, 1) throw.
                strResult &= lbl002MAX000F020.Text.Replace(Space(1), Nothing) & chkCtrlVal.Text.Substring(0, 1) & _
                            "－" & chkCtrlNo.Text.Substring(0, 1) & ",（" & strWork & "）"
            End If

            Return strResult

        Catch ex As Exception
            ' A bare Throw passes the exception to the caller with its original stack trace;
            ' nothing is logged here.
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------------------------------------------------------------
    '件数の取得（１回のSQL発行で件数が取得できるもの用）
    'Parameter:
    'Return   : 件数
    '-------------------------------------------------------------------------------------------------------------------------------------
    Private Function GetAllCnt(ByVal db As clsDB, ByVal tbltyp As Enum_SQLID) As Integer
        ' Used for checks whose count comes back as one row from one query; the caller owns db,
        ' and this function does not dispose it.
        log(logLevel.logDBG, "GetAllCnt", "件数の取得（１回のSQL発行で件数が取得できるもの用） Start")

        Try

            ' Using disposes the table on each return path, including the early return of the
            ' count.
            Using dt As New DataTable

                ' tbltyp picks the SQL that setSQL puts on db; the query must return a column
                ' named COUNTER.
                setSQL(db, Nothing, tbltyp)
                db.execQueryDa(dt)

                ' An empty result counts as 0. Only the first row is read, and a DBNull in COUNTER
                ' makes CInt throw.
                If dt.Rows.Count > 0 Then
                    Return CInt(dt.Rows(0)("COUNTER"))
                End If

                Return 0
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    '*********************************************************************************************************************************
    ' * 処理概要     入院日が前の退院日よりも過去日のチェック
    ' * 
    ' * 戻り値       該当件数
    '**********************************************************************************************************************************
    Private Function GetMTI_HSP_CHK1() As Integer
        ' Counts admissions whose admission date falls before the discharge date returned by a
        ' second per-patient query.
        log(logLevel.logDBG, "GetMTI_HSP_CHK1", "入院日が前の退院日よりも過去日のチェック Start")

        '---------------------------------
        '変数宣言
        '---------------------------------
        'DataTable
        Dim dtDB As DataTable = Nothing
        ' Both tables are declared outside the Try so the Finally can dispose them even when the
        ' loop throws.
        Dim dtDB2 As DataTable = Nothing

        'DataRow
        Dim drDB As DataRow
        Dim drDB2 As DataRow

        'カウンタ
        Dim iCounter As Integer = 0
        ' iCounter counts rows processed and only drives the progress text; iAllCounter counts
        ' rows that fail the check and is the result.
        Dim iAllCounter As Integer = 0

        Try

            '入院日が前の退院日よりも過去日のチェック
            dtDB = New DataTable
            dtDB2 = New DataTable
            ' This function opens and closes its own connection, unlike GetAllCnt, which uses the
            ' caller's.
            Using db As New XCM.clsDB(ctlConfigData, False)

                Dim iHsp_history_no As Integer
                Dim strPatient_no As String
                Dim strhsp_Dt, strOutHsp_Dt As String
                ' The base query gives one row per admission record to check; each row then runs
                ' its own query below, so the work grows with the number of rows.
                setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_HSP_BASE)
                db.execQueryDa(dtDB)

                For Each drDB In dtDB.Rows
                    strPatient_no = drDB("PATIENT_NO").ToString
                    ' CInt throws if HSP_HISTORY_NO is DBNull; the exception ends the whole check
                    ' through the Catch.
                    iHsp_history_no = CInt(drDB("HSP_HISTORY_NO"))
                    strhsp_Dt = drDB("HSP_DT").ToString
                    strOutHsp_Dt = Nothing

                    ' Raised before the progress text is built, so the first row shows 1. The
                    ' "#,##0" format shows 1234 as "1,234".
                    iCounter += 1

                    '件数表示
                    showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, New String() {"1.1" + Space(2) + iCounter.ToString("#,##0") + "件目", Nothing})
                    '再描画
                    sst001frmBase.Refresh()

                    ' The shared second table is emptied so rows from the previous patient are not
                    ' read for this one.
                    dtDB2.Clear()
                    ' SQL is set again each time, then the parameters are declared and given
                    ' values, in that order, before the query runs.
                    setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_HSP_CHK1)
                    db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
                    db.setValDa("@PATIENT_NO", strPatient_no)
                    db.setValDa("@HSP_HISTORY_NO", iHsp_history_no, False)
                    db.execQueryDa(dtDB2)
                    ' Only the first row returned is used, because of the Exit For below; the
                    ' result depends on the order the query returns rows.
                    For Each drDB2 In dtDB2.Rows
                        strOutHsp_Dt = drDB2("OUT_HSP_DT").ToString

                        ' A row is counted only when both dates are non-empty and the admission
                        ' date is strictly earlier; equal dates give 0 and are not counted.
                        ' DateTime.Parse uses the current culture and throws on text it cannot
                        ' read.
                        If Not String.IsNullOrEmpty(strhsp_Dt) _
                            AndAlso Not String.IsNullOrEmpty(strOutHsp_Dt) _
                           AndAlso DateTime.Compare(DateTime.Parse(strhsp_Dt), DateTime.Parse(strOutHsp_Dt)) = -1 Then
                            iAllCounter += 1
                        End If

                        ' Ends the inner loop after the first row, so each admission adds at most
                        ' one to iAllCounter.
                        Exit For

                    Next
                Next
            End Using

        Catch ex As Exception
            Throw
        Finally
            ' The progress bar is cleared on both success and failure, before the tables are
            ' disposed.
            clearMsgBar()
            If dtDB IsNot Nothing Then dtDB.Dispose()
            If dtDB2 IsNot Nothing Then dtDB2.Dispose()
            dtDB = Nothing
            dtDB2 = Nothing
        End Try

        ' Reached only when no exception was raised; the count covers all base rows.
        Return iAllCounter

    End Function

#End Region

End Class

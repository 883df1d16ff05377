' Edits the patient-number and duplication-check settings of one management-item record in a
' dialog. The constructor receives the record and an insert-mode flag. Load copies the record's
' flags into radio buttons and numeric boxes and locks every input outside insert mode. EndProc
' validates through ChkData, writes the choices back into the record and sets the return code in
' fret. FormClosing then hands that code and the record, keyed by the form name, to the owner form
' through backForm, so OK reaches the owner only when EndProc ran before the close.
Imports XCM
Imports XSP
Imports XMS

''' <summary>
''' 物番号詳細設定 画面
''' </summary>
''' <remarks></remarks>
Public Class LMS020F030
    Inherits LMS000F010

    ''' <summary>
    ''' Highest digit position a patient number may end on; ChkData rejects a start position and
    ''' digit count whose last digit lies beyond it.
    ''' </summary>
    Const PATIENT_STAPOS_MAX As Integer = 10

#Region "変数定義"

    ''' <summary>
    ''' Owner captured in Load; FormClosing calls backForm on it and then clears it.
    ''' </summary>
    Private pFrm As frmBase
    ''' <summary>
    ''' Record passed in by the caller; Load reads it and EndProc writes the edited values into it
    ''' before it is returned on close.
    ''' </summary>
    Dim pValueLtm_Mngitem As datLTM_MNGITEM_OneRec      '区分管理
    ''' <summary>
    ''' Return code for the owner, set only in EndProc: CANCEL in reference mode, OK once input
    ''' passes ChkData.
    ''' </summary>
    Dim fret As frmBase.Enum_FormReturn

    ''' <summary>
    ''' True lets the user edit; False opens the screen in reference mode, where inputs are locked
    ''' and nothing is written back.
    ''' </summary>
    Dim m_InsMode As Boolean

#End Region

#Region "イベントプロシージャ"

    ''' <summary>
    ''' Only stores its arguments; the controls are filled later in Load from the stored record.
    ''' </summary>
    Public Sub New(ByVal pDatLtm_Mngitem As datLTM_MNGITEM_OneRec, ByVal _insmode As Boolean)

        InitializeComponent()                                       '初期化処理
        Me.pValueLtm_Mngitem = pDatLtm_Mngitem                      '引き渡しデータ

        Me.m_InsMode = _insmode

    End Sub

    ''' <summary>
    ''' LMS020F030_Load
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータを格納しているイベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub LMS020F030_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Guard for a form already disposed before Load runs, so no control is touched.
        If Me.IsDisposed Then
            Return
        End If

        log(clsSysMst.logLevel.logNML, "LMS020F030_Load", "物番号詳細設定画面＿初期設定 Start")
        Try

            ' FormClosing depends on this owner to reach backForm.
            pFrm = Owner

            '患者指定

            If pValueLtm_Mngitem.PATIENT_NO_SET_FLG = clsItemDCom.Enum_FLG_KBN.ALLFLGKBN_YES Then
                ' rdo003 stands for the patient-specified setting (flag YES), and only then are
                ' the start-position and digit-count boxes enabled.
                rdo002LMS020F030.Checked = False
                rdo003LMS020F030.Checked = True

                num005LMS020F030.Enabled = True
                num007LMS020F030.Enabled = True

            Else
                rdo002LMS020F030.Checked = True
                rdo003LMS020F030.Checked = False

                num005LMS020F030.Enabled = False
                num007LMS020F030.Enabled = False
            End If

            ' Values are shown whatever the flag, though EndProc writes them back only when rdo003
            ' is chosen.
            num005LMS020F030.Text = pValueLtm_Mngitem.PATIENT_NO_STA_POS.ToString
            num007LMS020F030.Text = pValueLtm_Mngitem.PATIENT_NO_DIGITS.ToString

            '区分１・区分２

            If String.IsNullOrEmpty(pValueLtm_Mngitem.DIV1TITLE) Then
                ' With no title the division-1 range option is hidden and disabled; the same rule
                ' applies to division 2 below.
                rdo014LMS020F030.Enabled = False
                rdo014LMS020F030.Visible = False
            Else
                rdo014LMS020F030.Enabled = True
                rdo014LMS020F030.Visible = True
            End If

            If String.IsNullOrEmpty(pValueLtm_Mngitem.DIV2TITLE) Then
                rdo015LMS020F030.Enabled = False
                rdo015LMS020F030.Visible = False
            Else
                rdo015LMS020F030.Enabled = True
                rdo015LMS020F030.Visible = True
            End If

            '重複チェック
            Select Case pValueLtm_Mngitem.DUPLICATION_CHK_FLG
                ' Each case turns the check on with rdo011 and picks one range radio; YES maps to
                ' rdo013, which EndProc saves as THIS_PATIENT.
                Case clsItemDCom.Enum_FLG_KBN.ALLFLGKBN_YES
                    rdo010LMS020F030.Checked = False
                    rdo011LMS020F030.Checked = True

                    rdo013LMS020F030.Checked = True
                    rdo014LMS020F030.Checked = False
                    rdo015LMS020F030.Checked = False

                Case clsItemDCom.Enum_WORKING_RANGE.DIV1
                    rdo010LMS020F030.Checked = False
                    rdo011LMS020F030.Checked = True

                    rdo013LMS020F030.Checked = False
                    rdo014LMS020F030.Checked = True
                    rdo015LMS020F030.Checked = False

                Case clsItemDCom.Enum_WORKING_RANGE.DIV1_DIV2
                    rdo010LMS020F030.Checked = False
                    rdo011LMS020F030.Checked = True

                    rdo013LMS020F030.Checked = False
                    rdo014LMS020F030.Checked = False
                    rdo015LMS020F030.Checked = True

                ' Any other value means no check: rdo010 is chosen and all range radios are
                ' disabled, with rdo013 preselected as the default range.
                Case Else
                    rdo010LMS020F030.Checked = True
                    rdo011LMS020F030.Checked = False

                    rdo013LMS020F030.Checked = True
                    rdo013LMS020F030.Enabled = False
                    rdo014LMS020F030.Enabled = False
                    rdo015LMS020F030.Enabled = False
            End Select

            ' Reference mode: inputs are locked through CanInput so the displayed settings cannot
            ' change.
            If Me.m_InsMode = False Then
                rdo002LMS020F030.CanInput = False
                rdo003LMS020F030.CanInput = False
                num005LMS020F030.CanInput = False
                num007LMS020F030.CanInput = False
                rdo003LMS020F030.CanInput = False

                rdo010LMS020F030.CanInput = False
                rdo011LMS020F030.CanInput = False
                rdo013LMS020F030.CanInput = False
                rdo014LMS020F030.CanInput = False
                rdo015LMS020F030.CanInput = False
            End If

        Catch ex As Exception
            ' A load failure reports the error and then cancels the screen.
            ErrorProc(ex, True)
            CancelProc()

        End Try
    End Sub

    ''' <summary>
    ''' 閉じる_FormClosingイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータを格納しているイベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub LMS020F030_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "LMS020F030_FormClosing", "物番号詳細設定画面＿閉じる Start")
        Dim ent As New DictionaryEntry

        Try
            '画面が閉じることをフラグに入れる
            setCloseFlg()

            '戻り値の設定
            ent = New DictionaryEntry
            ' The record goes back whatever fret holds, so the owner must look at fret to decide
            ' whether to use the values.
            ent.Key = Me.Name
            ent.Value = pValueLtm_Mngitem

            pFrm.backForm(False, fret, ent)

        Catch ex As Exception
            'エラー表示
            ErrorProc(ex, True)

        Finally
            ' Cleared in Finally so the owner reference is dropped even when backForm fails.
            pFrm = Nothing

        End Try
    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' ChkData
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkData() As Boolean

        log(clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")
        Dim ret As Boolean = False
        Dim bolPosNullFlg As Boolean = False
        Dim bolDataNullFlg As Boolean = False


        Try
            '------------------------------------------------------------
            '１．必須項目入力チェック
            '------------------------------------------------------------
            If Not Me.ValidateChildren Then
                ' A failed control validation ends the check at once, before any list-based errors
                ' are collected.
                Return False
            End If

            '------------------------------------------------------------
            '２．指定あり場合、桁指定入力チェック
            '------------------------------------------------------------
            If rdo002LMS020F030.Checked = False Then

                '必須チェック 
                If String.IsNullOrEmpty(num005LMS020F030.Text) Then
                    ' Each empty box adds its own error and sets a flag that skips the range
                    ' check, which could not parse empty text.
                    addErrList("E0001", num005LMS020F030.Name, "開始桁位置", Nothing)
                    bolPosNullFlg = True
                End If

                If String.IsNullOrEmpty(num007LMS020F030.Text) Then
                    addErrList("E0001", num007LMS020F030.Name, "桁数", Nothing)
                    bolDataNullFlg = True
                End If

                Dim posCount As Integer = 0

                '範囲チェック 
                If bolPosNullFlg = False AndAlso bolDataNullFlg = False Then
                    ' End position is start minus one plus digits: start 8 with 4 digits gives 11,
                    ' above 10, so it fails; start 7 with 4 digits gives 10 and passes.
                    posCount = (Integer.Parse(num005LMS020F030.Text) - 1) + (Integer.Parse(num007LMS020F030.Text))
                    If posCount > PATIENT_STAPOS_MAX Then
                        ' The range error is attached to the digit-count box.
                        addErrList("E0003", num007LMS020F030.Name, "桁数", "開始桁位置からの桁数が範囲外の桁位置を含む", "設定", Nothing)
                    End If

                End If

            End If

            '------------------------------------------------------------
            '３．戻り判定
            '------------------------------------------------------------
            If getErrCount() > 0 Then
                ' Errors are collected first and then shown together; this branch is reached only
                ' with at least one error, and False is returned.
                nextErrForm()
            Else
                ret = True
            End If

        Catch ex As Exception
            ' Exceptions go up to EndProc, which rethrows them as well.
            Throw
        End Try
        Return ret

    End Function

    ''' <summary>
    ''' EndProc
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub EndProc()
        log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            '------------------------------------------------------------
            '１．参照モードの場合、元の画面へ戻る
            '------------------------------------------------------------
            If m_InsMode = False Then
                ' Reference mode closes as CANCEL without validating or writing to the record.
                fret = frmBase.Enum_FormReturn.CANCEL
                MyBase.EndProc()
                Exit Sub
            End If

            '------------------------------------------------------------
            '２．編集モードの場合、入力チェック
            '------------------------------------------------------------
            If ChkData() = False Then
                ' A failed check returns before MyBase.EndProc and before any field of the record
                ' is changed.
                Exit Sub
            End If
            ' OK is set before the writes below; the Parse calls rely on ChkData having rejected
            ' empty boxes.
            fret = frmBase.Enum_FormReturn.OK
            '------------------------------------------------------------
            '３．入力値の設定
            '------------------------------------------------------------
            If rdo002LMS020F030.Checked Then
                ' Not specified: the stored start position and digit count are left as they were.
                pValueLtm_Mngitem.PATIENT_NO_SET_FLG = clsItemDCom.Enum_FLG_KBN.ALLFLGKBN_NO
            Else
                pValueLtm_Mngitem.PATIENT_NO_SET_FLG = clsItemDCom.Enum_FLG_KBN.ALLFLGKBN_YES
                pValueLtm_Mngitem.PATIENT_NO_STA_POS = Integer.Parse(num005LMS020F030.Text)
                pValueLtm_Mngitem.PATIENT_NO_DIGITS = Integer.Parse(num007LMS020F030.Text)

            End If

            If rdo010LMS020F030.Checked Then
                pValueLtm_Mngitem.DUPLICATION_CHK_FLG = clsItemDCom.Enum_FLG_KBN.ALLFLGKBN_NO
            Else
                ' Flag is always True, so the chain picks the first range radio found checked, in
                ' the order rdo013, rdo014, rdo015; if none is checked the stored flag stays
                ' unchanged.
                Dim Flag As Boolean = True

                If Flag = rdo013LMS020F030.Checked Then
                    pValueLtm_Mngitem.DUPLICATION_CHK_FLG = clsItemDCom.Enum_WORKING_RANGE.THIS_PATIENT

                ElseIf Flag = rdo014LMS020F030.Checked Then
                    pValueLtm_Mngitem.DUPLICATION_CHK_FLG = clsItemDCom.Enum_WORKING_RANGE.DIV1

                ElseIf Flag = rdo015LMS020F030.Checked Then
                    pValueLtm_Mngitem.DUPLICATION_CHK_FLG = clsItemDCom.Enum_WORKING_RANGE.DIV1_DIV2

                End If

            End If


            ' Base end processing runs only after the record holds the new values, so FormClosing
            ' returns them with OK.
            MyBase.EndProc()

        Catch ex As Exception
            ' Errors from ChkData or parsing reach the caller unchanged.
            Throw
        End Try

    End Sub

#End Region

End Class

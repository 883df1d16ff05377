Imports XCM

''' <summary>
''' 患者選択画面（分冊の患者番号入力）。患者番号を入力するか患者検索画面（XSP010F010）で選び、確定します。
''' 呼出し元の rcvData には、キー "XSP170F010"、確定時は処理結果 OK と値 datXTI_BASICINFO_OneRec、
''' 終了時は処理結果 CLOSE と値 Nothing を返します。
''' </summary>
Public Class XSP170F010

#Region "列挙"
    ''' <summary>
    ''' 起動モード
    ''' </summary>
    Public Enum Enum_ExeMode
        eBunsatu = 0            '分冊の患者選択
    End Enum
#End Region

#Region "定数"
    Private Const CST_MSG_REQUIRED As String = "E0001"      '入力されていません。
    ''' <summary>
    ''' Shown when the entered patient number matches no patient at confirm time.
    ''' </summary>
    Private Const CST_MSG_NODATA As String = "E0004"        '処理対象データがありません。
    '患者検索画面のキー
    Private Const CST_SHOW_XSP010F010_ID As String = "XSP010F010"
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>起動モード</summary>
    Private pMode As Enum_ExeMode = Enum_ExeMode.eBunsatu
    ''' <summary>親画面に返す処理結果と値</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CLOSE
    ''' <summary>
    ''' Stays Nothing unless F7KeyProc finds the patient. Note that the default result is CLOSE
    ''' here, not CANCEL.
    ''' </summary>
    Private pRetValue As datXTI_BASICINFO_OneRec = Nothing
    ''' <summary>患者検索画面</summary>
    Private fXSP010F010 As XSP010F010 = Nothing
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 患者選択画面を作ります。
    ''' </summary>
    ''' <param name="mode">起動モード</param>
    Public Sub New(ByVal mode As Enum_ExeMode)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        pMode = mode
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP170F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP170F010_Load", "患者選択画面 表示 START")
        Try
            pFrm = CType(Me.Owner, frmBase)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP170F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP170F010_FormClosing", "患者選択画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' Sends either the OK result with the patient record, or CLOSE with Nothing.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, pRetValue))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP170F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP170F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP170F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP170F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn007XSP170F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007XSP170F010.Click
        Try
            ' This button opens the patient search screen through F1.
            F1KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub txt006XSP170F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt006XSP170F010.Validated
        Try
            ' Runs each time focus leaves a validated patient number box, so the name label
            ' follows the typed number.
            dspPatientName()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ１キー：患者検索画面を開く</summary>
    Public Overrides Function F1KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F1KeyProc", "患者検索 START")
        ' The key constant is handed to the search screen, and rcvData uses the same constant to
        ' recognise its reply. The text box name is passed along with it.
        fXSP010F010 = New XSP010F010(CST_SHOW_XSP010F010_ID, txt006XSP170F010.Name, XSP010F010.Enum_XSP010F010_Prd.Normal)
        nextForm(fXSP010F010)
        Return True
    End Function

    ''' <summary>Ｆ７キー：入力した患者で確定</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "確定 START")
        Dim rec As datXTI_BASICINFO_OneRec = Nothing
        ' A number made only of spaces counts as missing. The form stays open with the error list
        ' shown.
        If String.IsNullOrEmpty(txt006XSP170F010.Text.Trim) Then
            addErrList(CST_MSG_REQUIRED, txt006XSP170F010.Name, lbl005XSP170F010.Text)
            nextErrForm()
            Return True
        End If
        ' The patient is looked up again at confirm time rather than trusting the name label. An
        ' unknown number shows the no-data message and the form stays open.
        rec = getPatient(txt006XSP170F010.Text.Trim)
        If rec Is Nothing Then
            showMsg(CST_MSG_NODATA)
            Return True
        End If
        pRetValue = rec
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function
#End Region

#Region "子画面"
    ''' <summary>
    ''' 患者検索画面からの戻り。選んだ患者を入力欄に表示します。
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        log(clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理 START")
        Try
            If de.Key.ToString = CST_SHOW_XSP010F010_ID Then
                ' On OK both the number box and the name label are filled from the returned
                ' record. On cancel the box keeps what was typed.
                If ret = frmBase.Enum_FormReturn.OK AndAlso TypeOf de.Value Is datXTI_BASICINFO_OneRec Then
                    txt006XSP170F010.Text = CType(de.Value, datXTI_BASICINFO_OneRec).PATIENT_NO
                    lbl008XSP170F010.Text = CType(de.Value, datXTI_BASICINFO_OneRec).PATIENT_NM
                End If
                ' The reference is cleared for any reply with the search key, whatever the result.
                fXSP010F010 = Nothing
                ' Focus returns to the number box. Leaving it later triggers Validated, which
                ' looks the name up again.
                txt006XSP170F010.Focus()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "患者"
    ''' <summary>
    ''' 入力した患者番号の氏名を表示します（見つからなければ空欄）。
    ''' </summary>
    Private Sub dspPatientName()
        Dim rec As datXTI_BASICINFO_OneRec = Nothing
        If Not String.IsNullOrEmpty(txt006XSP170F010.Text.Trim) Then
            rec = getPatient(txt006XSP170F010.Text.Trim)
        End If
        ' The label is emptied both for a blank box and for an unknown number. For example, "123"
        ' with no matching record gives an empty label.
        lbl008XSP170F010.Text = If(rec Is Nothing, String.Empty, rec.PATIENT_NM)
    End Sub

    ''' <summary>
    ''' Each call opens a new clsXTI_BASICINFO and disposes it after the lookup.
    ''' </summary>
    Private Shared Function getPatient(ByVal patientNo As String) As datXTI_BASICINFO_OneRec
        Using cliPatient As New clsXTI_BASICINFO
            Return cliPatient.getPatientOneRec(patientNo)
        End Using
    End Function
#End Region

End Class

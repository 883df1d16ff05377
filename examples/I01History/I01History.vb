Imports XCM.clsSysMst

''' <summary>
''' 日立履歴参照（I01.I01010F010）を、それを開く側（所有者）の画面として開く例。
''' 使い方: I01History 患者番号 管理物コード シリアル番号 [USER_CD]（USER_CD の既定は ADMIN）
''' 環境定義ファイル・メッセージマスタ・ログを読み込み、使用者をログインユーザにして、患者基本情報
''' （XTI_BASICINFO）と共に I01010F010 を nextForm で開きます。閉じると、戻ってきた処理結果と患者選択の
''' 結果（PRINELIN.clsPRINELIN010_FLG の一覧）を標準出力に書いて終わります。
''' </summary>
Module I01History

    ''' <summary>
    ''' Windows Forms UI code needs a single-threaded apartment on the main thread.
    ''' </summary>
    <STAThread()>
    Function Main(ByVal args() As String) As Integer
        ' With fewer than three arguments, the program prints usage and exits with 1 before
        ' loading config or logging.
        If args.Length < 3 Then
            Console.Error.WriteLine("使い方: I01History 患者番号 管理物コード シリアル番号 [USER_CD]")
            Return 1
        End If
        Dim ctlLog As clsLog = Nothing
        Application.EnableVisualStyles()
        Try
            '環境定義ファイル・メッセージマスタ・ログ
            ctlConfigData = New clsConfig().getConfig
            ' -1 from setData means the message master failed to load. getMsgErr supplies the text
            ' that is printed.
            If New clsMsg().setData = -1 Then
                Console.Error.WriteLine(getMsgErr())
                Return 1
            End If
            ctlLog = New clsLog
            logMode = logLevel.logDBG
            ctlLog.setLogDir(ctlConfigData.LogDir)
            ctlLog.setStartupDir(Application.StartupPath)
            setLogPtr(ctlLog.getLogPtr)
            ctlLog.logStart()
            ' The optional fourth argument selects the user, defaulting to CST_ADMIN_USER.
            ' setLoginUser receives it as both of its first two values.
            Dim userCd As String = If(args.Length > 3, args(3), clsConst.CST_ADMIN_USER)
            setLoginUser(userCd, userCd, New String("1"c, 400), Now, Now)

            ' CInt throws on a non-numeric serial number; the Catch below then prints the error
            ' and returns 1.
            Dim frm As New frmOwner(args(0), args(1), CInt(args(2)))
            Application.Run(frm)
            ' Returns 0 after a normal close and 2 when nextForm declined to show the screen.
            Return frm.ExitCode
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString)
            Return 1
        Finally
            ' logStop runs only when the log object was created, so an early config failure skips
            ' it.
            If ctlLog IsNot Nothing Then
                ctlLog.logStop()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 所有者の画面。表示されたら日立履歴参照を開き、その戻り（rcvData）を書いて閉じます。
    ''' </summary>
    Private Class frmOwner
        Inherits frmBase

        Private ReadOnly patientNo As String
        Private ReadOnly mngItemCd As String
        Private ReadOnly serialNo As Integer
        Public ExitCode As Integer = 0
        ''' <summary>
        ''' Set by rcvData so that Shown does not queue a second Close.
        ''' </summary>
        Private closing As Boolean = False

        Public Sub New(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer)
            Me.patientNo = patientNo
            Me.mngItemCd = mngItemCd
            Me.serialNo = serialNo
            Me.Text = "I01History"
        End Sub

        Private Sub frmOwner_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
            Dim patient As datXTI_BASICINFO_OneRec
            ' The patient record is looked up by patient number and passed into the opened screen.
            Using cli As New clsXTI_BASICINFO
                patient = cli.getPatientOneRec(patientNo)
            End Using
            If Not nextForm(New I01.I01010F010(patientNo, mngItemCd, serialNo, patient)) Then
                Console.WriteLine("I01010F010: 表示を取り止めた")
                ExitCode = 2
                ' BeginInvoke defers Close until the Shown handler has returned, instead of
                ' closing inside the event.
                If Not closing Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
        End Sub

        Public Overrides Sub rcvData(ByVal ret As Enum_FormReturn, ByVal de As DictionaryEntry)
            Console.WriteLine("rcvData: " & CStr(de.Key) & " " & ret.ToString)
            ' de.Value is cast to an ArrayList of flag objects. Each flag's pArMngItem entries are
            ' printed, with the patient name added when datPATIENT is set.
            For Each flg As PRINELIN.clsPRINELIN010_FLG In CType(de.Value, ArrayList)
                For Each item As PRINELIN.clsPRINELIN010 In flg.pArMngItem
                    Console.WriteLine("  pExeFlg=" & CStr(flg.pExeFlg) & " PATIENT_NO=" & item.PATIENT_NO &
                                      If(item.datPATIENT Is Nothing, "", " " & item.datPATIENT.PATIENT_NM))
                Next
            Next
            closing = True
            ' Close is deferred the same way. Application.Run then returns, and Main returns
            ' ExitCode.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Sub

    End Class

End Module

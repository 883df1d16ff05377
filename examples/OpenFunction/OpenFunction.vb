Imports XCM.clsSysMst
Imports BT4MENU

''' <summary>
''' 業務機能を 1 つ、ログイン後のメニュー（BT4Menu）と同じ形で開きます。業務モジュールを試すための例です。
''' 使い方: OpenFunction DLL_CD FNC_CD [USER_CD]（USER_CD の既定は ADMIN）
''' 環境定義ファイル・メッセージマスタ・ログを BT4Menu と同じように読み込み、使用者マスタ（XTM_USER）の
''' 使用者をログインユーザにして、BT4MENU の clsMenuCtrl.displayPG で DLL_CD.FNC_CD を開き、
''' その画面が閉じるまで動きます。メニューのライセンス確認は呼ばず、変えもしません。
''' </summary>
Module OpenFunction

    ''' <summary>
    ''' The close callback handed to clsMenuCtrl.setPtr has this shape. frmClose matches it and
    ''' ignores both arguments.
    ''' </summary>
    Private Delegate Sub frmCloseDelegate(ByVal rowID As Integer, ByVal colID As Integer)

    '画面が閉じたら True
    Private formClosed As Boolean = False

    ''' <summary>
    ''' WinForms needs a single-threaded apartment on the UI thread, so the business screen that
    ''' displayPG opens must run on this thread.
    ''' </summary>
    <STAThread()>
    Function Main(ByVal args() As String) As Integer
        Dim ctlLog As clsLog = Nothing
        Dim ctlMenu As clsMenuCtrl = Nothing
        Dim logPtr As [Delegate] = Nothing
        Dim fnc As datBT4MenuMenu = Nothing

        ' With fewer than two arguments the usage is printed and the exit code is 1. A third
        ' argument replaces the login user, which otherwise is clsConst.CST_ADMIN_USER.
        If args.Length < 2 Then
            Console.Error.WriteLine("使い方: OpenFunction DLL_CD FNC_CD [USER_CD]")
            Return 1
        End If
        Dim dllCd As String = args(0)
        Dim fncCd As String = args(1)
        Dim userCd As String = If(args.Length > 2, args(2), clsConst.CST_ADMIN_USER)

        ' Visual styles must be enabled before any form is created, so this comes ahead of
        ' displayPG.
        Application.EnableVisualStyles()
        Try
            '環境定義ファイル
            ctlConfigData = New clsConfig().getConfig

            'メッセージマスタ
            If New clsMsg().setData = -1 Then
                ' When setData returns -1 the run ends with exit code 1. The log has not been
                ' started at this point.
                Console.Error.WriteLine(clsMsg.getMessageShare("OpenFunction", 2) & vbCrLf & getMsgErr())
                Return 1
            End If

            'ログ（BT4Menu と同じく DBGLOG の ERR/NRM/DBG をログモード 0/1/2 に）
            ctlLog = New clsLog
            ' DBGLOG is looked up by position. "NRM" gives 1 and becomes logLevel 1, while an
            ' unknown value such as "XYZ" gives -1 and falls back to logNML. This relies on the
            ' enum's numeric values lining up with the array order.
            Dim lvl As Integer = Array.IndexOf(New String() {"ERR", "NRM", "DBG"}, ctlConfigData.DBGLOG)
            logMode = If(lvl >= 0, CType(lvl, logLevel), logLevel.logNML)
            ctlLog.setLogDir(ctlConfigData.LogDir)
            ctlLog.setStartupDir(Application.StartupPath)
            ' The same log delegate is set globally here and passed to the menu control later, so
            ' the business screen writes into this run's log.
            logPtr = ctlLog.getLogPtr
            setLogPtr(logPtr)
            ctlLog.logStart()

            ' The connection is disposed before the screen opens. A Return inside this block still
            ' disposes it, and the Finally block still stops the log.
            Using db As New clsDB(ctlConfigData, False)
                '環境マスタ
                ctlEnvData = New clsEnv().getEnv(db)

                'ログインユーザ
                If Not setUser(db, userCd) Then
                    Console.Error.WriteLine("使用者がありません: " & userCd)
                    Return 1
                End If

                '機能マスタの名称（無ければ画面IDのまま）
                fnc = getFunction(db, dllCd, fncCd)
            End Using

            ' For an unregistered function, PRD_NM is "-" and FNC_NM is the function code.
            logEx(logLevel.logALL, dllCd, fncCd, "OpenFunction", fnc.PRD_NM, fnc.FNC_NM, "業務画面を開く（" & userCd & "）")

            ctlMenu = New clsMenuCtrl
            ' The callback is registered before displayPG so that a screen which closes straight
            ' away still sets formClosed.
            ctlMenu.setPtr(New frmCloseDelegate(AddressOf frmClose))
            ctlMenu.setLogPtr(logPtr)
            ctlMenu.displayPG(ctlMenu.loadAsm(dllCd), dllCd, fncCd, fnc.PRD_NM, fnc.FNC_NM, 0, 0, fnc.PRD_NO, fnc.PRD_NM)

            '画面が閉じるまで
            If Not formClosed Then
                Application.Run()
            End If
            Return 0

        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString)
            logEx(logLevel.logERR, dllCd, fncCd, "OpenFunction", "-", "-", ex.Message)
            Return 1
        Finally
            If ctlLog IsNot Nothing Then
                ctlLog.logStop()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 画面終了時のコールバック（メニューの frmClose に当たる）
    ''' </summary>
    Private Sub frmClose(ByVal rowID As Integer, ByVal colID As Integer)
        ' formClosed is set first so the check in Main sees it even when the close happens inside
        ' displayPG. ExitThread then ends the message loop that Application.Run started.
        formClosed = True
        Application.ExitThread()
    End Sub

    ''' <summary>
    ''' 使用者マスタの使用者をログインユーザにします（使用可否は BT4Menu のログインと同じ作り方）。
    ''' </summary>
    Private Function setUser(ByVal db As clsDB, ByVal userCd As String) As Boolean
        Dim lst As New ArrayList
        Dim useFlg As String = String.Empty
        db.setSQL("SELECT USER_CD,STAFF_NM,ENABLED_FLG,ENABLED_FLG2,ENABLED_FLG3,ENABLED_FLG4,ENABLED_FLG5," &
                  "ENABLED_FLG6,ENABLED_FLG7,ENABLED_FLG8,ENABLED_FLG9,ENABLED_FLG10," &
                  "ENABLED_FLG11,ENABLED_FLG12,ENABLED_FLG13,ENABLED_FLG14,ENABLED_FLG15," &
                  "ENABLED_FLG16,ENABLED_FLG17,ENABLED_FLG18,ENABLED_FLG19,ENABLED_FLG20," &
                  "DETAIL_FLG,LASTLOGIN_DT,LOGIN_FLG,LASTPASSWDUPD_DT FROM XTM_USER" &
                  " LEFT JOIN XTM_STAFF ON USER_CD=STAFF_CD WHERE USER_CD=@LOGINID", False)
        db.setParam("@LOGINID", clsDB.Enum_dbType.STRING)
        db.setVal("@LOGINID", userCd)
        ' No row means the user does not exist, and the result is False. If several rows come
        ' back, only the first is used.
        If db.execQuery(GetType(datBT4MenuLogin), lst, False) = 0 Then
            Return False
        End If
        Dim data As datBT4MenuLogin = CType(lst(0), datBT4MenuLogin)
        Dim flgs As String() = New String() {data.ENABLED_FLG, data.ENABLED_FLG2, data.ENABLED_FLG3, data.ENABLED_FLG4, data.ENABLED_FLG5,
                                             data.ENABLED_FLG6, data.ENABLED_FLG7, data.ENABLED_FLG8, data.ENABLED_FLG9, data.ENABLED_FLG10,
                                             data.ENABLED_FLG11, data.ENABLED_FLG12, data.ENABLED_FLG13, data.ENABLED_FLG14, data.ENABLED_FLG15,
                                             data.ENABLED_FLG16, data.ENABLED_FLG17, data.ENABLED_FLG18, data.ENABLED_FLG19, data.ENABLED_FLG20}
        ' Each of the 20 flags is padded to at least 20 characters with '0', and Nothing counts as
        ' empty (20 zeros). For example, "101" becomes "101" followed by 17 zeros. A flag longer
        ' than 20 characters is not cut, so it shifts every later position.
        For Each flg As String In flgs
            useFlg &= If(flg, String.Empty).PadRight(20, "0"c)
        Next
        ' Only the first two characters of DETAIL_FLG are checked. "1" is padded to "1 " and
        ' matches, and "01" also matches. A match forces the 7th character (index 6) to '1', and
        ' that index always exists because useFlg is at least 400 characters long.
        If Not String.IsNullOrEmpty(data.DETAIL_FLG) AndAlso data.DETAIL_FLG.PadRight(2).Substring(0, 2).Contains("1") Then
            useFlg = useFlg.Remove(6, 1).Insert(6, "1")
        End If
        ' The current time is used as this login's time.
        setLoginUser(data.USER_CD, data.STAFF_NM, useFlg, data.LASTLOGIN_DT, DateTime.Now)
        Return True
    End Function

    ''' <summary>
    ''' 機能マスタ（XTM_FUNCTION）と製品マスタの名称。登録が無い機能は画面IDを名称にします。
    ''' </summary>
    Private Function getFunction(ByVal db As clsDB, ByVal dllCd As String, ByVal fncCd As String) As datBT4MenuMenu
        Dim lst As New ArrayList
        ' HASH_CD and HOST_NM are selected as null so the row fills datBT4MenuMenu. Because of the
        ' inner join, a function whose product row is missing also falls back to the default
        ' below.
        db.setSQL("SELECT F.FNC_NO,F.FNC_CD,F.FNC_NM,F.PRD_NO,P.PRD_NM,F.DLL_CD,F.ICON_ID,null as HASH_CD,null as HOST_NM,P.REQ_ACTIVATION" &
                  " FROM XTM_FUNCTION F INNER JOIN XTM_PRODUCT P ON F.PRD_NO=P.PRD_NO WHERE F.DLL_CD=@DLL_CD AND F.FNC_CD=@FNC_CD", False)
        db.setParam("@DLL_CD", clsDB.Enum_dbType.STRING)
        db.setParam("@FNC_CD", clsDB.Enum_dbType.STRING)
        db.setVal("@DLL_CD", dllCd)
        db.setVal("@FNC_CD", fncCd)
        If db.execQuery(GetType(datBT4MenuMenu), lst, False) > 0 Then
            Return CType(lst(0), datBT4MenuMenu)
        End If
        ' Fallback example: DLL_CD "ABC" and FNC_CD "F01" give FNC_NM "F01" and PRD_NM "-".
        Return New datBT4MenuMenu With {.DLL_CD = dllCd, .FNC_CD = fncCd, .FNC_NM = fncCd, .PRD_NM = "-"}
    End Function

End Module

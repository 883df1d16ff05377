Imports XCM.clsSysMst
Imports MedicalSystemLink

''' <summary>
''' 医事システムから患者基本情報を 1 件取り込む例（MedicalSystemLink.PatientInfoClient.getPatientInfo）。
''' 使い方: PatientInfo 患者番号
''' 接続先は MedicalSystemLink.dll.config の ODBC 設定。ログは環境定義ファイルの LogDir へ。
''' 結果（True/False）と、True のときは患者基本データ（XTI_BASICINFO の項目）を表示します。
''' </summary>
Module PatientInfo

    ''' <summary>
    ''' Exit codes are 0 when the patient is found, 2 when not found, and 1 for a usage error or any
    ''' exception.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        Dim ctlLog As clsLog = Nothing
        Dim rec As datXTI_BASICINFO_InsRec = Nothing

        If args.Length < 1 Then
            Console.Error.WriteLine("使い方: PatientInfo 患者番号")
            Return 1
        End If
        Try
            '環境定義ファイルとログ
            ctlConfigData = New clsConfig().getConfig
            ctlLog = New clsLog
            ' The log level is always debug here. DBGLOG from the configuration file is not read.
            logMode = logLevel.logDBG
            ctlLog.setLogDir(ctlConfigData.LogDir)
            ' The assembly's base directory is used as the startup directory, with no reference to
            ' Application.StartupPath.
            ctlLog.setStartupDir(AppDomain.CurrentDomain.BaseDirectory)
            setLogPtr(ctlLog.getLogPtr)
            ctlLog.logStart()

            Using client As New PatientInfoClient
                ' rec is only printed when the call returns True. Otherwise its contents are not
                ' used.
                Dim found As Boolean = client.getPatientInfo(args(0), rec)
                Console.WriteLine("getPatientInfo(" & args(0) & ") = " & found)
                If found Then
                    Console.WriteLine("PATIENT_NO    = " & rec.PATIENT_NO)
                    Console.WriteLine("PATIENT_NM    = " & rec.PATIENT_NM)
                    Console.WriteLine("PATIENT_KNM   = " & rec.PATIENT_KNM)
                    Console.WriteLine("PREVIOUS1_NM  = " & rec.PREVIOUS1_NM)
                    Console.WriteLine("PREVIOUS1_KNM = " & rec.PREVIOUS1_KNM)
                    Console.WriteLine("GENDER_CD     = " & rec.GENDER_CD)
                    ' In a .NET custom format, "/" is the current culture's date separator, so the
                    ' output may not show slashes under every culture.
                    Console.WriteLine("BIRTH_DT      = " & rec.BIRTH_DT.ToString("yyyy/MM/dd"))
                End If
                ' Returning inside Using disposes the client first, and then Finally stops the
                ' log.
                Return If(found, 0, 2)
            End Using
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString)
            Return 1
        Finally
            If ctlLog IsNot Nothing Then
                ctlLog.logStop()
            End If
        End Try
    End Function

End Module

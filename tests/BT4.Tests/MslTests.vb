Imports System.Configuration
Imports System.Data.Odbc
Imports MedicalSystemLink

''' <summary>
''' 002_MedicalSystemLink：医事システムからの患者基本情報の取得（PatientInfoClient.getPatientInfo）。
''' 医事システムは代役（stubs/MedicalSystem、データベース MEDICAL の TK01_KANJYA）で、接続は
''' MedicalSystemLink.dll.config の ODBC 設定（PWD なし）。テストの行は患者番号 TMSL… で作って消す。
''' </summary>
Public Class MslTests
    Implements IDisposable

    Public Sub New()
        ' xUnit creates a new instance for each test, so each test starts and ends without TMSL
        ' rows, even after an earlier failed run left some behind.
        exec("DELETE FROM TK01_KANJYA WHERE TK01_KANJYA_NO LIKE 'TMSL%'")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        exec("DELETE FROM TK01_KANJYA WHERE TK01_KANJYA_NO LIKE 'TMSL%'")
    End Sub

    ''' <summary>MedicalSystemLink と同じ設定で医事システムの代役に SQL を流す</summary>
    Private Shared Sub exec(ByVal sql As String, ParamArray ByVal vals() As String)
        ' Reads the appSettings of MedicalSystemLink's own config file, not this test assembly's,
        ' so test SQL reaches the same server as PatientInfoClient.
        Dim cfg As KeyValueConfigurationCollection = ConfigurationManager.OpenExeConfiguration(GetType(PatientInfoClient).Assembly.Location).AppSettings.Settings
        Using con As New OdbcConnection(String.Format("Driver={0};Server={1};UID={2};", cfg("ODBCDriver").Value, cfg("Server").Value, cfg("UID").Value))
            con.Open()
            Using cmd As New OdbcCommand(sql, con)
                For Each v As String In vals
                    ' ODBC parameters are positional and bind to each ? in the order of vals.
                    ' Nothing is sent as DBNull.
                    cmd.Parameters.Add(New OdbcParameter With {.OdbcType = OdbcType.NVarChar, .Value = If(v Is Nothing, CObj(DBNull.Value), v)})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Shared Sub insKanjya(ByVal no As String, ByVal kana As String, ByVal name As String, ByVal sex As String, ByVal birth As String, ByVal oldKana As String, ByVal oldName As String)
        ' Relies on the column order of TK01_KANJYA: number, kana, name, sex, birth date, old
        ' kana, old name.
        exec("INSERT INTO TK01_KANJYA VALUES (?, ?, ?, ?, ?, ?, ?)", no, kana, name, sex, birth, oldKana, oldName)
    End Sub

    ''' <summary>MedicalSystemLink と同じ設定の接続クラス</summary>
    Private Shared Function newOdbc() As clsODBC
        Dim cfg As KeyValueConfigurationCollection = ConfigurationManager.OpenExeConfiguration(GetType(PatientInfoClient).Assembly.Location).AppSettings.Settings
        ' Built from the same three settings as exec, with an empty password.
        Return New clsODBC(New datODBCConfig With {.Vendor = datODBCConfig.Enum_Vendor.Microsoft, .ODBCDriver = cfg("ODBCDriver").Value,
                                                   .Server = cfg("Server").Value, .UID = cfg("UID").Value, .Password = ""})
    End Function

    Public Class datKanjyaNo
        Public TK01_KANJYA_NO As String = Nothing
    End Class

    Private Shared Function gender(ByVal no As String) As String
        Dim rec As datXTI_BASICINFO_InsRec = Nothing
        Using client As New PatientInfoClient
            ' Fails the calling test if the number is not found. The gender is read through a new
            ' client connection.
            Assert.True(client.getPatientInfo(no, rec))
        End Using
        Return rec.GENDER_CD
    End Function

    <Fact>
    Public Sub GetPatientInfo_KnownNumber_FillsRecordWithNamesCutToLength()
        ' The name has 22 characters and the kana has 35 (six groups of five plus five spaces).
        ' The record keeps 20 and 30, cutting the kana after the fifth group's trailing space.
        insKanjya("TMSL0001", "ｱｲｳｴｵ ｶｷｸｹｺ ｻｼｽｾｿ ﾀﾁﾂﾃﾄ ﾅﾆﾇﾈﾉ ﾊﾋﾌﾍﾎ", "一二三四五六七八九十一二三四五六七八九十超過",
                  "2", "19800102", "ｷｭｳ ｶﾅ", Nothing)
        Dim rec As datXTI_BASICINFO_InsRec = Nothing

        Using client As New PatientInfoClient
            Assert.True(client.getPatientInfo("TMSL0001", rec))
        End Using

        Assert.Equal("TMSL0001", rec.PATIENT_NO)
        Assert.Equal("一二三四五六七八九十一二三四五六七八九十", rec.PATIENT_NM)        '20 文字
        ' The trailing space is kept, so the cut does not trim.
        Assert.Equal("ｱｲｳｴｵ ｶｷｸｹｺ ｻｼｽｾｿ ﾀﾁﾂﾃﾄ ﾅﾆﾇﾈﾉ ", rec.PATIENT_KNM)           '30 文字
        Assert.Equal("ｷｭｳ ｶﾅ", rec.PREVIOUS1_KNM)
        Assert.Equal("", rec.PREVIOUS1_NM)                                            'NULL は空
        Assert.Equal("2", rec.GENDER_CD)
        ' "19800102" is parsed as yyyyMMdd.
        Assert.Equal(New Date(1980, 1, 2), rec.BIRTH_DT)
    End Sub

    <Fact>
    Public Sub GetPatientInfo_BlankOrUnknownNumber_ReturnsFalseAndLeavesRecord()
        Dim rec As datXTI_BASICINFO_InsRec = Nothing
        Using client As New PatientInfoClient
            ' Empty, blank and unknown numbers all return False and leave rec as Nothing, so
            ' callers must check the result before using rec.
            Assert.False(client.getPatientInfo("", rec))
            Assert.False(client.getPatientInfo("   ", rec))
            Assert.False(client.getPatientInfo("TMSL9999", rec))
        End Using
        Assert.Null(rec)
    End Sub

    <Fact>
    Public Sub GetPatientInfo_BirthNotYyyyMMdd_LeavesBirthUnset()
        ' "1980/1/2" is not yyyyMMdd. The lookup still succeeds, and BIRTH_DT stays at the default
        ' Date.
        insKanjya("TMSL0002", "ｶﾅ", "氏名", "1", "1980/1/2", Nothing, Nothing)
        Dim rec As datXTI_BASICINFO_InsRec = Nothing

        Using client As New PatientInfoClient
            Assert.True(client.getPatientInfo("TMSL0002", rec))
        End Using

        Assert.Equal("氏名", rec.PATIENT_NM)
        Assert.Equal(New Date, rec.BIRTH_DT)
    End Sub

    ''' <summary>clsODBC：FOR UPDATE の SELECT を続けて 2 回しても 1 つのトランザクションでロックし、次の更新が一緒にコミットする。</summary>
    <Fact>
    Public Sub Odbc_TwoLockingSelectsInARow_ShareOneTransactionThatTheUpdateCommits()
        insKanjya("TMSL0003", "ｶﾅ", "氏名", "1", "19800102", Nothing, Nothing)
        insKanjya("TMSL0004", "ｶﾅ", "氏名", "1", "19800102", Nothing, Nothing)
        Using odbc As clsODBC = newOdbc()
            Dim ar As New ArrayList
            For Each no As String In {"TMSL0003", "TMSL0004"}
                ' The ? placeholder is bound by position. "@NO" is only the name that setParam and
                ' setVal use to refer to it.
                odbc.setSQL("SELECT TK01_KANJYA_NO FROM TK01_KANJYA WHERE TK01_KANJYA_NO = ?" & clsODBC.forupdate)
                odbc.setParam("@NO", OdbcType.VarChar)
                odbc.setVal("@NO", no)
                ' Both SELECTs append to the same list, so two rows show both locks were taken.
                odbc.execQuery(GetType(datKanjyaNo), ar)
            Next
            Assert.Equal(2, ar.Count)
            odbc.setSQL("UPDATE TK01_KANJYA SET TK01_SEIBETSU = '2' WHERE TK01_KANJYA_NO IN ('TMSL0003', 'TMSL0004')")
            ' The update affects both locked rows. gender then reads through a separate
            ' PatientInfoClient, so seeing "2" shows the update was committed.
            Assert.Equal(2, odbc.execNonQuery())
        End Using
        Assert.Equal("2", gender("TMSL0003"))
        Assert.Equal("2", gender("TMSL0004"))
    End Sub

    ''' <summary>clsODBC：一方の SQL を再試行（retryFlg）で接続し直した後も、もう一方（アダプタ・コマンド）は新しい接続で動く。</summary>
    <Fact>
    Public Sub Odbc_AfterARetryOfOneStatement_TheOtherRunsOnTheNewConnection()
        insKanjya("TMSL0005", "ｶﾅ", "氏名", "1", "19800102", Nothing, Nothing)
        Using odbc As clsODBC = newOdbc()
            Dim read = Function(retry As Boolean) As String
                           ' read uses the adapter path (setSQLDa, execQueryDa), while update uses
                           ' the command path. The second argument of each is the retry flag.
                           odbc.setSQLDa(PatientSqlQueries.sqlSelKanjya, retry)
                           odbc.setParamDa(PatientSqlQueries.prmTK01_KANJYA_NO, OdbcType.VarChar)
                           odbc.setValDa(PatientSqlQueries.prmTK01_KANJYA_NO, "TMSL0005")
                           Using dtb As New DataTable
                               odbc.execQueryDa(dtb)
                               Return dtb.Rows(0).Item(PatientSqlQueries.itmTK01_SEIBETSU).ToString
                           End Using
                       End Function
            Dim update = Function(sex As String, retry As Boolean) As Integer
                             odbc.setSQL("UPDATE TK01_KANJYA SET TK01_SEIBETSU = ? WHERE TK01_KANJYA_NO = 'TMSL0005'", retry)
                             odbc.setParam("@SEX", OdbcType.VarChar)
                             odbc.setVal("@SEX", sex)
                             Return odbc.execNonQuery()
                         End Function
            ' Sequence: a plain read sees "1"; an update with retry sets "2"; a plain read then
            ' sees "2" on the new connection; a retried read sees "2"; a plain update puts "1"
            ' back.
            Assert.Equal("1", read(False))
            Assert.Equal(1, update("2", True))
            Assert.Equal("2", read(False))
            Assert.Equal("2", read(True))
            Assert.Equal(1, update("1", False))
        End Using
        ' A separate client sees the final "1", so the last update was committed.
        Assert.Equal("1", gender("TMSL0005"))
    End Sub

End Class

Imports System.IO
Imports XSP

''' <summary>
''' 帳票出力（XSP.clsReportFunc / clsReportMastFunc）：帳票出力設定を読み、この端末の帳票ヘッダー（XTW_HEADER_WORK）と
''' 帳票ワークの行を書いてから、Access（stubs/Access の代役）でレポートを印刷・プレビューする。
''' 代役は依頼を印刷フォルダー（環境定義 PrintDir）に 1 件 1 ファイルで記録する。
''' 手順は呼出し元（LSR010R050、MAX020R020、LMS000F010 / XMS000F020 の printProc）と同じ。
''' テストの帳票出力設定は SCREEN_CD 'TRPT010F010'、帳票ID 'TRPT010R010'（帳票ファイルは LSR.mdb のレポート LSR010R050）。
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Serves as both the form name and the print-setting screen code. runReport looks settings up
    ''' by frm.Name, so only forms named with this value find the two rows the constructor inserts.
    ''' </summary>
    Private Const SCREEN_CD As String = "TRPT010F010"
    ''' <summary>
    ''' Starts with TRPT so that cleanup's LIKE 'TRPT%' removes the header and work rows written
    ''' under it, along with the TRPT010R099/R098 ids used in the preview test.
    ''' </summary>
    Private Const PRT_ID As String = "TRPT010R010"
    ''' <summary>
    ''' Rows written under this host name show that a run only replaces this terminal's rows.
    ''' cleanup deletes its header rows by name, and its work rows go with the TRPT prefix.
    ''' </summary>
    Private Const OTHER_HOST As String = "TRPT-OTHER-HOST"
    ''' <summary>
    ''' Every form made by newForm goes here so Dispose can release it after each test.
    ''' </summary>
    Private ReadOnly frms As New List(Of Form)

    ''' <summary>
    ''' Loads the configuration once for the class. clsDB connections and PrintDir/TemplateDir are
    ''' all read from clsSysMst.ctlConfigData.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    Public Sub New()
        ' Must run before any report: header rows are stamped with this user, and the tests expect
        ' LASTUPDUSER_CD = "ADMIN".
        clsSysMst.setLoginUser("ADMIN", "管理者", New String("1"c, 20), Now, Now)
        ' Clears leftovers from an aborted earlier run first, so the inserts below and the row
        ' counts in the tests start from a known state.
        cleanup()
        ' NUMBERPRINTED 2 is what the print test expects back as COPIES "2".
        exec("INSERT INTO XTM_PRINTSETTING_ACCESS (SCREEN_CD, PRT_ID, FILE_NM, REPORT_NM, NUMBERPRINTED) VALUES ('" & SCREEN_CD & "', '" & PRT_ID & "', N'LSR.mdb', N'LSR010R050', 2)")
        ' This setting names a report that is not in LSR.mdb. The preview test expects the run to
        ' fail and show a message containing this name.
        exec("INSERT INTO XTM_PRINTSETTING_ACCESS (SCREEN_CD, PRT_ID, FILE_NM, REPORT_NM, NUMBERPRINTED) VALUES ('" & SCREEN_CD & "', 'TRPT010R099', N'LSR.mdb', N'TRPT_NO_SUCH_REPORT', 1)")
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance per test, so the constructor and Dispose bracket each test with
    ''' the same cleanup.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In frms
            f.Dispose()
        Next
        cleanup()
    End Sub

#Region "補助"
    ''' <summary>
    ''' Besides the TRPT rows, this also removes this host's LMS020R020 header written by the
    ''' master-list test. It binds that host name as a parameter because it comes from clsConst.
    ''' </summary>
    Private Shared Sub cleanup()
        exec("DELETE FROM XTM_PRINTSETTING_ACCESS WHERE SCREEN_CD = '" & SCREEN_CD & "'")
        exec("DELETE FROM XTW_HEADER_WORK WHERE PRT_ID LIKE 'TRPT%' OR HOST_NM = '" & OTHER_HOST & "'")
        exec("DELETE FROM LTW_BASICLIST_WORK WHERE PRT_ID LIKE 'TRPT%'")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("DELETE FROM XTW_HEADER_WORK WHERE HOST_NM = @HOST_NM AND PRT_ID = 'LMS020R020'")
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
            db.execNonQuery()
        End Using
    End Sub

    Private Shared Function query(ByVal sql As String, ByVal hostNm As String) As DataTable
        Dim tbl As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sql)
            db.setParamDa("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setValDa("@HOST_NM", hostNm)
            db.execQueryDa(tbl)
        End Using
        Return tbl
    End Function

    ''' <summary>
    ''' Takes the caller's clsDB so the rows are written on the same connection that runReport uses
    ''' for its work delete and header insert. The patient name is fixed, and only the key columns
    ''' vary.
    ''' </summary>
    Private Shared Sub insBasicWork(ByVal db As clsDB, ByVal hostNm As String, ByVal prtId As String, ByVal sortKey As Integer, ByVal patientNo As String)
        db.setSQL("INSERT INTO LTW_BASICLIST_WORK (HOST_NM, PRT_ID, SORTKEY1, PATIENT_NO, PATIENT_NM) VALUES (@HOST_NM, @PRT_ID, @SORTKEY1, @PATIENT_NO, N'帳票　太郎')")
        db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
        db.setParam("@PRT_ID", clsDB.Enum_dbType.STRING)
        db.setParam("@SORTKEY1", clsDB.Enum_dbType.INTEGER)
        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
        db.setVal("@HOST_NM", hostNm)
        db.setVal("@PRT_ID", prtId)
        db.setVal("@SORTKEY1", sortKey)
        db.setVal("@PATIENT_NO", patientNo)
        db.execNonQuery()
    End Sub

    ''' <summary>
    ''' The Name set here is the screen code used to find the print setting.
    ''' </summary>
    Private Function newForm(ByVal name As String, ByVal text As String) As frmBase
        Dim f As New frmBase With {.Name = name, .Text = text}
        frms.Add(f)
        Return f
    End Function

    ''' <summary>
    ''' Creates PrintDir first so GetFiles does not throw on a first run. Returns a snapshot of full
    ''' file paths that newRequests compares against.
    ''' </summary>
    Private Shared Function printFiles() As HashSet(Of String)
        Directory.CreateDirectory(clsSysMst.ctlConfigData.PrintDir)
        Return New HashSet(Of String)(Directory.GetFiles(clsSysMst.ctlConfigData.PrintDir))
    End Function

    ''' <summary>before の後にできた、Access の代役の印刷依頼（キー=値）。</summary>
    Private Shared Function newRequests(ByVal before As HashSet(Of String)) As List(Of Dictionary(Of String, String))
        ' Takes only files absent from the snapshot, in path order. Each line splits at its first
        ' '=', so values may contain '='; lines without '=' or starting with it are skipped; a
        ' repeated key keeps its last value. Files with no REPORT_NM key are not counted.
        Dim lst As New List(Of Dictionary(Of String, String))
        For Each f As String In printFiles().Except(before).OrderBy(Function(x) x)
            Dim d As New Dictionary(Of String, String)
            For Each line As String In File.ReadAllLines(f)
                Dim p As Integer = line.IndexOf("="c)
                If p > 0 Then d(line.Substring(0, p)) = line.Substring(p + 1)
            Next
            If d.ContainsKey("REPORT_NM") Then lst.Add(d)
        Next
        Return lst
    End Function

    ''' <summary>
    ''' LSR010R050 の手順：設定の取得 → 帳票パス → ワーク削除 → ヘッダー登録 → 明細登録 → AcPrint。
    ''' </summary>
    Private Function runReport(ByVal frm As frmBase, ByVal prtId As String, ByVal printFlg As Boolean) As Boolean
        ' Looks the setting up by form name and report id. Nothing means no setting, and the
        ' method returns before writing any header, work row or request.
        Dim rec As datXTM_PRINTSETTING_ACCESS_OneRec = New clsXTM_PRINTSETTING_ACCESS().getAccessSettingOneRec(frm.Name, prtId)
        If rec Is Nothing Then
            Return False
        End If
        ' The report file path is resolved from FILE_NM (the print test finds it under
        ' TemplateDir). printFlg True asks for print and False for preview, which the tests see as
        ' MODE PRINT or PREVIEW.
        Using rpt As New clsReportFunc(frm, New clsCom().setReportPath(rec.FILE_NM), rec.REPORT_NM, printFlg)
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' Removes this host's earlier work rows for the id first, so the old TRPTOLD row
                ' is gone while the other host's row stays.
                rpt.exeWorkDel(db, prtId, "DELETE FROM LTW_BASICLIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID", "@PRT_ID", "@HOST_NM")
                ' STR2 is left unset, and the print test expects it to be stored as DBNull.
                Dim header As New datHeader With {.PRT_ID = prtId, .TITLE_NM = "基本一覧", .STR1 = "SVF1", .STR48 = "末尾"}
                ' Afterwards the test finds exactly one header row for this host and id, so the
                ' earlier 前回 row has been replaced while OTHER_HOST's row survives.
                rpt.exeHeaderIns(db, header, True)
                ' Sort keys 1 and 2 let the test read the rows back in this order with ORDER BY
                ' SORTKEY1.
                insBasicWork(db, clsConst.CST_HOST_NM, prtId, 1, "TRPT0001")
                insBasicWork(db, clsConst.CST_HOST_NM, prtId, 2, "TRPT0002")
            End Using
            ' Runs after the work connection is closed. Copies come from the setting (2 for
            ' PRT_ID); for a report missing from the file the call returns False.
            Return rpt.AcPrint(rec.NUMBERPRINTED)
        End Using
    End Function
#End Region

    ''' <summary>
    ''' 印刷：この端末の前回のヘッダーと明細は置き換わり（他の端末の行は残る）、ヘッダー 1 行・明細 2 行と、
    ''' 設定の部数の印刷依頼が残る。
    ''' </summary>
    <Fact>
    Public Sub ReportPrintLeavesHeaderWorkRowsAndPrintRequest()
        Dim frm As frmBase = newForm(SCREEN_CD, "基本一覧")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Pre-existing rows: this host's row (sort key 9) must disappear, and the other host's
            ' must remain.
            insBasicWork(db, clsConst.CST_HOST_NM, PRT_ID, 9, "TRPTOLD")
            insBasicWork(db, OTHER_HOST, PRT_ID, 1, "TRPTOTHER")
        End Using
        exec("INSERT INTO XTW_HEADER_WORK (HOST_NM, PRT_ID, TITLE_NM) VALUES ('" & clsConst.CST_HOST_NM & "', '" & PRT_ID & "', N'前回')")
        exec("INSERT INTO XTW_HEADER_WORK (HOST_NM, PRT_ID, TITLE_NM) VALUES ('" & OTHER_HOST & "', '" & PRT_ID & "', N'他端末')")
        ' Snapshot before the run, so only request files created by this run are read.
        Dim before = printFiles()

        Assert.True(runReport(frm, PRT_ID, True))

        Dim hdr As DataTable = query("SELECT TITLE_NM, STR1, STR2, STR48, LASTUPDUSER_CD, LASTUPD_DT FROM XTW_HEADER_WORK WHERE HOST_NM = @HOST_NM AND PRT_ID = '" & PRT_ID & "'", clsConst.CST_HOST_NM)
        Assert.Equal(1, hdr.Rows.Count)
        Assert.Equal("基本一覧", hdr.Rows(0)("TITLE_NM"))
        Assert.Equal("SVF1", hdr.Rows(0)("STR1"))
        Assert.Equal(DBNull.Value, hdr.Rows(0)("STR2"))
        Assert.Equal("末尾", hdr.Rows(0)("STR48"))
        Assert.Equal("ADMIN", hdr.Rows(0)("LASTUPDUSER_CD"))
        ' LASTUPD_DT must be within five minutes of now, showing the header insert stamps the
        ' current time.
        Assert.True(Math.Abs((CDate(hdr.Rows(0)("LASTUPD_DT")) - Now).TotalMinutes) < 5)
        Dim work As DataTable = query("SELECT PATIENT_NO FROM LTW_BASICLIST_WORK WHERE HOST_NM = @HOST_NM AND PRT_ID = '" & PRT_ID & "' ORDER BY SORTKEY1", clsConst.CST_HOST_NM)
        ' Exactly the two newly inserted rows remain for this host, in sort-key order.
        Assert.Equal({"TRPT0001", "TRPT0002"}, work.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PATIENT_NO"))).ToArray())
        ' Rows of another host are untouched by this terminal's delete and header insert.
        Assert.Equal(1, query("SELECT PATIENT_NO FROM LTW_BASICLIST_WORK WHERE HOST_NM = @HOST_NM", OTHER_HOST).Rows.Count)
        Assert.Equal(1, query("SELECT TITLE_NM FROM XTW_HEADER_WORK WHERE HOST_NM = @HOST_NM", OTHER_HOST).Rows.Count)

        Dim reqs = newRequests(before)
        Assert.Equal(1, reqs.Count)
        Assert.Equal("PRINT", reqs(0)("MODE"))
        Assert.Equal("LSR010R050", reqs(0)("REPORT_NM"))
        Assert.Equal("2", reqs(0)("COPIES"))
        ' The request path is TemplateDir combined with FILE_NM "LSR.mdb".
        Assert.Equal(Path.Combine(clsSysMst.ctlConfigData.TemplateDir, "LSR.mdb"), reqs(0)("REPORT_FILE"))
    End Sub

    ''' <summary>
    ''' プレビュー：ヘッダーと明細を書き、プレビューの依頼（部数 0）が残る。帳票ファイルに無いレポートは
    ''' エラーを表示して False（依頼は残らない）。帳票出力設定が無ければ何も書かずに False。
    ''' </summary>
    <Fact>
    Public Sub ReportPreviewRecordsPreviewAndFailsWithoutReportOrSetting()
        Dim frm As frmBase = newForm(SCREEN_CD, "基本一覧")
        Dim before = printFiles()

        ' Preview still writes the header and both work rows, as the next two checks show.
        Assert.True(runReport(frm, PRT_ID, False))
        Assert.Equal(1, query("SELECT TITLE_NM FROM XTW_HEADER_WORK WHERE HOST_NM = @HOST_NM AND PRT_ID = '" & PRT_ID & "'", clsConst.CST_HOST_NM).Rows.Count)
        Assert.Equal(2, query("SELECT PATIENT_NO FROM LTW_BASICLIST_WORK WHERE HOST_NM = @HOST_NM AND PRT_ID = '" & PRT_ID & "'", clsConst.CST_HOST_NM).Rows.Count)
        Dim reqs = newRequests(before)
        Assert.Equal(1, reqs.Count)
        Assert.Equal("PREVIEW", reqs(0)("MODE"))
        Assert.Equal("LSR010R050", reqs(0)("REPORT_NM"))
        ' Preview asks for 0 copies even though the setting says 2.
        Assert.Equal("0", reqs(0)("COPIES"))

        ' Fresh snapshot so the failing runs below are judged on their own.
        before = printFiles()
        Using w As New MsgBoxWatcher()
            ' TRPT010R099 has a setting, but its report TRPT_NO_SUCH_REPORT is not in LSR.mdb. The
            ' run returns False and a message mentioning the name is expected.
            Assert.False(runReport(frm, "TRPT010R099", True))
            Assert.True(w.Saw("TRPT_NO_SUCH_REPORT"))
        End Using
        Assert.Empty(newRequests(before))

        ' No setting exists for TRPT010R098, so runReport returns False at the lookup.
        Assert.False(runReport(frm, "TRPT010R098", True))
        Assert.Equal(0, query("SELECT TITLE_NM FROM XTW_HEADER_WORK WHERE HOST_NM = @HOST_NM AND PRT_ID = 'TRPT010R098'", clsConst.CST_HOST_NM).Rows.Count)
        ' Still compared with the snapshot taken before the first failing run, so neither failure
        ' left a request file.
        Assert.Empty(newRequests(before))
    End Sub

    ''' <summary>
    ''' マスタ一覧（LMS020F020 管理物グループ、XMS000F020 の ReportID）：帳票ID LMS020R020 のヘッダー（画面のタイトル）を書き、
    ''' LMS.mdb のレポートを 1 部印刷する。設定の無い画面では何もせず False。
    ''' </summary>
    <Fact>
    Public Sub MasterListPrintLeavesHeaderAndPrintRequest()
        ' The constructor inserts no setting for this screen name, so the run depends on a print
        ' setting for LMS020F020 already in the database. The form Text becomes the header title.
        Dim frm As frmBase = newForm("LMS020F020", "管理物グループ")
        Dim before = printFiles()

        ' The screen code passed here is LMS020F020.
        Using rep As New clsReportMastFunc(frm, clsReportMastFunc.Enum_ReportId.LMS_MNGITEM_GRP, frm.Name, True)
            Assert.True(rep.exeReport())
        End Using

        Dim hdr As DataTable = query("SELECT TITLE_NM, LASTUPDUSER_CD FROM XTW_HEADER_WORK WHERE HOST_NM = @HOST_NM AND PRT_ID = 'LMS020R020'", clsConst.CST_HOST_NM)
        Assert.Equal(1, hdr.Rows.Count)
        Assert.Equal("管理物グループ", hdr.Rows(0)("TITLE_NM"))
        Assert.Equal("ADMIN", hdr.Rows(0)("LASTUPDUSER_CD"))
        Dim reqs = newRequests(before)
        Assert.Equal(1, reqs.Count)
        Assert.Equal("PRINT", reqs(0)("MODE"))
        Assert.Equal("LMS020R020", reqs(0)("REPORT_NM"))
        ' The master list prints one copy, and REPORT_FILE ends with LMS.mdb.
        Assert.Equal("1", reqs(0)("COPIES"))
        Assert.EndsWith("LMS.mdb", reqs(0)("REPORT_FILE"))

        before = printFiles()
        ' With SCREEN_CD, whose settings have no row for this report, exeReport returns False and
        ' writes no request.
        Using rep As New clsReportMastFunc(frm, clsReportMastFunc.Enum_ReportId.LMS_MNGITEM_GRP, SCREEN_CD, True)
            Assert.False(rep.exeReport())
        End Using
        Assert.Empty(newRequests(before))
    End Sub

End Class

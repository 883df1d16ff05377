Imports System.Data.SqlClient

''' <summary>
''' XCM.clsDB と SQL Server 代替（stubs/SqlServer）の結合テスト。
''' サービスを起動してから実行する（build.sh / .ci/run が起動する）。
''' </summary>
Public Class DbTests

    Public Class datNumRec
        Public DEFINITION_CD As Long = 0
        Public NUMBER7 As Decimal = 0
        Public CNT As Integer = 0
    End Class

    ''' <summary>
    ''' Loads the configuration into clsSysMst.ctlConfigData once for the class, before any test
    ''' runs; every clsDB below is built from it.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    <Fact>
    Public Sub TypedParametersRoundTripIntoRecordAndDataTable()
        ' Rows left by an earlier run are removed first, so the inserts below with fixed keys do
        ' not hit duplicates; the 'TDB%' pattern limits the delete to this class's test patients.
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO LIKE 'TDB%'")
        exec("DELETE FROM MTI_ASST2 WHERE PATIENT_NO LIKE 'TDB%'")
        exec("DELETE FROM MTM_STATISTICS_DEFINITION WHERE DEFINITION_CD = 9000009011")
        Dim birth As New DateTime(1970, 2, 3, 4, 5, 6)
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, GENDER_CD, BIRTH_DT, SMOKING_COUNT, REMARKS) VALUES (@PATIENT_NO, @PATIENT_NM, @GENDER_CD, @BIRTH_DT, @SMOKING_COUNT, @REMARKS)")
            ' Each parameter is declared with its type through setParam before setVal gives it a
            ' value, and this order is used throughout the class.
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@GENDER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@BIRTH_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@SMOKING_COUNT", clsDB.Enum_dbType.INTEGER)
            db.setParam("@REMARKS", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NO", "TDB0001")
            db.setVal("@PATIENT_NM", "山田　太郎")
            db.setVal("@GENDER_CD", "1")
            db.setVal("@BIRTH_DT", birth)
            db.setVal("@SMOKING_COUNT", 20)
            db.setVal("@REMARKS", "", True)
            ' execNonQuery returns the number of affected rows, so one inserted row gives 1.
            Assert.Equal(1, db.execNonQuery())

            ' After each setSQL the parameters used by the new statement are declared again,
            ' including @PATIENT_NO, which was already declared for the previous statement.
            db.setSQL("INSERT INTO MTI_ASST2 (PATIENT_NO, HSP_HISTORY_NO, CH_NO, NUMBER7) VALUES (@PATIENT_NO, 1, 1, @NUMBER7)")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setParam("@NUMBER7", clsDB.Enum_dbType.NUMBER)
            db.setVal("@PATIENT_NO", "TDB0001")
            db.setVal("@NUMBER7", 123.4567D)
            db.execNonQuery()
            db.setSQL("INSERT INTO MTM_STATISTICS_DEFINITION (DEFINITION_CD, LEDGERSHEET_TITLE) VALUES (@DEFINITION_CD, N'統計')")
            db.setParam("@DEFINITION_CD", clsDB.Enum_dbType.NUMBER)
            db.setVal("@DEFINITION_CD", 9000009011D)
            db.execNonQuery()

            Dim lst As New ArrayList
            db.setSQL("SELECT PATIENT_NO, PATIENT_NM, PATIENT_KNM, PREVIOUS1_NM, PREVIOUS1_KNM, PREVIOUS2_NM, PREVIOUS2_KNM, GENDER_CD, BIRTH_DT, FIRSTHSPVST_DT, LASTHSPVST_DT, LASTLEFTHSP_DT, REMARKS FROM XTI_BASICINFO WHERE PATIENT_NO = @PATIENT_NO")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NO", "TDB0001")
            ' execQuery fills lst with one instance of the given type per row and returns the row
            ' count; only the selected columns are expected to be set.
            Assert.Equal(1, db.execQuery(GetType(datXTI_BASICINFO_OneRec), lst, True))
            Dim rec As datXTI_BASICINFO_OneRec = CType(lst(0), datXTI_BASICINFO_OneRec)
            Assert.Equal("山田　太郎", rec.PATIENT_NM)
            Assert.Equal(birth, rec.BIRTH_DT)
            Assert.Null(rec.REMARKS)

            lst.Clear()
            ' The CROSS JOIN pairs the single MTI_ASST2 row of TDB0001 with the single definition
            ' 9000009011. Grouping therefore gives exactly one row with CNT 1, and lst(0) is that
            ' row.
            db.setSQL("SELECT D.DEFINITION_CD, A.NUMBER7, COUNT(*) AS CNT FROM MTI_ASST2 A CROSS JOIN MTM_STATISTICS_DEFINITION D WHERE A.PATIENT_NO = @PATIENT_NO AND D.DEFINITION_CD = 9000009011 GROUP BY D.DEFINITION_CD, A.NUMBER7")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NO", "TDB0001")
            db.execQuery(GetType(datNumRec), lst)
            Dim num As datNumRec = CType(lst(0), datNumRec)
            Assert.Equal(9000009011L, num.DEFINITION_CD)
            Assert.Equal(123.4567D, num.NUMBER7)
            Assert.Equal(1, num.CNT)

            ' The Da methods (setSQLDa, setParamDa, setValDa, execQueryDa) fill a DataTable
            ' instead of record objects. The asserts expect the columns in SELECT order and typed
            ' by the database: DateTime for BIRTH_DT, an integer for SMOKING_COUNT, and DBNull for
            ' a NULL value.
            Dim tbl As New DataTable
            db.setSQLDa("SELECT PATIENT_NO, PATIENT_NM, BIRTH_DT, SMOKING_COUNT, REMARKS FROM XTI_BASICINFO WHERE PATIENT_NO = @PATIENT_NO")
            db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setValDa("@PATIENT_NO", "TDB0001")
            db.execQueryDa(tbl)
            Assert.Equal(1, tbl.Rows.Count)
            Assert.Equal("PATIENT_NO", tbl.Columns(0).ColumnName)
            Assert.Equal(GetType(DateTime), tbl.Columns("BIRTH_DT").DataType)
            Assert.Equal(20, tbl.Rows(0)("SMOKING_COUNT"))
            Assert.Equal(DBNull.Value, tbl.Rows(0)("REMARKS"))
        End Using
        ' Only the definition row is removed here. The TDB rows in XTI_BASICINFO and MTI_ASST2 are
        ' cleared by the deletes at the start of the next run.
        exec("DELETE FROM MTM_STATISTICS_DEFINITION WHERE DEFINITION_CD = 9000009011")
    End Sub

    <Fact>
    Public Sub CommitKeepsAndRollbackDiscards()
        exec("DELETE FROM XTM_GENDER WHERE GENDER_CD IN ('T1','T2')")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' statTran reports whether a transaction started by ctlTran is still open: True after
            ' tranStart and False once tranCom has committed it.
            db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
            Assert.True(db.statTran())
            db.setSQL("INSERT INTO XTM_GENDER (GENDER_CD, GENDER_NM) VALUES ('T1', N'試験1')")
            db.execNonQuery(False)
            db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
            Assert.False(db.statTran())
            db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
            db.setSQL("INSERT INTO XTM_GENDER (GENDER_CD, GENDER_NM) VALUES ('T2', N'試験2')")
            db.execNonQuery(False)
            ' The rollback discards T2 while the committed T1 stays, so the query below sees
            ' exactly one row, T1.
            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)

            Dim tbl As New DataTable
            db.setSQLDa("SELECT GENDER_CD FROM XTM_GENDER WHERE GENDER_CD IN ('T1','T2')")
            db.execQueryDa(tbl)
            Assert.Equal(1, tbl.Rows.Count)
            Assert.Equal("T1", tbl.Rows(0)(0))
        End Using
        exec("DELETE FROM XTM_GENDER WHERE GENDER_CD IN ('T1','T2')")
    End Sub

    <Fact>
    Public Sub LockedRowGives1222AndDuplicateKeyGives2627()
        exec("DELETE FROM XTM_GENDER WHERE GENDER_CD = 'T3'")
        ' T3 is inserted outside any clsDB transaction, so it already exists and stays after the
        ' rollbacks below.
        exec("INSERT INTO XTM_GENDER (GENDER_CD, GENDER_NM) VALUES ('T3', N'試験3')")
        ' UPDLOCK with ROWLOCK makes the first reader hold an update lock on row T3 inside its
        ' transaction. NOWAIT makes a second reader of the same row fail at once with error 1222
        ' (lock request timeout) instead of waiting.
        Const lockSql As String = "SELECT GENDER_CD FROM XTM_GENDER WITH(UPDLOCK,ROWLOCK,NOWAIT) WHERE GENDER_CD = 'T3'"
        ' Two separate clsDB objects act as the lock holder and the competing session.
        Using holder As New clsDB(clsSysMst.ctlConfigData, False), other As New clsDB(clsSysMst.ctlConfigData, False)
            holder.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
            holder.setSQLDa(lockSql)
            holder.execQueryDa(New DataTable)
            other.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
            other.setSQLDa(lockSql)
            Dim ex As SqlException = Assert.Throws(Of SqlException)(Sub() other.execQueryDa(New DataTable))
            Assert.Equal(1222, ex.Number)
            ' The rollback runs only if other still reports an open transaction after the failed
            ' query, so it is never issued when none is open.
            If other.statTran() Then other.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
            ' Rolling back the holder releases its lock before other is reused.
            holder.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)

            ' other no longer has a transaction, and T3 already exists, so this insert raises SQL
            ' Server's duplicate key error 2627.
            other.setSQL("INSERT INTO XTM_GENDER (GENDER_CD, GENDER_NM) VALUES ('T3', N'重複')")
            ex = Assert.Throws(Of SqlException)(Sub() other.execNonQuery())
            Assert.Equal(2627, ex.Number)
        End Using
        exec("DELETE FROM XTM_GENDER WHERE GENDER_CD = 'T3'")
    End Sub

    <Fact>
    Public Sub RewrittenTSqlConstructsReturnTheRightRows()
        ' The lending rows are cleared before the patient rows they join to.
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO LIKE 'TDB%'")
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO LIKE 'TDB%'")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, BIRTH_DT) VALUES ('TDB0002', N'患者２', '2001/02/03')")
        ' TDB0003 has a NULL name and no lending rows, so the INNER JOIN below excludes it. Only
        ' TDB0002's two lending rows take part.
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, BIRTH_DT) VALUES ('TDB0003', NULL, '2001/02/04')")
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, BACK_DT) VALUES ('TDB0002', '001', 1, 1, '2020/01/01', '2020/01/11')")
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, BACK_DT) VALUES ('TDB0002', '001', 1, 2, '2020/02/01', NULL)")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            Dim tbl As New DataTable
            ' The query uses several T-SQL forms: CONVERT styles 111 (yyyy/mm/dd) and 112
            ' (yyyymmdd), ISNULL with string concatenation, DATEADD, DATEDIFF, a dbo prefix, a
            ' bracketed table name, and TOP with ORDER BY. ORDER BY LENDSERIAL_NO picks serial 1.
            ' Its dates 2020/01/01 to 2020/01/11 give DAYS 10, and birth date 2001/02/03 minus one
            ' day gives PREV 2001/02/02.
            db.setSQLDa("SELECT TOP 1 CONVERT(VARCHAR, B.BIRTH_DT, 111) AS D111, CONVERT(VARCHAR, B.BIRTH_DT, 112) AS D112, " &
                        "ISNULL(B.PATIENT_NM, '') + '様' AS NM, CONVERT(VARCHAR, DATEADD(dd, -1, B.BIRTH_DT), 111) AS PREV, " &
                        "DATEDIFF(dd, L.ISSUE_DT, L.BACK_DT) AS DAYS FROM dbo.XTI_BASICINFO B " &
                        "INNER JOIN [LTI_LENDINFO] L ON L.PATIENT_NO = B.PATIENT_NO WHERE B.PATIENT_NO LIKE 'TDB%' ORDER BY L.LENDSERIAL_NO")
            db.execQueryDa(tbl)
            Assert.Equal(1, tbl.Rows.Count)
            Assert.Equal("2001/02/03", tbl.Rows(0)("D111"))
            Assert.Equal("20010203", tbl.Rows(0)("D112"))
            Assert.Equal("患者２様", tbl.Rows(0)("NM"))
            Assert.Equal("2001/02/02", tbl.Rows(0)("PREV"))
            Assert.Equal(10, CInt(tbl.Rows(0)("DAYS")))

            ' This is an UPDATE with a FROM join. Only serial 2 has a NULL BACK_DT, so exactly one
            ' row gets REMARKS set to the patient name 患者２.
            db.setSQL("UPDATE LTI_LENDINFO SET LTI_LENDINFO.REMARKS = B.PATIENT_NM FROM LTI_LENDINFO INNER JOIN (SELECT PATIENT_NO, PATIENT_NM FROM XTI_BASICINFO) AS B ON B.PATIENT_NO = LTI_LENDINFO.PATIENT_NO WHERE LTI_LENDINFO.BACK_DT IS NULL AND LTI_LENDINFO.PATIENT_NO LIKE 'TDB%'")
            Assert.Equal(1, db.execNonQuery())
            ' This is a DELETE with a FROM join. It removes serial 1, the only returned loan of
            ' TDB0002, so one row is affected.
            db.setSQL("DELETE FROM LTI_LENDINFO FROM LTI_LENDINFO INNER JOIN (SELECT PATIENT_NO FROM XTI_BASICINFO WHERE PATIENT_NO = 'TDB0002') AS X ON X.PATIENT_NO = LTI_LENDINFO.PATIENT_NO WHERE LTI_LENDINFO.BACK_DT IS NOT NULL")
            Assert.Equal(1, db.execNonQuery())

            tbl = New DataTable
            ' After the update and delete, only serial 2 should remain, carrying the copied name.
            db.setSQLDa("SELECT LENDSERIAL_NO, REMARKS FROM LTI_LENDINFO WHERE PATIENT_NO LIKE 'TDB%'")
            db.execQueryDa(tbl)
            Assert.Equal(1, tbl.Rows.Count)
            Assert.Equal(2, tbl.Rows(0)("LENDSERIAL_NO"))
            Assert.Equal("患者２", tbl.Rows(0)("REMARKS"))
        End Using
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO LIKE 'TDB%'")
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO LIKE 'TDB%'")
    End Sub
End Class

''' <summary>
''' 患者基本情報（XTI_BASICINFO）の参照。
''' </summary>
Public Class clsXTI_BASICINFO
    Implements IDisposable

    Private Const CST_SQL_SEL As String =
        "SELECT PATIENT_NO, PATIENT_NM, PATIENT_KNM, PREVIOUS1_NM, PREVIOUS1_KNM, PREVIOUS2_NM, PREVIOUS2_KNM, " &
        "GENDER_CD, BIRTH_DT, FIRSTHSPVST_DT, LASTHSPVST_DT, LASTLEFTHSP_DT, REMARKS " &
        "FROM XTI_BASICINFO WHERE PATIENT_NO=@PATIENT_NO"

    ''' <summary>
    ''' One clsDB is opened in the constructor and reused by both queries for the life of the
    ''' instance. Callers must call Dispose, for example through Using, to release it.
    ''' </summary>
    Private db As clsDB = Nothing
    Private disposed As Boolean = False

    Public Sub New()
        db = New clsDB(clsSysMst.ctlConfigData, False)
    End Sub

    ''' <summary>
    ''' 患者番号の基本情報を返します。無い場合は Nothing。
    ''' </summary>
    Public Function getPatientOneRec(ByVal patientNo As String) As datXTI_BASICINFO_OneRec
        Dim lst As New ArrayList
        db.setSQL(CST_SQL_SEL, False)
        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
        db.setVal("@PATIENT_NO", patientNo, False)
        ' execQuery fills lst with one mapped object per row. Only the first is returned, and a
        ' count of 0 yields Nothing.
        If db.execQuery(GetType(datXTI_BASICINFO_OneRec), lst, False) > 0 Then
            Return CType(lst(0), datXTI_BASICINFO_OneRec)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' 患者番号の基本情報を DataTable で返します（無い場合は 0 行）。
    ''' </summary>
    Public Function getPatientOneRecDa(ByVal patientNo As String) As DataTable
        Dim tbl As New DataTable
        '全項目（患者番号統合は基本情報の全項目を引き継ぐ）
        db.setSQLDa("SELECT * FROM XTI_BASICINFO WHERE PATIENT_NO=@PATIENT_NO", False)
        db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
        db.setValDa("@PATIENT_NO", patientNo, False)
        db.execQueryDa(tbl)
        Return tbl
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposed Then
            If db IsNot Nothing Then
                db.Dispose()
                db = Nothing
            End If
        End If
        ' The connection is released only on the first call. disposed is still set on every call,
        ' so later Dispose calls do nothing further.
        disposed = True
        GC.SuppressFinalize(Me)
    End Sub

End Class

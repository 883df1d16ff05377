' Fetches one patient's basic record from the medical system over ODBC and copies it into a
' datXTI_BASICINFO_InsRec for the caller. The empty constructor implicitly runs the base
' constructor, so the settings are loaded (or construction has already failed) before
' getPatientInfo opens a clsODBC with them, runs the select from PatientSqlQueries and maps the
' first row. Dispose adds nothing of its own and chains to the base.
Option Strict On
Option Explicit On
Imports XCM
Imports XCM.clsSysMst
''' <summary>
''' 医事システムI/F 患者情報連携クラス
''' </summary>
''' <remarks>
''' <para>作成情報：2014/09/25</para>
''' <para>更新情報：</para>
''' </remarks>
Public Class PatientInfoClient
    Inherits BasePatientInfoClient

#Region "Public　Method"
    ''' <summary>
    ''' 医事システムから患者基本情報を取得する
    ''' </summary>
    ''' <param name="strPATIENT_NO">患者番号</param>
    ''' <param name="datBasicInfo">患者基本データ(XTI_BASICINFO)</param>
    ''' <returns>True:正常終了　False　エラー</returns>
    ''' <remarks>
    ''' <para>作成情報：2014/09/25</para>
    ''' <para>更新情報：</para>
    ''' </remarks>
    Public Function getPatientInfo(ByVal strPATIENT_NO As String, ByRef datBasicInfo As XCM.datXTI_BASICINFO_InsRec) As Boolean
        logEx(logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, System.Reflection.MethodBase.GetCurrentMethod.Name, "医事システム連携", "患者基本情報取得メソッド", "患者基本情報取得 Start")

        Dim dateConvWork As Date = New Date()
        Try
            '患者番号が未指定の場合、戻り値にFalseを返却する
            If String.IsNullOrWhiteSpace(strPATIENT_NO) Then Return False
            ' Both Using blocks dispose the ODBC object and the table, even on the early False
            ' return or on an exception.
            Using clsOdbc As New clsODBC(MyBase.ODBCConfig)
                Using dtb As New DataTable
                    'データ取得（可変SQLファイル）
                    clsOdbc.setSQLDa(PatientSqlQueries.sqlSelKanjya)
                    'パラメータの設定を行う
                    clsOdbc.setParamDa(PatientSqlQueries.prmTK01_KANJYA_NO, Data.Odbc.OdbcType.VarChar)
                    ' The patient number is bound as given to the single ? placeholder of
                    ' sqlSelKanjya; SQL text, parameter, value and execution are issued in that
                    ' order.
                    clsOdbc.setValDa(PatientSqlQueries.prmTK01_KANJYA_NO, strPATIENT_NO)
                    clsOdbc.execQueryDa(dtb)
                    'データが1件もない場合、戻り値にFalseを返却する
                    If dtb.Rows.Count = 0 Then Return False

                    'XCM TI-Doc用の変数をnew
                    datBasicInfo = New datXTI_BASICINFO_InsRec
                    ' Only the first row is read, and datBasicInfo is replaced only past this
                    ' point, so on either False return the caller's record is left untouched.
                    With datBasicInfo
                        .PATIENT_NO = strPATIENT_NO '患者コード
                        ' Names are cut to 20 characters and kana names to 30, so a 25-character
                        ' name keeps its first 20; a NULL column becomes an empty string through
                        ' DBNull.ToString.
                        .PATIENT_NM = Me.getSubstringEx(dtb.Rows(0).Item(PatientSqlQueries.itmTK01_NAME).ToString, 0, 20) '漢字氏名
                        .PATIENT_KNM = Me.getSubstringEx(dtb.Rows(0).Item(PatientSqlQueries.itmTK01_KANA_NAME).ToString, 0, 30) 'カナ氏名
                        .PREVIOUS1_NM = Me.getSubstringEx(dtb.Rows(0).Item(PatientSqlQueries.itmTK01_OLD_NAME).ToString, 0, 20) '旧漢字名
                        .PREVIOUS1_KNM = Me.getSubstringEx(dtb.Rows(0).Item(PatientSqlQueries.itmTK01_OLD_KANA_NAME).ToString, 0, 30) '旧カナ氏名
                        .GENDER_CD = dtb.Rows(0).Item(PatientSqlQueries.itmTK01_SEIBETSU).ToString '性別コード
                        '日付変換
                        If Date.TryParseExact(dtb.Rows(0).Item(PatientSqlQueries.itmTK01_BIRTH).ToString(), _
                                            "yyyyMMdd", _
                                            System.Globalization.DateTimeFormatInfo.InvariantInfo, _
                                            System.Globalization.DateTimeStyles.None, _
                                            dateConvWork) Then
                            ' Set only when TK01_BIRTH is exactly yyyyMMdd, so 19800115 gives 15
                            ' January 1980; any other text leaves BIRTH_DT as the new record had
                            ' it.
                            .BIRTH_DT = dateConvWork '生年月日
                        End If
                    End With
                End Using
            End Using
            '正常終了
            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function
#End Region

#Region "#IDisposable Support"
    ''' <summary>
    ''' Anything released here must come before the MyBase call, since the base sets the shared
    ''' disposed flag that makes later calls skip.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' すでに1度破棄が呼ばれている場合は安全にスキップ
        If Me.disposed = False Then
            Try
                If disposing Then
                    '++++++++++++++++++++++++++++++++++++++++
                    '破棄処理をここに実装してください.
                    '----------------------------------------
                End If
            Finally
                '++++++++++++++++++++++++++++++++++++++++
                'UnManagedリソースは明示的破棄・GC起動破棄
                'に関係なく破棄する必要があります
                '----------------------------------------
            End Try
        End If
        '2015/11/16 新製品フレームワーク移行 START
        MyBase.Dispose(disposing)
        '2015/11/16 新製品フレームワーク移行 END
    End Sub
#End Region

#Region "#New"

    ''' <summary>
    ''' メソッドがあるだけのConstでは初期設定が使われていないので空のNewメソッドを作る
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()

    End Sub

#End Region

End Class

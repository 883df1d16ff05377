' Holds one SQL string together with three lists of plain records: parameter entries, form field
' and value entries, and per-table entries that each carry two SQL strings. The constructor starts
' every list empty and SQL as Nothing. The Add methods append to the lists in call order. Dispose
' or finalization then sets all four fields to Nothing.
Option Strict On
Option Explicit On

Imports XCM.clsDB.Enum_dbType

Public NotInheritable Class clsLSR000COut
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region "Class Variable"

    Public SQL As String
    Public DBParam As List(Of clsDBPARAM)
    Public SQLWHERE As List(Of clsSQLWHERE)
    Public SEARCH_CNT_INFO As List(Of clsSEARCH_CNT_INFO)

#End Region

#Region "Dispose"

    ''' <summary>
    ''' The disposing flag is not read; both callers pass True. After this runs, the lists are
    ''' Nothing, so any later Add call throws NullReferenceException.
    ''' </summary>
    Overloads Sub Dispose(ByVal disposing As Boolean)
        SQL = Nothing
        DBParam = Nothing
        SQLWHERE = Nothing
        SEARCH_CNT_INFO = Nothing
    End Sub

    Overloads Sub Dispose() Implements IDisposable.Dispose
        Call Dispose(True)
        MyBase.Finalize()
        ' Stops the runtime from running Finalize again once Dispose has already cleared the
        ' fields.
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overrides Sub Finalize()
        Call Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "Class Constructor"

    ''' <summary>
    ''' A new instance always has three empty, non-Nothing lists, so the Add methods can be called
    ''' straight away.
    ''' </summary>
    Sub New()
        '----- 変数定義 -----
        DBParam = New List(Of clsDBPARAM)
        SQLWHERE = New List(Of clsSQLWHERE)
        SEARCH_CNT_INFO = New List(Of clsSEARCH_CNT_INFO)

        '----- 変数初期化 -----
        SQL = Nothing
        DBParam.Clear()
        SQLWHERE.Clear()
        SEARCH_CNT_INFO.Clear()

    End Sub

#End Region

#Region "DBParam クラス"
    ''' <summary>
    ''' Appends with no check for Nothing or duplicates, so entries stay in the order they were
    ''' added.
    ''' </summary>
    Sub AddDBParam(cDBParam As clsDBPARAM)
        DBParam.Add(cDBParam)
    End Sub

    Public Class clsDBPARAM
        Public Sql_Where As String
        Public Table_Cd As Integer
        Public Param_Name As String
        Public dbType As XCM.clsDB.Enum_dbType
        Public Value As String

        ''' <summary>
        ''' Copies all five arguments into the fields as given, with no validation.
        ''' </summary>
        Sub New(strSql_Where As String, _
                iTable_Cd As Integer, _
                strParam_Name As String, tDBType As XCM.clsDB.Enum_dbType, strValue As String)

            Sql_Where = strSql_Where
            Table_Cd = iTable_Cd
            Param_Name = strParam_Name
            dbType = tDBType
            Value = strValue
        End Sub
    End Class
#End Region

#Region "SQLWHERE クラス"
    Sub AddSqlWhere(cSQLWhere As clsSQLWHERE)
        SQLWHERE.Add(cSQLWhere)
    End Sub

    Public NotInheritable Class clsSQLWHERE
        Public SERIAL_NO As Integer
        Public FORM_NM As String
        Public FIELD_NM As String
        Public FIELD_VAL As String

        Sub New(iSERIAL_NO As Integer, _
                strFORM_NM As String, _
                strFIELD_NM As String, _
                strFIELD_VAL As String)
            SERIAL_NO = iSERIAL_NO
            FORM_NM = strFORM_NM
            FIELD_NM = strFIELD_NM
            FIELD_VAL = strFIELD_VAL
        End Sub
    End Class

#End Region

#Region "SEARCH_CNT_INFO クラス"
    ''' <summary>
    ''' Like the other Add methods, this keeps insertion order and accepts duplicates.
    ''' </summary>
    Sub AddSearchCntInfo(cSEARCH_CNT_INFO As clsSEARCH_CNT_INFO)
        SEARCH_CNT_INFO.Add(cSEARCH_CNT_INFO)
    End Sub

    Public Class clsSEARCH_CNT_INFO
        Public TABLE_CD As Integer
        Public SERIAL_NO As Integer
        Public SQL_SNT As String
        Public SQL_CNT As String

        Sub New(iTABLE_CD As Integer, _
                iSERIAL_NO As Integer, _
                strSQL_SNT As String, _
                strSQL_CNT As String)
            TABLE_CD = iTABLE_CD
            SERIAL_NO = iSERIAL_NO
            SQL_SNT = strSQL_SNT
            SQL_CNT = strSQL_CNT
        End Sub
    End Class

#End Region

End Class

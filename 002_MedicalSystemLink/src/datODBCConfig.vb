' A plain holder for the ODBC settings that BasePatientInfoClient.getXMLurl fills: the vendor
' chosen from which data source key was present, plus the driver name, data source names and
' credentials. The setters do no validation.
Option Strict On
Option Explicit On
''' <summary>
''' ODBCConfig用クラス
''' </summary>
''' <remarks>
''' <para>作成情報：2012/07/24 ODBC設定方法変更に伴う修正</para>
''' </remarks>
Public Class datODBCConfig

    ''' <summary>接続先列挙</summary>
    Public Enum Enum_Vendor

        ''' <summary>
        ''' Values start at 1, so a zero-initialised Enum_Vendor variable holds neither member.
        ''' </summary>
        ORACLE = 1
        Microsoft = 2

    End Enum

#Region "プロパティ"
#Region "Private変数"
    ''' <summary>
    ''' Defaults to ORACLE; getXMLurl assigns it explicitly before returning on every path that does
    ''' not throw.
    ''' </summary>
    Private _Vendor As Enum_Vendor = Enum_Vendor.ORACLE
    Private _ODBCDriver As String = Nothing
    Private _OracleDataSource As String = Nothing
    Private _Server As String = Nothing
    ''' <summary>
    ''' UID and Password stay Nothing unless set; getXMLurl stores empty strings instead when those
    ''' keys are absent.
    ''' </summary>
    Private _UID As String = Nothing
    Private _Password As String = Nothing
#End Region
    ''' <summary>機関選択</summary>
    Public Property Vendor() As Enum_Vendor
        Get
            Return _Vendor
        End Get
        Set(ByVal value As Enum_Vendor)
            _Vendor = value
        End Set
    End Property
    ''' <summary>ODBCDriver</summary>
    Public Property ODBCDriver() As String
        Get
            Return _ODBCDriver
        End Get
        Set(ByVal value As String)
            _ODBCDriver = value
        End Set
    End Property
    ''' <summary>OracleDataSource</summary>
    Public Property OracleDataSource() As String
        Get
            Return _OracleDataSource
        End Get
        Set(ByVal value As String)
            _OracleDataSource = value
        End Set
    End Property
    ''' <summary>Server</summary>
    Public Property Server() As String
        Get
            Return _Server
        End Get
        Set(ByVal value As String)
            _Server = value
        End Set
    End Property
    ''' <summary>UID</summary>
    Public Property UID() As String
        Get
            Return _UID
        End Get
        Set(ByVal value As String)
            _UID = value
        End Set
    End Property
    ''' <summary>Password</summary>
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property
#End Region
End Class

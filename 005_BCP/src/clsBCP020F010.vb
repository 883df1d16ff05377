' Holds one key for search and update: a patient number, a management item code and a serial
' number. New calls Clear, so every instance starts out with both strings set to Nothing and the
' serial set to 0. Copy returns a separate instance carrying the same three values. Dispose resets
' the same fields that Clear does.
Imports System.Runtime.ConstrainedExecution

''' <summary>
''' 検索/更新用DTOクラス
''' </summary>
Public NotInheritable Class clsBCP020F010
    Inherits CriticalFinalizerObject
    Implements IDisposable

    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to this Integer in Clear and Dispose stores 0.
    ''' </summary>
    Public SERIAL_NO As Integer = 0

#Region " IDisposable Support "
    ''=========================================================
    '' IDisposable.Dispose 処理
    ''---------------------------------------------------------
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            '' メンバ変数の解放
            PATIENT_NO = Nothing
            MNGITEM_CD = Nothing
            SERIAL_NO = Nothing

        End If
        '' 非同期用の処理
    End Sub

    ''=========================================================
    '' IDisposable.Dispose 処理
    ''---------------------------------------------------------
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Resets the fields, runs the base Finalize, then suppresses the runtime finalizer for
        ' this instance.
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region " Class Constructor / Destructor "
    ''=========================================================
    ''' <summary>デフォルト・コンストラクタ</summary>
    ''---------------------------------------------------------
    Public Sub New()
        MyBase.New()

        ' Called so the starting state always matches what Clear produces.
        Clear()
    End Sub
#End Region

#Region " Class Functions "
    ''---------------------------------------------------------
    ''' <summary>コピーを作成する。</summary>
    ''---------------------------------------------------------
    Public Function Copy() As clsBCP020F010
        ' The new instance is cleared by its constructor first, then all three fields are
        ' overwritten with this instance's values.
        Dim cls As New clsBCP020F010

        With cls
            .PATIENT_NO = PATIENT_NO
            .MNGITEM_CD = MNGITEM_CD
            .SERIAL_NO = SERIAL_NO
        End With

        Return cls
    End Function

    ''---------------------------------------------------------
    ''' <summary>各値を初期化する。</summary>
    ''---------------------------------------------------------
    Public Sub Clear()
        PATIENT_NO = Nothing
        MNGITEM_CD = Nothing
        SERIAL_NO = Nothing
    End Sub
#End Region

End Class

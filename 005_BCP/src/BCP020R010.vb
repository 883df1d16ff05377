''' <summary>
''' A concrete report type whose runtime name, BCP020R010, picks its own print setting row, PRT_ID
''' and work rows in the base exeReport. Its constructor only forwards its arguments, and Dispose
''' adds nothing before the base cleanup.
''' </summary>
Public NotInheritable Class BCP020R010 : Inherits BCP020R000
    'オーバーライド クラスの新しい実装でリリースされます。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            Try
                If disposing Then
                End If

            Finally
            End Try
        End If
        MyBase.Dispose(disposing)
    End Sub
    'コンストラクタ
    Public Sub New(ByVal pForm As Form _
                   , ByVal pValuePrint As Boolean _
                   , pData As DataGridView _
                   , pKuhaku As Integer _
                   , pBusu As Integer)
        Mybase.New(pForm, PValuePrint, pData, pKuhaku, pBusu)
    End Sub

End Class

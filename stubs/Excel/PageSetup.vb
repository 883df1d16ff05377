' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラスが呼ぶメンバーだけを持ち、
' ブックの読み書きを ClosedXML で行います。
' このファイル: PageSetup（フッター右）。

''' <summary>
''' シートのページ設定
''' </summary>
Public Class PageSetup

    Private ReadOnly _ws As IXLWorksheet

    Friend Sub New(ByVal ws As IXLWorksheet)
        _ws = ws
    End Sub

    ''' <summary>
    ''' フッターの右側の文字列（空文字で消去）
    ''' </summary>
    Public WriteOnly Property RightFooter As String
        Set(ByVal value As String)
            _ws.PageSetup.Footer.Right.Clear()
            If Not String.IsNullOrEmpty(value) Then
                _ws.PageSetup.Footer.Right.AddText(value)
            End If
        End Set
    End Property

End Class

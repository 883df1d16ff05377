Partial Class LMS110F010
    Inherits LMS000F010

    'NOTE: 以下の手順は Windows フォーム デザイナーで必要です。
    'コンポーネント トレイ モジュールを使用して変更できます。
    'コード エディターを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

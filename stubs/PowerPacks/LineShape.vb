' Visual Basic PowerPacks の代役（スタンドイン）です。本物の Microsoft.VisualBasic.PowerPacks の代わりに、
' LST の画面デザイナーが設定するメンバーだけを持ちます。
' このファイル: LineShape（(X1, Y1) から (X2, Y2) への直線。座標は ShapeContainer の中の位置）。

''' <summary>
''' 直線
''' </summary>
Public Class LineShape
    Inherits Shape

    Private _x1, _y1, _x2, _y2 As Integer

    Public Sub New()
    End Sub

    Public Property X1 As Integer
        Get
            Return _x1
        End Get
        Set(ByVal value As Integer)
            _x1 = value
            Invalidate()
        End Set
    End Property

    Public Property Y1 As Integer
        Get
            Return _y1
        End Get
        Set(ByVal value As Integer)
            _y1 = value
            Invalidate()
        End Set
    End Property

    Public Property X2 As Integer
        Get
            Return _x2
        End Get
        Set(ByVal value As Integer)
            _x2 = value
            Invalidate()
        End Set
    End Property

    Public Property Y2 As Integer
        Get
            Return _y2
        End Get
        Set(ByVal value As Integer)
            _y2 = value
            Invalidate()
        End Set
    End Property

    Friend Overrides Sub draw(ByVal g As Graphics)
        ' Always a solid 1-pixel pen, unlike PowerPacks, which draws with the shape's BorderWidth
        ' and BorderStyle.
        Using pen As New Pen(BorderColor, 1)
            g.DrawLine(pen, _x1, _y1, _x2, _y2)
        End Using
    End Sub

End Class

' Visual Basic PowerPacks の代役（スタンドイン）です。本物の Microsoft.VisualBasic.PowerPacks の代わりに、
' LST の画面デザイナーが設定するメンバーだけを持ちます。
' このファイル: Shape（図形の基底。ShapeContainer.Shapes.AddRange が受け取る配列の型）。

''' <summary>
''' ShapeContainer に置く図形の基底
''' </summary>
Public MustInherit Class Shape

    '置かれている ShapeContainer
    Private _parent As ShapeContainer = Nothing
    Private _borderColor As Color = SystemColors.WindowText
    Private _enabled As Boolean = True

    ''' <summary>
    ''' 名前
    ''' </summary>
    Public Property Name As String = String.Empty

    ''' <summary>
    ''' 線の色
    ''' </summary>
    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 使用可能か（描画には影響しません）
    ''' </summary>
    Public Property Enabled As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal value As Boolean)
            _enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 置かれている ShapeContainer（ShapeContainer.Shapes が設定します）
    ''' </summary>
    Friend Property Parent As ShapeContainer
        Get
            Return _parent
        End Get
        Set(ByVal value As ShapeContainer)
            _parent = value
        End Set
    End Property

    ''' <summary>
    ''' 図形を描きます。
    ''' </summary>
    Friend MustOverride Sub draw(ByVal g As Graphics)

    ''' <summary>
    ''' 形や色が変わったので、置かれている ShapeContainer を描き直します。
    ''' </summary>
    Protected Sub Invalidate()
        If _parent IsNot Nothing Then
            _parent.refreshShapes()
        End If
    End Sub

End Class

' Visual Basic PowerPacks の代役（スタンドイン）です。本物の Microsoft.VisualBasic.PowerPacks の代わりに、
' LST の画面デザイナーが設定するメンバーだけを持ちます。
' このファイル: ShapeContainer（図形を置くコントロール）。図形は置かれた親（パネルなど）の描画のときに、
' このコントロールの位置を原点として親の上に描きます。Mono ではコントロールが重なった下のラベルを隠してしまうので、
' このコントロール自身は表示しません。

''' <summary>
''' 図形を置くコントロール
''' </summary>
Public Class ShapeContainer
    Inherits Control

    Private ReadOnly _shapes As ShapeCollection
    '描画を受け持っている親
    Private _paintParent As Control = Nothing

    Public Sub New()
        _shapes = New ShapeCollection(Me)
        ' Always hidden here, unlike PowerPacks, where the container is a visible control that
        ' paints its own shapes; this stub draws them in its parent's Paint event instead.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' 置いている図形
    ''' </summary>
    Public ReadOnly Property Shapes As ShapeCollection
        Get
            Return _shapes
        End Get
    End Property

    ''' <summary>
    ''' 図形が変わったとき：親を描き直します。
    ''' </summary>
    Friend Sub refreshShapes()
        If _paintParent IsNot Nothing Then
            _paintParent.Invalidate(Me.Bounds)
        End If
    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        If _paintParent IsNot Nothing Then
            RemoveHandler _paintParent.Paint, AddressOf parentPaint
        End If
        _paintParent = Me.Parent
        If _paintParent IsNot Nothing Then
            AddHandler _paintParent.Paint, AddressOf parentPaint
        End If
        refreshShapes()
    End Sub

    ''' <summary>
    ''' 親の描画：このコントロールの範囲に図形を描きます。
    ''' </summary>
    Private Sub parentPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
        Try
            e.Graphics.SetClip(Me.Bounds)
            e.Graphics.TranslateTransform(Me.Left, Me.Top)
            For Each s As Shape In _shapes
                s.draw(e.Graphics)
            Next
        Finally
            e.Graphics.Restore(state)
        End Try
    End Sub

End Class

''' <summary>
''' ShapeContainer に置いた図形の一覧
''' </summary>
Public Class ShapeCollection
    Implements IEnumerable

    Private ReadOnly _owner As ShapeContainer
    Private ReadOnly _list As New List(Of Shape)

    Friend Sub New(ByVal owner As ShapeContainer)
        _owner = owner
    End Sub

    ''' <summary>
    ''' 図形をまとめて置きます。
    ''' </summary>
    Public Sub AddRange(ByVal shapes() As Shape)
        For Each s As Shape In shapes
            s.Parent = _owner
            _list.Add(s)
        Next
        _owner.refreshShapes()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _list.GetEnumerator()
    End Function

End Class

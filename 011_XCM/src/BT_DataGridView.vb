''' <summary>
''' 一覧。イメージ付きボタンの列（DataGridViewImageButtonColumn）を持ちます。
''' </summary>
Public Class BT_DataGridView
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>
    ''' イメージ付きボタンの列。ImageIdx のイメージ（clsBmp）をボタンの中央に描きます。
    ''' </summary>
    Public Class DataGridViewImageButtonColumn
        Inherits System.Windows.Forms.DataGridViewButtonColumn

        Private _imageIdx As clsBmp.Enum_BmpType = clsBmp.Enum_BmpType.BMP_NONE
        Private _image As Image = Nothing

        Public Sub New()
            MyBase.New()
            Me.CellTemplate = New DataGridViewImageButtonCell()
        End Sub

        ''' <summary>
        ''' ボタンのイメージ
        ''' </summary>
        <System.ComponentModel.Category("病歴大将")> _
        Public Property ImageIdx() As clsBmp.Enum_BmpType
            Get
                Return _imageIdx
            End Get
            Set(ByVal value As clsBmp.Enum_BmpType)
                _imageIdx = value
                _image = Nothing
                If Me.DataGridView IsNot Nothing Then
                    Me.DataGridView.InvalidateColumn(Me.Index)
                End If
            End Set
        End Property

        ''' <summary>
        ''' ボタンに描くイメージ（無しは Nothing）
        ''' </summary>
        Friend Function getImage() As Image
            If _image Is Nothing AndAlso _imageIdx <> clsBmp.Enum_BmpType.BMP_NONE Then
                _image = New clsBmp().getBmp(_imageIdx)
            End If
            Return _image
        End Function

        Public Overrides Function Clone() As Object
            Dim col As DataGridViewImageButtonColumn = CType(MyBase.Clone(), DataGridViewImageButtonColumn)
            col.ImageIdx = Me.ImageIdx
            Return col
        End Function
    End Class

    ''' <summary>
    ''' イメージ付きボタンのセル
    ''' </summary>
    Public Class DataGridViewImageButtonCell
        Inherits System.Windows.Forms.DataGridViewButtonCell

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle,
                                      ByVal rowIndex As Integer, ByVal elementState As DataGridViewElementStates,
                                      ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String,
                                      ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle,
                                      ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText,
                         cellStyle, advancedBorderStyle, paintParts)
            Dim col As DataGridViewImageButtonColumn = TryCast(Me.OwningColumn, DataGridViewImageButtonColumn)
            If col Is Nothing OrElse rowIndex < 0 Then
                Exit Sub
            End If
            Dim img As Image = col.getImage()
            If img Is Nothing Then
                Exit Sub
            End If
            Dim w As Integer = Math.Min(img.Width, cellBounds.Width - 4)
            Dim h As Integer = Math.Min(img.Height, cellBounds.Height - 4)
            If w <= 0 OrElse h <= 0 Then
                Exit Sub
            End If
            graphics.DrawImage(img, New Rectangle(cellBounds.X + (cellBounds.Width - w) \ 2,
                                                  cellBounds.Y + (cellBounds.Height - h) \ 2, w, h))
        End Sub
    End Class

End Class

''' <summary>
''' 和暦の表示に使う元号の判定。
''' </summary>
Public Class clsCalender
    Implements IDisposable

    '元号の開始日（新しい順）と半角の頭文字
    Private Shared ReadOnly ERA_STARTS As Date() = New Date() {New Date(2019, 5, 1), New Date(1989, 1, 8), New Date(1926, 12, 25), New Date(1912, 7, 30), New Date(1868, 10, 23)}
    ''' <summary>
    ''' Each entry lines up by index with ERA_STARTS. Because the list runs newest first, the first
    ''' start date not after the given date decides the era.
    ''' </summary>
    Private Shared ReadOnly ERA_CHARS As String() = New String() {"R", "H", "S", "T", "M"}

    ''' <summary>
    ''' 日付の元号の半角頭文字（令和 R、平成 H、昭和 S、大正 T、明治 M。明治より前は空文字）
    ''' </summary>
    Public Function getGengoHalf(ByVal dt As Date) As String
        For i As Integer = 0 To ERA_STARTS.Length - 1
            ' The time part is dropped. For example, 1989-01-07 is before the Heisei start, so it
            ' matches the 1926 entry and returns "S".
            If dt.Date >= ERA_STARTS(i) Then
                Return ERA_CHARS(i)
            End If
        Next
        Return String.Empty
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class

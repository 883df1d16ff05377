''' <summary>
''' Registers existing buttons by their Name and counts how many are disabled and not red. btnHash
''' gives lookup by name, and btnArray keeps the names in the order they were added for counting.
''' </summary>
Public NotInheritable Class clsSpecialButton

    'ボタン配列
    Private btnHash As Hashtable = Nothing
    Private btnArray As ArrayList = Nothing
    'ボタン色格納領域
    Private waitBackColor As Color = System.Drawing.SystemColors.ControlLight

    Public Function addRow(ByVal btn As Button) As Integer
        Try
            If btnHash Is Nothing Then
                btnHash = New Hashtable
                btnArray = New ArrayList
            End If
            ' Hashtable.Add throws ArgumentException on a duplicate name before btnArray is
            ' touched, so the two collections keep the same names. The return value is the new
            ' entry's zero-based position.
            btnHash.Add(btn.Name, btn)
            btnArray.Add(btn.Name)
            Return btnHash.Count - 1
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ボタンオブジェクトを返却します
    ''' </summary>
    ''' <param name="btnName">指定ボタン名</param>
    ''' <returns>ボタンオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function getButton(ByVal btnName As String) As Button
        Try
            ' An unregistered name gives Nothing, but before the first addRow btnHash is Nothing
            ' and this throws NullReferenceException.
            Return CType(btnHash.Item(btnName), Button)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 実行中のプログラム数をカウント
    ''' </summary>
    ''' <returns>実行中プログラム数</returns>
    ''' <remarks></remarks>
    Public Function getExecPGNum() As Integer
        Try
            Dim pgnm As Integer = 0
            If btnHash Is Nothing Then Return pgnm
            For Each key As String In btnArray
                Dim button As Button = CType(btnHash.Item(key), Button)
                ' Uses the same rule as clsMenuButton.getExecPGNum: disabled and not Red.
                If button.Enabled = False AndAlso button.BackColor <> Color.Red Then
                    pgnm += 1
                End If
            Next
            Return pgnm
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class

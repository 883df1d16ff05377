' Loads assemblies by name with a per-instance cache, then creates a type from one of them, passes
' it context through a public method named setParam via reflection, and shows it as a form.
' setLogPtr, setPtr and setSpePtr store the delegates that are passed on to setParam, so they
' should be set before displayPG. The nine-argument displayPG passes the close delegate from
' setPtr along with menu row, column, group and product data. The three-argument overload passes
' the one from setSpePtr with fixed placeholder context.
Imports System.Reflection

Public NotInheritable Class clsMenuCtrl
    ''' <summary>
    ''' Maps the exact string given to loadAsm to its Assembly; string keys compare case-sensitively
    ''' here, so differently cased names load and cache separately.
    ''' </summary>
    Private asmHash As New Hashtable
    Private frmClosePtr As [Delegate]
    Private frmSpeClosePtr As [Delegate]
    Private logPtr As [Delegate]
    Public Sub setPtr(ByVal ptr As [Delegate])
        frmClosePtr = ptr
    End Sub
    Public Sub setSpePtr(ByVal ptr As [Delegate])
        frmSpeClosePtr = ptr
    End Sub
    Public Sub setLogPtr(ByVal ptr As [Delegate])
        logPtr = ptr
    End Sub

    Public Function loadAsm(ByVal str As String) As Reflection.Assembly
        Dim asm As Reflection.Assembly = Nothing
        Try
            If asmHash.ContainsKey(str) = True Then
                Dim tempASM As Object = asmHash.Item(str)
                asm = DirectCast(tempASM, Reflection.Assembly)
            Else
                Try
                    ' If Load throws, nothing is added to the cache, so a later call with the same
                    ' name tries loading again.
                    asm = System.Reflection.Assembly.Load(str)
                    asmHash.Add(str, asm)
                Catch ex As Exception
                    Throw
                End Try
            End If
            Return asm
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function displayPG(ByVal asm As Reflection.Assembly, ByVal grp As String, ByVal pg As String, ByVal grpName As String, ByVal fncName As String, ByVal rowID As Integer, ByVal colID As Integer, ByVal prdNo As Integer, ByVal prdName As String) As Boolean
        Dim result As Boolean = True
        Dim pgObj As Object = Nothing
        Dim pgType As Type = Nothing
        Dim frm As System.Windows.Forms.Form = Nothing
        'Windows結果
        Try
            ' The type is looked up by grp & "." & pg, ignoring case and returning Nothing instead
            ' of throwing, so a missing type is reported by the exception below.
            pgType = asm.GetType(grp & "." & pg, False, True)
            Dim prms() As Object
            If pgType Is Nothing Then
                Throw New Exception("クラスがありません")
            End If
            Try
                pgObj = Activator.CreateInstance(pgType)
            Catch ex As Exception
                Throw
            End Try
            If IsNothing(pgType.GetMethod("setParam")) Then
                Throw New System.Exception("継承エラー")
            End If
            ' The argument order is log delegate, close delegate, row, column, group name,
            ' function name, product number, product name, and it must match setParam's parameter
            ' list; a type with several setParam overloads makes GetMethod throw
            ' AmbiguousMatchException.
            pgType.GetMethod("setParam").Invoke(pgObj, New Object() _
                                                          {logPtr, frmClosePtr, _
                                                           rowID, colID, _
                                                           grpName, fncName, _
                                                           prdNo, prdName})
            ' The cast throws InvalidCastException if the type is not a Form; the form is shown
            ' modeless and no reference to it is kept here.
            frm = CType(pgObj, System.Windows.Forms.Form)
            frm.Show()
            frm.Focus()
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function displayPG(ByVal asm As Reflection.Assembly, ByVal fncId As String, ByVal fncNm As String) As Boolean
        Dim result As Boolean = True
        Dim pgObj As Object = Nothing
        Dim pgType As Type = Nothing
        Dim frm As System.Windows.Forms.Form = Nothing
        'Windows結果
        Try
            ' The namespace is taken from the first three characters of fncId, so "ABC123" is
            ' looked up as "ABC.ABC123".
            pgType = asm.GetType(Mid(fncId, 1, 3) & "." & fncId, False, True)
            Dim prms() As Object
            If pgType Is Nothing Then
                Throw New Exception("クラスがありません")
            End If
            Try
                pgObj = Activator.CreateInstance(pgType)
            Catch ex As Exception
                Throw
            End Try
            If IsNothing(pgType.GetMethod("setParam")) Then
                Throw New System.Exception("継承エラー")
            End If
            ' Row -1, column 0, group "共通", product 0 and name "メインメニュー" stand in for the menu
            ' grid context that the other overload passes.
            pgType.GetMethod("setParam").Invoke(pgObj, New Object() _
                                                          {logPtr, frmSpeClosePtr, _
                                                           -1, 0, _
                                                           "共通", fncNm, _
                                                           0, "メインメニュー"})
            frm = CType(pgObj, System.Windows.Forms.Form)
            frm.Show()
            frm.Focus()
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class

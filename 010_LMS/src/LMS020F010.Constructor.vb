' Construction runs the base class constructor before calling InitializeComponent.
Partial Public Class LMS020F010
    Inherits LMS000F010

    Public Sub New()
        MyBase.New()
        Call InitializeComponent()
    End Sub

End Class

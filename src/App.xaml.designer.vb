Partial Public Class App
    Public Sub InitializeComponent()
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/SilverlightApplication3;component/App.xaml", Global.System.UriKind.Relative))
    End Sub
End Class

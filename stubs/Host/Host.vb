' A stand-in for the Silverlight plug-in and its browser: starts App and passes it standard input.
Imports System.Windows

Module Host
    Sub Main()
        Dim app As New SilverlightApplication3.App()
        Dim dispatcher = Deployment.Current.Dispatcher
        app.Start()
        Dim page As FrameworkElement = app.RootVisual
        Do While Console.In.Peek() >= 0
            Dim words = Console.ReadLine().Split(" "c)
            If words(0) = "wait" Then
                dispatcher.Run(TimeSpan.FromMilliseconds(Val(words(1))))
            Else
                Dim element = page.FindName(words(0))
                dispatcher.BeginInvoke(New Action(Sub() If words.Length > 1 Then element.Value = Val(words(1)) Else element.PerformClick()))
                dispatcher.Run(TimeSpan.Zero)
            End If
            Dim projection = If(page.FindName("Calendar1").Projection, New Media.PlaneProjection)
            Console.WriteLine($"RotationX={projection.RotationX} RotationY={projection.RotationY} TextBox1={page.FindName("TextBox1").Text} TextBox2={page.FindName("TextBox2").Text}")
        Loop
        app.Quit()
    End Sub
End Module

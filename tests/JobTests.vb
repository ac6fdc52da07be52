Imports System.Windows
Imports SilverlightApplication3
Imports Xunit

' One class, so that the tests run one at a time.
Public Class JobTests
    ''' <summary>
    ''' Deployment.Current is a shared instance, so queued calls and started timers outlive each
    ''' test's App.
    ''' </summary>
    Private ReadOnly Dispatcher As Threading.Dispatcher = Deployment.Current.Dispatcher
    Private ReadOnly App As New App()
    Private ReadOnly Page As FrameworkElement

    Public Sub New()
        App.Start()
        Page = App.RootVisual
    End Sub

    ''' <summary>
    ''' Queues the action as a user input, then Run with a zero span loops until the queue is empty,
    ''' so the handlers and any calls they queue finish before the test asserts.
    ''' </summary>
    Private Sub Input(user As Action)
        Dispatcher.BeginInvoke(user)
        Dispatcher.Run(TimeSpan.Zero)
    End Sub

    <Fact>
    Public Sub StartShowsMainPage()
        Assert.IsType(Of MainPage)(Page)
        Assert.Same(Page.FindName("Calendar1"), Page.FindName("MasterControl").Child)
    End Sub

    <Fact>
    Public Sub Slider1TurnsAroundY()
        Input(Sub() Page.FindName("Slider1").Value = 30)
        Assert.Equal(30.0, Page.FindName("Calendar1").Projection.RotationY)
        Assert.Equal("30", CStr(Page.FindName("TextBox1").Text))
    End Sub

    <Fact>
    Public Sub Slider2TurnsAroundXAndKeepsY()
        Input(Sub() Page.FindName("Slider1").Value = 30)
        Input(Sub() Page.FindName("Slider2").Value = 45)
        Dim projection = Page.FindName("Calendar1").Projection
        Assert.Equal(45.0, projection.RotationX)
        Assert.Equal(30.0, projection.RotationY)
        Assert.Equal("45", CStr(Page.FindName("TextBox2").Text))
    End Sub

    <Fact>
    Public Sub Button1StartsAndStopsTheSpin()
        Input(Sub() Page.FindName("Button1").PerformClick())
        ' The click is expected to start a timer, and Run lets its ticks happen for 350 ms, so
        ' RotationX must have grown above 0 and Slider2 and TextBox2 must follow it.
        Dispatcher.Run(TimeSpan.FromMilliseconds(350))
        Dim projection = Page.FindName("Calendar1").Projection
        Dim spun As Double = projection.RotationX
        Assert.True(spun > 0)
        Assert.Equal(spun, Page.FindName("Slider2").Value)
        Assert.Equal(CStr(spun), CStr(Page.FindName("TextBox2").Text))

        Input(Sub() Page.FindName("Button1").PerformClick())
        ' The angle is read after the second click, so any further tick during the next 300 ms
        ' would change it and fail the check.
        spun = projection.RotationX
        Dispatcher.Run(TimeSpan.FromMilliseconds(300))
        Assert.Equal(spun, projection.RotationX)
    End Sub

    <Fact>
    Public Sub ErrorIsReportedToThePage()
        ' The stub's HtmlWindow.Eval writes its script to Console.Error, so capturing that stream
        ' shows what the page would run.
        Dim script As New IO.StringWriter()
        Dim stderr = Console.Error
        Console.SetError(script)
        ' Run hands this exception to Application.UnhandledException and rethrows it unless
        ' Handled is set, so this also checks that App marks it handled, and the expected text
        ' shows double quotes turned into single ones.
        Input(Sub() Throw New InvalidOperationException("bad ""value"""))
        Console.SetError(stderr)
        Assert.StartsWith("throw new Error(""Unhandled Error in Silverlight Application bad 'value'", script.ToString())
    End Sub
End Class

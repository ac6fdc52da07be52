' A plain stand-in for the Silverlight plug-in's runtime (root namespace System.Windows): what src/ and stubs/Host call.
Public Class Application
    Public Shared Property Current As Application
    Public Property RootVisual As UIElement
    Public Event Startup(sender As Object, e As StartupEventArgs)
    Public Event [Exit] As EventHandler
    Public Event UnhandledException(sender As Object, e As ApplicationUnhandledExceptionEventArgs)

    Public Sub New()
        Current = Me
    End Sub

    Public Sub Start()
        RaiseEvent Startup(Me, New StartupEventArgs)
    End Sub

    Public Sub Quit()
        RaiseEvent Exit(Me, EventArgs.Empty)
    End Sub

    Friend Sub Report(e As ApplicationUnhandledExceptionEventArgs)
        RaiseEvent UnhandledException(Me, e)
    End Sub

    Public Shared Sub LoadComponent(component As Object, resourceLocator As Uri)
        Dim parts = resourceLocator.OriginalString.TrimStart("/"c).Split(";component/")
        Build(XElement.Load(Reflection.Assembly.Load(parts(0)).GetManifestResourceStream(parts(1))), component, component)
    End Sub

    Private Shared Sub Build(x As XElement, element As Object, root As Object)
        For Each a In x.Attributes
            Dim p = element.GetType().GetProperty(a.Name.LocalName)
            ' Attributes naming no property are skipped silently here through p?.SetValue, and
            ' values convert only by Convert.ChangeType, whereas Silverlight's XAML loader raises
            ' a parse error for an unknown attribute.
            If a.Name.LocalName = "Name" Then root.Names(a.Value) = element Else p?.SetValue(element, Convert.ChangeType(a.Value, p.PropertyType))
        Next
        For Each c In x.Elements
            Dim child = Activator.CreateInstance(Type.GetType("System.Windows.Controls." & c.Name.LocalName))
            Build(c, child, root)
            If TypeOf element Is Controls.StackPanel Then element.Children.Add(child) Else CallByName(element, If(TypeOf element Is Controls.Border, "Child", "Content"), CallType.Let, child)
        Next
    End Sub
End Class

Public Class StartupEventArgs
End Class

Public Class ApplicationUnhandledExceptionEventArgs
    Public Property ExceptionObject As Exception
    Public Property Handled As Boolean
End Class

Public Class Deployment
    Public Shared ReadOnly Property Current As New Deployment
    Public ReadOnly Property Dispatcher As New Threading.Dispatcher
End Class

Public Class UIElement
    Public Property Projection As Media.Projection
End Class

Public Class FrameworkElement
    Inherits UIElement
    Public ReadOnly Property Names As New Dictionary(Of String, Object)

    Public Function FindName(name As String) As Object
        Return Names.GetValueOrDefault(name)
    End Function
End Class

Public Class RoutedEventArgs
End Class

''' <summary>
''' Silverlight's RoutedPropertyChangedEventArgs carries OldValue and NewValue, but this stub
''' carries neither, so handlers here must read the sender's own Value.
''' </summary>
Public Class RoutedPropertyChangedEventArgs(Of T)
End Class

Namespace Controls
    Public Class UserControl
        Inherits FrameworkElement
        Public Property Content As UIElement
    End Class

    Public Class Border
        Inherits FrameworkElement
        Public Property Child As UIElement
    End Class

    Public Class StackPanel
        Inherits FrameworkElement
        Public ReadOnly Property Children As New List(Of UIElement)
    End Class

    Public Class Calendar
        Inherits FrameworkElement
    End Class

    Public Class TextBox
        Inherits FrameworkElement
        Public Property Text As String
    End Class

    Public Class Button
        Inherits FrameworkElement
        Public Event Click(sender As Object, e As RoutedEventArgs)

        Public Sub PerformClick()
            RaiseEvent Click(Me, New RoutedEventArgs)
        End Sub
    End Class

    Public Class Slider
        Inherits FrameworkElement
        Private _value As Double
        Public Property Minimum As Double
        ''' <summary>
        ''' Both bounds start at 0 here, unlike Silverlight's Slider, whose Maximum defaults to 10,
        ''' so until Maximum is set any Value clamps to 0.
        ''' </summary>
        Public Property Maximum As Double
        Public Event ValueChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Double))

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(v As Double)
                v = Math.Clamp(v, Minimum, Maximum)
                If v = _value Then Return
                _value = v
                RaiseEvent ValueChanged(Me, New RoutedPropertyChangedEventArgs(Of Double))
            End Set
        End Property
    End Class
End Namespace

Namespace Media
    Public Class Projection
    End Class

    Public Class PlaneProjection
        Inherits Projection
        Public Property RotationX As Double
        Public Property RotationY As Double
    End Class
End Namespace

Namespace Threading
    Public Class Dispatcher
        Private ReadOnly Calls As New Queue(Of Action)
        Friend ReadOnly Timers As New HashSet(Of DispatcherTimer)

        Public Sub BeginInvoke(d As [Delegate], ParamArray args As Object())
            Calls.Enqueue(Sub() d.DynamicInvoke(args))
        End Sub

        Public Sub Run(span As TimeSpan)
            Dim until = Date.Now + span
            Do
                Try
                    If Calls.Count > 0 Then Calls.Dequeue()() Else Global.System.Threading.Thread.Sleep(1)
                Catch ex As Reflection.TargetInvocationException
                    Dim e As New ApplicationUnhandledExceptionEventArgs With {.ExceptionObject = ex.InnerException}
                    Application.Current.Report(e)
                    If Not e.Handled Then Throw ex.InnerException
                End Try
                ' Timers tick only while Run is looping, unlike Silverlight, where a
                ' DispatcherTimer ticks on the UI thread by itself.
                For Each t In Timers.Where(Function(timer) Date.Now >= timer.Due).ToArray()
                    t.Due = Date.Now + t.Interval
                    BeginInvoke(New Action(AddressOf t.RaiseTick))
                Next
            Loop Until Calls.Count = 0 AndAlso Date.Now >= until
        End Sub
    End Class

    Public Class DispatcherTimer
        Friend Due As Date
        Public Property Interval As TimeSpan
        Public Event Tick As EventHandler

        Public Sub Start()
            Due = Date.Now + Interval
            Deployment.Current.Dispatcher.Timers.Add(Me)
        End Sub

        Public Sub [Stop]()
            Deployment.Current.Dispatcher.Timers.Remove(Me)
        End Sub

        Friend Sub RaiseTick()
            RaiseEvent Tick(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace Browser
    Public Class HtmlPage
        Public Shared ReadOnly Property Window As New HtmlWindow
    End Class

    ' The hosting page's script engine.
    Public Class HtmlWindow
        ''' <summary>
        ''' Silverlight runs the code as script in the hosting page, but this stub only writes it to
        ''' standard error.
        ''' </summary>
        Public Sub Eval(code As String)
            Console.Error.WriteLine(code)
        End Sub
    End Class
End Namespace

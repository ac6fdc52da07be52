' Tilts Calendar1 in 3D through one shared PlaneProjection. Slider1 sets its Y rotation and
' Slider2 its X rotation, and each echoes its value into a text box. Button1 toggles a timer that
' spins the X axis and pushes the new angle back into Slider2.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Animation

Public Partial Class MainPage
    Inherits UserControl

    ''' <summary>
    ''' Shared by both sliders and the timer, so changing one axis keeps the other axis's rotation.
    ''' </summary>
    Dim PianoProiezione As New PlaneProjection
    Dim ControlloAccendiTimer As Boolean = False
    Dim Timerino As New Threading.DispatcherTimer

    Public Sub New()
        InitializeComponent()
        ' 100 ms per tick, so at 40 degrees per tick the X rotation advances 400 degrees per
        ' second.
        Timerino.Interval = New TimeSpan(0, 0, 0, 0, 100)
        AddHandler Timerino.Tick, AddressOf Me.AzioneTimer

    End Sub

    Private Sub Slider1_ValueChanged(ByVal sender As Object, ByVal e As RoutedPropertyChangedEventArgs(Of Double)) Handles Slider1.ValueChanged
        PianoProiezione.RotationY = Slider1.Value
        Calendar1.Projection = PianoProiezione
        TextBox1.Text = CType(Slider1.Value, String)
    End Sub

    Private Sub Slider2_ValueChanged(ByVal sender As Object, ByVal e As RoutedPropertyChangedEventArgs(Of Double)) Handles Slider2.ValueChanged
        PianoProiezione.RotationX = Slider2.Value
        Calendar1.Projection = PianoProiezione
        TextBox2.Text = CType(Slider2.Value, String)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click

        If ControlloAccendiTimer = True Then
            ControlloAccendiTimer = False
        Else
            ControlloAccendiTimer = True
        End If

        If ControlloAccendiTimer Then
            Timerino.Start()
        Else
            Timerino.Stop()
        End If

    End Sub

    Public Sub AzioneTimer(sender As Object, e As EventArgs)
        ' Each tick adds 40 degrees (0, 40, 80, ...), and the value is never wrapped at 360.
        PianoProiezione.RotationX = PianoProiezione.RotationX + 40

        Calendar1.Projection = PianoProiezione
        ' When the value changes, this raises Slider2_ValueChanged, which sets RotationX from the
        ' slider and updates TextBox2.
        Slider2.Value = PianoProiezione.RotationX
    End Sub

End Class

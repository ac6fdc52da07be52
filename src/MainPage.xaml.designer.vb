Option Strict On
Option Explicit On


Partial Public Class MainPage
    Inherits System.Windows.Controls.UserControl

    '''<summary>
    '''MasterControl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents MasterControl As Global.System.Windows.Controls.Border

    '''<summary>
    '''DetailsControl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents DetailsControl As Global.System.Windows.Controls.Border

    '''<summary>
    '''Calendar1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents Calendar1 As Global.System.Windows.Controls.Calendar

    '''<summary>
    '''Slider1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents Slider1 As Global.System.Windows.Controls.Slider

    '''<summary>
    '''Slider2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents Slider2 As Global.System.Windows.Controls.Slider

    '''<summary>
    '''TextBox1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents TextBox1 As Global.System.Windows.Controls.TextBox

    '''<summary>
    '''TextBox2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents TextBox2 As Global.System.Windows.Controls.TextBox

    '''<summary>
    '''Button1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents Button1 As Global.System.Windows.Controls.Button

    Public Sub InitializeComponent()
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/SilverlightApplication3;component/MainPage.xaml", Global.System.UriKind.Relative))
        Me.MasterControl = CType(Me.FindName("MasterControl"), Global.System.Windows.Controls.Border)
        Me.DetailsControl = CType(Me.FindName("DetailsControl"), Global.System.Windows.Controls.Border)
        Me.Calendar1 = CType(Me.FindName("Calendar1"), Global.System.Windows.Controls.Calendar)
        Me.Slider1 = CType(Me.FindName("Slider1"), Global.System.Windows.Controls.Slider)
        Me.Slider2 = CType(Me.FindName("Slider2"), Global.System.Windows.Controls.Slider)
        Me.TextBox1 = CType(Me.FindName("TextBox1"), Global.System.Windows.Controls.TextBox)
        Me.TextBox2 = CType(Me.FindName("TextBox2"), Global.System.Windows.Controls.TextBox)
        Me.Button1 = CType(Me.FindName("Button1"), Global.System.Windows.Controls.Button)
    End Sub
End Class

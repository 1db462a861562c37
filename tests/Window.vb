Imports System.Configuration
Imports System.Reflection
Imports WSMBS
Imports Wellevex

''' <summary>
''' Opens frmMiniCoder as the program does and works its controls by name, as a person would.
''' </summary>
Friend Class Window
    Implements IDisposable

    Public ReadOnly Form As New frmMiniCoder

    Public Sub New()
        Form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The program's own My.Settings.
    ''' </summary>
    Public Shared ReadOnly Property Settings As ApplicationSettingsBase
        Get
            Dim Type As Type = GetType(frmMiniCoder).Assembly.GetType("Wellevex.My.MySettings")
            Return CType(Type.GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        End Get
    End Property

    ''' <summary>
    ''' The stand-in device on the chosen port.
    ''' </summary>
    Public ReadOnly Property Device As EncoderDevice
        Get
            Return EncoderDevice.OnPort(CStr(Control(Of ComboBox)("cbComPort").SelectedItem))
        End Get
    End Property

    Public Function Control(Of T As Control)(ByVal Name As String) As T
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function

    Public Function Box(ByVal Name As String) As String
        Return Control(Of Control)(Name).Text
    End Function

    Public Sub Type(ByVal Name As String, ByVal Text As String)
        Control(Of Control)(Name).Text = Text
    End Sub

    ''' <summary>
    ''' Brings the control's tab to the front and clicks it.
    ''' </summary>
    Public Sub Click(ByVal Name As String)
        Dim Target As Control = Control(Of Control)(Name)
        Dim Parent As Control = Target.Parent
        While Parent IsNot Nothing AndAlso Not TypeOf Parent Is TabPage
            Parent = Parent.Parent
        End While
        If Parent IsNot Nothing Then Control(Of TabControl)("tabCtrl").SelectedTab = CType(Parent, TabPage)
        If TypeOf Target Is Button Then
            CType(Target, Button).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>
    ''' Runs the window's messages until Done holds or three seconds pass.
    ''' </summary>
    Public Shared Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim Limit As Date = Date.Now.AddSeconds(3)
        While Not Done() AndAlso Date.Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Answers the next file dialog with Path, typed into its name box, and presses Save or Open.
    ''' </summary>
    Public Shared Sub Answer(ByVal Path As String)
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick,
            Sub()
                For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Dim Name As ComboBox = Dialog.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                    Dim Press As Button = Dialog.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Save" OrElse b.Text = "Open")
                    If Name IsNot Nothing AndAlso Press IsNot Nothing Then
                        Ticker.Dispose()
                        Name.Text = Path
                        Press.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        Ticker.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Form.Dispose()
    End Sub

End Class

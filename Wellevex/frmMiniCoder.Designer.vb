Partial Class frmMiniCoder
    Inherits System.Windows.Forms.Form

    Private Baudrates() As Object = {9600, 19200, 38400, 57600, 115200}
    Private pfc As New System.Drawing.Text.PrivateFontCollection()
    Private ASCII As New System.Text.ASCIIEncoding()
    Private CR As Char = ControlChars.Cr
    Private LF As Char = ControlChars.Lf
    Private NumXPoints As Integer = 1100

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtSendString As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGetSPT1ONButton As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtReceiveStrg As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtAckNack As System.Windows.Forms.TextBox
    Friend WithEvents grpSerial As System.Windows.Forms.GroupBox
    Friend WithEvents cbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents cbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents txtDeviceAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TaskTimer As System.Windows.Forms.Timer
    Friend WithEvents btnGGetosHyst As System.Windows.Forms.Button
    Friend WithEvents tabCmd As System.Windows.Forms.TabPage
    Friend WithEvents btnRefreshList As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnsaveParams As System.Windows.Forms.Button
    Friend WithEvents btnGetParams As System.Windows.Forms.Button
    Friend WithEvents btnDiarep As System.Windows.Forms.Button
    Friend WithEvents tabDebug As System.Windows.Forms.TabPage
    Friend WithEvents btnGetADCReadings As System.Windows.Forms.Button
    Friend WithEvents lblDACNEG As System.Windows.Forms.Label
    Friend WithEvents lblDACPOS As System.Windows.Forms.Label
    Friend WithEvents lblDAC2 As System.Windows.Forms.Label
    Friend WithEvents lblDAC3 As System.Windows.Forms.Label
    Friend WithEvents btnSetOpMode As System.Windows.Forms.Button
    Friend WithEvents btngetOpMode As System.Windows.Forms.Button
    Friend WithEvents txtDACChan0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDACChan1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDACChan2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDACChan3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetOpMode As System.Windows.Forms.TextBox
    Friend WithEvents txtGetOpMode As System.Windows.Forms.TextBox
    Friend WithEvents rbMode0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMode2 As System.Windows.Forms.RadioButton
    Friend WithEvents grbBoxOptics As System.Windows.Forms.GroupBox
    Friend WithEvents btnGetPwr1A As System.Windows.Forms.Button
    Friend WithEvents txtGetTrimA As System.Windows.Forms.TextBox
    Friend WithEvents txtSetTrimA As System.Windows.Forms.TextBox
    Friend WithEvents btnSetPwr1A As System.Windows.Forms.Button
    Friend WithEvents btnGetTrimB As System.Windows.Forms.Button
    Friend WithEvents txtGetTrimB As System.Windows.Forms.TextBox
    Friend WithEvents txtSetTrimB As System.Windows.Forms.TextBox
    Friend WithEvents btnSetTrimB As System.Windows.Forms.Button
    Friend WithEvents btnGetVCSEL As System.Windows.Forms.Button
    Friend WithEvents btnSetVCSEL As System.Windows.Forms.Button
    Friend WithEvents txtGetVCSEL As System.Windows.Forms.TextBox
    Friend WithEvents txtSetVCSEL As System.Windows.Forms.TextBox
    Friend WithEvents tabSystem As System.Windows.Forms.TabPage
    Friend WithEvents btnGetSN As System.Windows.Forms.Button
    Friend WithEvents btnGeVersion As System.Windows.Forms.Button
    Friend WithEvents btnGetAddress As System.Windows.Forms.Button
    Friend WithEvents btnGetDeviceName As System.Windows.Forms.Button
    Friend WithEvents btnGetSysStatus As System.Windows.Forms.Button

End Class

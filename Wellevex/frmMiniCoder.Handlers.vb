' Provides a serial ModBus test panel: it opens a port through an MR302 command object, reads and
' writes device registers from paired Get/Set buttons, and fills text boxes, a list view and a
' grid with the results. Load restores the port, baud rate and device address from My.Settings,
' then calls OpenSerialPort. OpenSerialPort builds a fresh MR302 instance each time, and the
' WithEvents field routes that object's AckNack, SendString, ReceiveString and Disconnected events
' to the Update* methods. Those methods marshal onto the UI thread before touching controls.
' SerialPortClose closes the device and, on the UI thread, saves the settings back, so the next
' Load starts where this session ended.
Partial Public Class frmMiniCoder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the command object that every handler below calls. Because it is WithEvents, assigning
    ''' a new instance moves the Handles MR302.* subscriptions to that instance, and the old one's
    ''' events no longer reach this form.
    ''' </summary>
    Private WithEvents MR302 As clsMR302ModBusCommands


    Private Sub frmMiniCoder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TaskTimer.Enabled = False
        cbComPort.Items.Clear()
        cbBaudRate.Items.Clear()

        cbBaudRate.Items.AddRange(Baudrates)
        cbComPort.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        ' The stored port index may point past the current port list if ports have gone away; in
        ' that case no port is selected and OpenSerialPort gets no port name.
        Dim i As Integer = My.Settings.Comport
        If cbComPort.Items.Count > i Then
            cbComPort.SelectedIndex = i
        End If
        ' -1 is what SelectedIndex returns when nothing was selected, and SerialPortClose stores
        ' it as is; it falls back to baud-rate index 3.
        If My.Settings.Baudrate < 0 Then My.Settings.Baudrate = 3
        cbBaudRate.SelectedIndex = My.Settings.Baudrate
        ' Setting the text raises txtDeviceAddr_TextChanged, which returns early because MR302 is
        ' still Nothing at this point.
        txtDeviceAddr.Text = My.Settings.Device
        tabCtrl.Enabled = True
        OpenSerialPort()
        ' OpenSerialPort always assigns MR302, so it is not Nothing here even if the port failed
        ' to open. When the unit is not ready, the direction and baud-rate combos keep their
        ' designer values.
        If MR302.IsUnitReady Then
            ' Assigning a different index raises cbDirection_SelectedIndexChanged, which writes
            ' the same value straight back to R20B_Direction.
            cbDirection.SelectedIndex = MR302.R20B_Direction
            GetComPortParameters()
        End If
        tabCtrl.SelectedTab = tabSystem
        BuildStatusView()
        ' Binds the command list even when the port did not open, so FormatDataGrid always finds
        ' the named columns it needs.
        DataGridView1.DataSource = MR302.ListCommands
        FormatDataGrid()
        ' If the font file is missing or cannot be loaded, the exception is swallowed and
        ' txtPositionCount keeps its designer font.
        Try
            pfc.AddFontFile(Application.StartupPath & "/7Segment.ttf")
            txtPositionCount.Font = New Font(pfc.Families(0), 48, FontStyle.Bold)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub FormatDataGrid()
        DataGridView1.Columns("Cmd").Width = 220
        DataGridView1.Columns("Register").Width = 85
        DataGridView1.Columns("Register").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("RegCount").Width = 85
        DataGridView1.Columns("RegCount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Access").Width = 85
        DataGridView1.Columns("Access").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("User").Width = 80
        DataGridView1.Columns("User").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Value").Width = 100
        DataGridView1.Columns("Value").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dim font As Font = Me.Font
        ' Builds a bold copy of the form font for the Value column only; the other columns keep
        ' the grid's default font.
        DataGridView1.Columns("Value").DefaultCellStyle.Font = New Font(font.Name, font.Size, FontStyle.Bold)
        DataGridView1.Columns("Version").Width = 90
        DataGridView1.Columns("Version").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Tag").Visible = False
    End Sub


#Region "Main GUI"


    ''' <summary>
    ''' Replaces MR302 on every call, including after a failed attempt, so the state of the earlier
    ''' object is dropped. Controls are only enabled on success; on failure the new object is closed
    ''' and the buttons stay as they were.
    ''' </summary>
    Private Sub OpenSerialPort()
        MR302 = New clsMR302ModBusCommands
        MR302.Baudrate = CInt(cbBaudRate.SelectedItem)
        ' Both the Baudrate property and Initport get the same selected combo item, so they cannot
        ' disagree.
        MR302.Initport(CStr(cbComPort.SelectedItem), CInt(cbBaudRate.SelectedItem))
        ' Val takes the leading number, so "12abc" gives 12. Above 255 the default address stays;
        ' CByte throws an OverflowException below 0.
        If Val(txtDeviceAddr.Text) <= 255 Then MR302.DeviceAddress = CByte(Val(txtDeviceAddr.Text))
        If MR302.ComPortOpen AndAlso MR302.IsUnitReady Then
            Text = "ZAPPY for MR302 VER 1.7 - ModBus - ComPort: " & cbComPort.SelectedItem & "      Baudrate: " & MR302.Baudrate
            ' The poll interval scales inversely with the baud rate plus a 15 ms margin. At 9600
            ' baud this is 48*120000/9600 + 15 = 615 ms; at 19200 it is 315 ms.
            TaskTimer.Interval = CInt(48 * 120000 / MR302.Baudrate + 15)
            ' Repaints at once so the new title shows before the register reads that follow.
            Refresh()
            tabCtrl.Enabled = True
            btnOpen.Enabled = False
            btnClose.Enabled = True
            txtGetDeviceName.Text = MR302.R400_DeviceName
            ' Rebinds the grid to the new instance's list, since the one bound in Load belonged to
            ' the earlier object.
            DataGridView1.DataSource = MR302.ListCommands
            cbDirection.SelectedIndex = MR302.R20B_Direction
        Else
            MR302.Close()
        End If
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        OpenSerialPort()
    End Sub


    ''' <summary>
    ''' Used only as the marshalled target when SerialPortClose is called off the UI thread.
    ''' </summary>
    Private Sub ShutDown()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called from the Close button, from FormClosing and, through ShutDown, from other threads.
    ''' Off the UI thread it closes the form, which raises FormClosing and re-enters here on the UI
    ''' thread, where the controls are reset and the settings are saved.
    ''' </summary>
    Private Sub SerialPortClose()
        If MR302 IsNot Nothing Then
            MR302.Close()
        End If
        If btnClose.InvokeRequired Then
            Dim X As New UIDelegate(AddressOf ShutDown)
            btnClose.Invoke(X)
        Else
            btnClose.Enabled = False
            btnOpen.Enabled = True
            TaskTimer.Enabled = False
            tabCtrl.Enabled = False
            ' Persists the combo indices and the address text so that the next Load restores them;
            ' this runs on every UI-thread close, including form closing.
            My.Settings.Baudrate = cbBaudRate.SelectedIndex
            My.Settings.Comport = cbComPort.SelectedIndex
            My.Settings.Device = txtDeviceAddr.Text
            My.Settings.Save()
        End If
    End Sub

    Private Sub cbComPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbComPort.SelectedIndexChanged
        ' Updates the setting in memory only; it is written to disk in SerialPortClose.
        My.Settings.Comport = cbComPort.SelectedIndex
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        SerialPortClose()
    End Sub

    Private Sub frmZappy_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SerialPortClose()
    End Sub
    ''' <summary>
    ''' The AckNack, receive and send updaters share one pattern. When called from another thread,
    ''' each re-invokes itself on the control's thread through UpdateUIStringDelegate, passing its
    ''' arguments as an object array. Invoke blocks the caller until the UI thread has run it.
    ''' </summary>
    Private Sub UpdateAckNack(ByRef Text As String, ByVal ErrNum As Integer)
        If txtAckNack.InvokeRequired Then
            Dim X As New UpdateUIStringDelegate(AddressOf UpdateAckNack)
            txtAckNack.Invoke(X, New Object() {Text, ErrNum})
        Else
            txtAckNack.Text = Text
            ' A nonzero error number shows the text as white on red. Zero copies txtSendString's
            ' colours, so an acknowledgement looks the same as the send box.
            If ErrNum <> 0 Then
                txtAckNack.BackColor = Color.Red
                txtAckNack.ForeColor = Color.White
            Else
                txtAckNack.BackColor = txtSendString.BackColor
                txtAckNack.ForeColor = txtSendString.ForeColor
            End If
        End If
    End Sub

    Private Sub MR302_AckNack(ByVal AckstrgStrg As String, ByVal ErrNum As Integer) Handles MR302.AckNack
        UpdateAckNack(AckstrgStrg, ErrNum)
    End Sub

    ''' <summary>
    ''' Uses the same self-marshalling pattern as UpdateAckNack; ErrNum is accepted only so the
    ''' delegate signature matches and is ignored here.
    ''' </summary>
    Private Sub UpdateRcvString(ByRef Text As String, ByVal ErrNum As Integer)
        If txtReceiveStrg.InvokeRequired Then
            Dim X As New UpdateUIStringDelegate(AddressOf UpdateRcvString)
            txtReceiveStrg.Invoke(X, New Object() {Text, ErrNum})
        Else
            txtReceiveStrg.Text = Text
        End If
    End Sub

    Private Sub UpdateSendString(ByRef Text As String, ByVal ErrNum As Integer)
        If txtSendString.InvokeRequired Then
            Dim X As New UpdateUIStringDelegate(AddressOf UpdateSendString)
            txtSendString.Invoke(X, New Object() {Text, ErrNum})
        Else
            txtSendString.Text = Text
        End If
    End Sub

    ''' <summary>
    ''' Stops polling and sets a 1500 ms interval. The timer stays stopped until something starts it
    ''' again, and OpenSerialPort recomputes the interval only on a successful open.
    ''' </summary>
    Private Sub MR302_Disconnected() Handles MR302.Disconnected
        TaskTimer.Stop()
        TaskTimer.Interval = 1500
        If txtAckNack.InvokeRequired Then
        End If
    End Sub

    Private Sub MR302_ReceiveString(ByVal SerialStrg As String) Handles MR302.ReceiveString
        UpdateRcvString(SerialStrg, 0)
    End Sub

    Private Sub MR302_SendString(ByVal SerialStrg As String) Handles MR302.SendString
        UpdateSendString(SerialStrg, 0)
    End Sub


#End Region


#Region "ZAPPY Functions"


    ''' <summary>
    ''' Sets up the columns once at Load; calling it again would add a duplicate set of columns.
    ''' </summary>
    Private Sub BuildStatusView()
        lstErrors.View = View.Details
        lstErrors.GridLines = True
        lstErrors.FullRowSelect = True
        lstErrors.HideSelection = False
        lstErrors.MultiSelect = False

        lstErrors.Columns.Add("No", 40)
        lstErrors.Columns.Add("Description", 130)
        lstErrors.Columns.Add("Count", 50)
        lstErrors.Width = 240
        lstErrors.Columns(0).TextAlign = HorizontalAlignment.Right
        lstErrors.Columns(2).TextAlign = HorizontalAlignment.Center
    End Sub

    ''' <summary>
    ''' Rebuilds the list from whatever MR302.StatusList holds at the moment, so callers read the
    ''' counts first (R040_ErrorCounts) to show current values. An active status is red whether or
    ''' not it has a count; an inactive one with a count is AliceBlue; all others keep the default
    ''' colours.
    ''' </summary>
    Private Sub PopulateStatusView()
        lstErrors.Items.Clear()
        Dim li As ListViewItem
        For Each s As clsMR302ModBusCommands.clsStatus In MR302.StatusList
            li = New ListViewItem
            If s.IsActive Then
                li.BackColor = Color.Red
                li.ForeColor = Color.White
            Else
                If s.HasCount Then
                    li.BackColor = Color.AliceBlue
                    li.ForeColor = Color.Black
                End If
            End If
            li.Text = s.Number.ToString
            li.SubItems.Add(s.Description)
            li.SubItems.Add(s.ErrorCount)
            lstErrors.Items.Add(li)
        Next

    End Sub

    ''' <summary>
    ''' Writes the SetLogFile header followed by two fixed rows, then closes the file; nothing is
    ''' written if the dialog is cancelled.
    ''' </summary>
    Private Sub SaveDataToFile()

        Dim i As Integer
        If SetLogFile() = True Then
            For i = 0 To 1
                LogFileWriter.WriteLine("0.000,0.00")
            Next
            LogFileWriter.Close()
        End If

    End Sub

    ''' <summary>
    ''' Every entry is written, each rounded to a whole number and padded to five characters. After
    ''' every 16 values, a new indented row starts.
    ''' </summary>
    Private Sub ExportToCArray(ByVal SaveData() As Double)

        ' Needs at least one entry. With an empty array the loop is skipped, i is left at 0, and
        ' SaveData(0) throws.
        Dim i, j As Integer
        If SetLogFile() = True Then
            Dim SaveDataSize As Integer = SaveData.Length
            LogFileWriter.WriteLine("// Reference Calibration Points")
            LogFileWriter.Write("int Cal_Table_Data [" & SaveDataSize.ToString & "]  =  {")
            j = 0
            ' Writes every entry except the last with a trailing comma. After the loop, VB leaves
            ' i at SaveDataSize - 1, so the line after it writes the last entry and the closing
            ' brace. For {1.4, 2.6, 3} the output is "    1,    3,    3};".
            For i = 0 To SaveDataSize - 2
                LogFileWriter.Write(SaveData(i).ToString("0").PadLeft(5) & ",")
                j += 1
                ' Because the last value is written after the loop, 17 entries put the 17th value
                ' alone on a new indented row.
                If j >= 16 Then
                    LogFileWriter.Write(CR & LF & vbTab & vbTab & vbTab)
                    j = 0
                End If
            Next
            LogFileWriter.WriteLine(SaveData(i).ToString("0").PadLeft(5) & "};")
            LogFileWriter.Close()
        End If

    End Sub

    ''' <summary>
    ''' On OK, opens LogFileWriter over the chosen file (replacing it, not appending) and writes the
    ''' comment header. Callers own the writer and must close it. On Cancel it returns False and
    ''' leaves LogFileWriter untouched.
    ''' </summary>
    Private Function SetLogFile() As Boolean
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LogFileName = SaveFileDialog1.FileName
            LogFileWriter = New IO.StreamWriter(LogFileName, False, ASCII)
            LogFileWriter.WriteLine("// MR302 Calibration Curve")
            LogFileWriter.WriteLine("// Date," & Now.ToShortDateString)
            LogFileWriter.WriteLine("// Time," & Now.ToShortTimeString)
            LogFileWriter.WriteLine("// File," & LogFileName)
            LogFileWriter.WriteLine("// ")
            LogFileWriter.WriteLine("// Cal Points")
            ' Flushes the header so it is on disk even if a caller fails before closing the file.
            LogFileWriter.Flush()
            Return True
        Else
            Return False
        End If

    End Function


    Private Sub RetrieveLinData()

        Dim ValueArray(2) As String
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LogFileName = OpenFileDialog1.FileName
            LogFileReader = New IO.StreamReader(LogFileName)
            LogFileReader.Close()
        End If

    End Sub


#End Region

    Private Sub btnDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDeviceName.Click
        txtGetDeviceName.Text = MR302.R400_DeviceName
    End Sub

    Private Sub btnGetVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeVersion.Click
        txtGetVersion.Text = MR302.R404_Version
    End Sub

    Private Sub btnGetSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSN.Click
        txtGetSN.Text = MR302.R408_SerialNumber
    End Sub

    Private Sub BtnSetSerialNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSerialNum.Click
        MR302.R408_SerialNumber = txtSetSerialNum.Text
    End Sub
    Private Sub btnAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetAddress.Click
        txtGetAddress.Text = MR302.R104_DevAddress
    End Sub

    Private Sub btnSetDeviceAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDeviceAddress.Click
        MR302.R104_DevAddress = txtSetDeviceAddress.Text
    End Sub

    Private Sub btnGetResolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetResolution.Click
        txtGetResolution.Text = MR302.R110_Resolution
    End Sub

    Private Sub btnSetResolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetResolution.Click
        MR302.R110_Resolution = txtSetResolution.Text
    End Sub

    Private Sub btnSetEEPROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetEEPROM.Click
        MR302.FC52_SaveEEPROM()

    End Sub

    Private Sub btnSetOpParams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetOpParams.Click
        MR302.FC53_RestoreEEPROM()

    End Sub

    Private Sub btnFactoryDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactoryDefault.Click
        MR302.FC54_RestoreFactoyValues()
    End Sub

    Private Sub btnGetSysStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSysStatus.Click
        txtGetSysStatus.Text = MR302.R000_SystemStatus
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        MR302.FC51_DeviceReset()
    End Sub

    Private Sub rbMode0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMode0.CheckedChanged
        ' CheckedChanged can fire during form setup, before Load creates MR302. It fires both when
        ' this button becomes checked and when it is cleared, and in both cases this handler
        ' writes mode 0.
        If MR302 Is Nothing Then
            Exit Sub
        End If
        txtSetOpMode.Text = "0"
        MR302.R105_OperatingMode = txtSetOpMode.Text
    End Sub

    Private Sub rbMode2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMode2.CheckedChanged
        ' Like rbMode0, this writes mode 2 both when the button is checked and when it is cleared.
        If MR302 Is Nothing Then
            Exit Sub
        End If
        txtSetOpMode.Text = "2"
        MR302.R105_OperatingMode = txtSetOpMode.Text
    End Sub

    Private Sub btnClearError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearError.Click
        MR302.FC55_ClearStatus()
    End Sub

    Private Sub btnRefreshBaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetBaud.Click
        GetComPortParameters()
    End Sub


    Private Sub btnSetBaudSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBaudSerial.Click
        ' Converts the combo index to the device's byte encoding before writing;
        ' GetComPortParameters does the reverse.
        MR302.R139_ComBaudRate = MR302.ComParsToByte(cbbBaudrate.SelectedIndex)
    End Sub

    Private Sub GetComPortParameters()
        ' Reads the register as an integer, maps it to a combo index, and selects that entry.
        Dim i As Integer = MR302.R139_ComBaudRate
        AssignComboBox(cbbBaudrate, MR302.ComBaudrateFromByte(i))
    End Sub

    ''' <summary>
    ''' Falls back to the first entry when the index is past the end of the list. An index of -1
    ''' passes the check and clears the selection.
    ''' </summary>
    Private Sub AssignComboBox(ByVal cb As ComboBox, ByVal Index As Integer)
        If cb.Items.Count > Index Then
            cb.SelectedIndex = Index
        Else
            cb.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnGetErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetErrors.Click
        MR302.R040_ErrorCounts()
        PopulateStatusView()
    End Sub

    Private Sub btnClearErrCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearErrCount.Click
        ' Clears the counters, then reads them back so the list shows the device's values after
        ' the clear, not the old ones.
        MR302.FC56_ClearErrorCount()
        MR302.R040_ErrorCounts()
        PopulateStatusView()
    End Sub


    Private Sub btnExtPulse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtPulse.Click
        MR302.FC57_ExtPulse()
    End Sub


    Private Sub btnBadReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As String = MR302.R999_BadStuff(0)
    End Sub

    Private Sub BadCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As String = MR302.R999_BadStuff(1)
    End Sub

    Private Sub btnWrongCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As String = MR302.R999_BadStuff(2)

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshList.Click
        ' Refreshes every command's value in the list before rebinding.
        MR302.ReadAll(MR302.ListCommands)
        ' Setting the source to Nothing first forces the grid to drop and regenerate its columns,
        ' which shows the refreshed values. That is why FormatDataGrid runs again afterwards.
        DataGridView1.DataSource = Nothing
        DataGridView1.DataSource = MR302.ListCommands
        FormatDataGrid()
    End Sub


    Private Sub btnsaveParams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsaveParams.Click
        Dim sp As New clsSaveParameters
        ' The helper receives the live command object and acts through it, so it uses whichever
        ' port and device address are current.
        sp.SetMR302 = MR302
        sp.SaveUserParameters()
    End Sub

    Private Sub btnGetParams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetParams.Click
        Dim gp As New clsGetParameters
        gp.SetMR302 = MR302
        gp.GetUserParameters()
    End Sub

    Private Sub btnDiarep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiarep.Click
        ' Stops TaskTimer so it does not tick while the report runs. If the report throws, the
        ' timer is left stopped.
        TaskTimer.Stop()
        Dim d As New clsDiagnosticReport
        d.SetMR302 = MR302
        d.DiagosticReport()
        TaskTimer.Start()
    End Sub

    Private Sub btnPosCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosCount.Click
        txtGetPosCount.Text = MR302.R001_Count
    End Sub

    Private Sub btnSetPositionCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPositionCount.Click
        MR302.R001_Count = txtSetPosCount.Text
    End Sub

    Private Sub btnGetSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSpeed.Click
        txtGetSpeed.Text = MR302.R003_Speed
    End Sub

    Private Sub btnGetFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetVoltFilter.Click
        txtGetVoltFilter.Text = MR302.R203_VoltageFilter
    End Sub

    Private Sub btnSetFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVoltFilter.Click
        MR302.R203_VoltageFilter = txtSetVoltFilter.Text
    End Sub

    Private Sub cbDirection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDirection.SelectedIndexChanged
        ' This also runs when Load or OpenSerialPort sets the index from the device, which writes
        ' the same value back.
        MR302.R20B_Direction = cbDirection.SelectedIndex
    End Sub

    Private Sub btnGetPosCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPosCount.Click
        txtGetPositionCount.Text = MR302.R001_Count

    End Sub

    Private Sub btnSetPosCount_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPosCount.Click
        MR302.R001_Count = txtSetPositionCount.Text
    End Sub

    Private Sub btnGetAnalogSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetAnalogSelect.Click
        txtGetAnalogSelect.Text = MR302.R215_AnalogOutputSelect
    End Sub

    Private Sub btnSetAnalogSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetAnalogSelect.Click
        ' CInt throws on empty or non-numeric text; the handlers that follow with CInt behave the
        ' same way.
        MR302.R215_AnalogOutputSelect = CInt(txtSetAnalogSelect.Text)
    End Sub

    Private Sub btnGetIScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetIScale.Click
        txtGetIScale.Text = MR302.R205_CurrentScale

    End Sub

    Private Sub btnSetIScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetIScale.Click
        MR302.R205_CurrentScale = txtSetIScale.Text

    End Sub

    Private Sub btnGetIMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetIMode.Click
        txtGetIMode.Text = MR302.R204_CurrentMode
    End Sub

    Private Sub btnSetIMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetIMode.Click
        MR302.R204_CurrentMode = txtSetIMode.Text
    End Sub

    Private Sub GetCurrentFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCurrentFilter.Click
        txtgetCurrentFilter.Text = MR302.R207_CurrentFilter

    End Sub

    Private Sub btnSetCurrentFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurrentFilter.Click
        MR302.R207_CurrentFilter = txtSetCurrentFilter.Text

    End Sub

    Private Sub btnGetVoltMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetVoltMode.Click
        txtGetVoltMode.Text = MR302.R200_VoltMode
    End Sub

    Private Sub btnSetVoltMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVoltMode.Click
        MR302.R200_VoltMode = txtSetVoltMode.Text

    End Sub

    Private Sub btnSetVoltScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVoltScale.Click
        MR302.R201_VoltScale = txtSetVoltScale.Text
    End Sub

    Private Sub btnGetVoltScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetVoltScale.Click
        txtGetVoltScale.Text = MR302.R201_VoltScale

    End Sub

    Private Sub btnGetRestMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetRestMode.Click
        txtGetRestMode.Text = MR302.R208_Reset_Mode

    End Sub

    Private Sub btnSetRestMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRestMode.Click
        MR302.R208_Reset_Mode = CInt(txtSetRestMode.Text)
    End Sub

    Private Sub btnGetPresetValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPresetValue.Click
        txtGetPresetValue.Text = MR302.R209_PresetValue
    End Sub

    Private Sub btnSetPresetValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPresetValue.Click
        MR302.R209_PresetValue = txtSetPresetValue.Text
    End Sub

    Private Sub btnGetDirection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDirectionBit.Click
        txtGetDirectionBit.Text = MR302.R20B_Direction
    End Sub

    Private Sub btnSetDirection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDirectionBit.Click
        MR302.R20B_Direction = CInt(txtSetDirectionBit.Text)
    End Sub

    Private Sub btnGetQuadVolt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetQuadVolt.Click
        txtGetQuadVolt.Text = MR302.R214_Quad_Voltage
    End Sub

    Private Sub btnGetQuadMult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetQuadMult.Click
        txtGetQuadMult.Text = MR302.R211_Quadrature_Multiplier
    End Sub

    Private Sub btnSetQuadMult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetQuadMult.Click
        MR302.R211_Quadrature_Multiplier = CInt(txtSetQuadMult.Text)
    End Sub

    Private Sub btnSetQuadVolt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetQuadVolt.Click
        MR302.R214_Quad_Voltage = CInt(txtSetQuadVolt.Text)

    End Sub

    Private Sub btnGetSpeedFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSpeedFilter.Click
        txtGetSpeedFilter.Text = MR302.R216_SpeedFilter.ToString
    End Sub

    Private Sub btnSetSpeedFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSpeedFilter.Click
        MR302.R216_SpeedFilter = CInt(txtSetSpeedFilter.Text)

    End Sub

    ''' <summary>
    ''' Every keystroke re-targets the device address, so partial input such as "1" on the way to
    ''' "12" is applied immediately. Values over 255 are not taken.
    ''' </summary>
    Private Sub txtDeviceAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeviceAddr.TextChanged
        ' Val reads only the leading number, so "12abc" gives 12 and text with no number gives 0.
        ' A negative value passes this check, and CByte then throws.
        If MR302 Is Nothing OrElse Val(txtDeviceAddr.Text) > 255 Then
            Exit Sub
        End If
        MR302.DeviceAddress = CByte(Val(txtDeviceAddr.Text))
    End Sub

    ''' <summary>
    ''' Three buttons share this handler, so each of them refreshes the same ADC text box.
    ''' </summary>
    Private Sub btnGetADCReadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetADCReadings.Click, btnGetMinMaxReadings.Click, btnGetADCReadngs.Click
        getADCReadings()
    End Sub

    Private Sub btnGetDACReadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        getDACReadings()
    End Sub

    ''' <summary>
    ''' Builds eight lines: a heading, then channels 0 to 6, each right-aligned in 10 characters.
    ''' </summary>
    Private Sub getADCReadings()

        Dim i As Integer
        Dim Values(7) As String
        Values(0) = " ADC Counts"

        For i = 0 To 6
            Values(i + 1) = MR302.R300_ADCRead(i).ToString.PadLeft(10, CChar(" "))
        Next
        txtADCReadings.Lines = Values

    End Sub

    Private Sub btnGetVolts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetVolts.Click
        ReadSupplyVoltages()
    End Sub

    ''' <summary>
    ''' Three heading lines followed by five readings (indices 0 to 4), each with a "V" suffix and
    ''' right-aligned in 10 characters.
    ''' </summary>
    Private Sub ReadSupplyVoltages()
        Dim i As Integer
        Dim Values(7) As String
        Values(0) = " "
        Values(1) = "  Voltages"
        Values(2) = "  --------"

        For i = 0 To 4
            Values(i + 3) = (MR302.GetVolts(i) & "V").PadLeft(10, CChar(" "))
        Next
        txtSupplyVoltages.Lines = Values
    End Sub

    Private Sub btnMinMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinMax.Click
        ReadMinMaxValues()
    End Sub

    Private Sub ReadMinMaxValues()
        Dim Values(4) As String
        Values(0) = "  Optic Levels"
        Values(1) = "  Min      Max"
        Values(2) = "  ------------"
        ' Min is padded to 5 and Max to 9 characters, so the two values line up under the "Min
        ' Max" heading. The same layout is used for channel B on the next line.
        Values(3) = MR302.GetMinMaxCHA(0).PadLeft(5, CChar(" ")) & MR302.GetMinMaxCHA(1).PadLeft(9, CChar(" "))
        Values(4) = MR302.GetMinMaxCHB(0).PadLeft(5, CChar(" ")) & MR302.GetMinMaxCHB(1).PadLeft(9, CChar(" "))
        txtMinMax.Lines = Values
    End Sub

    Private Sub btnGetDACReadings_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDACReadings.Click
        GetDACReads()
    End Sub


    Private Sub GetDACReads()
        Dim i As Integer

        Dim Values(7) As String
        Dim lValues(3) As Integer
        Values(0) = " "
        Values(1) = " DAC [counts]"
        Values(2) = " ------------"

        For i = 0 To 3
            lValues(i) = CInt(MR302.R330_DACRead(CStr(i)))
            Values(i + 3) = lValues(i).ToString.PadLeft(13, CChar(" "))
        Next
        ' A count of 5119 gives (5119 + 1) / 10240 * 20 = 10.000 mA.
        Dim current As Double = (lValues(2) + 1) / 10240 * 20
        Values(6) = (current.ToString("0.000") & "mA").PadLeft(13, CChar(" "))
        Dim volts As Double
        Dim vOffset As Integer = CInt(MR302.R132_VoltOutOffset)
        Dim gain As Double

        ' The positive branch runs only when channel 0 is zero, and the negative branch only when
        ' channel 1 is zero. If both are zero, both branches add to volts; if neither is, volts
        ' stays 0. For example, channel 1 = 3920, offset 0 and R133 = 176 give a gain of 1 and
        ' 5.1043 * 2.048 = 10.454 V.
        If lValues(0) = 0 Then
            gain = (CDbl(MR302.R133_VoltGainPositive) + 3920) / 4096
            volts = (lValues(1) + vOffset) / 3920 * 5.1043 * 2.048 * gain
        End If
        If lValues(1) = 0 Then
            gain = (CDbl(MR302.R134_VoltGainNegative) + 3920) / 4096
            ' Adds to rather than replaces volts, so when both channels read zero, the offset
            ' terms of the two branches are summed.
            volts = volts + (lValues(0) - vOffset) / 3920 * -5.1043 * 2.048 * gain
        End If

        Values(7) = (volts.ToString("0.000") & "V").PadLeft(13, CChar(" "))
        txtDACReadings.Clear()
        txtDACReadings.Lines = Values

    End Sub

    ''' <summary>
    ''' Loops eight times but fills only channels 0 to 3. Every pass, including passes 4 to 7,
    ''' repaints the form and sleeps 5 ms, so each box shows as soon as it is read and the UI thread
    ''' is held for at least 40 ms.
    ''' </summary>
    Private Sub getDACReadings()
        For c = 0 To 7

            Select Case c

                Case 0
                    txtDACChan0.Text = MR302.R330_DACRead(CStr(0))
                Case 1
                    txtDACChan1.Text = MR302.R330_DACRead(CStr(1))
                Case 2
                    txtDACChan2.Text = MR302.R330_DACRead(CStr(2))
                Case 3
                    txtDACChan3.Text = MR302.R330_DACRead(CStr(3))
                Case Else

            End Select

            Me.Refresh()
            Threading.Thread.Sleep(5)

        Next

    End Sub

    Private Sub btngetOpMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngetOpMode.Click
        txtGetOpMode.Text = MR302.R105_OperatingMode
    End Sub

    Private Sub btnSetOpMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetOpMode.Click
        MR302.R105_OperatingMode = txtSetOpMode.Text

    End Sub

    Private Sub btnStatReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stops polling, then blocks the UI thread for one full timer interval (615 ms at 9600
        ' baud) before writing mode 0, and restarts the timer afterwards.
        TaskTimer.Stop()
        System.Threading.Thread.Sleep(TaskTimer.Interval)
        MR302.R105_OperatingMode = "0"
        txtSetOpMode.Text = "0"
        TaskTimer.Start()

    End Sub


    Private Sub LabelCHA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDACNEG.Click
        ' Clicking a DAC label writes its channel's text box to the matching DAC channel: NEG to
        ' 0, POS to 1, DAC2 to 2 and DAC3 to 3.
        MR302.R330_DACWrite(0) = txtDACChan0.Text
    End Sub

    Private Sub LabelCHB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDACPOS.Click
        MR302.R330_DACWrite(1) = txtDACChan1.Text
    End Sub

    Private Sub LabelREF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDAC2.Click
        MR302.R330_DACWrite(2) = txtDACChan2.Text
    End Sub

    Private Sub Label5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDAC3.Click
        MR302.R330_DACWrite(3) = txtDACChan3.Text
    End Sub


    Private Sub btnGetTrimA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPwr1A.Click
        txtGetTrimA.Text = MR302.R144_PWR1A

    End Sub

    Private Sub btnSetTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPwr1A.Click
        MR302.R144_PWR1A = txtSetTrimA.Text

    End Sub

    Private Sub btnGetTrimB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTrimB.Click
        ' The Trim B boxes map to R145_PWR2A, and the Power A boxes below map to R146_PWR1B,
        ' whatever the control names suggest.
        txtGetTrimB.Text = MR302.R145_PWR2A
    End Sub

    Private Sub btnSetTrimB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTrimB.Click
        MR302.R145_PWR2A = txtSetTrimB.Text
    End Sub

    Private Sub btnGetPowerA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPowerA.Click
        txtGetPowerA.Text = MR302.R146_PWR1B

    End Sub

    Private Sub btnSetPowerA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPowerA.Click
        MR302.R146_PWR1B = txtSetPowerA.Text
    End Sub

End Class

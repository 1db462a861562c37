' Connects the form's calibration controls to MR302 properties and runs a timed sampling loop.
' Each Get button copies an MR302 property into its txtGet box, and each Set button assigns its
' txtSet box's text to the same property, with no checks in this form. The cbContnous checkbox
' starts and stops TaskTimer. Each tick calls the MR302 status request, shows the speed on the
' gauge, and then either shows PosRaw at address 235 or moves DeviceAddress through 230 to 232 and
' shows that address's count.
Imports System.Drawing.Drawing2D

Imports System.IO.Ports
Imports System.Threading


Partial Public Class frmMiniCoder
  Inherits System.Windows.Forms.Form

  Private Delegate Sub TaskDelegate()
  Public Delegate Sub UIDelegate()
  Private Delegate Sub UpdateUIStringDelegate(ByRef Text As String, ByVal ErrNum As Integer)


#Region " Others"
  ''' <summary>
  ''' Every Get/Set pair in this region works the same way. The Set handler hands the raw textbox
  ''' text to the property, so any conversion happens in MR302, not here.
  ''' </summary>
  Private Sub btnGetPower2B_Click(sender As System.Object, e As System.EventArgs) Handles btnGetPowerB.Click
    txtGetPowerB.Text = MR302.R147_PWR2B
  End Sub
  Private Sub btnSetPower2B_Click(sender As System.Object, e As System.EventArgs) Handles btnSetPowerB.Click
    MR302.R147_PWR2B = txtSetPowerB.Text
  End Sub
  Private Sub btnGetGainA_Click(sender As System.Object, e As System.EventArgs) Handles btnGetGainA.Click
    txtGetGainA.Text = MR302.R140_GainA
  End Sub
  Private Sub btnGetGainB_Click(sender As System.Object, e As System.EventArgs) Handles btnGetGainB.Click
    txtGetGainB.Text = MR302.R142_GainB
  End Sub
  Private Sub btnGetOfsA_Click(sender As System.Object, e As System.EventArgs) Handles btnGetOfsA.Click
    txtGetOfsA.Text = MR302.R141_OfsA
  End Sub
  Private Sub btnGetOfsB_Click(sender As System.Object, e As System.EventArgs) Handles btnGetOfsB.Click
    txtGetOfsB.Text = MR302.R143_OfsB
  End Sub

  Private Sub btnSetGainA_Click(sender As System.Object, e As System.EventArgs) Handles btnSetGainA.Click
    MR302.R140_GainA = txtSetGainA.Text
  End Sub
  Private Sub btnSetGainB_Click(sender As System.Object, e As System.EventArgs) Handles btnSetGainB.Click
    MR302.R142_GainB = txtSetGainB.Text
  End Sub
  Private Sub btnSetOfsA_Click(sender As System.Object, e As System.EventArgs) Handles btnSetOfsA.Click
    MR302.R141_OfsA = txtSetOfsA.Text
  End Sub
  Private Sub btnSetOfsB_Click(sender As System.Object, e As System.EventArgs) Handles btnSetOfsB.Click
    MR302.R143_OfsB = txtSetOfsB.Text
  End Sub


  Private Sub btnGetVCSEL_Click(sender As System.Object, e As System.EventArgs) Handles btnGetVCSEL.Click
    txtGetVCSEL.Text = MR302.R138_VCSEL_Select
  End Sub
  Private Sub btnSetVCSEL_Click(sender As System.Object, e As System.EventArgs) Handles btnSetVCSEL.Click
    MR302.R138_VCSEL_Select = txtSetVCSEL.Text
  End Sub
  Private Sub btnGetVoltOffset_Click(sender As System.Object, e As System.EventArgs) Handles btnGetVoltOffset.Click
    txtGetVoltOffset.Text = MR302.R132_VoltOutOffset
  End Sub
  Private Sub btnSetVoltOffset_Click(sender As System.Object, e As System.EventArgs) Handles btnSetVoltOffset.Click
    MR302.R132_VoltOutOffset = txtSetVoltOffset.Text
  End Sub
  Private Sub btnGetVoltGainPos_Click(sender As System.Object, e As System.EventArgs) Handles btnGetVoltGainPos.Click
    txtGetVoltGainPos.Text = MR302.R133_VoltGainPositive
  End Sub
  Private Sub btnSetVoltGainPos_Click(sender As System.Object, e As System.EventArgs) Handles btnSetVoltGainPos.Click
    MR302.R133_VoltGainPositive = txtSetVoltGainPos.Text
  End Sub
  Private Sub btnGetVoltGainNeg_Click(sender As System.Object, e As System.EventArgs) Handles btnGetVoltGainNeg.Click
    txtGetVoltGainNeg.Text = MR302.R134_VoltGainNegative
  End Sub
  Private Sub btnSetVoltGainNeg_Click(sender As System.Object, e As System.EventArgs) Handles btnSetVoltGainNeg.Click
    MR302.R134_VoltGainNegative = txtSetVoltGainNeg.Text
  End Sub
  Private Sub btnGetCurrentGain_Click(sender As System.Object, e As System.EventArgs) Handles btnGetCurrentGain.Click
    txtGetCurrentGain.Text = MR302.R135_CurrentGain
  End Sub
  Private Sub btnSetCurrentGain_Click(sender As System.Object, e As System.EventArgs) Handles btnSetCurrentGain.Click
    MR302.R135_CurrentGain = txtSetCurrentGain.Text
  End Sub

  ''' <summary>
  ''' Checking the box is the only thing here that starts the sampling ticks, and unchecking it is
  ''' the only thing that stops them.
  ''' </summary>
  Private Sub cbContnous_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbContnous.CheckedChanged
    If cbContnous.Checked = True Then
      TaskTimer.Start()
    Else
      TaskTimer.Stop()
      ' When sampling stops, the pointer is set to NaN rather than keeping the last speed it was
      ' given.
      GaugeControl1.CircularScales(0).Pointers(0).Value = Double.NaN
    End If
  End Sub

  Private Sub TaskTimer_Tick(sender As System.Object, e As System.EventArgs) Handles TaskTimer.Tick
    MR302.R000_Stat_Pos_Speed_Async()
    ' The sign of SpeedRaw is dropped before scaling, so both directions give the same reading.
    ' For example, -25000 gives 2.5.
    Dim TempSpeed As Double = Math.Abs(MR302.SpeedRaw) / 10000.0
    GaugeControl1.CircularScales(0).Pointers(0).Value = TempSpeed
    ' At address 235 the address stays fixed and PosRaw is shown on every tick.
    If MR302.DeviceAddress = 235 Then
      txtPositionCount.Text = MR302.PosRaw
    Else
      ' Any other address moves up by one per tick. An address below 230 matches no case until it
      ' climbs to 230, so no count textbox is updated on those ticks.
      MR302.DeviceAddress += 1
      ' Anything past 232 wraps to 230, so the order is 230, 231, 232, 230. From 233 or 234 the
      ' next tick jumps straight to 230.
      If MR302.DeviceAddress > 232 Then MR302.DeviceAddress = 230

      ' R001_Count is read after the address has changed, while the status call earlier in this
      ' tick used the previous address.
      Select Case MR302.DeviceAddress
        Case 230
          txtPositionCount.Text = MR302.R001_Count
        Case 231
          txtPosCount2.Text = MR302.R001_Count
        Case 232
          txtPosCount3.Text = MR302.R001_Count
      End Select
    End If
  End Sub

#End Region

End Class

Partial Class frmMiniCoder
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnGetADCReadngs As System.Windows.Forms.Button
    Friend WithEvents txtMinMax As System.Windows.Forms.TextBox
    Friend WithEvents btnMinMax As System.Windows.Forms.Button
    Friend WithEvents txtDACReadings As System.Windows.Forms.TextBox
    Friend WithEvents btnGetDACReadings As System.Windows.Forms.Button
    Friend WithEvents lblWriteDAC As System.Windows.Forms.Label
    Friend WithEvents lblQuadVoltage As System.Windows.Forms.Label
    Friend WithEvents lblSetOutput As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSetQuadMult As System.Windows.Forms.TextBox
    Friend WithEvents txtGetQuadMult As System.Windows.Forms.TextBox
    Friend WithEvents btnGetQuadMult As System.Windows.Forms.Button
    Friend WithEvents btnSetQuadMult As System.Windows.Forms.Button
    Friend WithEvents txtSetResolution As System.Windows.Forms.TextBox
    Friend WithEvents txtGetResolution As System.Windows.Forms.TextBox
    Friend WithEvents btnSetResolution As System.Windows.Forms.Button
    Friend WithEvents btnGetResolution As System.Windows.Forms.Button
    Friend WithEvents txtSetSpeedFilter As System.Windows.Forms.TextBox
    Friend WithEvents txtGetSpeedFilter As System.Windows.Forms.TextBox
    Friend WithEvents btnGetSpeedFilter As System.Windows.Forms.Button
    Friend WithEvents btnSetSpeedFilter As System.Windows.Forms.Button
    Friend WithEvents txtSetRestMode As System.Windows.Forms.TextBox
    Friend WithEvents txtGetRestMode As System.Windows.Forms.TextBox
    Friend WithEvents btnGetRestMode As System.Windows.Forms.Button
    Friend WithEvents btnSetRestMode As System.Windows.Forms.Button
    Friend WithEvents cbContnous As System.Windows.Forms.CheckBox
    Friend WithEvents GaugeControl1 As DevComponents.Instrumentation.GaugeControl
    Friend WithEvents cbCont As System.Windows.Forms.CheckBox
    Friend WithEvents txtPositionCount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPosCount3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosCount2 As System.Windows.Forms.TextBox
    Friend WithEvents btnExtPulse As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSpeedFilter As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lblDirectionBit As System.Windows.Forms.Label
    Friend WithEvents txtSetDirectionBit As System.Windows.Forms.TextBox
    Friend WithEvents txtGetDirectionBit As System.Windows.Forms.TextBox
    Friend WithEvents btnGetDirectionBit As System.Windows.Forms.Button
    Friend WithEvents btnSetDirectionBit As System.Windows.Forms.Button
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents btnGetPowup As System.Windows.Forms.Button

End Class

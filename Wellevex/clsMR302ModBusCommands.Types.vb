' Declares the MR302 head's register and coil numbers, the operating modes written to its mode
' register, the bits of register &H334, and an overlay structure that splits and joins 32-bit
' values. The main part of this partial class passes MoBs members as addresses to its request
' helpers and reuses their names as command text.
Imports System.Runtime.InteropServices

Partial Public Class clsMR302ModBusCommands

    ''' <summary>
    ''' Members starting with R are holding-register addresses written in hex after the R, so R040
    ''' is &amp;H40, i.e. 64. BuildList takes each row's name from ToString on these members, so
    ''' renaming a member changes the displayed command name.
    ''' </summary>
    Public Enum MoBs                             ' Register and Commands for MR302 Sensing Head
        R000_Status = 0
        R001_Count = 1
        R003_Speed = 3
        R040_Errors = 64
        ''' <summary>
        ''' The FC values sit above the register range at &amp;H1000 and up; the coil methods send
        ''' only the low number, 1 to 7.
        ''' </summary>
        FC51_DeviceReset = &H1001
        FC52_SaveEEPROM = &H1002
        FC53_RestoreFromEEPROM = &H1003
        FC54_RestoreFactory = &H1004
        FC55_ClearStatus = &H1005
        FC56_ClearErrCount = &H1006
        FC57_ExtPulse = &H1007
        FC59_UnknownFunction = &H1009
        R104_DevAddr = &H104
        R105_OperatingMode = &H105
        R110_Resolution = &H110              ' NOT sure yet.. must be cal type
        R130_MinimumA = &H130                ' Live scope values...
        R131_MaximumA = &H131
        R132_VoltOffset = &H132
        R133_VoltGainPos = &H133
        R134_VoltGainNeg = &H134
        R135_CurrentGain = &H135
        R136_MinimumB = &H136
        R137_MaximumB = &H137
        R138_VCSEL_Select = &H138
        R139_ComSetup = &H139
        R13D_SerialMode = &H13D
        R13E_SSIMode = &H13E
        R140_GainA = &H140
        R141_OfsA = &H141
        R142_GainB = &H142
        R143_OfsB = &H143
        R144_PWR1A = &H144
        R145_PWR2A = &H145
        R146_PWR1B = &H146
        R147_PWR2B = &H147
        R148_3p3V = &H148
        R149_5V = &H149
        R14A_12V = &H14A
        R14B_24V = &H14B
        R14C_M12V = &H14C
        R200_VoltageMode = &H200
        R201_VoltageScale = &H201
        R203_VoltageFilter = &H203
        R204_CurrentMode = &H204
        R205_CurrentScale = &H205
        R207_CurrentFilter = &H207
        R208_ResetMode = &H208
        R209_PresetValue = &H209
        R20B_TurnDirection = &H20B
        R211_Quad_Multiplier = &H211
        R212_Reset_Count = &H212
        R214_Quad_Voltage = &H214
        R215_AnalogOutSel = &H215
        R216_SpeedFilter = &H216
        R230_SetPoint1ON = &H230
        R232_SetPoint1OFF = &H232
        R234_SetPoint2ON = &H234
        R236_SetPoint2OFF = &H236
        R237_SetPulseWidth = &H237
        R238_SetTalker = &H238
        R300_ADC_MinA = &H300
        R301_ADC_MaxA = &H301
        R302_ADC_MinB = &H302
        R303_ADC_MaxB = &H303
        R330_DAC1CHAN1 = &H330
        R331_DAC1CHAN2 = &H331
        R332_DAC1CHAN3 = &H332
        R333_DAC1CHAN4 = &H333
        R334_BitField = &H334
        R339_OpticalPulse = &H339
        R999_BadReg = &H999
        R400_DeviceName = &H400
        R404_Version = &H404
        R408_SerialNumber = &H408
        R800_SendCalData = &H800
        R823_GetPixel1 = &H823
        R8A0_GetPixel2 = &H8A0
    End Enum

    Enum OpMode
        NORMAL = 0
        CAL = 1
        ENG = 2
        RAW = 3
    End Enum

    ''' <summary>
    ''' Single-bit values, so flags combine with Or and are tested with And.
    ''' </summary>
    Private Enum Reg334Mask
        Preset = 1
        Direction = 2
        Duplex = 4
        SSIMode = 8
        PowerDown = 16
    End Enum

    ' Use this structure to break up two bytes into registers of different types
    <StructLayout(LayoutKind.Explicit, pack:=1)> _
    Public Structure strucPacket
        ''' <summary>
        ''' R1 covers bytes 0-1 and R0 bytes 2-3 of Count. On a little-endian machine Count = R0 *
        ''' 65536 + R1 read unsigned. Examples: R0 = 1 and R1 = 2 give 65538; R0 = 0 and R1 = -1
        ''' give 65535; both -1 give -1.
        ''' </summary>
        <FieldOffset(0)> Public R1 As Int16
        <FieldOffset(2)> Public R0 As Int16
        <FieldOffset(0)> Public Count As Integer
        <FieldOffset(0)> Public CH0 As Int16
        <FieldOffset(2)> Public CH1 As Int16
        <FieldOffset(4)> Public CH2 As Int16
        <FieldOffset(6)> Public CH3 As Int16
        <FieldOffset(0)> Public CHH0 As Char
        <FieldOffset(1)> Public CHH1 As Char
        <FieldOffset(2)> Public CHH2 As Char
        <FieldOffset(3)> Public CHH3 As Char
    End Structure

End Class

' Part of a Windows Forms form class that adds fields for a port name string, a task time span,
' and a log file's name with a stream writer and a stream reader.
Imports System.ComponentModel
Imports System.IO.Ports.SerialPort
Imports System.Text
Imports DevComponents.Instrumentation
Imports DevComponents.Instrumentation.Gauge
Partial Public Class frmMiniCoder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim comport As String
    Dim TaskTime As System.TimeSpan
    Dim LogFileName As String
    Dim LogFileWriter As IO.StreamWriter
    Dim LogFileReader As IO.StreamReader

End Class

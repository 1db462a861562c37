''' <summary>
''' Empty form shown as a wait notice while registers are read.
''' </summary>
Public Class frmReadingWait

End Class

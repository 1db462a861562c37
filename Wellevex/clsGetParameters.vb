' Loads user parameters from a file in the format clsSaveParameters writes and sends them to the
' device. It reads all registers first, then lets the user pick a .par file and skips every line
' up to one starting with "<begin>". Each later line with exactly three comma-separated fields is
' looked up in ListCommands, and the matching command gets the new value and is sent with
' WriteCmd. SetMR302 must be called first.
Imports System.IO
Imports System.Windows.Forms

Public Class clsGetParameters
    Dim MR302 As clsMR302ModBusCommands
    Public WriteOnly Property SetMR302() As clsMR302ModBusCommands
        Set(ByVal value As clsMR302ModBusCommands)
            MR302 = value
        End Set
    End Property

    Public Sub GetUserParameters()
        Dim szFileName As String = "MR302.PAR"
        Dim FileDialog1 As New OpenFileDialog
        Dim Cmd As clsMR302ModBusCommands.clsCommands
        Dim Index As Integer
        Dim DialogResult As DialogResult

        Dim ReadingDialog As New frmReadingWait
        ReadingDialog.Show()
        MR302.ReadAll(MR302.ListCommands)
        ReadingDialog.Close()

        szFileName = FileDialog1.FileName
        FileDialog1.Filter = "MR302 Parameter (*.par)|*.par"
        FileDialog1.Multiselect = False
        FileDialog1.ReadOnlyChecked = False

        DialogResult = FileDialog1.ShowDialog

        If DialogResult = 1 And FileDialog1.CheckPathExists Then    ' True if a file was selected
            szFileName = FileDialog1.FileName
            If DialogResult = 1 Then
                Try
                    Dim fs As New System.IO.FileStream(szFileName, FileMode.Open)
                    Using sr As New System.IO.StreamReader(fs)
                    Dim ValueString As String
                    Dim Command() As String = New String(2) {}

                    Do
                        ValueString = sr.ReadLine
                        ' Compares only the first seven characters, ignoring case, so the saved
                        ' "<begin> " with its trailing space matches.
                        Index = String.Compare(ValueString, 0, "<begin>", 0, 7, StringComparison.OrdinalIgnoreCase)
                    Loop Until ValueString Is Nothing OrElse Index = 0
                    ' Reaching the end of the file without a marker means nothing has been written
                    ' to the device.
                    If ValueString Is Nothing Then
                        MessageBox.Show("No Parameters loaded ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        sr.Close()
                        Exit Sub
                    End If
                    Do
                        ValueString = sr.ReadLine

                        If Not (ValueString Is Nothing) Then
                            Command = ValueString.Split(",")
                            ' Lines with any other field count are skipped, including "<end> " and
                            ' any line whose name contains a comma.
                            If Command.Length = 3 Then

                                ' The first field is converted implicitly to an integer; a
                                ' non-numeric one throws and lands in the Catch below.
                                Index = Command(0)
                                ' Find the command
                                Cmd = clsMR302ModBusCommands.clsCommands.FindItem(Index, MR302.ListCommands)

                                ' Check that it was found
                                If Not Cmd Is Nothing Then
                                    ' Check that the value can be convert to an integer
                                    If Int32.TryParse(Command(1), Index) Then
                                        ' Only values that parse as integers are written, and
                                        ' Int32 parsing accepts the leading spaces the saver pads
                                        ' with, e.g. "    42". Registers not in ListCommands are
                                        ' ignored.
                                        Cmd.Value = Int32.Parse(Command(1))
                                        MR302.WriteCmd(Cmd)
                                    End If
                                End If
                            End If
                        End If
                    Loop Until ValueString Is Nothing

                    sr.Close()
                    End Using
                Catch
                    ' Any failure inside the Try, not only a missing file, shows this message;
                    ' values already sent stay on the device.
                    MessageBox.Show("No File by Name " & szFileName & " found!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        Else
            MessageBox.Show("No Parameters loaded ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class

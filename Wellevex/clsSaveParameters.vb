' Saves the device's user-editable settings to a .par file that clsGetParameters can load back. It
' reads all registers through the MR302 object set by SetMR302 and names the file after the serial
' number. After the save dialog, it writes a header followed by a "<begin>"/"<end>" block of
' register rows.
Imports System.IO
Imports System.Windows.Forms

Public Class clsSaveParameters
    Dim MR302 As clsMR302ModBusCommands
    Dim FileDialogSave As New SaveFileDialog

    Public WriteOnly Property SetMR302() As clsMR302ModBusCommands
        Set(ByVal value As clsMR302ModBusCommands)
            MR302 = value
        End Set
    End Property

    Public Sub SaveUserParameters()
        Dim szFileName, szFileSuffix, szSerialNumber, szFirmwareVersion, directoryname As String
        Dim Cmd As clsMR302ModBusCommands.clsCommands
        Dim DialogResult As DialogResult

        Dim ReadingDialog As New frmReadingWait
        ReadingDialog.Show()
        MR302.ReadAll(MR302.ListCommands)
        ReadingDialog.Close()

        Cmd = clsMR302ModBusCommands.clsCommands.FindItem(clsMR302ModBusCommands.MoBs.R408_SerialNumber, MR302.ListCommands)
        If Cmd Is Nothing Then
            szSerialNumber = "SSSSS"
        Else
            szSerialNumber = Cmd.Value
        End If

        Cmd = clsMR302ModBusCommands.clsCommands.FindItem(clsMR302ModBusCommands.MoBs.R404_Version, MR302.ListCommands)
        If Cmd Is Nothing Then
            szFirmwareVersion = "VVVVV"
        Else
            szFirmwareVersion = Cmd.Value
        End If

        ' E.g. serial "12345" suggests "MR302-12345.PAR", and a missing serial suggests
        ' "MR302-SSSSS.PAR".
        szFileName = "MR302-" & szSerialNumber.ToString & ".PAR"
        FileDialogSave.FileName = szFileName
        FileDialogSave.Filter = "MR302 Parameter (*.par)|*.par"

        DialogResult = FileDialogSave.ShowDialog

        If DialogResult = 1 Then    ' True for Data Dialog
            szFileName = FileDialogSave.FileName
            szFileSuffix = System.IO.Path.GetExtension(szFileName)
            ' The extension is added only when none was typed; Cancel skips all of this.
            If szFileSuffix = String.Empty Then
                szFileName = szFileName & ".PAR"
            End If
            directoryname = System.IO.Path.GetDirectoryName(FileDialogSave.FileName)

            Try
                Dim fs As New System.IO.FileStream(szFileName, FileMode.Create)
                Using sw As New System.IO.StreamWriter(fs)

                sw.WriteLine("MR302 Parameter Settings")
                sw.WriteLine("SAMPLE INSTRUMENTS LTD, Springfield, 555 0100")
                sw.WriteLine("Date: " & Now.ToShortDateString & "  Time: " & Now.ToShortTimeString)
                sw.WriteLine("Serial Number: " & szSerialNumber)
                sw.WriteLine("Firmware Version: " & szFirmwareVersion)
                sw.WriteLine(" ")

                sw.WriteLine("<begin> ")
                For Each Cmd In MR302.ListCommands
                    ' Only commands flagged User with ReadWrite access are written, so this file
                    ' never carries read-only registers back to the loader.
                    If Cmd.User And Cmd.Access = clsMR302ModBusCommands.clsCommands.Mode.ReadWrite Then
                        ' Each row is "register,value,  name" with the value right-aligned to 6
                        ' characters, e.g. "    42". The loader needs exactly these three
                        ' comma-separated fields.
                        sw.WriteLine(Cmd.Register & "," & Cmd.Value.PadLeft(6, " ") & ",  " & Cmd.Cmd)
                    End If
                Next
                sw.WriteLine("<end> ")

                sw.Close()
                End Using
            Catch ex As Exception
                ' Any exception while creating or writing the file ends up here, and a partly
                ' written file may remain.
                MessageBox.Show("File by Name " & szFileName & " was not saved", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub
End Class

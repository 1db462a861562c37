' Produces a plain-text diagnostic report for an MR302 unit. It first reads every command register
' through the MR302 object, which SetMR302 must have supplied beforehand. It then takes the serial
' number and firmware version from that list to name the file and write its header. After the user
' picks a path, it refreshes the error counts and writes a parameter table from ListCommands and a
' status table from StatusList.
Imports System.IO
Imports System.Windows.Forms
Imports System.Threading.Thread

Public Class clsDiagnosticReport
    Dim MR302 As clsMR302ModBusCommands
    Dim FileDialogSave As New SaveFileDialog

    Public WriteOnly Property SetMR302() As clsMR302ModBusCommands
        Set(ByVal value As clsMR302ModBusCommands)
            MR302 = value
        End Set
    End Property

    Public Sub DiagosticReport()
        Dim szFileName, szFileSuffix, szSerialNumber, szFirmwareVersion, directoryname As String
        Dim Cmd As clsMR302ModBusCommands.clsCommands
        Dim Status As clsMR302ModBusCommands.clsStatus
        Dim DialogResult As DialogResult

        Dim ReadingDialog As New frmReadingWait
        ReadingDialog.Show()
        ' Pauses 200 ms with the wait form shown, before the blocking read of all registers.
        Sleep(200)
        MR302.ReadAll(MR302.ListCommands)
        ReadingDialog.Close()

        ' Create the report file 
        Cmd = clsMR302ModBusCommands.clsCommands.FindItem(clsMR302ModBusCommands.MoBs.R408_SerialNumber, MR302.ListCommands)
        ' A register that is not found gets a placeholder, so the file name and header can still
        ' be built.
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

        szFileName = "MR302-" & szSerialNumber.ToString & "_REPORT.TXT"
        FileDialogSave.FileName = szFileName
        FileDialogSave.Filter = "MR302 Diagnostic Report (*.TXT)|*.txt"

        DialogResult = FileDialogSave.ShowDialog

        ' 1 is DialogResult.OK; Cancel or closing the dialog writes nothing.
        If DialogResult = 1 Then    ' True for Data Dialog
            ' Read Error Counts
            MR302.R040_ErrorCounts()
            Sleep(50)

            szFileName = FileDialogSave.FileName
            szFileSuffix = System.IO.Path.GetExtension(szFileName)
            If szFileSuffix = String.Empty Then
                szFileName = szFileName & ".PAR"
            End If
            directoryname = System.IO.Path.GetDirectoryName(FileDialogSave.FileName)

            Try
                ' FileMode.Create replaces an existing file of the same name.
                Dim fs As New System.IO.FileStream(szFileName, FileMode.Create)
                Dim sw As New System.IO.StreamWriter(fs)

                sw.WriteLine("MR302 Diagnostic Report")
                sw.WriteLine("SAMPLE INSTRUMENTS LTD, Springfield, 555 0100")
                sw.WriteLine("Date: " & Now.ToShortDateString & "  Time: " & Now.ToShortTimeString)
                sw.WriteLine("Serial Number: " & szSerialNumber)
                sw.WriteLine("Firmware Version: " & szFirmwareVersion)
                sw.WriteLine("------------------------------------------------------------------ ")
                sw.WriteLine("")
                sw.WriteLine("   Parameter List")
                sw.WriteLine("   --------------")


                For Each Cmd In MR302.ListCommands
                    ' Leaves out the write-only FC5x command rows. A name shorter than three
                    ' characters throws, and the Catch below reports the file as not saved.
                    If Cmd.Cmd.Substring(0, 3) <> "FC5" Then
                        ' Builds a fixed-width row: the register right-aligned in 8 characters,
                        ' the name dot-filled to 24 and the value dot-filled to 10, e.g. value
                        ' "12" becomes "........12". Longer fields are not cut, so the columns
                        ' shift on those rows.
                        sw.WriteLine(Cmd.Register.PadLeft(8, " ") & "  " & Cmd.Cmd.PadRight(24, ".") & Cmd.Value.PadLeft(10, "."))
                    End If
                Next
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine("     Status List")
                sw.WriteLine("     -----------")
                ' The error counts were refreshed by R040_ErrorCounts just before the file was
                ' opened.
                For Each Status In MR302.StatusList
                    sw.WriteLine(Status.Number.ToString.PadLeft(8, " ") & "  " & Status.Description.PadRight(24, ".") & Status.ErrorCount.ToString.PadLeft(7, "."))
                Next
                sw.WriteLine("")
                sw.WriteLine("---End Report".PadRight(30, "-"))
                sw.Close()
            Catch ex As Exception
                MessageBox.Show("File by Name " & szFileName & " was not saved", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub
End Class

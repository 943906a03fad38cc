''' <summary>
''' Loads a program text file picked in the terminal form's file dialog and writes it to the
''' terminal's serial port after a "new" command, then clicks the terminal's button twice, the
''' second time with a "&gt; list" line appended. All state lives on frmTerminal: the file dialog,
''' the fileReaderTxt buffer, SerialPort1, Button1 and RichTextBox1. OK sets the terminal's
''' comNotOpened flag; Cancel closes this dialog and then the terminal form.
''' </summary>
Public Class Dialog2
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.OK
        frmTerminal.comNotOpened = True
        Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
        frmTerminal.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
    End Sub
    Private Sub btnContinue_Click(sender As System.Object, e As System.EventArgs) Handles btnContinue.Click
        saveToText()
        ' saveToText runs even when the file dialog is dismissed, and in that case nothing is sent
        ' to the port.
        If frmTerminal.OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' An exception from reading the file or writing the port stops the sequence at that
            ' step and is reported.
            Try
                frmTerminal.fileReaderTxt = My.Computer.FileSystem.ReadAllText(frmTerminal.OpenFileDialog1.FileName)
                frmTerminal.SerialPort1.Write("new")
                wait()
                ' The whole file goes out in one write, framed by carriage returns; both waits
                ' after it pass before the first button click.
                frmTerminal.SerialPort1.Write(vbCr & frmTerminal.fileReaderTxt & vbCr)
                wait()
                wait()
                frmTerminal.Button1.PerformClick()
                wait()
                ' The terminal box is replaced by this dialog's caption plus a "> list" line
                ' before Button1 is clicked again.
                frmTerminal.RichTextBox1.Text = Me.Text
                frmTerminal.RichTextBox1.AppendText(vbNewLine & "> " & "list")
                frmTerminal.Button1.PerformClick()
            Catch
                MessageBox.Show("Load aborted.", "Load Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If


    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        saveToText()
        ' Same load sequence as btnContinue_Click.
        If frmTerminal.OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                frmTerminal.fileReaderTxt = My.Computer.FileSystem.ReadAllText(frmTerminal.OpenFileDialog1.FileName)
                frmTerminal.SerialPort1.Write("new")
                wait()
                frmTerminal.SerialPort1.Write(vbCr & frmTerminal.fileReaderTxt & vbCr)
                wait()
                wait()
                frmTerminal.Button1.PerformClick()
                wait()
                frmTerminal.RichTextBox1.Text = Me.Text
                frmTerminal.RichTextBox1.AppendText(vbNewLine & "> " & "list")
                frmTerminal.Button1.PerformClick()
            Catch
                MessageBox.Show("Load aborted.", "Load Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub
End Class

Public Class frmEditor
    'Menu Button click to import open editor files and code back into the 159 (let the 159 compile the code)
    Dim flgEdit As Boolean = True '"Catch-flag", indicates if user hit the "X" rather than Pressing the Import Changes Button
    Private Sub tsbImportEdit_Click(sender As System.Object, e As System.EventArgs) Handles tsbImportEdit.Click
        If MessageBox.Show("Loading code into PLC Device will overwrite the current code in the device's RAM. Unsaved code will be lost.", "Confirm Updates",
                        MessageBoxButtons.OKCancel) = DialogResult.OK Then
            ' Copy the text before Dispose, since the text box is disposed along with this form.
            frmTerminal.editedText = RichTextBox1.Text 'Send the string in the editor to a globally visible string
            flgEdit = False 'Set "Catch-flag" so that unsaved editor code isn't obliterated because from frmEditor_FormClosing for nothing
            ' The flag must be cleared first: the result ends ShowDialog, Editor then disposes the
            ' form, and Dispose raises Disposed, which takes the load branch only while flgEdit is False.
            DialogResult = DialogResult.OK
        End If
    End Sub

    'User clicks the "X" to exit the Editor without loading code
    Private Sub tsbExit_Click(sender As System.Object, e As System.EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

    'Runs the methods to enable the menu button on frmTerminal for Editor and reset all the buttons after the editor is closed.
    Private Sub frmEditor_Disposed(sender As System.Object, e As System.EventArgs) Handles Me.Disposed
        ' False only after a confirmed import; every other way out re-enables the terminal tools
        ' below.
        If flgEdit = False Then
            Editor()
        Else
            frmTerminal.flgEditor = True

            frmTerminal.AcceptButton = frmTerminal.Button1
            frmTerminal.tsmSampleCode.Enabled = True
            frmTerminal.tsbClear.Enabled = True
            frmTerminal.tsmRun.Enabled = True
            frmTerminal.tsbRun.Enabled = True
            frmTerminal.LoadTextFileToolStripMenuItem.Enabled = True
            frmTerminal.tsbLoad.Enabled = True
            frmTerminal.LoadTextFileToolStripMenuItem.Enabled = True
            frmTerminal.tsbSave.Enabled = True
            frmTerminal.tsbEditor.Enabled = True
            frmTerminal.tsmSaveToPac.Enabled = True
        End If
    End Sub

    'Save the text in the editor window to a txt file.
    Private Sub tsbSaveEdit_Click(sender As System.Object, e As System.EventArgs) Handles tsbSaveEdit.Click
        If frmTerminal.SaveFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                ' PlainText writes only the characters, without RTF formatting.
                RichTextBox1.SaveFile(frmTerminal.SaveFileDialog2.FileName, RichTextBoxStreamType.PlainText)
            Catch
                MessageBox.Show("File not found, Save aborted.", "Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    'User hits the "X" in corner - catch unsaved data and ask before dying
    Private Sub frmEditor_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If flgEdit = True Then 'if we hit this coding via the "X" not the imported edit button, then cancel.
            If MessageBox.Show("Close editor? Changes will not be saved.", "Exit Editor", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                ' The close ends ShowDialog, and Editor's Dispose then reaches frmEditor_Disposed
                ' with flgEdit still True, so the terminal's buttons are re-enabled there.
            Else
                ' Cancelling keeps the window open with the edited code still in it.
                e.Cancel = True
            End If
        End If
    End Sub

End Class

''' <summary>
''' The save buttons write to frmTerminal's serial port as soon as they are clicked; OK and Cancel
''' only close the dialog and send nothing.
''' </summary>
Public Class dlboxSave

    '------------------------------------------------------------------------------
    '   FORM: dlboxSave
    '
    '   DESCRIPTION: Modal dialog used to save the controller Program.
    '   
    '   ENVIRONMENT:  VB, .NET framework 4, Windows Forms
    '
    '   LIBRARY:    none
    '------------------------------------------------------------------------------

#Region " DECLARATIONS "
    Public Port As String
#End Region

#Region "EVENT HANDLERS"


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '--- Exit with OK ---
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        '--- Exit with Cancel ---
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSaveAsDefult_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveAsDefult.Click
        'Save the current program as the default file on the controller
        frmTerminal.SerialPort1.WriteLine("save")
    End Sub

    ''' <summary>
    ''' The box text is appended unchecked, so an empty box sends "save" followed by a space.
    ''' </summary>
    Private Sub btnSavePacAs_Click(sender As System.Object, e As System.EventArgs) Handles btnSavePacAs.Click
        'Save the current program on the controller under the given name
        frmTerminal.SerialPort1.WriteLine("save " & txtSavePacText.Text)
    End Sub

#End Region

End Class

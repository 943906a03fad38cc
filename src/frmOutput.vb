''' <summary>
''' Output window that sits beside the terminal form and passes its toolbar actions to routines
''' outside this class. Loading places it at the terminal's right edge and disables the terminal's
''' menu item for opening it. Disposing re-enables that item and resets the activation flag. Stop
''' acts only while frmTerminal.ScanFlg is set.
''' </summary>
Public Class frmOutput
    ''' <summary>
    ''' Makes the Activated handler activate the window just once per instance.
    ''' </summary>
    Dim flgActivated As Boolean = False
    Dim mouseflag As Boolean
    Private Sub frmOutput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If flgActivated = True Then
            Exit Sub
        Else
            Me.Activate()
            flgActivated = True
        End If



    End Sub

    Private Sub frmOutput_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        flgActivated = False
        frmTerminal.tsmOpenOutputWindow.Enabled = True
    End Sub


    Private Sub frmOutput_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Example: a terminal at Left 100 with Width 500 puts this window at Left 600.
        Me.Left = frmTerminal.Left + (frmTerminal.Width)
        Me.Top = frmTerminal.Top
        Me.Show()
        frmTerminal.tsmOpenOutputWindow.Enabled = False
    End Sub

    Private Sub tsbOpenExcel_Click(sender As System.Object, e As System.EventArgs) Handles tsbOpenExcel.Click
        ' Clearing flgOpenExcel first means excelTrdstart runs only while it was set, while
        ' OpenExcel runs on every click.
        If frmTerminal.flgOpenExcel = True Then
            frmTerminal.flgOpenExcel = False
            excelTrdstart()

        End If

        OpenExcel()
    End Sub


    Private Sub rtbPlay_MouseWheel(sender As Object, e As MouseEventArgs) Handles rtbPlay.MouseWheel, rtbPause.MouseWheel

        ' Wheel events from either box pause only when rtbPlay holds focus.
        If rtbPlay.ContainsFocus = True Then
            pause()
        End If

    End Sub

    Private Sub tsbExcelRecord_Click(sender As System.Object, e As System.EventArgs) Handles tsbExcelRecord.Click
        startStopExcel()
    End Sub


    Private Sub tsbClear_Click(sender As System.Object, e As System.EventArgs) Handles tsbClear.Click
        rtbPlay.Text = ""
        rtbPause.Text = ""
    End Sub

    Private Sub tsbPause_Click(sender As System.Object, e As System.EventArgs) Handles tsbPause.Click
        pause()
    End Sub


    Private Sub tsmStop_Click(sender As System.Object, e As System.EventArgs) Handles tsmStop.Click
        If frmTerminal.ScanFlg = True Then
            frmTerminal.cntrC()

        End If
    End Sub


    Private Sub tsmRun_Click(sender As System.Object, e As System.EventArgs) Handles tsmRun.Click
        run(1)
    End Sub
End Class

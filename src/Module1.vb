Imports System.IO
Imports System.Threading
Module Module1
    Private trdOpenExcel As New Thread(AddressOf OpenWorkbook)

    Sub run(ByVal runcon As Object)
        'Send "run\n" to the device
        frmOutput.BringToFront()
        Try
            'Output form controls enabled for running
            frmTerminal.tsmSampleCode.Enabled = False
            ' Ctrl+C becomes the Stop shortcut while a program runs.
            frmTerminal.tsmStop.ShortcutKeys = Keys.Control Or Keys.C
            frmTerminal.tsbStop.Enabled = True
            frmOutput.tsmStop.Enabled = True
            frmOutput.tsmRun.Enabled = False
            frmOutput.tsbExcelRecord.Enabled = True
            frmOutput.tsbPause.Enabled = True
            'Terminal Form Control Enabled for runing
            frmTerminal.tsmStop.Enabled = True
            frmTerminal.tsmRun.Enabled = False
            frmTerminal.tsbRun.Enabled = False
            frmTerminal.LoadTextFileToolStripMenuItem.Enabled = False
            frmTerminal.tsbLoad.Enabled = False
            frmTerminal.LoadTextFileToolStripMenuItem.Enabled = False
            frmTerminal.tsbSave.Enabled = False
            frmTerminal.tsbEditor.Enabled = False
            frmTerminal.tsmSaveToPac.Enabled = False

            ' Moving the tail to the head means only data arriving after this point is recorded,
            ' not older buffered lines.
            frmTerminal.RecordTail = frmTerminal.DataHead
            frmTerminal.RichTextBox1.ReadOnly = True
            ' The carriage return and the discard that follows take any pending prompt or echo
            ' off the port so it does not mix with the program output.
            frmTerminal.SerialPort1.Write(vbCr)
            frmTerminal.SerialPort1.DiscardInBuffer()
            Thread.Sleep(100)

            frmOutput.Show()
            frmOutput.rtbPlay.Visible = True
            frmOutput.rtbPause.Visible = False
            frmOutput.tsbPause.Image = My.Resources.media_pause
            frmTerminal.ScanFlg = True
            ' 1 starts the program and 2 continues it. Any other value sends no command, though
            ' the forms are still switched to the running state.
            If runcon = 1 Then
                frmTerminal.SerialPort1.WriteLine("run")
            End If
            If runcon = 2 Then
                frmTerminal.SerialPort1.WriteLine("cont")
            End If
            wait()

        Catch

            MessageBox.Show("Communication with " & (frmTerminal.ToolStripStatusLabel1.Text) _
            & " has ended." & vbCr & "Please Restart the PRIBERO Terminal.", "Communications Interrupted", MessageBoxButtons.OK)
        End Try
        wait()
    End Sub

    Sub LoadTxt()
        'Load text files from the storage media into the PLC
        frmTerminal.OpenFileDialog1.Filter = ("Text Files|*.txt")
        'Give the user a chance to abort the load after warning
        If MessageBox.Show("Loading code into PLC Device will overwrite the current code in the device's RAM. Unsaved code will be lost.", "PRIBERO PLC Terminal", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            If frmTerminal.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    'update the Terminal form
                    frmTerminal.tsmSampleCode.Enabled = False
                    frmTerminal.tsbEditor.Enabled = False
                    frmTerminal.tsbClear.Enabled = False
                    frmTerminal.tsmRun.Enabled = False
                    frmTerminal.tsbRun.Enabled = False
                    frmTerminal.LoadTextFileToolStripMenuItem.Enabled = False
                    frmTerminal.tsbLoad.Enabled = False
                    frmTerminal.LoadTextFileToolStripMenuItem.Enabled = False
                    frmTerminal.tsbSave.Enabled = False
                    frmTerminal.RichTextBox1.BackColor = SystemColors.Window
                    frmTerminal.tsmSaveToPac.Enabled = False

                    ' The current text is kept in rtbHidden, which is shown in place of
                    ' RichTextBox1 during the load and copied back afterwards.
                    frmTerminal.rtbHidden.Text = frmTerminal.RichTextBox1.Text 'Place existing code in hidden TB to overcome device bug

                    'a hack to overcome a device bug with the new command

                    frmTerminal.rtbHidden.Focus()               'move cursor to hidden text box
                    SendKeys.Send("{ENTER}")                    ' get it out of edit mode
                    frmTerminal.rtbHidden.Visible = True        ' Show the hidden text box
                    frmTerminal.RichTextBox1.Visible = False
                    frmTerminal.rtbHidden.Focus()               'move cursor to hidden text box
                    frmTerminal.rtbHidden.AppendText(" ")
                    frmTerminal.fileReaderTxt = My.Computer.FileSystem.ReadAllText(frmTerminal.OpenFileDialog1.FileName)
                    frmTerminal.SerialPort1.Write("new")        'send the serial characters to put CPU in edit mode
                    wait()
                    'end of hack
                    frmTerminal.SerialPort1.Write(vbCr & frmTerminal.fileReaderTxt & vbCr)
                    wait()
                    wait()

                    frmTerminal.RichTextBox1.Text = ""
                    frmTerminal.RichTextBox1.Visible = True
                    frmTerminal.rtbHidden.Visible = False
                    frmTerminal.RichTextBox1.Focus()
                    frmTerminal.RichTextBox1.AppendText(frmTerminal.rtbHidden.Text)
                    SendKeys.Send("{ENTER}")
                    wait()
                    frmTerminal.RichTextBox1.AppendText(vbCrLf & "> " & "list")
                    SendKeys.Send("{ENTER}")
                Catch
                    ' The Enter sent above is handled first, or it closes the message below.
                    wait()
                    frmTerminal.RichTextBox1.Visible = True
                    frmTerminal.rtbHidden.Visible = False
                    MessageBox.Show("Load aborted.", "Load Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
                'Restore the Terminal Form to original form

                frmTerminal.tsmSampleCode.Enabled = True
                frmTerminal.tsbClear.Enabled = True
                frmTerminal.tsbEditor.Enabled = True

                frmTerminal.tsmRun.Enabled = True
                frmTerminal.tsbRun.Enabled = True
                frmTerminal.LoadTextFileToolStripMenuItem.Enabled = True
                frmTerminal.tsbLoad.Enabled = True
                frmTerminal.LoadTextFileToolStripMenuItem.Enabled = True
                frmTerminal.tsbSave.Enabled = True
                frmTerminal.RichTextBox1.BackColor = SystemColors.Window
                ' Unlike the other controls, save-to-device stays disabled after a load, even when
                ' the load failed.
                frmTerminal.tsmSaveToPac.Enabled = False
            End If
        End If
    End Sub

    Sub WriteSerial(ByVal text As String)
        ' Serial errors are swallowed, so with a closed port nothing is sent and nothing is
        ' reported.
        Try
            frmTerminal.SerialPort1.Write(text & vbCr)
        Catch
        End Try
    End Sub
    Sub pause()
        ' The paused view is a copy taken at this moment. rtbPlay keeps receiving output behind
        ' it, and resuming shows the live view again.
        frmOutput.rtbPause.Text = frmOutput.rtbPlay.Text() 'Copy what is in the play window to the pause window
        frmOutput.rtbPause.SelectionStart = Len(frmOutput.rtbPause.Text)
        frmOutput.rtbPause.Visible = Not frmOutput.rtbPause.Visible
        If frmOutput.rtbPause.Visible = False Then
            frmOutput.rtbPlay.Focus()
            frmOutput.tsbPause.Image = My.Resources.media_pause
            frmOutput.tsbPause.Text = "Pause"
        Else
            frmOutput.rtbPause.Focus()
            frmOutput.tsbPause.Image = My.Resources.media_play
            frmOutput.tsbPause.Text = "Resume"
        End If
    End Sub
    Sub OpenExcel()
        'This sub opens an Excel Workbook
        Dim excelFound As Boolean = True
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(frmTerminal.FILE_NAME)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            Dim currentRow As String()
            ' The whole CSV is parsed only to report malformed lines before Excel opens it; rows
            ' are not kept. After a malformed line is reported, parsing continues with the next
            ' line.
            While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                End Try
            End While
        End Using
        wait()
        Try
            ' If Excel cannot be created here or cannot open the file, the exception is caught
            ' below and "Excel not found." is shown.
            Dim xlsApp As Microsoft.Office.Interop.Excel.Application = _
                CreateObject("Excel.Application")
            xlsApp.Visible = True
            Dim xlsBk As Microsoft.Office.Interop.Excel.Workbook
            xlsBk = OpenWorkbook(xlsApp)

            wait() 'Allow time for Excel to Open
            Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet = xlsBk.Worksheets(1)
            Dim xlsRng As Microsoft.Office.Interop.Excel.Range = xlsSheet.Range("A1")

        Catch
            excelFound = False
        End Try
        If excelFound Then
        Else
            MessageBox.Show("Excel not found.", "Excel Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Function OpenWorkbook(ByVal xlsApp As Object) As Object
        Try
            Dim xlsBk As Object = xlsApp.Workbooks
            ' Opening read-only keeps Excel from locking a file the recorder may still be writing,
            ' and Format 2 reads it as comma-delimited. Any failure returns False instead of a
            ' workbook, and using that result in the caller throws into its Catch.
            Return xlsBk.Open(frmTerminal.FILE_NAME, , True, 2)
        Catch ex As System.Exception
            Return False
        End Try

    End Function

    Sub startStopExcel()
        'This sub determines if a new csv file should be opened.  If so the recording thread is started to write the data.
        If frmTerminal.StartExcelFlg Then
            frmTerminal.SaveFileDialog1.Filter = ("CSV Files|*.csv")
            If frmTerminal.SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                frmTerminal.FILE_NAME = frmTerminal.SaveFileDialog1.FileName
                Try 'Open the .cvs file 
                    ' FileShare.ReadWrite lets the CSV parser and Excel open the file while this
                    ' stream still writes to it.
                    frmTerminal.flStream = File.Open(frmTerminal.FILE_NAME, FileMode.Create, FileAccess.Write, IO.FileShare.ReadWrite)
                    Dim RecordingLine As String = vbCrLf & Now.ToString() & vbCrLf
                    Thread.Sleep(100)
                    frmTerminal.flStream.Flush()
                    Thread.Sleep(500)
                    frmTerminal.flStream.Write(frmTerminal.encText.GetBytes(RecordingLine), 0, RecordingLine.Length)
                    frmTerminal.flStream.Flush()
                    Thread.Sleep(100)
                    ' Rows are recorded from here on, after the start time; none from before.
                    frmTerminal.RecordTail = frmTerminal.DataHead
                    frmTerminal.StartExcelFlg = False
                    frmOutput.tsbExcelRecord.Image = frmTerminal.tsbRed.Image
                    frmOutput.tsbExcelRecord.Text = "Stop Recording"
                    'start the excel thread only once
                    If frmTerminal.excelflag Then
                        frmTerminal.trdExcel.Start()
                        frmTerminal.excelflag = False
                    End If
                    frmOutput.tsbOpenExcel.Enabled = True
                Catch
                    MessageBox.Show("Data Recording Aborted")
                    frmOutput.tsbOpenExcel.Enabled = False
                End Try
            End If
        Else
            If MessageBox.Show("Stop recording data?", "Stop Recoarding", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                ' Setting the flag first stops the writer loop from using flStream. The sleeps
                ' that follow give a write already under way time to finish before the stream is
                ' closed.
                frmTerminal.StartExcelFlg = True 'turn on the other tread  
                Dim RecordingLine As String = vbCrLf & Now.ToString() & vbCrLf
                Thread.Sleep(100) 'Give the other thead time to open a flStream
                Thread.Sleep(500)
                frmTerminal.flStream.Write(frmTerminal.encText.GetBytes(RecordingLine), 0, RecordingLine.Length)
                frmTerminal.flStream.Close()
                frmOutput.tsbExcelRecord.Image = frmTerminal.tsbGreen.Image
                frmOutput.tsbExcelRecord.Text = "Record to .cvs"
            End If
        End If
    End Sub

    Public Sub excelTask()
        Dim LockObject As New Object
        Do 'The loop.. The first loop runs while recording is on.  The second loop runs to keep publishing data until the tail is caught up with the head
            Dim OK As Boolean
            Try
                ' StartExcelFlg False means recording is on. While it is True nothing is written
                ' and the tail stays put.
                Do While Not frmTerminal.StartExcelFlg
                    While frmTerminal.RecordTail <> frmTerminal.DataHead And Not frmTerminal.StartExcelFlg
                        OK = True
                        Try
                            ' The byte count comes from the string's length. Replace swaps one
                            ' character for one, so "12 34" becomes "12,34" and the length stays
                            ' 5.
                            frmTerminal.flStream.Write(frmTerminal.encText.GetBytes(frmTerminal.DataString(frmTerminal.RecordTail).Replace(" ", ",")), 0, frmTerminal.DataString(frmTerminal.RecordTail).Length)
                            frmTerminal.flStream.Flush()
                        Catch
                            OK = False
                        End Try
                        ' A failed write leaves the tail where it is, so the same entry is retried
                        ' on the next pass instead of being dropped.
                        If OK Then
                            SyncLock LockObject
                                ' The tail wraps from 4095 back to 0, the same span the Editor
                                ' code assumes for DataHead.
                                frmTerminal.RecordTail += 1
                                If frmTerminal.RecordTail = frmTerminal.BUFFERSIZE Then
                                    frmTerminal.RecordTail = 0
                                End If
                            End SyncLock
                        End If
                    End While
                    Thread.Sleep(10)
                Loop
            Catch ex As ThreadAbortException
                OK = False
            End Try
            Thread.Sleep(10)
        Loop
    End Sub
    Sub Editor()
        'This Sub Opens and Closes the Editor Window
        If frmTerminal.flgEditor = True Then
            frmTerminal.flgEditor = False   'Set the Editor flag to let the routine know if editor is called for
            'update the Terminal form
            '
            frmTerminal.tsmSampleCode.Enabled = False
            frmTerminal.tsbClear.Enabled = False
            frmTerminal.tsmRun.Enabled = False
            frmTerminal.tsbRun.Enabled = False
            frmTerminal.LoadTextFileToolStripMenuItem.Enabled = False
            frmTerminal.tsbLoad.Enabled = False
            frmTerminal.LoadTextFileToolStripMenuItem.Enabled = False
            frmTerminal.tsbSave.Enabled = False
            '
            frmTerminal.tsmSaveToPac.Enabled = False
            frmTerminal.rtbHidden.Text = frmTerminal.RichTextBox1.Text 'Place existing code in hidden TB to overcome device bug
            WriteSerial("list")
            wait()
            ' flgEditor is False at this point, so truncate trims frmEditor's box rather than the
            ' output window.
            truncate()
            frmEditor.ShowDialog()
            frmTerminal.editedText = frmEditor.RichTextBox1.Text 'put editor's code in variable
            ' Disposed after ShowDialog returns: Mono's ShowDialog never returns for a dialog disposed
            ' while it is shown.
            frmEditor.Dispose()
        Else
            'Sub to close the editor window
            'Inputs the editor code to the PLC, and then copies the lines to the Terminal window.
            Dim ptr1 As Short, i As Short, ptr2 As Short
            ' Head positions taken before and after sending the code bound the replies scanned for
            ' errors below. If the head wrapped, 4096 is added so the end stays above the start:
            ' 4090 and 5 become 4090 to 4101, and Mod 4096 brings each slot back into the ring.
            ptr1 = frmTerminal.DataHead
            frmTerminal.flgEditor = True    'Turn on the Editor(TRUE) State
            frmTerminal.AcceptButton = frmTerminal.Button1
            'A hack to overcome the device echo bug
            frmTerminal.rtbHidden.Visible = True
            frmTerminal.rtbHidden.AppendText(" ")
            frmTerminal.RichTextBox1.Visible = False
            frmTerminal.tsbEditor.Enabled = False
            frmTerminal.rtbHidden.Focus()
            frmTerminal.SerialPort1.Write("new")
            wait()
            'end of hack
            frmTerminal.SerialPort1.Write(vbCr & frmTerminal.editedText & vbCr)
            wait()
            wait()
            ptr2 = frmTerminal.DataHead
            If ptr2 < ptr1 Then
                ptr2 += frmTerminal.BUFFERSIZE
            End If
            'Sub to write data changes in the terminal window
            frmTerminal.RichTextBox1.Text = frmTerminal.rtbHidden.Text
            frmTerminal.RichTextBox1.AppendText(vbCrLf & "> " & "list")
            frmTerminal.RichTextBox1.Visible = True
            frmTerminal.rtbHidden.Visible = False
            frmTerminal.RichTextBox1.Focus()
            frmTerminal.Button1.PerformClick() 'Have the "writer" send a newline

            'restore the terminal form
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
            'make any error lines RED
            For i = ptr1 To ptr2 - 1
                If frmTerminal.DataString(i Mod frmTerminal.BUFFERSIZE).StartsWith("error") Then
                    wait()
                    ' An error is shown with the command that caused it. That is the line just
                    ' before when it starts with ">", otherwise the two lines before.
                    If frmTerminal.DataString((i + frmTerminal.BUFFERSIZE - 1) Mod frmTerminal.BUFFERSIZE).StartsWith(">") Then
                        frmTerminal.RichTextBox1.SelectionColor = Color.Red
                        frmTerminal.RichTextBox1.Focus()
                        frmTerminal.RichTextBox1.AppendText(frmTerminal.DataString((i + frmTerminal.BUFFERSIZE - 1) Mod frmTerminal.BUFFERSIZE) & frmTerminal.DataString(i Mod frmTerminal.BUFFERSIZE))
                        frmTerminal.RichTextBox1.SelectionColor = SystemColors.WindowText
                        frmTerminal.RichTextBox1.AppendText(vbLf & "> ")
                    Else
                        frmTerminal.RichTextBox1.SelectionColor = Color.Red
                        frmTerminal.RichTextBox1.Focus()
                        frmTerminal.RichTextBox1.AppendText(frmTerminal.DataString((i + frmTerminal.BUFFERSIZE - 2) Mod frmTerminal.BUFFERSIZE) & _
                        frmTerminal.DataString((i + frmTerminal.BUFFERSIZE - 1) Mod frmTerminal.BUFFERSIZE) & frmTerminal.DataString(i Mod frmTerminal.BUFFERSIZE))
                        frmTerminal.RichTextBox1.SelectionColor = SystemColors.WindowText
                        frmTerminal.RichTextBox1.AppendText(vbLf & "> ")

                    End If
                End If
            Next
        End If
    End Sub
    Sub saveToText()
        'Save the contents of the Output (rtbPause) text box to a file on the host computer or fileserver
        If frmTerminal.SaveFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Clearing first leaves only the fresh listing in rtbPause for the saved file.
            frmOutput.rtbPause.Text = "" 'Clear the text box before saving data
            Try
                frmTerminal.SerialPort1.Write("list" & vbCrLf)
                wait()
                truncate()
                Try
                    frmOutput.rtbPause.SaveFile(frmTerminal.SaveFileDialog2.FileName, RichTextBoxStreamType.PlainText)
                Catch
                    MessageBox.Show("File not found, Save aborted.", "Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try


            Catch ex As Exception
                MessageBox.Show("Communication with " & (frmTerminal.ToolStripStatusLabel1.Text) & " has ended." & vbCr & "Please Restart the PRIBERO Terminal.", "Communications Interrupted", MessageBoxButtons.OK)
            End Try
        End If
    End Sub
    Sub truncate()
        ' With the editor closed, rtbPause loses a leading "list" echo and its last two lines.
        ' Otherwise the editor box loses its first and last two lines. The first branch needs at
        ' least two lines or indexing fails.
        If frmTerminal.flgEditor Then
            Dim i As Integer
            Dim B() As String = frmOutput.rtbPause.Lines
            i = frmOutput.rtbPause.Lines.Length
            If B(0) = "list" Then
                B(0) = ""
            End If
            B(i - 1) = ""
            B(i - 2) = ""
            frmOutput.rtbPause.Lines = B
        Else
            Dim i As Integer
            Dim B() As String = frmEditor.RichTextBox1.Lines
            i = frmEditor.RichTextBox1.Lines.Length
            B(0) = ""
            B(i - 1) = ""
            Try
                B(i - 2) = ""
            Catch
            End Try
            ' Each DELETE takes a blanked line out when the editor opens. Mono's SendKeys types a "."
            ' for DELETE, so there the blank lines stay instead.
            Dim mono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
            Try
                If B(1) = " list " Then
                    B(1) = ""
                    If Not mono Then SendKeys.Send("{DELETE}")
                End If
            Catch
            End Try
            If Not mono Then SendKeys.Send("{DELETE}")
            frmEditor.RichTextBox1.Lines = B




        End If
    End Sub
    Sub changeText() 'Truncate two lines of text to place an input prompt 
        Dim i As Integer
        Dim B() As String = frmTerminal.RichTextBox1.Lines
        i = frmTerminal.RichTextBox1.Lines.Length
        ' Needs at least two lines. The second-to-last becomes the prompt with the typed input,
        ' and the last is blanked before a new prompt is appended.
        B(i - 2) = "> " & frmTerminal.LineInput
        B(i - 1) = ""
        ' Joined by hand: Mono's Lines setter drops a last empty line, and the prompt below would
        ' then land on the input's line.
        frmTerminal.RichTextBox1.Text = String.Join(vbCrLf, B)
        frmTerminal.RichTextBox1.AppendText("> ")
    End Sub

    Sub wait()
        'Pause the program while the window keeps processing messages
        Dim i As Short
        ' The one pass sleeps 100 ms and calls DoEvents, so clicks, timers and serial events are
        ' handled before wait returns. Any handler, including one that calls back into this
        ' module, can run in the middle of the caller.
        For i = 1000 To 1 Step -1000
            Thread.Sleep(100)
            Application.DoEvents()
        Next
    End Sub
    Public Sub excelTrdstart()
        ' A Thread can be started only once, so a second call throws ThreadStateException.
        trdOpenExcel.Start()
    End Sub
    Public Sub excelTrdAbort()
        trdOpenExcel.Abort()
    End Sub
End Module

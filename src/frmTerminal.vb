Imports PRIBERO.Module1
Imports USBClassLibrary.USBClass
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Text

Public Class frmTerminal
    ''' <summary>
    ''' An upper bound of BUFFERSIZE gives 4097 slots, while the wrap in SerialPort1_DataReceived
    ''' uses 0 to 4095.
    ''' </summary>
    Public Shared DataString(BUFFERSIZE) As String           'Serial data buffer circular where most recently received messages are stored
    Public Shared DataPartial As String = ""                'Data removed from circular buffer when overflow occurs
    Public Shared DataHead As Integer = 0                   'Pointer to the Circular buffer head where newest data is stored
    Public Shared excelflag As Boolean = True               'Flag signal to start procedure that starts sending data to Excel spreadsheet
    Public Shared flgOpenExcel As Boolean = True
    Public Shared msgflg As Boolean = True
    Public Shared RecordHead As Integer = 0                 'Head pointer to record buffer circular
    Public Shared RecordTail As Integer = 0                 'Tail pointer to record buffer circular
    ''' <summary>
    ''' DispTail = DataHead means nothing is waiting to be shown.
    ''' </summary>
    Public Shared DispTail As Integer = 0                   'Tail pointer to data circular buffer
    Public Shared ScanFlg As Boolean = False                'Signal that the DI-159 is or is not scanning
    Public Shared DispFlg As Boolean = True                 'Flag to indicate that the PRIBERO Terminal is or is not displaying the contents of the circular buffer
    Public Shared DataRow() As String                       'Serial data buffer
    Public Shared StartExcelFlg As Boolean = True           'Start Excel initialization flag
    Public Shared encText As UTF8Encoding = New UTF8Encoding 'For translation to Readable text
    Public Shared trdExcel As New Thread(New ThreadStart(AddressOf excelTask)) 'Thread to run Excel or other function from thread to avoid "Cross-Thread" error
    Public Shared comNotOpened As Boolean = True            'Flag set when COM port is opened
    Public Shared fileReaderTxt As String = ""              'Destination of text read from PAC file
    Public Shared flgSaveText As Boolean = False            'Flag signal to save text to file
    Public Shared traceflag As Boolean = True               'Flag to indicate whether serial port is transferring text to terminal
    Public Shared flgdeact As Boolean = False               'Smash deactivation
    Public Shared flgClosing As Boolean = True              'Flag indicating program is closing
    Public Shared flgEditor As Boolean = True               'Flag indicating editor is closed

    Public FILE_NAME As String
    Public Shared flStream As FileStream
    Public Const BUFFERSIZE As Integer = 4096
    Public Shared startdate As Date
    Private strHelpPath As String = System.IO.Path.Combine(Application.StartupPath, "DI159-plc.chm")                'Help string

    Public Shared RightToLeftFLG As Boolean
    Private portResult As Short
    Public CommPort As String
    Public Shared path As String
    Public Shared LineInput As String
    Public Shared editedText As String
    Private flgDataString As Boolean = False
    ''' <summary>
    ''' Reading My.Forms.frmOutput here creates that form's default instance while this form is
    ''' being constructed.
    ''' </summary>
    Private newRTB() As String = My.Forms.frmOutput.rtbPlay.Lines
    Private flgOverFlow As Boolean = True
    Private bigString As String
    Public Shared overFlowLines As Double

    Private Sub frmTerminal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim myDeviceProperties As DeviceProperties
        Dim result As DialogResult = System.Windows.Forms.DialogResult.None
        Dim result2 As DialogResult = System.Windows.Forms.DialogResult.None


        '.HelpNamespace and .HelpString are used because .HelpFile
        '     fails when applications are distributed

        Me.HelpProvider1.HelpNamespace = strHelpPath
        HelpProvider1.HelpNamespace = strHelpPath
        Me.Visible = True

        ' comNotOpened is cleared at the top of each pass and set again only by Retry. Cancel
        ' therefore leaves the loop with portResult = 0, and the form closes. Each Retry looks the
        ' device up again.
        While comNotOpened       'Wait for COM port to open

            comNotOpened = False
            ' 4 marks success; every failure path sets 0.
            portResult = 4    '   4 triggers code to continue

            'Find the system com port by looking for the PRIBERO device on the USB bus
            If GetUSBDevice(1667UI, 5520UI, myDeviceProperties, True) Then
                'continue to Start Serial Port Class if device found
                ToolStripStatusLabel1.Text = myDeviceProperties.FriendlyName
                Me.SerialPort1.PortName = myDeviceProperties.COMPort

                Try
                    Me.SerialPort1.Open()
                    ' Mono never raises DataReceived: there a thread calls it while bytes wait.
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then
                        Dim reader As New Thread(AddressOf ReadWhileOpen) With {.IsBackground = True}
                        reader.Start()
                    End If
                    ' Written inside the same Try as Open, so a failed write is handled like a
                    ' port that did not open.
                    Me.SerialPort1.Write("trace off")
                Catch ex As Exception
                    Me.SerialPort1.Close()
                    result2 = MessageBox.Show("COM port unavalible. Please unplug USB cable from PRIBERO PLC, and then plug USB cable back into PLC to reset COM port.", "COM port unresponsive", MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    portResult = 0
                    If (result2 = System.Windows.Forms.DialogResult.Retry) Then
                        comNotOpened = True
                    End If
                End Try
            Else
                'report if device not found
                result = MessageBox.Show("Please ensure that a PRIBERO PLC device is connected.", "No PLC Device Found", MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                portResult = 0
                If result = System.Windows.Forms.DialogResult.Retry Then
                    comNotOpened = True
                End If
            End If
        End While

        If portResult = 4 Then
            Thread.Sleep(100)
            ' Timer1 ticks on this UI thread, so nothing is displayed until Load returns. The
            ' sleeps only give DataReceived time to fill DataString before the prompt check.
            Timer1.Enabled = True
            WriteSerial(" ")
            Thread.Sleep(200)
            ' Bytes discarded here do not pass through DataReceived, so they never reach
            ' DataString.
            Me.SerialPort1.DiscardInBuffer()

            WriteSerial(" ")
            Thread.Sleep(200)

            ' DataHead starts at 0, so slots 0 to 20 hold the first 21 rows received since
            ' start-up. A row equal to "> " means the device answered with its prompt. Without
            ' one, ScanFlg is set True and frmTerminal_Shown calls run(1).
            For i As Integer = 0 To 20
                If DataString(i) = "> " Then
                    flgDataString = True
                End If
            Next

            If flgDataString Then
                ScanFlg = False
                msgflg = False
                ' ScanFlg is cleared first, so cntrC shows no confirmation; msgflg False also
                ' forces its body to run. msgflg is restored right after.
                cntrC()
                My.Forms.frmOutput.tsbPause.Text = "Pause"
                msgflg = True
            Else
                ScanFlg = True
            End If
            RichTextBox1.Focus()
        Else
            Close()
        End If

    End Sub

    ''' <summary>
    ''' SerialPort (under Mono, ReadWhileOpen) raises this on a worker thread, not the UI thread. It only writes DataString and
    ''' DataHead, and all display is left to Timer1_Tick.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim LockObject As New Object            'Object used to lock circular buffer head adjustment
        Dim split_string_Cnt As Integer = 0     'Counts rows in serial data message string
        Dim RowCntIn As Integer = 0

        'Split data string by row separator 'vblf' into data array
        DataRow = (DataPartial + Me.SerialPort1.ReadExisting).Split(vbLf)
        DataPartial = ""

        RowCntIn = DataRow.Length

        'Transfer valid text messages to circular buffer, each vbCr made vbCrLf (a lone vbCr breaks no line in Mono's RichTextBox)

        While (RowCntIn > 1)
            SyncLock LockObject
                DataString(DataHead) = DataRow(split_string_Cnt).Replace(vbCr, vbCrLf)       'removeOutBuf sometimes errors when pop up window present
                DataHead = DataHead + 1
                ' Wraps at BUFFERSIZE, so slot 4096 of the 4097-slot array is never written. If
                ' 4096 rows arrive between two timer ticks, DataHead lands back on DispTail and
                ' those rows read as an empty buffer.
                If DataHead = BUFFERSIZE Then
                    DataHead = 0
                End If
            End SyncLock
            split_string_Cnt = split_string_Cnt + 1
            RowCntIn = RowCntIn - 1
        End While

        ' If last row is empty, then it is remembered and saved for adding to the next message
        If DataRow(split_string_Cnt) = "" Then
            DataPartial = DataRow(split_string_Cnt)
        Else
            ' if last row is complete (even though potentially fraction), then add it to the circular buffer
            SyncLock LockObject
                DataString(DataHead) = DataRow(split_string_Cnt).Replace(vbCr, vbCrLf)       'removeOutBuf sometimes errors when pop up window present
                DataHead = DataHead + 1
                If DataHead = BUFFERSIZE Then
                    DataHead = 0
                End If
            End SyncLock
        End If

    End Sub

    ''' <summary>
    ''' Under Mono only: reads for DataReceived while the port is open, and ends quietly when it closes.
    ''' </summary>
    Private Sub ReadWhileOpen()
        Try
            Do While SerialPort1.IsOpen
                If SerialPort1.BytesToRead > 0 Then
                    SerialPort1_DataReceived(SerialPort1, Nothing)
                Else
                    Thread.Sleep(10)
                End If
            Loop
        Catch
        End Try
    End Sub

    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick, Me.StyleChanged
        Dim LockObject As New Object
        Dim DataHeadlocal As Integer

        ' Snapshot of the head, so rows the receive thread adds during this drain wait for the
        ' next tick instead of extending the loop.
        DataHeadlocal = DataHead

        While (DispTail <> DataHeadlocal)  'If data exists in circular buffer scan from tail to head
            If ScanFlg Then
                If traceflag = False Then
                    ' With traceflag False, each row is prefixed with a space.
                    My.Forms.frmOutput.rtbPlay.AppendText(" " & DataString(DispTail))
                    My.Forms.frmOutput.rtbOverFlow.AppendText(" " & DataString(DispTail))
                Else
                    My.Forms.frmOutput.rtbPlay.AppendText(DataString(DispTail))
                    My.Forms.frmOutput.rtbOverFlow.AppendText(DataString(DispTail))
                End If

                SyncLock LockObject
                    DispTail += 1
                    If DispTail = BUFFERSIZE Then
                        DispTail = 0
                    End If
                End SyncLock

            Else
                If flgEditor = True Then
                    RichTextBox1.AppendText(DataString(DispTail))
                Else
                    My.Forms.frmEditor.RichTextBox1.AppendText(DataString(DispTail))
                End If
                My.Forms.frmOutput.rtbPause.AppendText(DataString(DispTail))

                SyncLock LockObject
                    DispTail += 1
                    If DispTail = BUFFERSIZE Then
                        DispTail = 0
                    End If
                End SyncLock
            End If
        End While


        ' Trimming works in two stages. While flgOverFlow is True, rtbOverFlow is cleared once it
        ' passes 500 lines and the flag drops to False for good. From then on, whenever rtbPlay
        ' passes 1000 lines, it is replaced by the lines collected in rtbOverFlow since its last
        ' clear.
        If My.Forms.frmOutput.rtbPlay.Lines.Length > 1000 And flgOverFlow = False Then
            My.Forms.frmOutput.rtbPlay.Clear()
            My.Forms.frmOutput.rtbPlay.AppendText(My.Forms.frmOutput.rtbOverFlow.Text)
            My.Forms.frmOutput.rtbOverFlow.Clear()

        End If
        ' This check runs after the one above, so the first clear of rtbOverFlow and the first
        ' trim of rtbPlay never happen in the same tick.
        If My.Forms.frmOutput.rtbOverFlow.Lines.Length > 500 And flgOverFlow = True Then
            overFlowLines = My.Forms.frmOutput.rtbOverFlow.Lines.Length
            My.Forms.frmOutput.rtbOverFlow.Clear()
            flgOverFlow = False
        End If

    End Sub

    ''' <summary>
    ''' Button1 is the form's 1x1 pixel AcceptButton.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' Gives the box one line so that Lines(currentRow) below has an element to read.
        If RichTextBox1.Lines.Length = 0 Then
            RichTextBox1.AppendText(" ")
        End If


        Dim textLength As Integer
        Dim row As Integer
        Dim currentRow As Integer

        Dim BoundLower As Integer

        ' While a program is scanning, Enter sends nothing from the terminal box.
        If ScanFlg = False Then

            textLength = RichTextBox1.GetFirstCharIndexOfCurrentLine

            'Row number of carriage return - matches Serial port row
            row = RichTextBox1.GetLineFromCharIndex(textLength - 1)
            BoundLower = RichTextBox1.Lines.Length
            currentRow = RichTextBox1.GetLineFromCharIndex(RichTextBox1.GetFirstCharIndexOfCurrentLine)



            ' A line starting with ">" is a command typed at the prompt. Mid from position 2 drops
            ' only the ">", so "> list" becomes " list" with its leading space.
            If RichTextBox1.Lines(currentRow).StartsWith(">") Then
                '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
                'code for starting row if it is user input of commands
                '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

                Try
                    ' If row + 1 is out of range, this falls back to Lines(row). If that fails
                    ' too, the box is reset to vbCr and read again.
                    LineInput = Mid(RichTextBox1.Lines(row + 1), 2)
                Catch
                    Try
                        LineInput = Mid(RichTextBox1.Lines(row), 2)
                    Catch
                        RichTextBox1.Text = vbCr
                        LineInput = Mid(RichTextBox1.Lines(row), 2)
                    End Try

                End Try

                'If the user actually types in the command run in the PLC terminal then pass command to run subroutine
                If LineInput.Trim() = "run" Then run(1)
                If LineInput.Trim() = "cont" Then run(2)

                ' A bare prompt with nothing typed is answered locally with a new prompt, and
                ' nothing is written to the port.
                If LineInput = " " Then
                    RichTextBox1.AppendText(vbCrLf & "> ")
                Else
                    Try
                        ' Both branches send the line the same way; only Enter on a line other
                        ' than the last also calls changeText.
                        If BoundLower - 1 = currentRow Then
                            WriteSerial(LineInput)
                            RichTextBox1.AppendText(vbCrLf)
                            wait()
                        Else
                            WriteSerial(LineInput)
                            RichTextBox1.AppendText(vbCrLf)
                            wait()
                            changeText()
                        End If

                    Catch
                        MessageBox.Show("Communication with " & ToolStripStatusLabel1.Text & " has ended." & vbCr & "Please restart the PRIBERO Terminal program.", "Communications interrupted", MessageBoxButtons.OK)
                    End Try

                End If

            Else       ' if line does not begin with ">"   

                '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
                'code for starting row if it is program code
                '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

                Try
                    LineInput = Mid(RichTextBox1.Lines(row + 1), 1)
                Catch
                    Try
                        LineInput = Mid(RichTextBox1.Lines(row), 1)
                    Catch
                        RichTextBox1.Text = vbCr
                        LineInput = Mid(RichTextBox1.Lines(row), 1)
                    End Try

                End Try

                If LineInput.Trim() = "run" Then run(1)
                If LineInput.Trim() = "cont" Then run(2)

                If LineInput = " " Then
                    RichTextBox1.AppendText(vbCrLf & "> ")
                Else

                    Try
                        'Check if the row where the CR is entered is AFTER the last row of text received (reset after new info arrives)
                        If BoundLower - 1 = currentRow Then
                            WriteSerial(LineInput) ' send text to serial port
                            RichTextBox1.AppendText(vbCrLf)  ' change next insertion point to next line
                            wait()       ' pause to allow text to reach data buffers
                        Else
                            WriteSerial(LineInput)
                            RichTextBox1.AppendText(vbCrLf)
                            wait()
                            changeText()
                        End If

                    Catch
                        MessageBox.Show("Communication with " & ToolStripStatusLabel1.Text & " has ended." & vbCr & "Please restart the PRIBERO Terminal program.", "Communications interrupted", MessageBoxButtons.OK)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Under Mono, Enter in a multiline box inserts a newline instead of clicking the AcceptButton.
    ''' The click waits until the key is done with, or the newline the key still types lands
    ''' during the click's wait.
    ''' </summary>
    Private Sub RichTextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RichTextBox1.KeyDown, rtbHidden.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            BeginInvoke(New MethodInvoker(AddressOf Button1.PerformClick))
        End If
    End Sub

    Private Sub frmTerminal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim result As DialogResult = System.Windows.Forms.DialogResult.OK

        If ScanFlg = True Then
            result = MessageBox.Show("Are you sure you want to stop the program", "Stop Program", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        ' The default lets the form close without asking when nothing is scanning.
        If result = System.Windows.Forms.DialogResult.OK Then
            My.Forms.frmOutput.Close()
            ' Stopped right after frmOutput is closed, so no further tick appends to that form's
            ' boxes.
            Timer1.Enabled = False
            flgClosing = True
            excelTrdAbort()
            trdExcel.Abort()

            Thread.Sleep(500)
            Try
                Me.SerialPort1.Close()
            Catch
            End Try

        Else

            ' Cancelling keeps the form, the timer and the port running.
            e.Cancel = True

        End If

    End Sub

    Public Sub tsmStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmStop.Click
        If ScanFlg = True Then
            cntrC()
        End If
    End Sub

    Public Sub cntrC()

        Dim RecordingLine As String

        Dim result As DialogResult = System.Windows.Forms.DialogResult.OK

        ' StartExcelFlg False means a recording file is open, which selects the wording that
        ' mentions data recording.
        If ScanFlg = True And StartExcelFlg = False Then
            result = MessageBox.Show("Are you sure you want to stop the program and data recording? ", "Stop Program", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        If ScanFlg = True And StartExcelFlg = True Then
            result = MessageBox.Show("Are you sure you want to stop the program? ", "Stop Program", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        End If

        ' result stays OK when nothing is scanning, so the body also runs when ScanFlg is
        ' False. msgflg False forces it to run even after Cancel.
        If result = System.Windows.Forms.DialogResult.OK Or msgflg = False Then

            If My.Forms.frmOutput.rtbPlay.Visible = False Then
                pause()
            End If

            tsmSampleCode.Enabled = True

            tsmStop.ShortcutKeys = Keys.None

            tsbStop.Enabled = False
            tsbRun.Enabled = True
            My.Forms.frmOutput.tsmStop.Enabled = False
            My.Forms.frmOutput.tsmRun.Enabled = True

            My.Forms.frmOutput.tsbExcelRecord.Enabled = False
            My.Forms.frmOutput.tsbPause.Enabled = False

            tsmStop.Enabled = False
            tsmSaveToPac.Enabled = True
            tsmRun.Enabled = True
            tsbEditor.Enabled = True
            tsbLoad.Enabled = True
            LoadTextFileToolStripMenuItem.Enabled = True
            tsbSave.Enabled = True
            RichTextBox1.ReadOnly = False

            ' StartExcelFlg is set back to True before the file is written. flStream is closed
            ' here and not reopened by this method.
            If StartExcelFlg = False Then

                StartExcelFlg = True
                RecordingLine = vbCrLf + Now.ToString + vbCrLf
                Thread.Sleep(100)
                flStream.Flush()
                Thread.Sleep(500)
                ' GetBytes adds no byte order mark, so only the timestamp bytes go to the file.
                Dim rowBytes() As Byte = encText.GetBytes(RecordingLine)
                flStream.Write(rowBytes, 0, rowBytes.Length)
                flStream.Close()

                My.Forms.frmOutput.tsbExcelRecord.Image = Me.tsbGreen.Image
                My.Forms.frmOutput.tsbExcelRecord.Text = "Record to .cvs"

            End If

            Try
                ' Character 3 is the ASCII control code for Ctrl+C; it is followed by a carriage
                ' return.
                Me.SerialPort1.Write(Convert.ToChar(3) & vbCr)
            Catch
                MessageBox.Show("Communication with " & ToolStripStatusLabel1.Text & " has ended." & vbCr & "Please restart the PRIBERO Terminal program.", "Communications interrupted", MessageBoxButtons.OK)
            End Try

            Thread.Sleep(100)

            ' Done after the break and the 100 ms pause, and before ScanFlg is cleared, so rows
            ' already received from the run are skipped rather than appended to the terminal box
            ' once the non-scanning branch of Timer1_Tick takes over.
            DispTail = DataHead  'Empty circular read buffer 
            ScanFlg = False
            RichTextBox1.ReadOnly = False

            Try
                RichTextBox1.AppendText(vbCrLf)
                WriteSerial(" ")      'send space to get front path of text
            Catch
                MessageBox.Show("Communication with " & ToolStripStatusLabel1.Text & " has ended." & vbCr & "Please restart the PRIBERO Terminal program.", "Communications interrupted", MessageBoxButtons.OK)
            End Try

            wait()

        End If

    End Sub

    Private Sub LoadTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadTextFileToolStripMenuItem.Click, tsbLoad.Click
        LoadTxt()

    End Sub

    Private Sub tsbRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRun.Click, tsmRun.Click
        ' This method writes nothing to the port itself; the word only appears in the box before
        ' run(1) is called.
        RichTextBox1.AppendText("run")
        run(1)
    End Sub

    Private Sub tsbStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStop.Click
        cntrC()
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' RichTextBox1 is anchored on all four sides, so minimizing or restoring the form raises this
    ''' event; under Mono the box keeps its size then, and the form's own Resize raises it. The
    ''' output window is shown again only while scanning.
    ''' </summary>
    Private Sub RichTextBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Resize, Me.Resize
        If (Me.WindowState = FormWindowState.Minimized) Then
            My.Forms.frmOutput.Visible = False   'If Data collection window is minimized hide display window
        Else
            If (ScanFlg = True) Then
                My.Forms.frmOutput.Visible = True
            End If
        End If

    End Sub

    Private Sub frmTerminal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' ScanFlg is True here only when frmTerminal_Load found no "> " prompt.
        If ScanFlg = True Then
            run(1)
        End If

    End Sub

    Private Sub RecordToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        startStopExcel()
    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click

    End Sub


    Private Sub tsbRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        RichTextBox1.Text = ""

    End Sub

    Private Sub tsbClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClear.Click
        ' Restores an empty prompt, and {end} puts the caret after it.
        RichTextBox1.Text = "> "
        SendKeys.Send("{end}")

    End Sub


    ''' <summary>
    ''' Saves the box text, writes "new" and the sample, then puts the saved text back. This
    ''' discards whatever the device echoed while loading, then enters "&gt; list" so the loaded
    ''' program is listed. The other sample items repeat these steps with their own resource.
    ''' </summary>
    Private Sub BoilerPlateCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoilerPlateCodeToolStripMenuItem.Click
        Dim prevRTB As String

        prevRTB = RichTextBox1.Text
        SerialPort1.Write("new")
        wait()
        SerialPort1.Write(vbCr & My.Resources.Example_1 & vbCr)
        wait()
        SendKeys.Send("{ENTER}")
        wait()
        RichTextBox1.Text = prevRTB
        RichTextBox1.AppendText(vbCrLf & "> list")
        SendKeys.Send("{ENTER}")

    End Sub


    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsmSaveToPac.Click
        saveToText()
    End Sub


    Private Sub Ex4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ex4ToolStripMenuItem.Click
        Dim prevRTB As String

        prevRTB = RichTextBox1.Text
        SerialPort1.Write("new")
        wait()
        SerialPort1.Write(vbCr & My.Resources.Example_4 & vbCr)
        wait()
        SendKeys.Send("{ENTER}")
        wait()
        RichTextBox1.Text = prevRTB
        RichTextBox1.AppendText(vbCrLf & "> list")
        SendKeys.Send("{ENTER}")
    End Sub

    Private Sub Ex2GenPurposeLEDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ex2GenPurposeLEDToolStripMenuItem.Click
        Dim prevRTB As String

        prevRTB = RichTextBox1.Text

        SerialPort1.Write("new")

        wait()
        SerialPort1.Write(vbCr & My.Resources.Example_2 & vbCr)

        wait()
        SendKeys.Send("{ENTER}")

        wait()
        RichTextBox1.Text = prevRTB
        RichTextBox1.AppendText(vbCrLf & "> list")
        SendKeys.Send("{ENTER}")

    End Sub

    Private Sub Ex3FlashBothLEDsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ex3FlashBothLEDsToolStripMenuItem.Click
        Dim prevRTB As String

        prevRTB = RichTextBox1.Text

        SerialPort1.Write("new")

        wait()
        SerialPort1.Write(vbCr & My.Resources.Example_3 & vbCr)

        wait()

        wait()

        SendKeys.Send("{ENTER}")

        wait()
        RichTextBox1.Text = prevRTB
        RichTextBox1.AppendText(vbCrLf & "> list")
        SendKeys.Send("{ENTER}")

    End Sub


    Private Sub Ex5BASICsBitwiseExpressionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ex5BASICsBitwiseExpressionToolStripMenuItem.Click
        Dim prevRTB As String

        prevRTB = RichTextBox1.Text
        SerialPort1.Write("new")
        wait()
        SerialPort1.Write(vbCr & My.Resources.Example_5 & vbCr)
        wait()
        SendKeys.Send("{ENTER}")
        wait()
        RichTextBox1.Text = prevRTB
        RichTextBox1.AppendText(vbCrLf & "> list")
        SendKeys.Send("{ENTER}")

    End Sub

    Private Sub Ex6CreateASquareWaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ex6CreateASquareWaveToolStripMenuItem.Click
        Dim prevRTB As String

        prevRTB = RichTextBox1.Text
        SerialPort1.Write("new")
        wait()
        SerialPort1.Write(vbCr & My.Resources.Example_6 & vbCr)
        wait()
        SendKeys.Send("{ENTER}")
        wait()
        RichTextBox1.Text = prevRTB
        RichTextBox1.AppendText(vbCrLf & "> list")
        SendKeys.Send("{ENTER}")
    End Sub


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

    End Sub

    Private Sub tsmAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAbout.Click
        AboutBoxt.Show()

    End Sub


    Private Sub tsbEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditor.Click

        Editor()

    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click

    End Sub

    Private Sub ViewHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewHelpToolStripMenuItem.Click
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub Ex7ChannelOutputToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ex7ChannelOutputToolStripMenuItem.Click
        Dim prevRTB As String

        prevRTB = RichTextBox1.Text
        SerialPort1.Write("new")
        wait()
        SerialPort1.Write(vbCr & My.Resources.Example_7 & vbCr)
        wait()
        SendKeys.Send("{ENTER}")
        wait()
        RichTextBox1.Text = prevRTB
        RichTextBox1.AppendText(vbCrLf & "> list")
        SendKeys.Send("{ENTER}")
    End Sub

    Private Sub tsmOpenOutputWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOpenOutputWindow.Click
        My.Forms.frmOutput.Show()

    End Sub

End Class

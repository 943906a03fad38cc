Imports System.IO

''' <summary>One test for each job of the program, through its own forms against the PLC stand-in.</summary>
<TestFixture>
Public Class Jobs
    Inherits AtTheIdlePrompt

    <Test, Order(1)>
    Public Sub StartFindsThePlcAndItsPrompt()
        Assert.That(Terminal.ToolStripStatusLabel1.Text, Does.StartWith("PRIBERO PLC ("))
        Assert.That(Terminal.SerialPort1.IsOpen)
        Assert.That(frmTerminal.ScanFlg, [Is].False)
        Assert.That(Shown(Terminal.RichTextBox1), Does.StartWith(vbLf & "> "))
    End Sub

    <Test, Order(2)>
    Public Sub TerminalSendsTypedLinesAndShowsReplies()
        Type("10 print 1 2")
        Type("20 print 3 4")
        Type("list")
        Type("bogus")
        Assert.That(Shown(Terminal.RichTextBox1), Does.Contain("10 print 1 2" & vbLf & "20 print 3 4" & vbLf & "end"))
        Assert.That(Shown(Terminal.RichTextBox1), Does.Contain(vbLf & "error"))
        ' A program line with a command inside a word is sent, and continues no program.
        Type("30 rem control")
        Assert.That(frmTerminal.ScanFlg, [Is].False)
    End Sub

    <Test, Order(3)>
    Public Sub RunStreamsTheOutput()
        Type("10 print 1 2")
        Terminal.tsmRun.PerformClick()
        Assert.That(WaitFor(Function() Output.rtbPlay.Lines.Count(Function(l) l = "1 2") >= 3), Output.rtbPlay.Text)
        Assert.That(frmTerminal.ScanFlg And Output.Visible And Not Terminal.tsbRun.Enabled)
    End Sub

    <Test, Order(4)>
    Public Sub StopBringsThePromptBack()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        ' Queued before the click, because the timer only answers a dialog whose caption already
        ' heads the queue when that dialog shows.
        Answer("Stop Program", "OK")
        Output.tsmStop.PerformClick()
        Assert.That(WaitFor(Function() Terminal.RichTextBox1.Text.EndsWith("> ")))
        Assert.That(frmTerminal.ScanFlg, [Is].False)
        Assert.That(Terminal.tsbRun.Enabled And Not Terminal.RichTextBox1.ReadOnly)
        Type("list")
        Assert.That(Shown(Terminal.RichTextBox1), Does.EndWith("10 print 1 2" & vbLf & "end" & vbLf & "> "))
    End Sub

    <Test, Order(5)>
    Public Sub LoadTextFileReplacesTheProgram()
        Type("99 print old")
        LoadTextFile("10 print 7 8" & vbLf & "20 print 9 9" & vbLf)
        Assert.That(Shown(Terminal.RichTextBox1), Does.Contain("list" & vbLf & "10 print 7 8" & vbLf & "20 print 9 9" & vbLf & "end"))
        ' With the PLC gone, the failed load is reported and the terminal's box comes back.
        Terminal.SerialPort1.Close()
        ' With the port closed, the load must fail. The three queued answers are the warning, the
        ' Open dialog and the "Load Failed" message, in the order they appear.
        LoadTextFile("10 print 1 1", "Load Failed")
        Assert.That(Unanswered(), [Is].EqualTo(0))
        Assert.That(Terminal.RichTextBox1.Visible And Not Terminal.rtbHidden.Visible)
        ' Closing disposes the terminal, so the next setup's Start resets the shared fields and
        ' shows a new terminal.
        Terminal.Close()
    End Sub

    <Test, Order(6)>
    Public Sub SaveAsWritesTheListing()
        Type("10 print 5 6")
        Dim file As String = Path.Combine(TempFolder(), "saved.txt")
        AnswerSave(file)
        Terminal.tsbSave.PerformClick()
        ' After trimming, the file holds only the program line: neither the listing's "end" nor a
        ' prompt is saved.
        Assert.That(IO.File.ReadAllText(file).Trim(), [Is].EqualTo("10 print 5 6"))
    End Sub

    <Test, Order(7)>
    Public Sub EditorImportsChangesAndShowsErrorsRed()
        Type("10 print 1 1")
        Dim file As String = Path.Combine(TempFolder(), "edited.txt")
        Dim listed As String = Nothing
        ' Answers are taken in queue order, each matched by caption. This first Editor answer
        ' records the listing, writes one good and one bad line, and saves, which opens the
        ' dialogs that AnswerSave answers.
        Answer("Editor", Sub(editor)
                             listed = CType(editor, frmEditor).RichTextBox1.Text
                             CType(editor, frmEditor).RichTextBox1.Text = "10 print 2 2" & vbLf & "bad line"
                             CType(editor, frmEditor).tsbSaveEdit.PerformClick()
                         End Sub)
        AnswerSave(file)
        ' The open editor heads the queue again only after both save dialogs are answered, so the
        ' import always follows the save.
        Answer("Editor", Sub(editor)
                             ' The import's replies run past the end of the ring.
                             frmTerminal.DataHead = frmTerminal.BUFFERSIZE - 1
                             ' With DispTail at the same index, nothing is waiting to be
                             ' displayed, and both indexes start one row before the end of the
                             ' ring.
                             frmTerminal.DispTail = frmTerminal.DataHead
                             CType(editor, frmEditor).tsbImportEdit.PerformClick()
                         End Sub)
        Answer("Confirm Updates", "OK")
        ' The editor steps above run from the queued answers while this click and the pump after
        ' it keep the message loop going.
        Terminal.tsbEditor.PerformClick()
        Pump(500)
        Assert.That(listed.Trim(), [Is].EqualTo("10 print 1 1"))
        Assert.That(IO.File.ReadAllText(file), Does.Contain("bad line"))
        Dim box As RichTextBox = Terminal.RichTextBox1
        Assert.That(Shown(box), Does.Contain("10 print 2 2" & vbLf & "end"))
        box.Select(box.Text.LastIndexOf("error"), 5)
        Assert.That(box.SelectionColor, [Is].EqualTo(Color.Red))
        Assert.That(Terminal.tsbEditor.Enabled)
    End Sub

    <Test, Order(8)>
    Public Sub ExitEditorAsksAndKeepsTheProgram()
        Type("10 print 1 1")
        Answer("Editor", Sub(editor) CType(editor, frmEditor).tsbExit.PerformClick())
        Answer("Exit Editor", "OK")
        Terminal.tsbEditor.PerformClick()
        Assert.That(Unanswered(), [Is].EqualTo(0))
        Type("list")
        Assert.That(Shown(Terminal.RichTextBox1), Does.EndWith("10 print 1 1" & vbLf & "end" & vbLf & "> "))
        Assert.That(frmTerminal.flgEditor And Terminal.tsbEditor.Enabled)
    End Sub

    <Test, Order(9)>
    Public Sub SamplesAreLoadedAndListed()
        ' Each sample item loads a program whose first line is "10 rem " followed by the item's
        ' own text, and that program should then appear listed. The item's text also serves as the
        ' failure message.
        Dim items() As ToolStripMenuItem = {Terminal.BoilerPlateCodeToolStripMenuItem, Terminal.Ex2GenPurposeLEDToolStripMenuItem,
            Terminal.Ex3FlashBothLEDsToolStripMenuItem, Terminal.Ex4ToolStripMenuItem, Terminal.Ex5BASICsBitwiseExpressionToolStripMenuItem,
            Terminal.Ex6CreateASquareWaveToolStripMenuItem, Terminal.Ex7ChannelOutputToolStripMenuItem}
        For Each item As ToolStripMenuItem In items
            item.PerformClick()
            Pump(500)
            Assert.That(Shown(Terminal.RichTextBox1), Does.Contain("list" & vbLf & "10 rem " & item.Text & vbLf), item.Text)
        Next
    End Sub

    <Test, Order(10)>
    Public Sub ClearWindowLeavesThePrompt()
        Type("list")
        Terminal.tsbClear.PerformClick()
        Assert.That(Terminal.RichTextBox1.Text, [Is].EqualTo("> "))
    End Sub

    <Test, Order(11)>
    Public Sub OpenOutputWindow()
        ' The output window is closed first, so the menu click is what makes it visible; while it
        ' is open, that menu item is disabled.
        Output.Close()
        Terminal.tsmOpenOutputWindow.PerformClick()
        Assert.That(Output.Visible And Not Terminal.tsmOpenOutputWindow.Enabled)
    End Sub

    <Test, Order(12)>
    Public Sub ViewHelpOpensTheHelpFileInTheViewer()
        ' tests/run.sh names a viewer that writes the path it is given to its own name plus ".opened".
        Dim opened As String = Environment.GetEnvironmentVariable("MONO_HELP_VIEWER") & ".opened"
        ' The viewer should receive the help file's full path under the program's start-up folder.
        ' The test waits up to five seconds for the viewer's marker file.
        Terminal.ViewHelpToolStripMenuItem.PerformClick()
        Assert.That(WaitFor(Function() IO.File.Exists(opened)))
        Assert.That(IO.File.ReadAllText(opened).Trim(), [Is].EqualTo(Path.Combine(Application.StartupPath, "DI159-plc.chm")))
        ' Started as the program, the start-up folder is the one that holds PRIBERO.exe.
        Assert.That(IO.File.Exists(Path.Combine(Path.GetDirectoryName(GetType(frmTerminal).Assembly.Location), "DI159-plc.chm")))
    End Sub

    <Test, Order(13)>
    Public Sub AboutBoxShowsTheProduct()
        ' Single fails unless exactly one about box is open, so the click must show the box
        ' without waiting for it to close.
        Terminal.tsmAbout.PerformClick()
        Dim about As AboutBoxt = Application.OpenForms.OfType(Of AboutBoxt).Single()
        Assert.That(about.lblProductName.Text, [Is].EqualTo("PRIBERO Terminal"))
        about.OKButton.PerformClick()
        Assert.That(about.Visible, [Is].False)
    End Sub

    <Test, Order(14)>
    Public Sub MinimizingHidesTheOutputWindowUntilRestored()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        Terminal.WindowState = FormWindowState.Minimized
        Pump(300)
        Assert.That(Output.Visible, [Is].False)
        ' Restored as a user restores it: the window manager activates the window.
        Terminal.Activate()
        Pump(300)
        Assert.That(Output.Visible)
    End Sub

    <Test, Order(15)>
    Public Sub PauseFreezesACopyAndResumeGoesLive()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        Pump(500)
        Output.tsbPause.PerformClick()
        ' The copy is read straight after Pause, so the later comparison shows nothing was added
        ' to it while rows kept arriving in rtbPlay.
        Dim frozen As String = Output.rtbPause.Text
        Pump(500)
        Assert.That(Output.rtbPause.Visible And Output.tsbPause.Text = "Resume")
        Assert.That(Output.rtbPause.Text, [Is].EqualTo(frozen))
        Assert.That(Output.rtbPlay.Text.Length, [Is].GreaterThan(frozen.Length))
        Output.tsbPause.PerformClick()
        Assert.That(Output.rtbPause.Visible Or Output.tsbPause.Text <> "Pause", [Is].False)
    End Sub

    <Test, Order(16)>
    Public Sub RecordToCsvAndViewInExcel()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        Dim file As String = Path.Combine(TempFolder(), "data.csv")
        AnswerSave(file)
        Output.tsbExcelRecord.PerformClick()
        Pump(1000)
        Dim excel As String = ViewInExcel()
        Assert.That(excel, Does.StartWith("Excel stand-in opened " & file))
        Answer("Stop Recoarding", "Yes")
        Output.tsbExcelRecord.PerformClick()
        Dim rows() As String = IO.File.ReadAllLines(file)
        ' Row 1, not row 0, is expected to hold the start time, and the last row the stop time. If
        ' the check fails, the rows are shown joined by bars.
        Assert.That(Date.TryParse(rows(1), Nothing) And Date.TryParse(rows.Last(), Nothing), String.Join("|", rows))
        Assert.That(rows.Count(Function(r) r = "1,2"), [Is].GreaterThan(3))
        Assert.That(Output.tsbExcelRecord.Text, [Is].EqualTo("Record to .cvs"))
        ' Stopped while rows still arrive, the recorder waits without spinning.
        Dim busy As TimeSpan = Process.GetCurrentProcess().TotalProcessorTime
        Pump(1000)
        Assert.That((Process.GetCurrentProcess().TotalProcessorTime - busy).TotalMilliseconds, [Is].LessThan(500))
        ' Recorded again in the same run, the new file begins with its start time (a time has a ":").
        Dim again As String = Path.Combine(TempFolder(), "again.csv")
        AnswerSave(again)
        Output.tsbExcelRecord.PerformClick()
        Pump(500)
        Answer("Stop Recoarding", "Yes")
        Output.tsbExcelRecord.PerformClick()
        rows = IO.File.ReadAllLines(again)
        Assert.That(rows.First(Function(r) r <> ""), Does.Contain(":"), String.Join("|", rows))
        Assert.That(rows.Count(Function(r) r = "1,2"), [Is].GreaterThan(3))
    End Sub

    <Test, Order(17)>
    Public Sub ClearOutputWindow()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        Pump(300)
        Output.tsbClear.PerformClick()
        Assert.That(Output.rtbPlay.Text & Output.rtbPause.Text, [Is].Empty)
    End Sub

    <Test, Order(18)>
    Public Sub ExitAsksWhileRunningAndClosesThePort()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        ' Kept in a local variable because, once the form is disposed, the default instance behind
        ' Terminal would be a new form.
        Dim window As frmTerminal = Terminal
        Answer("Stop Program", "OK")
        window.ExitToolStripMenuItem.PerformClick()
        Assert.That(window.IsDisposed And Not window.SerialPort1.IsOpen)
    End Sub

    <Test, Order(19)>
    Public Sub StartWithARunningProgramOpensTheOutputWindow()
        Type("10 print 3 3")
        Type("run")
        Answer("Stop Program", "OK")
        ' Closing while a program runs asks "Stop Program". Answering OK lets the close go ahead,
        ' so the Start below shows a new terminal.
        Terminal.Close()
        Start()
        ' The new terminal is expected to find the PLC still running, set ScanFlg, and open the
        ' output window showing the program's "3 3" rows.
        Assert.That(frmTerminal.ScanFlg)
        Assert.That(WaitFor(Function() Output.Visible AndAlso Output.rtbPlay.Lines.Contains("3 3")))
    End Sub

    <Test, Order(20)>
    Public Sub StartWithoutTheDeviceOffersRetryThenCancelCloses()
        Terminal.Close()
        Dim sysfs As String = Environment.GetEnvironmentVariable("USB_SYSFS_ROOT")
        Environment.SetEnvironmentVariable("USB_SYSFS_ROOT", TempFolder())
        Answer("No PLC Device Found", "Retry")
        Answer("No PLC Device Found", "Cancel")
        Start()
        Environment.SetEnvironmentVariable("USB_SYSFS_ROOT", sysfs)
        Assert.That(Unanswered(), [Is].EqualTo(0))
        Assert.That(Started.IsDisposed)
    End Sub
End Class

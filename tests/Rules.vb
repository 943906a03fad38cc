Imports System.IO

''' <summary>The rules that the jobs rest on, through the program's own forms against the PLC stand-in.</summary>
<TestFixture>
Public Class Rules
    Inherits AtTheIdlePrompt

    <Test>
    Public Sub RowsWrapAroundTheRingForTheOutputWindowAndTheRecording()
        Type("10 print 1 2")
        ' Ten rows before the end of the ring.
        frmTerminal.DataHead = frmTerminal.BUFFERSIZE - 10
        frmTerminal.DispTail = frmTerminal.DataHead
        Terminal.tsbRun.PerformClick()
        Dim file As String = Path.Combine(TempFolder(), "wrap.csv")
        AnswerSave(file)
        Output.tsbExcelRecord.PerformClick()
        Assert.That(WaitFor(Function() frmTerminal.DataHead > 20 AndAlso frmTerminal.DataHead < 100), frmTerminal.DataHead.ToString())
        Pump(500)
        Answer("Stop Recoarding", "Yes")
        Output.tsbExcelRecord.PerformClick()
        Assert.That(Output.rtbPlay.Lines.Count(Function(l) l = "1 2"), [Is].GreaterThan(20))
        Assert.That(IO.File.ReadAllLines(file).Count(Function(r) r = "1,2"), [Is].GreaterThan(20))
    End Sub

    <Test>
    Public Sub EnterOnAnEarlierLineSendsItAndPromptsBelow()
        Type("10 print 1 2")
        Type("20 print 3 4")
        Dim box As RichTextBox = Terminal.RichTextBox1
        ' The earlier line is edited in place, then sent with Enter.
        box.Select(box.Text.IndexOf("10 print 1 2"), 12)
        box.SelectedText = "10 print 5 5"
        SendKeys.Send("{ENTER}")
        Pump(400)
        Dim lines() As String = box.Lines
        Assert.That(lines(lines.Length - 2), Does.StartWith(">").And.EndWith(" 10 print 5 5"))
        Assert.That(lines.Last(), [Is].EqualTo("> "))
        Type("list")
        Assert.That(Shown(box), Does.EndWith("10 print 5 5" & vbLf & "20 print 3 4" & vbLf & "end" & vbLf & "> "))
    End Sub

    <Test>
    Public Sub StopClosesAnOpenRecordingAndViewInExcelReportsMalformedLines()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        Dim file As String = Path.Combine(TempFolder(), "stopped.csv")
        AnswerSave(file)
        Output.tsbExcelRecord.PerformClick()
        Pump(500)
        Answer("Stop Program", "OK")
        Terminal.tsbStop.PerformClick()
        Dim rows() As String = IO.File.ReadAllLines(file)
        Assert.That(Date.TryParse(rows.Last(), Nothing), String.Join("|", rows))
        Assert.That(frmTerminal.StartExcelFlg And Output.tsbExcelRecord.Text = "Record to .cvs")
        IO.File.AppendAllText(file, """1,2" & vbCrLf & "3,4" & vbCrLf)
        Answer("PRIBERO", "OK")
        Dim excel As String = ViewInExcel()
        Assert.That(Unanswered(), [Is].EqualTo(0))
        Assert.That(excel, Does.StartWith("Excel stand-in opened " & file))
    End Sub

    <Test>
    Public Sub TheOutputWindowIsTrimmedToTheRowsSinceItsLastTrim()
        ' A hundred rows a second, which Mono's text boxes keep up with here; a faster stream than
        ' they take keeps run's DoEvents busy, and the click never returns.
        LoadTextFile(String.Join(vbLf, Enumerable.Range(1, 10).Select(Function(n) n & " print " & n)) & vbLf)
        Terminal.tsbRun.PerformClick()
        Dim seen As New List(Of Integer)
        Dim trims As New List(Of Integer)
        ' Each trim drops the window to the rows since the overflow box was last cleared, about 500.
        WaitFor(Function()
                    seen.Add(Output.rtbPlay.Lines.Length)
                    If seen.Count > 1 AndAlso seen(seen.Count - 2) - seen.Last() > 300 Then trims.Add(seen.Last())
                    Return trims.Count = 2
                End Function, 40000)
        Assert.That(trims, Has.Count.EqualTo(2).And.All.InRange(400, 700), String.Join(" ", seen.Distinct()))
        Assert.That(seen.Max(), [Is].LessThanOrEqualTo(1100))
    End Sub

    <Test>
    Public Sub ClosingWhileAProgramRunsCanBeCancelled()
        Type("10 print 1 2")
        Terminal.tsbRun.PerformClick()
        Answer("Stop Program", "Cancel")
        Terminal.Close()
        Assert.That(Unanswered(), [Is].EqualTo(0))
        Assert.That(Terminal.Visible And Terminal.SerialPort1.IsOpen And frmTerminal.ScanFlg)
        Assert.That(WaitFor(Function() Output.rtbPlay.Text.Length > 0))
    End Sub
End Class

Imports System.IO
Imports System.Threading
Imports PRIBERO.My

''' <summary>
''' Drives the program's own forms on the test thread, as a user would, against the PLC stand-in
''' that stubs/device/with-plc.sh attaches, and answers the dialogs that the program opens.
''' </summary>
Module Driver
    Private ReadOnly Answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private Seen As Form
    Private WithEvents Answerer As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}

    Public ReadOnly Property Terminal As frmTerminal
        Get
            Return MyProject.Forms.frmTerminal
        End Get
    End Property

    Public ReadOnly Property Output As frmOutput
        Get
            Return MyProject.Forms.frmOutput
        End Get
    End Property

    ''' <summary>A new empty folder for a test's files.</summary>
    Public Function TempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Queues what to do with the next dialog or window that shows this caption.</summary>
    Public Sub Answer(ByVal caption As String, ByVal action As Action(Of Form))
        Answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(caption, action))
    End Sub

    ''' <summary>
    ''' Queues the answer to the next dialog with this caption: the button to click and, for a file
    ''' dialog, the file name typed first.
    ''' </summary>
    Public Sub Answer(ByVal caption As String, ByVal button As String, Optional ByVal fileName As String = Nothing)
        Answer(caption, Sub(dialog)
                            If fileName IsNot Nothing Then
                                dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                            End If
                            dialog.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                        End Sub)
    End Sub

    ''' <summary>Answers a file dialog, and the prompt to create the file that follows.</summary>
    Public Sub AnswerSave(ByVal fileName As String)
        Answer("Save As", "Save", fileName)
        Answer("Save", "OK")
    End Sub

    Public Function Unanswered() As Integer
        Return Answers.Count
    End Function

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        ' A message wakes a modal loop that waits for one, as the pointer moving does for a user.
        Dim first As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.IsHandleCreated)
        first?.BeginInvoke(New Action(Sub() Return))
        If Answers.Count = 0 Then Return
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToList()
            If window.Text = Answers.Peek().Key AndAlso window.Visible Then
                ' A dialog is answered on the tick after the one that first sees it, once it has settled.
                If window IsNot Seen Then
                    Seen = window
                Else
                    Seen = Nothing
                    ' Run after this tick: a dialog that the answer opens needs the timer again.
                    Dim act As Action(Of Form) = Answers.Dequeue().Value
                    window.BeginInvoke(New Action(Sub() act(window)))
                End If
                Return
            End If
        Next
    End Sub

    ''' <summary>Keeps the program's message loop going for a while.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        WaitFor(Function() False, milliseconds)
    End Sub

    ''' <summary>Keeps the message loop going until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 5000) As Boolean
        Dim deadline As Date = Now.AddMilliseconds(milliseconds)
        Do Until condition()
            If Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>The terminal that Start showed last.</summary>
    Public Started As frmTerminal

    ''' <summary>
    ''' Starts the terminal as the program does, unless it is open already. A closed terminal
    ''' ended its process, so the next start begins with a new process's shared state.
    ''' </summary>
    Public Sub Start()
        If Started IsNot Nothing AndAlso Not Started.IsDisposed Then Return
        Array.Clear(frmTerminal.DataString, 0, frmTerminal.DataString.Length)
        frmTerminal.DataHead = 0
        frmTerminal.DispTail = 0
        frmTerminal.ScanFlg = False
        frmTerminal.excelflag = True
        frmTerminal.trdExcel = New Thread(AddressOf excelTask)
        frmTerminal.comNotOpened = True
        Started = Terminal
        Started.Show()
        Pump(500)
    End Sub

    ''' <summary>Types a line at the prompt and presses Enter.</summary>
    Public Sub Type(ByVal line As String)
        Terminal.Activate()
        WaitFor(Function() Form.ActiveForm Is Terminal)
        Terminal.RichTextBox1.Focus()
        Terminal.RichTextBox1.AppendText(line)
        Terminal.RichTextBox1.Select(Terminal.RichTextBox1.TextLength, 0)
        SendKeys.Send("{ENTER}")
        Pump(400)
    End Sub

    ''' <summary>The lines a text box shows.</summary>
    Public Function Shown(ByVal box As RichTextBox) As String
        Return String.Join(vbLf, box.Lines)
    End Function

    ''' <summary>
    ''' Loads a program into the PLC through the toolbar's Load, confirming the warning and, when
    ''' one is named, the message that reports the load.
    ''' </summary>
    Public Sub LoadTextFile(ByVal program As String, Optional ByVal message As String = Nothing)
        Dim file As String = Path.Combine(TempFolder(), "program.txt")
        IO.File.WriteAllText(file, program)
        Answer("PRIBERO PLC Terminal", "OK")
        Answer("Open", "Open", file)
        If message IsNot Nothing Then Answer(message, "OK")
        Terminal.tsbLoad.PerformClick()
        Pump(500)
    End Sub

    ''' <summary>Clicks the output window's View In Excel and returns what the Excel stand-in printed.</summary>
    Public Function ViewInExcel() As String
        Dim excel As New StringWriter
        Dim standardOutput As TextWriter = Console.Out
        Console.SetOut(excel)
        Output.tsbOpenExcel.PerformClick()
        Console.SetOut(standardOutput)
        Return excel.ToString()
    End Function

    ''' <summary>Stops a running program through the toolbar, confirming.</summary>
    Public Sub StopProgram()
        If Not frmTerminal.ScanFlg Then Return
        Answer("Stop Program", "OK")
        Terminal.tsbStop.PerformClick()
        WaitFor(Function() Terminal.RichTextBox1.Text.EndsWith("> "))
    End Sub
End Module

''' <summary>Each test begins at the terminal's idle prompt, with no program in the PLC.</summary>
Public MustInherit Class AtTheIdlePrompt
    <SetUp>
    Public Sub Idle()
        Start()
        StopProgram()
        Type("new")
    End Sub
End Class

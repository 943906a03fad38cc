' Stand-in for the PRIBERO PLC, a device: a plain program that socat puts on the far end of a
' pseudo-terminal (standard input and output). It keeps line-numbered program lines, answers
' new, list, run, cont, save and trace, and while running sends the items of each print line as
' one row, about ten times a second, until Ctrl-C. It does not evaluate BASIC.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Text
Imports System.Threading

Module PLC
    Private ReadOnly Output As Stream = Console.OpenStandardOutput()
    Private ReadOnly Input As New BlockingCollection(Of Integer)
    Private ReadOnly Program As New SortedDictionary(Of Integer, String)
    Private ReadOnly Saved As New Dictionary(Of String, SortedDictionary(Of Integer, String))
    Private Running As Boolean
    ' Index of the next program line a run goes through; -1 when there is no run to continue.
    Private NextLine As Integer = -1

    Sub Main(ByVal args As String())
        Dim reader As New Thread(AddressOf ReadInput) With {.IsBackground = True}
        reader.Start()
        If args.Length > 0 Then
            ' Like a PLC that runs its saved program at power-up.
            For Each row As String In File.ReadAllLines(args(0))
                If row.Trim() <> "" Then Execute(row)
            Next
            Execute("run")
        Else
            Send("> ")
        End If
        Dim line As New StringBuilder
        Dim lastWasCr As Boolean
        Do
            If Running Then
                RunPass()
                Continue Do
            End If
            Dim b As Integer = Input.Take()
            If b < 0 Then Exit Do
            If b = 10 AndAlso lastWasCr Then
                lastWasCr = False
            ElseIf b = 13 OrElse b = 10 Then
                lastWasCr = (b = 13)
                Dim text As String = line.ToString()
                line.Clear()
                If text.Trim() = "" Then
                    Send("> ")
                Else
                    Send(text & vbCrLf)
                    Execute(text)
                    If Not Running Then Send("> ")
                End If
            ElseIf b = 3 Then
                lastWasCr = False
                line.Clear()
            Else
                lastWasCr = False
                line.Append(ChrW(b))
            End If
        Loop
    End Sub

    Private Sub ReadInput()
        Dim stdin As Stream = Console.OpenStandardInput()
        Do
            Dim b As Integer = stdin.ReadByte()
            Input.Add(b)
            If b < 0 Then Exit Do
        Loop
    End Sub

    Private Sub Send(ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        Output.Write(bytes, 0, bytes.Length)
        Output.Flush()
    End Sub

    Private Sub Execute(ByVal text As String)
        Dim command As String = text.Trim()
        Dim words() As String = command.Split(New Char() {" "c}, 2, StringSplitOptions.RemoveEmptyEntries)
        Dim number As Integer
        If Integer.TryParse(words(0), number) Then
            If words.Length = 1 Then
                Program.Remove(number)
            Else
                Program(number) = number & " " & words(1).Trim()
            End If
            Return
        End If
        Select Case command.ToLowerInvariant()
            Case "new"
                Program.Clear()
                NextLine = -1
            Case "list"
                For Each row As String In Program.Values
                    Send(row & vbCrLf)
                Next
                Send("end" & vbCrLf)
            Case "run"
                NextLine = 0
                Running = True
            Case "cont"
                If NextLine < 0 Then
                    Send("error: no program to continue" & vbCrLf)
                Else
                    Running = True
                End If
            Case "save"
                Saved("") = New SortedDictionary(Of Integer, String)(Program)
            Case "trace on", "trace off"
            Case Else
                If words(0).ToLowerInvariant() = "save" Then
                    Saved(words(1).Trim()) = New SortedDictionary(Of Integer, String)(Program)
                Else
                    Send("error: unknown command " & command & vbCrLf)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' One pass through the program from NextLine, then a pause of a tenth of a second. Ctrl-C
    ''' stops the run before the next line, or at once during the pause, as a device answers a
    ''' break at once; other input is dropped.
    ''' </summary>
    Private Sub RunPass()
        Dim rows As New List(Of String)(Program.Values)
        Do
            ' Checked once more after the last line, waiting out the pause, so that an empty program
            ' stops too.
            Dim b As Integer
            Do While Input.TryTake(b, If(NextLine >= rows.Count, 100, 0))
                If b = 3 OrElse b < 0 Then
                    Running = False
                    Dim stopped As String = If(rows.Count = 0, "0", rows(NextLine Mod rows.Count).Split(" "c)(0))
                    Send("stopped at line " & stopped & vbCrLf & "> ")
                    If b < 0 Then Input.Add(b)
                    Return
                End If
            Loop
            If NextLine >= rows.Count Then Exit Do
            Dim statement() As String = rows(NextLine).Split(New Char() {" "c}, 2)
            If statement.Length = 2 AndAlso statement(1).StartsWith("print", StringComparison.OrdinalIgnoreCase) Then
                Send(PrintItems(statement(1).Substring(5)) & vbCrLf)
            End If
            NextLine += 1
        Loop
        NextLine = 0
    End Sub

    ''' <summary>The items of a print statement, separated by single spaces, quotes dropped.</summary>
    Private Function PrintItems(ByVal items As String) As String
        Dim result As New List(Of String)
        Dim item As New StringBuilder
        Dim quoted As Boolean
        For Each c As Char In items & " "
            If c = """"c Then
                quoted = Not quoted
            ElseIf c = " "c AndAlso Not quoted Then
                If item.Length > 0 Then result.Add(item.ToString())
                item.Clear()
            Else
                item.Append(c)
            End If
        Next
        Return String.Join(" ", result)
    End Function

End Module

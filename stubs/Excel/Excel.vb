' Stand-in for Excel, a host program: CreateObject("Excel.Application") makes this Application.
' It only reads a comma-delimited file into rows and says on standard output what it opened.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application
    Public Property Visible As Boolean
    Public ReadOnly Property Workbooks As New Workbooks
End Class

Public Class Workbooks
    ''' <summary>
    ''' Reads the file shared, as the recorder may still be writing it; each line is a row of
    ''' cells split at commas.
    ''' </summary>
    Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Format As Object = Nothing) As Workbook
        Dim rows As New List(Of String())
        Using reader As New StreamReader(New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Do While reader.Peek() >= 0
                rows.Add(reader.ReadLine().Split(","c))
            Loop
        End Using
        Console.WriteLine("Excel stand-in opened " & Filename & " with " & rows.Count & " rows")
        Return New Workbook(New Worksheet(rows))
    End Function
End Class

Public Class Workbook
    Private ReadOnly sheet As Worksheet

    Friend Sub New(ByVal sheet As Worksheet)
        Me.sheet = sheet
    End Sub

    Public ReadOnly Property Worksheets(ByVal Index As Integer) As Worksheet
        Get
            Return sheet
        End Get
    End Property
End Class

Public Class Worksheet
    Private ReadOnly rows As List(Of String())

    Friend Sub New(ByVal rows As List(Of String()))
        Me.rows = rows
    End Sub

    ''' <summary>One cell, addressed as letters and a row number, such as "A1".</summary>
    Public ReadOnly Property Range(ByVal Cell1 As String) As Range
        Get
            Dim letters As Integer = Cell1.TakeWhile(AddressOf Char.IsLetter).Count()
            Dim column As Integer = 0
            For Each c As Char In Cell1.Substring(0, letters).ToUpper()
                column = column * 26 + (AscW(c) - AscW("A"c) + 1)
            Next
            Dim row As Integer = CInt(Cell1.Substring(letters))
            Dim text As String = ""
            If row <= rows.Count AndAlso column <= rows(row - 1).Length Then text = rows(row - 1)(column - 1)
            Return New Range With {.Text = text}
        End Get
    End Property
End Class

Public Class Range
    Public Property Text As String
End Class

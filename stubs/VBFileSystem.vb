' A stand-in for the Visual Basic runtime's numbered-file functions (FileOpen, LineInput,
' PrintLine, ...), compiled into the program so that its calls bind here rather than to the runtime.
' Mono's Visual Basic runtime writes such files in the culture's code page but always reads them as
' UTF-8, so the program's Shift_JIS data files would not read back. These do what the runtime does on
' Windows: read and write in the system's encoding (Encoding.Default; Shift_JIS under ja_JP.SJIS).
' Only the forms the program calls are here.

Imports System.IO
Imports System.Text

Public Module VBFileSystem

    Private ReadOnly Files As New Dictionary(Of Integer, Object)

    Public Function FreeFile() As Integer
        Dim n As Integer = 1
        Do While Files.ContainsKey(n)
            n += 1
        Loop
        Return n
    End Function

    Public Sub FileOpen(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode,
                        Optional ByVal Access As OpenAccess = OpenAccess.Default,
                        Optional ByVal Share As OpenShare = OpenShare.Default)
        If Files.ContainsKey(FileNumber) Then Throw New IOException("File already open.")
        Select Case Mode
            Case OpenMode.Input
                Files(FileNumber) = New StreamReader(FileName, Encoding.Default, False)
            Case OpenMode.Output, OpenMode.Append
                Files(FileNumber) = New StreamWriter(FileName, Mode = OpenMode.Append, Encoding.Default)
            Case Else
                Throw New NotSupportedException(Mode.ToString())
        End Select
    End Sub

    ''' <summary>Closes the files named, or every open file when none is named; an unopened number is passed over.</summary>
    Public Sub FileClose(ByVal ParamArray FileNumbers() As Integer)
        Dim numbers = If(FileNumbers.Length = 0, Files.Keys.ToArray(), FileNumbers)
        For Each n In numbers
            If Files.ContainsKey(n) Then
                CType(Files(n), IDisposable).Dispose()
                Files.Remove(n)
            End If
        Next
    End Sub

    Public Function EOF(ByVal FileNumber As Integer) As Boolean
        Return Reader(FileNumber).Peek() < 0
    End Function

    Public Function LineInput(ByVal FileNumber As Integer) As String
        Dim line As String = Reader(FileNumber).ReadLine()
        If line Is Nothing Then Throw New EndOfStreamException("Input past end of file.")
        Return line
    End Function

    Public Sub Print(ByVal FileNumber As Integer, ByVal ParamArray Output() As Object)
        Writer(FileNumber).Write(String.Concat(Output))
    End Sub

    Public Sub PrintLine(ByVal FileNumber As Integer, ByVal ParamArray Output() As Object)
        Writer(FileNumber).Write(String.Concat(Output) & vbCrLf)
    End Sub

    Private Function Reader(ByVal n As Integer) As StreamReader
        If Not Files.ContainsKey(n) Then Throw New IOException("Bad file name or number.")
        Return CType(Files(n), StreamReader)
    End Function

    Private Function Writer(ByVal n As Integer) As StreamWriter
        If Not Files.ContainsKey(n) Then Throw New IOException("Bad file name or number.")
        Return CType(Files(n), StreamWriter)
    End Function

End Module

Imports System.IO
''' <summary>
''' The error log that every Catch appends to. A log that can not be written is passed over, so
''' the caller still returns its own error result.
''' </summary>
Public Module LogModule
    Public Sub AppendToLog(ByVal Text As String)
        Try
            File.AppendAllText("c:\log\log.txt", Text)
        Catch
        End Try
    End Sub
End Module

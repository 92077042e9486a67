' Writes each status message to the console as one line.
Imports System.Windows.Forms

Public Class DefaultStatusLogger
    Implements IStatusLogger
    Public Sub Log(ByVal message As String) Implements IStatusLogger.Log
        Console.WriteLine(message)
    End Sub
End Class

''' <summary>
''' Forwards each logged status message to a replaceable IStatusLogger, so output can be redirected
''' at runtime through SetDestination.
''' </summary>
Public Class StatusRouter
    Implements IStatusLogger
    Private mDestination As IStatusLogger

    Public Sub New(ByRef destination As IStatusLogger)
        mDestination = destination
    End Sub

    Public Sub Log(ByVal message As String) Implements IStatusLogger.Log
        mDestination.Log(message)
    End Sub

    Public Sub SetDestination(ByRef destination As IStatusLogger)
        mDestination = destination
    End Sub
End Class

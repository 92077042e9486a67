' Keeps one shared ThisDocument reference that can be assigned only while it is still empty.
Option Strict On
Option Explicit On

<Global.System.Diagnostics.DebuggerNonUserCode()>
Friend NotInheritable Class Globals
    Private Shared _ThisDocument As ThisDocument

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
    End Sub

    Friend Shared Property ThisDocument() As ThisDocument
        Get
            Return _ThisDocument
        End Get
        Set
            ' Once a non-Nothing value is stored, every later set throws NotSupportedException;
            ' assigning Nothing leaves the slot open for another set.
            If _ThisDocument Is Nothing Then
                _ThisDocument = Value
            Else
                Throw New NotSupportedException
            End If
        End Set
    End Property

End Class

' Shared helpers: a singleton revision whose IsNull is true, a base class that keeps observers in
' a list and notifies them in registration order, and a comparer that orders objects by their
' string form.
Imports System.Collections.Generic

Public Class NullRevision
    Inherits Revision

    Private Shared mInstance As Revision = New NullRevision()
    Private Sub New()
        ' Every number is set to its type's maximum.
        MyBase.New(Long.MaxValue, Long.MaxValue, Integer.MaxValue, Integer.MaxValue, String.Empty, EnumRevisionType.Mark)
    End Sub

    Public Overrides ReadOnly Property IsNull() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Shared ReadOnly Property Instance() As Revision
        Get
            Return mInstance
        End Get
    End Property

End Class

Public Class Observable

    Private observers As IList(Of IObserver) = New List(Of IObserver)()

    Protected Sub NotifyObservers(ByVal typeOfEvent As EnumTypeEvent, ByVal change As Object, ByVal currentRevision As Revision)
        For Each observer As IObserver In observers
            observer.NotifyChange(typeOfEvent, change, currentRevision)
        Next
    End Sub

    ''' <summary>
    ''' Adding the same observer twice makes it notified twice.
    ''' </summary>
    Public Sub AddObserver(ByRef observer As IObserver)
        observers.Add(observer)
    End Sub

End Class

Public Class ParameterComparer
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim stringX As System.String = x.ToString()
        Dim stringY As System.String = y.ToString()
        ' Compares the ToString results culture-sensitively.
        Return System.String.Compare(stringX, stringY)
    End Function
End Class

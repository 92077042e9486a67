''' <summary>
''' Observers receive the kind of replay change plus untyped change and revisions arguments.
''' </summary>
Public Interface IObserver
    Sub NotifyChange(ByVal typeOfEvent As EnumTypeEvent, _
                     ByVal change As Object, ByVal revisions As Object)

End Interface

''' <summary>
''' Implementers report through the read-only IsNull property whether they count as null.
''' </summary>
Public Interface INullable

    ReadOnly Property IsNull() As Boolean

End Interface

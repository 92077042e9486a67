''' <summary>
''' Classifies a revision as a mark, an insertion, a deletion or other.
''' </summary>
Public Enum EnumRevisionType

    Mark
    Insertion
    Deletion
    Other

End Enum

''' <summary>
''' Holds one piece of text together with four Revision references and two Boolean flags that
''' describe it. All seven values are set once by the constructor and can only be read afterwards,
''' through read-only properties.
''' </summary>
Public Class Fragment
    ''' <summary>
    ''' Stores each argument as given; none is checked, so Nothing is accepted for any of them.
    ''' </summary>
    Public Sub New(ByVal revisionInserted As Revision, ByVal revisionDeleted As Revision, ByVal startCreationBeforeDeletion As Boolean, ByVal content As String, ByVal breakInsertion As Revision, ByVal breakDeletion As Revision, ByVal endCreationAfterDeletion As Boolean)
        mRevisionInserted = revisionInserted
        mRevisionDeleted = revisionDeleted
        mStartCreationBeforeDeletion = startCreationBeforeDeletion
        mContent = content
        mBreakInsertion = breakInsertion
        mBreakDeletion = breakDeletion
        mEndCreationAfterDeletion = endCreationAfterDeletion
    End Sub
    Private mRevisionInserted As Revision
    Public ReadOnly Property RevisionInserted() As Revision
        Get
            Return mRevisionInserted
        End Get
    End Property
    Private mRevisionDeleted As Revision
    Public ReadOnly Property RevisionDeleted() As Revision
        Get
            Return mRevisionDeleted
        End Get
    End Property
    Private mStartCreationBeforeDeletion As Boolean
    Public ReadOnly Property StartCreationBeforeDeletion() As Boolean
        Get
            Return mStartCreationBeforeDeletion
        End Get
    End Property
    Private mEndCreationAfterDeletion As Boolean
    Public ReadOnly Property EndCreationAfterDeletion() As Boolean
        Get
            Return mEndCreationAfterDeletion
        End Get
    End Property
    Private mContent As String
    Public ReadOnly Property Content() As String
        Get
            Return mContent
        End Get
    End Property

    Private mBreakInsertion As Revision
    Public ReadOnly Property BreakInsertion() As Revision
        Get
            Return mBreakInsertion
        End Get
    End Property


    Private mBreakDeletion As Revision
    Public ReadOnly Property BreakDeletion() As Revision
        Get
            Return mBreakDeletion
        End Get
    End Property
End Class

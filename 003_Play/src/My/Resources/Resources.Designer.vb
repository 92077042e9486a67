Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Play.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die AbsoluteNumber ähnelt.
        '''</summary>
        Friend ReadOnly Property AbsoluteNumber() As String
            Get
                Return ResourceManager.GetString("AbsoluteNumber", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die AdditionType ähnelt.
        '''</summary>
        Friend ReadOnly Property AdditionType() As String
            Get
                Return ResourceManager.GetString("AdditionType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BackwardMovements ähnelt.
        '''</summary>
        Friend ReadOnly Property BackwardMovements() As String
            Get
                Return ResourceManager.GetString("BackwardMovements", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BeginTime ähnelt.
        '''</summary>
        Friend ReadOnly Property BeginTime() As String
            Get
                Return ResourceManager.GetString("BeginTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Bold ähnelt.
        '''</summary>
        Friend ReadOnly Property Bold() As String
            Get
                Return ResourceManager.GetString("Bold", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BoldItalic ähnelt.
        '''</summary>
        Friend ReadOnly Property BoldItalic() As String
            Get
                Return ResourceManager.GetString("BoldItalic", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BoldItalicUnderlined ähnelt.
        '''</summary>
        Friend ReadOnly Property BoldItalicUnderlined() As String
            Get
                Return ResourceManager.GetString("BoldItalicUnderlined", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BoldUnderlined ähnelt.
        '''</summary>
        Friend ReadOnly Property BoldUnderlined() As String
            Get
                Return ResourceManager.GetString("BoldUnderlined", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BreakCreated ähnelt.
        '''</summary>
        Friend ReadOnly Property BreakCreated() As String
            Get
                Return ResourceManager.GetString("BreakCreated", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die BreakDeleted ähnelt.
        '''</summary>
        Friend ReadOnly Property BreakDeleted() As String
            Get
                Return ResourceManager.GetString("BreakDeleted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die CharacterPositionRelatedToInsertionPoint ähnelt.
        '''</summary>
        Friend ReadOnly Property CharacterPositionRelatedToInsertionPoint() As String
            Get
                Return ResourceManager.GetString("CharacterPositionRelatedToInsertionPoint", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die CharactersRevisionsCount ähnelt.
        '''</summary>
        Friend ReadOnly Property CharactersRevisionsCount() As String
            Get
                Return ResourceManager.GetString("CharactersRevisionsCount", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ColumnIndex ähnelt.
        '''</summary>
        Friend ReadOnly Property ColumnIndex() As String
            Get
                Return ResourceManager.GetString("ColumnIndex", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ConsecutiveEpisodeCount ähnelt.
        '''</summary>
        Friend ReadOnly Property ConsecutiveEpisodeCount() As String
            Get
                Return ResourceManager.GetString("ConsecutiveEpisodeCount", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Content ähnelt.
        '''</summary>
        Friend ReadOnly Property Content() As String
            Get
                Return ResourceManager.GetString("Content", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ContentPlaceHolder ähnelt.
        '''</summary>
        Friend ReadOnly Property ContentPlaceHolder() As String
            Get
                Return ResourceManager.GetString("ContentPlaceHolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ContextBeforeRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property ContextBeforeRevision() As String
            Get
                Return ResourceManager.GetString("ContextBeforeRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die CosmeticalChanges ähnelt.
        '''</summary>
        Friend ReadOnly Property CosmeticalChanges() As String
            Get
                Return ResourceManager.GetString("CosmeticalChanges", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die CustomParameterName ähnelt.
        '''</summary>
        Friend ReadOnly Property CustomParameterName() As String
            Get
                Return ResourceManager.GetString("CustomParameterName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Deletion ähnelt.
        '''</summary>
        Friend ReadOnly Property Deletion() As String
            Get
                Return ResourceManager.GetString("Deletion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die DeletionType ähnelt.
        '''</summary>
        Friend ReadOnly Property DeletionType() As String
            Get
                Return ResourceManager.GetString("DeletionType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die DocLength ähnelt.
        '''</summary>
        Friend ReadOnly Property DocLength() As String
            Get
                Return ResourceManager.GetString("DocLength", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die DocumentChange ähnelt.
        '''</summary>
        Friend ReadOnly Property DocumentChange() As String
            Get
                Return ResourceManager.GetString("DocumentChange", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die EmptyDocument ähnelt.
        '''</summary>
        Friend ReadOnly Property EmptyDocument() As String
            Get
                Return ResourceManager.GetString("EmptyDocument", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die EndTime ähnelt.
        '''</summary>
        Friend ReadOnly Property EndTime() As String
            Get
                Return ResourceManager.GetString("EndTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die EpisodeType ähnelt.
        '''</summary>
        Friend ReadOnly Property EpisodeType() As String
            Get
                Return ResourceManager.GetString("EpisodeType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FinalTextCharacterPositionAfterRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property FinalTextCharacterPositionAfterRevision() As String
            Get
                Return ResourceManager.GetString("FinalTextCharacterPositionAfterRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FinalTextCharacterPositionBeforeRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property FinalTextCharacterPositionBeforeRevision() As String
            Get
                Return ResourceManager.GetString("FinalTextCharacterPositionBeforeRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Format ähnelt.
        '''</summary>
        Friend ReadOnly Property Format() As String
            Get
                Return ResourceManager.GetString("Format", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ForwardMovements ähnelt.
        '''</summary>
        Friend ReadOnly Property ForwardMovements() As String
            Get
                Return ResourceManager.GetString("ForwardMovements", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentBeginTimeDeletion ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentBeginTimeDeletion() As String
            Get
                Return ResourceManager.GetString("FragmentBeginTimeDeletion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentBeginTimeInsertion ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentBeginTimeInsertion() As String
            Get
                Return ResourceManager.GetString("FragmentBeginTimeInsertion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentBreak ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentBreak() As String
            Get
                Return ResourceManager.GetString("FragmentBreak", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentDeleted ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentDeleted() As String
            Get
                Return ResourceManager.GetString("FragmentDeleted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentEndTimeDeletion ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentEndTimeDeletion() As String
            Get
                Return ResourceManager.GetString("FragmentEndTimeDeletion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentEndTimeInsertion ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentEndTimeInsertion() As String
            Get
                Return ResourceManager.GetString("FragmentEndTimeInsertion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentFromIndex ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentFromIndex() As String
            Get
                Return ResourceManager.GetString("FragmentFromIndex", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentRevisionBreak ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentRevisionBreak() As String
            Get
                Return ResourceManager.GetString("FragmentRevisionBreak", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentRevisionDeleted ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentRevisionDeleted() As String
            Get
                Return ResourceManager.GetString("FragmentRevisionDeleted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentRevisionInserted ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentRevisionInserted() As String
            Get
                Return ResourceManager.GetString("FragmentRevisionInserted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentText ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentText() As String
            Get
                Return ResourceManager.GetString("FragmentText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die FragmentToIndex ähnelt.
        '''</summary>
        Friend ReadOnly Property FragmentToIndex() As String
            Get
                Return ResourceManager.GetString("FragmentToIndex", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Header ähnelt.
        '''</summary>
        Friend ReadOnly Property Header() As String
            Get
                Return ResourceManager.GetString("Header", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Index ähnelt.
        '''</summary>
        Friend ReadOnly Property Index() As String
            Get
                Return ResourceManager.GetString("Index", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Insertion ähnelt.
        '''</summary>
        Friend ReadOnly Property Insertion() As String
            Get
                Return ResourceManager.GetString("Insertion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Intervals ähnelt.
        '''</summary>
        Friend ReadOnly Property Intervals() As String
            Get
                Return ResourceManager.GetString("Intervals", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Italic ähnelt.
        '''</summary>
        Friend ReadOnly Property Italic() As String
            Get
                Return ResourceManager.GetString("Italic", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ItalicUnderlined ähnelt.
        '''</summary>
        Friend ReadOnly Property ItalicUnderlined() As String
            Get
                Return ResourceManager.GetString("ItalicUnderlined", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die LastEndTime ähnelt.
        '''</summary>
        Friend ReadOnly Property LastEndTime() As String
            Get
                Return ResourceManager.GetString("LastEndTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die LoggerVersion ähnelt.
        '''</summary>
        Friend ReadOnly Property LoggerVersion() As String
            Get
                Return ResourceManager.GetString("LoggerVersion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Mark ähnelt.
        '''</summary>
        Friend ReadOnly Property Mark() As String
            Get
                Return ResourceManager.GetString("Mark", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die NestingDepth ähnelt.
        '''</summary>
        Friend ReadOnly Property NestingDepth() As String
            Get
                Return ResourceManager.GetString("NestingDepth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die NestingLevel ähnelt.
        '''</summary>
        Friend ReadOnly Property NestingLevel() As String
            Get
                Return ResourceManager.GetString("NestingLevel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Normal ähnelt.
        '''</summary>
        Friend ReadOnly Property Normal() As String
            Get
                Return ResourceManager.GetString("Normal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die NrOfCharsAfter ähnelt.
        '''</summary>
        Friend ReadOnly Property NrOfCharsAfter() As String
            Get
                Return ResourceManager.GetString("NrOfCharsAfter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die NrOfCharsBefore ähnelt.
        '''</summary>
        Friend ReadOnly Property NrOfCharsBefore() As String
            Get
                Return ResourceManager.GetString("NrOfCharsBefore", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die NrOfCharsFinalAfter ähnelt.
        '''</summary>
        Friend ReadOnly Property NrOfCharsFinalAfter() As String
            Get
                Return ResourceManager.GetString("NrOfCharsFinalAfter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die NrOfCharsFinalBefore ähnelt.
        '''</summary>
        Friend ReadOnly Property NrOfCharsFinalBefore() As String
            Get
                Return ResourceManager.GetString("NrOfCharsFinalBefore", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ParagraphRevisionLevel ähnelt.
        '''</summary>
        Friend ReadOnly Property ParagraphRevisionLevel() As String
            Get
                Return ResourceManager.GetString("ParagraphRevisionLevel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die PauseAfterRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property PauseAfterRevision() As String
            Get
                Return ResourceManager.GetString("PauseAfterRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die PauseBeforeEpisode ähnelt.
        '''</summary>
        Friend ReadOnly Property PauseBeforeEpisode() As String
            Get
                Return ResourceManager.GetString("PauseBeforeEpisode", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die PauseBeforeRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property PauseBeforeRevision() As String
            Get
                Return ResourceManager.GetString("PauseBeforeRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die PauseTime ähnelt.
        '''</summary>
        Friend ReadOnly Property PauseTime() As String
            Get
                Return ResourceManager.GetString("PauseTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Periods ähnelt.
        '''</summary>
        Friend ReadOnly Property Periods() As String
            Get
                Return ResourceManager.GetString("Periods", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Position ähnelt.
        '''</summary>
        Friend ReadOnly Property Position() As String
            Get
                Return ResourceManager.GetString("Position", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ProducedCharacterCountAfterRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property ProducedCharacterCountAfterRevision() As String
            Get
                Return ResourceManager.GetString("ProducedCharacterCountAfterRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ProducedCharacterCountBeforeRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property ProducedCharacterCountBeforeRevision() As String
            Get
                Return ResourceManager.GetString("ProducedCharacterCountBeforeRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ProducedCharactersBetweenEpisodesCount ähnelt.
        '''</summary>
        Friend ReadOnly Property ProducedCharactersBetweenEpisodesCount() As String
            Get
                Return ResourceManager.GetString("ProducedCharactersBetweenEpisodesCount", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ProducedFinalTextCharacterCountAfterRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property ProducedFinalTextCharacterCountAfterRevision() As String
            Get
                Return ResourceManager.GetString("ProducedFinalTextCharacterCountAfterRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ProducedFinalTextCharacterCountBeforeRevision ähnelt.
        '''</summary>
        Friend ReadOnly Property ProducedFinalTextCharacterCountBeforeRevision() As String
            Get
                Return ResourceManager.GetString("ProducedFinalTextCharacterCountBeforeRevision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die ProductionTimeBetweenEpisodes ähnelt.
        '''</summary>
        Friend ReadOnly Property ProductionTimeBetweenEpisodes() As String
            Get
                Return ResourceManager.GetString("ProductionTimeBetweenEpisodes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RangeLength ähnelt.
        '''</summary>
        Friend ReadOnly Property RangeLength() As String
            Get
                Return ResourceManager.GetString("RangeLength", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RelativeNumber ähnelt.
        '''</summary>
        Friend ReadOnly Property RelativeNumber() As String
            Get
                Return ResourceManager.GetString("RelativeNumber", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RevFormat ähnelt.
        '''</summary>
        Friend ReadOnly Property RevFormat() As String
            Get
                Return ResourceManager.GetString("RevFormat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Revision ähnelt.
        '''</summary>
        Friend ReadOnly Property Revision() As String
            Get
                Return ResourceManager.GetString("Revision", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RevisionLengthInMilliSec ähnelt.
        '''</summary>
        Friend ReadOnly Property RevisionLengthInMilliSec() As String
            Get
                Return ResourceManager.GetString("RevisionLengthInMilliSec", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RevisionNumber ähnelt.
        '''</summary>
        Friend ReadOnly Property RevisionNumber() As String
            Get
                Return ResourceManager.GetString("RevisionNumber", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RevisionOperation ähnelt.
        '''</summary>
        Friend ReadOnly Property RevisionOperation() As String
            Get
                Return ResourceManager.GetString("RevisionOperation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RevisionsPerEpisodeCount ähnelt.
        '''</summary>
        Friend ReadOnly Property RevisionsPerEpisodeCount() As String
            Get
                Return ResourceManager.GetString("RevisionsPerEpisodeCount", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RevisionType ähnelt.
        '''</summary>
        Friend ReadOnly Property RevisionType() As String
            Get
                Return ResourceManager.GetString("RevisionType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die RevStartTime ähnelt.
        '''</summary>
        Friend ReadOnly Property RevStartTime() As String
            Get
                Return ResourceManager.GetString("RevStartTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Selection ähnelt.
        '''</summary>
        Friend ReadOnly Property Selection() As String
            Get
                Return ResourceManager.GetString("Selection", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die SentenceRevisionLevel ähnelt.
        '''</summary>
        Friend ReadOnly Property SentenceRevisionLevel() As String
            Get
                Return ResourceManager.GetString("SentenceRevisionLevel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Session ähnelt.
        '''</summary>
        Friend ReadOnly Property Session() As String
            Get
                Return ResourceManager.GetString("Session", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die SessionId ähnelt.
        '''</summary>
        Friend ReadOnly Property SessionId() As String
            Get
                Return ResourceManager.GetString("SessionId", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die StartingRevisionBetweenParagraphs ähnelt.
        '''</summary>
        Friend ReadOnly Property StartingRevisionBetweenParagraphs() As String
            Get
                Return ResourceManager.GetString("StartingRevisionBetweenParagraphs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die StartingRevisionBetweenSentences ähnelt.
        '''</summary>
        Friend ReadOnly Property StartingRevisionBetweenSentences() As String
            Get
                Return ResourceManager.GetString("StartingRevisionBetweenSentences", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die StartingRevisionBetweenSentences1 ähnelt.
        '''</summary>
        Friend ReadOnly Property StartingRevisionBetweenSentences1() As String
            Get
                Return ResourceManager.GetString("StartingRevisionBetweenSentences1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die StartingRevisionBetweenWords ähnelt.
        '''</summary>
        Friend ReadOnly Property StartingRevisionBetweenWords() As String
            Get
                Return ResourceManager.GetString("StartingRevisionBetweenWords", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die StartingRevisionWithinWords ähnelt.
        '''</summary>
        Friend ReadOnly Property StartingRevisionWithinWords() As String
            Get
                Return ResourceManager.GetString("StartingRevisionWithinWords", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Substitution ähnelt.
        '''</summary>
        Friend ReadOnly Property Substitution() As String
            Get
                Return ResourceManager.GetString("Substitution", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die SubstitutionType ähnelt.
        '''</summary>
        Friend ReadOnly Property SubstitutionType() As String
            Get
                Return ResourceManager.GetString("SubstitutionType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Time ähnelt.
        '''</summary>
        Friend ReadOnly Property Time() As String
            Get
                Return ResourceManager.GetString("Time", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die TypingErrors ähnelt.
        '''</summary>
        Friend ReadOnly Property TypingErrors() As String
            Get
                Return ResourceManager.GetString("TypingErrors", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Underlined ähnelt.
        '''</summary>
        Friend ReadOnly Property Underlined() As String
            Get
                Return ResourceManager.GetString("Underlined", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die WithinRevisionEpisodePause ähnelt.
        '''</summary>
        Friend ReadOnly Property WithinRevisionEpisodePause() As String
            Get
                Return ResourceManager.GetString("WithinRevisionEpisodePause", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die WithinRevisionPauseMeanTime ähnelt.
        '''</summary>
        Friend ReadOnly Property WithinRevisionPauseMeanTime() As String
            Get
                Return ResourceManager.GetString("WithinRevisionPauseMeanTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die WithinRevisionPauseNumber ähnelt.
        '''</summary>
        Friend ReadOnly Property WithinRevisionPauseNumber() As String
            Get
                Return ResourceManager.GetString("WithinRevisionPauseNumber", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die WithinWordRevisionLevel ähnelt.
        '''</summary>
        Friend ReadOnly Property WithinWordRevisionLevel() As String
            Get
                Return ResourceManager.GetString("WithinWordRevisionLevel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die WordRevisionLevel ähnelt.
        '''</summary>
        Friend ReadOnly Property WordRevisionLevel() As String
            Get
                Return ResourceManager.GetString("WordRevisionLevel", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

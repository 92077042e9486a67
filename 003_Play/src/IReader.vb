''' <summary>
''' Read takes three file names and fills the caller's tables through ByRef parameters. These are
''' the analysis header, description and index tables, revisions keyed by Long, fragments and the
''' per-statistic Long-to-Long maps. Because the logger is also ByRef, an implementation may replace
''' it.
''' </summary>
Public Interface IReader

    Sub Read(ByVal changeEventsFileName As String, _
             ByVal sNotationFileName As String, _
             ByVal revisionAnalysisFileName As String, _
             ByRef analysisParameterHeaderTable As IDictionary(Of String, String), _
             ByRef analysisParameterDescriptionTable As IDictionary(Of String, String), _
             ByRef indexTable As IDictionary(Of String, String), _
             ByRef revisions As IDictionary(Of Long, Revision), _
             ByRef fragments As IList(Of Fragment), _
             ByRef statistics As IDictionary(Of EnumStatistics, _
                                                IDictionary(Of Long, Long)), _
             ByRef statusLogger As IStatusLogger)

End Interface

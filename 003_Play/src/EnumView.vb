''' <summary>
''' Bit flags: None is zero and the four single views are distinct powers of two, so the combined
''' members are Or-ed from them. For example, RevAndChart is 1 Or 4, which is 5, and All is 15.
''' </summary>
Public Enum EnumView
    None = 0
    RevByRev = 1
    EventByEvent = 2
    Chart = 4
    AnalysisParameters = 8
    RevAndEvent = RevByRev Or EventByEvent
    RevAndChart = RevByRev Or Chart
    RevAndParam = RevByRev Or AnalysisParameters
    EventAndChart = EventByEvent Or Chart
    EventAndParam = EventByEvent Or AnalysisParameters
    ChartAndParam = Chart Or AnalysisParameters
    RevAndEventAndGraph = RevByRev Or EventByEvent Or Chart
    RevAndEventAndParam = RevByRev Or EventByEvent Or AnalysisParameters
    RevAndChartAndParam = RevByRev Or Chart Or AnalysisParameters
    EventAndChartAndParam = EventByEvent Or Chart Or AnalysisParameters
    All = RevByRev Or EventByEvent Or Chart Or AnalysisParameters
End Enum

' Draws statistics from a DataController as charts on a panel and tracks the controller's current
' event. The constructor copies the keys and the value list of each statistic. pnlChart_Paint
' turns the panel size, the stretch factors and the key range minKey..maxKey into origin,
' infinity, unitX and unitY. It then calls the Draw helpers, which read those fields, so the
' helpers give correct output only after that layout step within the same paint. Checkboxes, the
' range combos and the legend toggle change the flags, the range or the panel size and then
' repaint. NotifyChange and the trackbar keep the current event in step with the controller.
Imports System.IO

Public Class ChartForm
    Inherits BorderlessSizeableForm
    Implements IObserver

#Region "Private variables"
    'Stretchfactor van het scherm
    Dim stretchX As Double = 0
    ''' <summary>
    ''' Together with stretchX above, this is the panel's client size divided by 500, set on Load
    ''' and on panel resize. Margins are multiplied by it, so a 750-pixel-wide panel gives stretchX
    ''' 1.5 and a left margin of 45 pixels.
    ''' </summary>
    Dim stretchY As Double = 0

    'Grootte van de Grafiek 
    Dim minKey As Long = 0
    ''' <summary>
    ''' Only keys from minKey to maxKey are drawn. The constructor and the range combos set both
    ''' bounds, and pnlChart_Paint looks maxKey up in keys, so maxKey has to be one of the keys.
    ''' </summary>
    Dim maxKey As Long = 2100
    Dim minValue As Integer = 0
    ''' <summary>
    ''' DrawYLabels overwrites this with the TotalCharCount value at maxKey on every paint.
    ''' </summary>
    Dim maxValue As Integer = 400
    Dim maxDotSize As Integer = 0
    ''' <summary>
    ''' Both are computed in pnlChart_Paint before DrawChart runs. A pause of maxPauseSize is drawn
    ''' as a circle with a diameter of maxDotSize pixels.
    ''' </summary>
    Dim maxPauseSize As Integer = 0
    ''' <summary>
    ''' Pixels per key unit and per value unit, recomputed on every paint. For example, 440 plot
    ''' pixels across a key range of 44000 gives unitX 0.01.
    ''' </summary>
    Dim unitX As Double = 10
    Dim unitY As Double = 10
    Dim axisXLength As Double = 10
    Dim axisYLength As Double = 10

    ''' <summary>
    ''' The axis range is divided by this to get the step between labels.
    ''' </summary>
    Dim labelledValues As Integer = 10
    ''' <summary>
    ''' These are panel pixels: origin is the bottom left of the plot and infinity the top right.
    ''' Screen y grows downward, so origin.Y is larger than infinity.Y.
    ''' </summary>
    Dim origin As Point
    Dim infinity As Point
    ''' <summary>
    ''' This is the bottom left of the revision strip, which lies directly under the x axis and is
    ''' revisionBarHeight pixels tall.
    ''' </summary>
    Dim revisionBarLeftBottomPoint As Point
    ''' <summary>
    ''' These are label steps in key units and value units, not pixels.
    ''' </summary>
    Dim labelDiffX As Integer = 20
    Dim labelDiffY As Integer = 20

    'Data voor grafieken
    Dim keys As IList(Of Long)
    Dim revisionKeys As IList(Of Long)
    ''' <summary>
    ''' There is one list per statistic, and position i in each list belongs to keys(i). DrawChart
    ''' and pnlChart_Paint index the lists with positions in keys, so each list needs at least
    ''' keys.Count entries.
    ''' </summary>
    Dim values As IDictionary(Of EnumStatistics, IList(Of Long))
    ''' <summary>
    ''' The keys are enum names, so a checkbox name with its first three characters removed can be
    ''' looked up directly.
    ''' </summary>
    Dim checkStatistics As IDictionary(Of String, Boolean)
    Dim showKeys As Boolean
    ''' <summary>
    ''' DrawChart draws the series in ascending order of these values. Circles are drawn first and
    ''' plain lines last, so later styles paint over earlier ones.
    ''' </summary>
    Private Enum EnumChartStyle As Integer
        Circle = 1
        Area = 2
        DashedLine = 4
        Line = 8
    End Enum
    ''' <summary>
    ''' Every EnumStatistics member needs an entry in both dictionaries. DrawChart and the
    ''' constructor read them with the indexer, which throws for a missing key.
    ''' </summary>
    Dim graphStyles As IDictionary(Of EnumStatistics, EnumChartStyle)
    Dim graphColors As IDictionary(Of EnumStatistics, Color)

    'banen en toggles
    Dim lineColor As Color = Color.Black
    Dim graphColor As Color = Color.White
    Dim keyColor As Color = Color.Gray
    Dim revisionColor As Color = Color.Red
    Dim bigPauseColor As Color = Color.Pink
    Dim draggableLineColor As Color = Color.Aqua
    Dim dashedLineLength As Integer = 1
    Dim dashedLineGapLength As Integer = 2
    ''' <summary>
    ''' This is false from the start of a form resize until the panel raises its next Resize, and
    ''' pnlChart_Paint draws nothing while it is false.
    ''' </summary>
    Dim paintGraph As Boolean = True

    'font
    Dim chartFont As Font

    'aantal items voor revisiebalk
    Dim revisionBarHeight As Integer = 20

    ''' <summary>
    ''' The form registers itself as an observer of this controller and reads its keys, values,
    ''' revisions and current event from it.
    ''' </summary>
    Dim mDataController As DataController

    'huidige tijdsstempel
    Dim currentEventKey As Long

    'variabelen voor dragable lijn
    Dim oldCursor As System.Windows.Forms.Cursor
    Dim oldX As Integer

    'variabele om tijdens het draggen van de scroll bepaling te negeren.
    Dim delayRefresh As Boolean

    'bereik van de grafiek
    Dim timeToLong As IDictionary(Of String, Long)

    'marges voor de standaardtekening
    Dim marginLeft As Integer = 30
    Dim marginTop As Integer = 30
    Dim marginBottom As Integer = 50
    Dim marginRight As Integer = 30

    ''' <summary>
    ''' The constructor sets this from the key count, and NotifyChange counts notifications in
    ''' countEvents.
    ''' </summary>
    Dim maxCountEvents As Integer
    Dim countEvents As Integer = 0
#End Region

#Region " Public Functions "
    Sub New()
    End Sub
    ''' <summary>
    ''' Registers with the controller, builds the controls, copies the data and sets the trackbar to
    ''' the full key range.
    ''' </summary>
    Sub New(ByVal dataController As DataController)
        mDataController = dataController
        mDataController.AddObserver(Me)
        InitializeComponent()

        Me.Height = 500
        Me.Width = 500

        keys = New List(Of Long)
        values = New Dictionary(Of EnumStatistics, IList(Of Long))
        checkStatistics = New Dictionary(Of String, Boolean)
        graphStyles = New Dictionary(Of EnumStatistics, EnumChartStyle)
        graphColors = New Dictionary(Of EnumStatistics, Color)
        revisionKeys = New List(Of Long)(mDataController.RevisionKeys)

        ' keys is replaced on each pass, so it ends up holding the key list of the last statistic.
        ' The value lists are later read by the positions in that list.
        For Each type As EnumStatistics In System.Enum.GetValues(GetType(EnumStatistics))
            keys = New List(Of Long)(mDataController(type).Keys)
            values.Add(type, New List(Of Long)(mDataController(type).Values))
            ' All statistics start out visible.
            checkStatistics(type.ToString()) = True
        Next

        showKeys = True
        graphStyles(EnumStatistics.CursorPositionAfterEvent) = EnumChartStyle.DashedLine
        graphStyles(EnumStatistics.PresentCharCount) = EnumChartStyle.Area
        graphStyles(EnumStatistics.TotalCharCount) = EnumChartStyle.Line
        graphStyles(EnumStatistics.PauseSize) = EnumChartStyle.Circle

        graphColors(EnumStatistics.PresentCharCount) = Color.Blue
        graphColors(EnumStatistics.TotalCharCount) = Color.Red
        graphColors(EnumStatistics.CursorPositionAfterEvent) = Color.LimeGreen
        graphColors(EnumStatistics.PauseSize) = Color.Yellow
        For Each type As EnumStatistics In System.Enum.GetValues(GetType(EnumStatistics))
            ' The control is looked up by "chk" followed by the numeric enum value, searching
            ' nested controls too. When no control has that name, nothing gets coloured.
            For Each c As Control In Me.Controls.Find("chk" & CInt(type), True)
                c.ForeColor = graphColors(type)
            Next
        Next
        ' The size is given in pixels, so the text does not scale with the screen DPI.
        chartFont = New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Pixel)

        minKey = CInt(MinValueOf(keys))
        maxKey = CInt(MaxValueOf(keys))

        currentEventKey = minKey
        ' The trackbar range is the key range itself, so trkEvent.Value is a key.
        lblCurrEventKeyData.Text = ToTime(minKey)
        trkEvent.Minimum = minKey
        trkEvent.Maximum = maxKey

        ' For example, 1234 keys gives 1234 / 100 = 12.34, which rounds to 12, and 12 × 10 = 120.
        maxCountEvents = Math.Round((Math.Round(keys.Count / 100) * 10))
        trkEvent.SmallChange = values(EnumStatistics.TotalCharCount).Count

        ' The handler is attached here, after the data exists, because pnlChart_Paint needs keys
        ' and values.
        AddHandler pnlChart.Paint, AddressOf pnlChart_Paint
    End Sub

    ''' <summary>
    ''' Starts from 0, so an empty list gives 0 and the result is never negative. CInt throws an
    ''' OverflowException for values beyond the Integer range.
    ''' </summary>
    Private Function MaxValueOf(ByVal values As IList(Of Long)) As Long
        Dim maxValue As Long = 0
        For Each value As Long In values
            maxValue = CInt(Math.Max(maxValue, value))
        Next
        Return maxValue
    End Function

    Private Function MinValueOf(ByVal values As IList(Of Long)) As Long
        Dim minValue As Long = 0
        For Each value As Long In values
            minValue = CInt(Math.Min(minValue, value))
        Next
        Return minValue
    End Function

    ''' <summary>
    ''' Walks from minKey upward in steps of labelDiffX. At each step it draws a time label and a
    ''' tick below the revision strip, stopping once the step passes maxKey.
    ''' </summary>
    Private Sub DrawXLabels(ByRef g As Graphics, ByRef linePen As Pen, ByRef textBrush As Brush)
        Dim neededXlabels As Integer = minKey

        While (neededXlabels <= Me.maxKey And neededXlabels >= minKey)
            Dim startingPoint As Double
            If neededXlabels = minKey Then
                startingPoint = Me.revisionBarLeftBottomPoint.X
            Else
                startingPoint = (Me.revisionBarLeftBottomPoint.X + ((neededXlabels - minKey) * Me.unitX))
            End If

            ' This is half the pixel distance between labels, so the centred text box spans one
            ' label step. For example, labelDiffX 1000 with unitX 0.05 gives labels 50 pixels
            ' apart and 50-pixel-wide boxes.
            Dim textWidth As Double = Me.labelDiffX * Me.unitX / 2
            ' The label sits below the tick, which reaches a tenth of the scaled bottom margin
            ' under the revision strip.
            Dim textPoint As New Point(Math.Ceiling(startingPoint - textWidth), Math.Ceiling(marginBottom * Me.stretchY / 10 + Me.revisionBarLeftBottomPoint.Y + 2))

            Dim lineEndDown = New Point(startingPoint, Me.revisionBarLeftBottomPoint.Y)
            Dim lineStartDown As New Point(startingPoint, Math.Ceiling(marginBottom * Me.stretchY / 10 + Me.revisionBarLeftBottomPoint.Y))

            ' Labels whose position lies at or beyond the right end of the plot are skipped.
            If CInt(startingPoint) < Me.infinity.X Then
                Dim strFormat As New StringFormat()
                strFormat.Alignment = StringAlignment.Center
                g.DrawString(ToTime(neededXlabels), Me.chartFont, textBrush, New RectangleF(textPoint, New SizeF(textWidth * 2, Me.chartFont.Size)), strFormat)
                g.DrawLine(linePen, lineEndDown, lineStartDown)
            End If

            neededXlabels += Me.labelDiffX 'pause in seconds defines labels
        End While

    End Sub

    ''' <summary>
    ''' Labels the y axis from 0 in steps of labelDiffY, up to the TotalCharCount value at maxKey.
    ''' </summary>
    Private Sub DrawYLabels(ByRef g As Graphics, ByRef linePen As Pen, ByRef textBrush As Brush)
        Dim maxValue As Integer = 0
        ' keys.IndexOf returns -1 when maxKey is not a key, and the list indexer then throws.
        Me.maxValue = values(EnumStatistics.TotalCharCount)(keys.IndexOf(maxKey))
        While (maxValue <= Me.maxValue)

            ' For example, with origin.Y 430 and unitY 1, the value 40 sits at y 390.
            Dim yValue As Double = Me.origin.Y - (maxValue * Me.unitY)
            Dim textWidth As Double = Me.labelDiffY * (Me.unitY / 2)
            Dim textPoint As New Point(0, Math.Ceiling(yValue - textWidth))
            Dim lineEndDown As New Point(Me.origin.X, yValue)
            Dim lineStartDown As New Point(Math.Ceiling(Me.origin.X - marginLeft * Me.stretchX / 10), yValue)

            Dim strFormat As StringFormat = Nothing

            If yValue > Me.infinity.Y Then
                strFormat = New StringFormat()
                strFormat.LineAlignment = StringAlignment.Center
                strFormat.Alignment = StringAlignment.Far
                ' The text is right-aligned in a box nine tenths of the scaled left margin wide,
                ' so it ends just before the tick.
                g.DrawString(maxValue, Me.chartFont, textBrush, New RectangleF(textPoint, New SizeF(marginLeft * Me.stretchX * 9 / 10, textWidth * 2)), strFormat)
                g.DrawLine(linePen, lineEndDown, lineStartDown)
            End If

            maxValue += Me.labelDiffY
        End While
    End Sub

    ''' <summary>
    ''' Draws each checked statistic over the keys in range, in the style and colour set in the
    ''' constructor.
    ''' </summary>
    Private Sub DrawChart(ByRef g As Graphics)
        'Is dit de snelste methode?
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        Dim bigPauseCircle As New SolidBrush(bigPauseColor)
        Dim circleSize As Long
        Dim circleSizeY As Long
        Dim circleSizeX As Long
        Dim deltaY As Boolean = True
        Dim newArray As Array = System.Enum.GetValues(GetType(EnumStatistics))
        Dim statsList As ArrayList = New ArrayList(newArray)
        'Sorting stats by graphStyle
        While (deltaY = True)
            deltaY = False
            For statsCount As Integer = 0 To newArray.Length - 2
                Dim stat1 As EnumStatistics = statsList(statsCount)
                Dim stat2 As EnumStatistics = statsList(statsCount + 1)
                If graphStyles(stat1) > graphStyles(stat2) Then
                    Dim tmpstat As EnumStatistics
                    tmpstat = stat1
                    statsList(statsCount) = stat2
                    statsList(statsCount + 1) = tmpstat
                    deltaY = True
                End If
            Next
        End While
        'end sorting stats by graphStyle

        For Each stat As EnumStatistics In statsList
            If checkStatistics(stat.ToString()) Then


                Dim graphPen As New Pen(graphColors(stat), 2)
                Dim graphBrush As New SolidBrush(graphColors(stat))
                ' This holds the last in-range point drawn. It starts at (0,0), so for the point
                ' at minKey the previous point is used without subtracting minKey, and the first
                ' segment starts from the origin.
                Dim previousOfTwo As New KeyValuePair(Of Long, Long)(0, 0)

                For i As Integer = 0 To keys.Count - 1
                    'Checken als key tussen minimum en maximum range  
                    If keys(i) >= minKey AndAlso keys(i) <= maxKey Then
                        Dim currentOfTwo As New KeyValuePair(Of Long, Long)(keys(i), values(stat)(i))
                        Dim p1 As Point
                        Dim p2 As Point
                        Dim p3 As Point
                        Dim p4 As Point
                        Select Case graphStyles(stat)
                            Case EnumChartStyle.Line
                                ' Draws a segment from the previous in-range point to this one.
                                If CInt(origin.X - (currentOfTwo.Key * stretchX)) <= infinity.X AndAlso CInt(origin.Y - (currentOfTwo.Value * unitY)) >= infinity.Y Then
                                    p1 = New Point(Math.Ceiling(unitX * (currentOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * currentOfTwo.Value)))
                                    If currentOfTwo.Key <> minKey Then
                                        p2 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * previousOfTwo.Value)))
                                    Else
                                        p2 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key) + origin.X), Math.Ceiling(origin.Y - (unitY * previousOfTwo.Value)))
                                    End If
                                    g.DrawLine(graphPen, p2, p1)
                                End If
                            Case EnumChartStyle.DashedLine
                                ' The dash style is set on this statistic's own pen, which is
                                ' disposed after the loop, so other series are not affected.
                                graphPen.DashStyle = Drawing2D.DashStyle.Dash
                                If CInt(origin.X - (currentOfTwo.Key * stretchX)) <= infinity.X AndAlso CInt(origin.Y - (currentOfTwo.Value * unitY)) >= infinity.Y Then
                                    p1 = New Point(Math.Ceiling(unitX * (currentOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * currentOfTwo.Value)))
                                    If currentOfTwo.Key <> minKey Then
                                        p2 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * previousOfTwo.Value)))
                                    Else
                                        p2 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key) + origin.X), Math.Ceiling(origin.Y - (unitY * previousOfTwo.Value)))
                                    End If
                                    g.DrawLine(graphPen, p2, p1)
                                End If
                            ' Fills the band between this statistic and TotalCharCount, from the
                            ' previous key to this one. It uses the four corners p4 (previous
                            ' total), p2 (previous value), p1 (value) and p3 (total).
                            Case EnumChartStyle.Area
                                If CInt(origin.X - (currentOfTwo.Key * stretchX)) <= infinity.X AndAlso CInt(origin.Y - (currentOfTwo.Value * unitY)) >= infinity.Y Then
                                    p1 = New Point(Math.Ceiling(unitX * (currentOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * currentOfTwo.Value)))
                                    If currentOfTwo.Key <> minKey Then
                                        p2 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * previousOfTwo.Value)))
                                    Else
                                        p2 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key) + origin.X), Math.Ceiling(origin.Y - (unitY * previousOfTwo.Value)))
                                    End If
                                    ' The first key has no previous TotalCharCount value at i - 1,
                                    ' so only a line is drawn for it.
                                    If i > 0 Then
                                        p3 = New Point(Math.Ceiling(unitX * (currentOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * values(EnumStatistics.TotalCharCount)(i))))
                                        If currentOfTwo.Key <> minKey Then
                                            p4 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * values(EnumStatistics.TotalCharCount)(i - 1))))
                                        Else
                                            p4 = New Point(Math.Ceiling(unitX * (previousOfTwo.Key) + origin.X), Math.Ceiling(origin.Y - (unitY * values(EnumStatistics.TotalCharCount)(i - 1))))
                                        End If

                                        g.DrawLine(graphPen, p4, p2) 'left
                                        g.DrawLine(graphPen, p2, p1) 'bottom
                                        g.DrawLine(graphPen, p1, p3) 'right
                                        g.DrawLine(graphPen, p3, p4) 'top
                                        g.FillPolygon(graphBrush, New Point() {p4, p2, p1, p3})

                                    Else
                                        g.DrawLine(graphPen, p2, p1)
                                    End If

                                End If
                            ' The circle sits at the PresentCharCount height at the same position,
                            ' with a diameter proportional to the pause. For example, a pause of
                            ' 500 with maxPauseSize 2000 and maxDotSize 12 gives 6000 / 2000 = 3
                            ' pixels.
                            Case EnumChartStyle.Circle
                                Dim middleOfBigCircle As Point

                                If CInt(origin.X - currentOfTwo.Key * stretchX) <= infinity.X AndAlso CInt(origin.Y - values(EnumStatistics.PresentCharCount)(i) * unitY) >= infinity.Y Then
                                    middleOfBigCircle = New Point(Math.Ceiling(unitX * (currentOfTwo.Key - minKey) + origin.X), Math.Ceiling(origin.Y - (unitY * values(EnumStatistics.PresentCharCount)(i))))
                                    If currentOfTwo.Value <= maxPauseSize Then

                                        circleSize = (currentOfTwo.Value * maxDotSize) / maxPauseSize
                                        circleSizeY = circleSize
                                        circleSizeX = circleSizeY
                                        g.FillEllipse(graphBrush, CInt(Math.Ceiling(middleOfBigCircle.X - (circleSizeX / 2))), CInt(Math.Ceiling(middleOfBigCircle.Y - (circleSizeY / 2))), circleSizeX, circleSizeY)
                                    Else
                                        circleSize = Me.maxDotSize
                                        circleSizeY = circleSize
                                        circleSizeX = circleSizeY
                                        g.FillEllipse(bigPauseCircle, CInt(Math.Ceiling(middleOfBigCircle.X - (circleSizeX / 2))), CInt(Math.Ceiling(middleOfBigCircle.Y - (circleSizeY / 2))), circleSizeX, circleSizeY)
                                    End If
                                End If
                        End Select
                        previousOfTwo = currentOfTwo

                    End If
                Next
                graphPen.Dispose()
                graphBrush.Dispose()
            End If

        Next

        bigPauseCircle.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the line's length in pixels, such as 440 from (30,400) to (470,400). When the points
    ''' are not ordered as bottom left to top right, it draws nothing and returns 0, since Nothing
    ''' as a Double is 0.
    ''' </summary>
    Private Function DrawAxis(ByRef g As Graphics, ByRef linePen As Pen, ByVal origin As Point, ByVal infinity As Point) As Double
        'If the point of origin is not in the panel, the axis will not be drawn. A'm sure there are better (and faster) ways to do this, but this one works just fine. 
        'So I should also check if the point of infinity isn't out of sight.
        If origin.X <= infinity.X AndAlso infinity.Y <= origin.Y Then
            g.DrawLine(linePen, origin, infinity)
            Return Math.Sqrt((origin.X - infinity.X) ^ 2 + (origin.Y - infinity.Y) ^ 2)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Paints the plot background between the axes. It starts one pixel right of origin.X so the y
    ''' axis line is not covered.
    ''' </summary>
    Private Sub FillChart(ByRef g As Graphics)
        'creating the rectangle and givin it a color
        Dim RectangleOnPanel As New Rectangle(origin.X + 1, infinity.Y, infinity.X - origin.X, origin.Y - infinity.Y)
        Dim fillBrush As New SolidBrush(graphColor)

        'drawing the rectangle an filling it up
        g.FillRectangle(fillBrush, RectangleOnPanel)

        'Disposing the brush
        fillBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a dotted vertical line for each key in range, inside the strip between the x axis and
    ''' the bottom of the revision bar.
    ''' </summary>
    Private Sub DrawKeys(ByRef g As Graphics)
        Dim keyBrush As New Pen(keyColor)
        keyBrush.DashStyle = Drawing2D.DashStyle.Dot
        Dim minimumX As Integer = origin.X - 1
        Dim downPoint As Point
        Dim topPoint As Point

        Dim x As Integer
        For Each key As Long In keys
            If key >= minKey And key <= maxKey Then
                x = Math.Ceiling(unitX * (key - minKey) + revisionBarLeftBottomPoint.X)
                ' Keys that round to the same pixel column as the last line drawn are skipped.
                ' minimumX starts one pixel left of the axis, so a key at minKey is still drawn.
                If x <> minimumX Then
                    downPoint = New Point(x, origin.Y + 1)
                    topPoint = New Point(x, revisionBarLeftBottomPoint.Y - 1)
                    g.DrawLine(keyBrush, downPoint, topPoint)
                    minimumX = x
                End If
            End If
        Next
        keyBrush.Dispose()
    End Sub

    Private Sub DrawRevisionBar(ByRef g As Graphics, ByRef linePen As Pen)
        ' A height of 0, set when both Revisions and Key are unchecked, skips the whole strip.
        If revisionBarHeight > 0 Then
            'creating the rectangle and givin it a color
            Dim RectangleOnPanel As New Rectangle(Me.origin.X + 1, Me.origin.Y + 1, Me.infinity.X - Me.origin.X, Me.revisionBarLeftBottomPoint.Y - Me.origin.Y - 1)
            Dim fillBrush As New SolidBrush(Me.graphColor)
            Dim revisionBrush As New Pen(Me.revisionColor)

            ' Draws the bottom edge of the strip and extends the y axis down to it.
            DrawAxis(g, linePen, Me.revisionBarLeftBottomPoint, New Point(Me.infinity.X, Me.revisionBarLeftBottomPoint.Y))
            DrawAxis(g, linePen, Me.origin, Me.revisionBarLeftBottomPoint)

            'drawing the rectangle an filling it up
            g.FillRectangle(fillBrush, RectangleOnPanel)
            For Each item As Revision In Me.mDataController.getRevisions.Values
                ' Revisions with SequenceNumber 0, and those outside the range, get no marker.
                If item.SequenceNumber <> 0 AndAlso item.StartTime >= minKey AndAlso item.StartTime <= maxKey Then
                    ' A red vertical line through the strip at the revision's start time, placed
                    ' the same way as the x labels.
                    g.DrawLine(revisionBrush, New Point(Math.Ceiling(Me.revisionBarLeftBottomPoint.X + ((item.StartTime - minKey) * Me.unitX)), Me.revisionBarLeftBottomPoint.Y - 1), New Point(Math.Ceiling(Me.revisionBarLeftBottomPoint.X + ((item.StartTime - minKey) * Me.unitX)), Me.origin.Y + 1))
                End If
            Next

            'Disposing the brush
            fillBrush.Dispose()
            revisionBrush.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Lays the chart out on the panel: the margins scaled by the stretch factors, the plot from
    ''' origin (bottom left) to infinity (top right), and the revision bar under the x axis down to
    ''' revisionBarLeftBottomPoint. The keys minKey..maxKey span the x axis and the TotalCharCount
    ''' value at maxKey the y axis, each with labelledValues labels. Then it draws the chart and a
    ''' line at the current event.
    ''' </summary>
    Private Sub pnlChart_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' Nothing is drawn while the form is being resized.
        If Not paintGraph Then
            Return
        End If
        Dim g As Graphics = e.Graphics
        Dim linePen As New Pen(lineColor)
        Dim textBrush As Brush = New SolidBrush(lineColor)
        ' maxKey has to be one of the keys, since IndexOf returns -1 otherwise and the indexer
        ' throws.
        Dim topValue As Long = values(EnumStatistics.TotalCharCount)(keys.IndexOf(maxKey))

        ' For example, with a 500 by 500 panel, stretch factors of 1 and revisionBarHeight 20,
        ' origin is (30,430), infinity is (470,30) and the strip bottom is at y 450.
        origin = New Point(Math.Ceiling(marginLeft * stretchX), Math.Ceiling(pnlChart.ClientSize.Height - marginBottom * stretchY - revisionBarHeight))
        infinity = New Point(Math.Ceiling(pnlChart.ClientSize.Width - marginRight * stretchX), Math.Ceiling(marginTop * stretchY))
        revisionBarLeftBottomPoint = New Point(origin.X, origin.Y + revisionBarHeight)
        ' Math.Max keeps the divisor at least 1 when minKey equals maxKey or the top value is 0.
        unitX = (infinity.X - origin.X) / Math.Max(maxKey - minKey, 1)
        unitY = (origin.Y - infinity.Y) / Math.Max(topValue, 1)
        ' The x labels show whole seconds, so they are at least a second apart.
        labelDiffX = Math.Max((maxKey - minKey) \ labelledValues, 1000)
        ' This is integer division, so a top value of 400 gives a y label step of 40, and a top
        ' value of 5 gives a step of 1.
        labelDiffY = Math.Max(topValue \ labelledValues, 1)

        ' Starting at 1 keeps the circle-size division in DrawChart away from zero.
        maxPauseSize = 1
        For i As Integer = 0 To keys.Count - 1
            If keys(i) >= minKey AndAlso keys(i) <= maxKey Then
                maxPauseSize = Math.Max(maxPauseSize, values(EnumStatistics.PauseSize)(i))
            End If
        Next
        ' The largest circle is as tall as half a y label step.
        maxDotSize = Math.Ceiling(labelDiffY * unitY / 2)

        ' The order matters because each step paints over the ones before it. The background comes
        ' first, the series after the labels, and the current-event line last, on top.
        FillChart(g)
        axisXLength = DrawAxis(g, linePen, origin, New Point(infinity.X, origin.Y))
        axisYLength = DrawAxis(g, linePen, origin, New Point(origin.X, infinity.Y))
        If showKeys Then
            DrawKeys(g)
        End If
        DrawRevisionBar(g, linePen)
        DrawXLabels(g, linePen, textBrush)
        DrawYLabels(g, linePen, textBrush)
        DrawChart(g)

        ' The line at the current event is placed with the same key-to-pixel mapping as the
        ' series.
        Dim currentX As Integer = Math.Ceiling(unitX * (currentEventKey - minKey) + origin.X)
        Dim currentPen As New Pen(draggableLineColor, 2)
        g.DrawLine(currentPen, currentX, infinity.Y, currentX, revisionBarLeftBottomPoint.Y)
        currentPen.Dispose()
        textBrush.Dispose()
        linePen.Dispose()
    End Sub

    Private Sub Graph_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' pnlChart_Resize sets this back to True.
        paintGraph = False
    End Sub

    Private Sub pnlChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlChart.Resize
        paintGraph = True
        ' Resize can fire while the constructor is still running, before keys exists. In that case
        ' the stretch factors are left alone, and Load sets them again.
        If keys IsNot Nothing Then
            Me.stretchY = pnlChart.ClientSize.Height / 500
            Me.stretchX = pnlChart.ClientSize.Width / 500
        End If
    End Sub

#End Region

#Region "Public Interface"
    ''' <summary>
    ''' The arguments are ignored, and the current event is read back from the controller. Setting
    ''' trkEvent.Value from code does not raise Scroll, and it throws if the start time is outside
    ''' the trackbar's range.
    ''' </summary>
    Public Sub NotifyChange(ByVal typeOfEvent As EnumTypeEvent, ByVal change As Object, ByVal revision As Object) Implements IObserver.NotifyChange
        currentEventKey = mDataController.CurrentRevisionEvent.StartTime
        trkEvent.Value = currentEventKey
        lblCurrEventKeyData.Text = ToTime(currentEventKey)
        countEvents = countEvents + 1
    End Sub

#End Region

#Region "Private Window controls"

    ''' <summary>
    ''' Turns milliseconds into hours:minutes:seconds, with hours unpadded and not wrapped. For
    ''' example, 3725400 becomes 3725 seconds, then 62 minutes and 5 seconds, then "1:02:05".
    ''' </summary>
    Private Function ToTime(ByVal value As Long) As String
        Dim uren As Integer
        Dim restMinuten As Integer
        Dim minuten As Integer
        Dim restSeconden As Integer
        Dim seconden As Integer
        ' Math.Round rounds halves to the even number, so 2500 ms gives 2 seconds and 3500 ms
        ' gives 4.
        seconden = Math.Round(value / 1000)
        restSeconden = seconden Mod 60
        minuten = Math.Floor(seconden / 60)
        restMinuten = minuten Mod 60
        uren = Math.Floor(minuten / 60)
        Return uren & ":" & restMinuten.ToString("00") & ":" & restSeconden.ToString("00")
    End Function

    ''' <summary>
    ''' Handles the child checkboxes. The name without its "chk" prefix either matches a statistic
    ''' in checkStatistics or is one of Key and Revisions. The method then updates the group
    ''' checkboxes and repaints.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKey.CheckedChanged, chkPauseSize.CheckedChanged, chkPauseSize.CheckedChanged, chkPresentCharCount.CheckedChanged, chkTotalCharCount.CheckedChanged, chkRevisions.CheckedChanged, chkCursorPositionAfterEvent.CheckedChanged
        Dim type As CheckBox = CType(sender, CheckBox)
        If Not String.IsNullOrEmpty(type.Name) Then
            Dim graph As String = type.Name.Remove(0, 3)
            If checkStatistics.ContainsKey(graph) Then
                checkStatistics(graph) = type.Checked
            Else
                Select Case graph
                    Case "Key"
                        showKeys = chkKey.Checked
                    Case "Revisions"
                        ' The strip stays 10 pixels tall while either revisions or keys are shown,
                        ' since both are drawn inside it.
                        If chkRevisions.Checked Or chkKey.Checked Then
                            revisionBarHeight = 10
                        Else
                            revisionBarHeight = 0
                        End If
                End Select

            End If

            ' chkCharacters is checked when both character series are on, indeterminate when only
            ' one is on, and unchecked when neither is. Its handler is detached while it is set,
            ' so PrimaryCheckBox_CheckedChanged does not push the group state back onto the
            ' children.
            If chkTotalCharCount.Checked Or chkPresentCharCount.Checked Then
                RemoveHandler chkCharacters.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged
                chkCharacters.Checked = True
                If chkTotalCharCount.Checked Xor chkPresentCharCount.Checked Then
                    chkCharacters.CheckState = CheckState.Indeterminate
                Else
                    chkCharacters.CheckState = CheckState.Checked
                End If
                AddHandler chkCharacters.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged
            Else
                RemoveHandler chkCharacters.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged
                chkCharacters.Checked = False
                AddHandler chkCharacters.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged
            End If

            ' The same three-state rule applies to chkPauses, based on chkPauseSize and chkKey.
            If chkPauseSize.Checked Or chkKey.Checked Then
                RemoveHandler chkPauses.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged
                chkPauses.Checked = True
                If chkPauseSize.Checked Xor chkKey.Checked Then
                    chkPauses.CheckState = CheckState.Indeterminate
                Else
                    chkPauses.CheckState = CheckState.Checked
                End If
                AddHandler chkPauses.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged

            Else
                RemoveHandler chkPauses.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged
                chkPauses.Checked = False
                AddHandler chkPauses.CheckedChanged, AddressOf Me.PrimaryCheckBox_CheckedChanged
            End If
            pnlChart.Refresh()
        End If
    End Sub


    ''' <summary>
    ''' Applies a group checkbox's state to both of its children and to their flags. The children's
    ''' handlers are detached meanwhile, so CheckBox_CheckedChanged does not recompute the group
    ''' state halfway through.
    ''' </summary>
    Private Sub PrimaryCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPauses.CheckedChanged, chkCharacters.CheckedChanged
        Dim type As CheckBox = CType(sender, CheckBox)
        If Not String.IsNullOrEmpty(type.Name) Then
            Dim graph As String = type.Name.Remove(0, 3)
            Select Case graph
                Case "Characters"

                    RemoveHandler chkPresentCharCount.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged
                    RemoveHandler chkTotalCharCount.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged
                    chkPresentCharCount.Checked = CType(sender, CheckBox).Checked
                    checkStatistics("PresentCharCount") = CType(sender, CheckBox).Checked
                    chkTotalCharCount.Checked = CType(sender, CheckBox).Checked
                    checkStatistics("TotalCharCount") = CType(sender, CheckBox).Checked
                    AddHandler chkPresentCharCount.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged
                    AddHandler chkTotalCharCount.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged

                Case "Pauses"

                    RemoveHandler chkKey.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged
                    RemoveHandler chkPauseSize.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged
                    chkKey.Checked = CType(sender, CheckBox).Checked
                    showKeys = CType(sender, CheckBox).Checked
                    chkPauseSize.Checked = CType(sender, CheckBox).Checked
                    checkStatistics("PauseSize") = CType(sender, CheckBox).Checked
                    AddHandler chkKey.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged
                    AddHandler chkPauseSize.CheckedChanged, AddressOf Me.CheckBox_CheckedChanged

            End Select
        End If
        pnlChart.Refresh()
    End Sub

    Private Sub ChartForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The stretch factors are set here because the panel has its final size by the time the
        ' form loads.
        Me.stretchY = pnlChart.ClientSize.Height / 500
        Me.stretchX = pnlChart.ClientSize.Width / 500
        FillRange()
        ' The handlers are attached only after FillRange has filled the lists.
        AddHandler cmbRangeMin.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
        AddHandler cmbRangeMax.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
    End Sub

    Private Sub lblClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClose.Click
        ' Inside a ReplayForm the chart is hidden rather than closed, so it can be shown again,
        ' and the parent's menu is updated to match.
        If Me.MdiParent IsNot Nothing AndAlso TypeOf Me.MdiParent Is ReplayForm Then
            Me.Visible = False
            CType(Me.MdiParent, ReplayForm).updateMenu(Me)
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Steps at most one event per scroll, once the slider passes halfway to the neighbouring key.
    ''' For example, current 1000 and next 1600 jumps when the value exceeds 1300. With no
    ''' neighbouring key on the side being moved to, nothing happens.
    ''' </summary>
    Private Sub trkEvent_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkEvent.Scroll
        ' Only the controller is asked to move. currentEventKey and the trackbar change when
        ' NotifyChange is called.
        Dim index As Integer = keys.IndexOf(currentEventKey)
        If index < keys.Count - 1 AndAlso trkEvent.Value > currentEventKey AndAlso trkEvent.Value - currentEventKey > (keys(index + 1) - currentEventKey) / 2 Then
            mDataController.JumpToNextEvent()
        ElseIf index > 0 AndAlso trkEvent.Value < currentEventKey AndAlso currentEventKey - trkEvent.Value > (currentEventKey - keys(index - 1)) / 2 Then
            mDataController.JumpToPreviousEvent()
        End If
    End Sub

    ''' <summary>
    ''' When either combo has no selection, it gets the current bound selected, with its handler
    ''' detached so this handler does not run again. When both have a selection, the new range is
    ''' applied and both lists are rebuilt around it.
    ''' </summary>
    Private Sub cmbRange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cmbRangeMin.SelectedItem Is Nothing Then
            RemoveHandler cmbRangeMin.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
            cmbRangeMin.SelectedItem = ToTime(minKey)
            AddHandler cmbRangeMin.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
        ElseIf cmbRangeMax.SelectedItem Is Nothing Then
            RemoveHandler cmbRangeMax.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
            cmbRangeMax.SelectedItem = ToTime(maxKey) & ""
            AddHandler cmbRangeMax.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
        Else
            ' The selected text maps back to the earliest key with that text, so maxKey stays one
            ' of the keys, as pnlChart_Paint requires.
            minKey = timeToLong(cmbRangeMin.SelectedItem)
            maxKey = timeToLong(cmbRangeMax.SelectedItem)

            RemoveHandler cmbRangeMin.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
            RemoveHandler cmbRangeMax.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged

            ' The lists are cleared and refilled so the min list holds only times below the new
            ' maxKey and the max list only times above the new minKey.
            cmbRangeMin.Items.Clear()
            cmbRangeMax.Items.Clear()

            FillRange()
            cmbRangeMin.SelectedItem = ToTime(minKey)
            cmbRangeMax.SelectedItem = ToTime(maxKey)
            ' Refreshes the whole form, which repaints the chart with the new range.
            Me.Refresh()
            AddHandler cmbRangeMin.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
            AddHandler cmbRangeMax.SelectedIndexChanged, AddressOf cmbRange_SelectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' Maps each time text to the first key that produces it. For example, keys 1200 and 1400 both
    ''' show as "0:00:01", so that text maps to 1200. Duplicate texts are added only once to each
    ''' combo.
    ''' </summary>
    Private Sub FillRange()
        timeToLong = New Dictionary(Of String, Long)
        For Each key As Long In keys
            If Not timeToLong.ContainsKey(ToTime(key)) Then
                timeToLong.Add(ToTime(key), key)
            End If
            ' A start time must lie below the current maxKey and an end time above the current
            ' minKey.
            If key < Me.maxKey AndAlso Not Me.cmbRangeMin.Items.Contains(ToTime(key)) Then
                Me.cmbRangeMin.Items.Add(ToTime(key))
            End If
            If key > Me.minKey AndAlso Not Me.cmbRangeMax.Items.Contains(ToTime(key)) Then
                Me.cmbRangeMax.Items.Add(ToTime(key))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hiding the legend gives its 171 pixels of width to the chart panel, and showing it takes
    ''' them back. The Resize that follows recomputes the stretch factors.
    ''' </summary>
    Private Sub lblToggleLegend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblToggleLegend.Click
        Dim diff As Integer = 171
        If grpCheckGraph.Visible = True Then
            diff = 171
        Else
            diff = -171
        End If
        grpCheckGraph.Visible = Not grpCheckGraph.Visible
        pnlChart.Width += diff
    End Sub


    ''' <summary>
    ''' Saves Graph.png in the user's documents folder. File.Create overwrites any existing file at
    ''' that path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Renders the panel's client area into a bitmap of the panel's size and writes it as a
        ' PNG.
        Dim blt As New Bitmap(pnlChart.Width, pnlChart.Height)
        Dim rect = pnlChart.ClientRectangle
        pnlChart.DrawToBitmap(blt, rect)
        Using fs As FileStream = File.Create(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Graph.png"))
            pnlChart.DrawToBitmap(blt, rect)

            blt.Save(fs, Imaging.ImageFormat.Png)

            blt.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the panel as a PNG at the given path, overwriting any existing file. The drawing
    ''' keeps the panel's own size, so a bitmap larger than the panel leaves the extra area empty,
    ''' and a smaller one crops the chart.
    ''' </summary>
    Public Sub SaveChart(ByVal name As String, ByVal Height As Integer, ByVal Width As Integer)
        Dim blt As New Bitmap(Width, Height)
        Dim rect = pnlChart.ClientRectangle
        pnlChart.DrawToBitmap(blt, rect)

        ' The Using block closes the file stream even if saving throws.
        Using fs As FileStream = File.Create(name)
            pnlChart.DrawToBitmap(blt, rect)

            blt.Save(fs, Imaging.ImageFormat.Png)

            blt.Dispose()
        End Using
    End Sub


#End Region

End Class

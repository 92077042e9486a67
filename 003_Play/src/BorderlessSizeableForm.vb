' Gives a borderless window its own pointer-driven move and resize. The client area is cut into
' nine zones whenever they are needed. A left press in the middle starts a move and a press on one
' of the eight edge or corner strips starts a resize; MouseMove then applies the drag, or picks
' the matching cursor when no drag is on, and MouseUp ends it. The drag flags are state shared by
' these three handlers, so a drag lasts from MouseDown to MouseUp.
Option Explicit On
Option Strict On

Public Class BorderlessSizeableForm
    Inherits System.Windows.Forms.Form


#Region "Helpers:Variables"
    ''' <summary>
    ''' Width in pixels of the edge and corner zones; with 2, a 100 by 50 form has a 96 by 46 move
    ''' zone.
    ''' </summary>
    Private VIRTUALBORDER As Integer = 2

    ''' <summary>
    ''' Controls only the painting of the strips; the zones still react to the pointer when it is
    ''' False.
    ''' </summary>
    Private SHOWVIRTUALBORDERS As Boolean = True

    ''' <summary>
    ''' Limits enforced only by the resize drag in MouseMove.
    ''' </summary>
    Private MINHEIGHT As Integer = 10
    Private MAXHEIGHT As Integer = 300
    Private MINWIDTH As Integer = 20
    Private MAXWIDTH As Integer = 600

    ''' <summary>
    ''' Points built from Left or Top plus the pointer's client coordinates. RESIZESTART moves to
    ''' each new destination, so every MouseMove applies only the change since the previous one.
    ''' </summary>
    Private RESIZESTART As Point
    Private RESIZEDESTINATION As Point
    ''' <summary>
    ''' Client position of the press, kept so that a move holds the same spot of the form under the
    ''' pointer.
    ''' </summary>
    Private MOUSEPOS As Point

    Private R0, R1, R2, R3, R4, R5, R6, R7, R8, R9 As Rectangle

    'resize detection on borders
    Private ISMOVING As Boolean
    ''' <summary>
    ''' True for any press on an edge or corner; the eight direction flags say which one.
    ''' </summary>
    Private ISRESIZING As Boolean
    Private ISRESIZINGLEFT As Boolean
    Private ISRESIZINGRIGHT As Boolean
    Private ISRESIZINGTOP As Boolean
    Private ISRESIZINGBOTTOM As Boolean
    Private ISRESIZINGTOPRIGHT As Boolean
    Private ISRESIZINGTOPLEFT As Boolean
    Private ISRESIZINGBOTTOMRIGHT As Boolean
    Private ISRESIZINGBOTTOMLEFT As Boolean

#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Paint, MouseDown and MouseMove are wired here, while Load, Resize and MouseUp use
        ' Handles clauses.
        AddHandler Me.Paint, AddressOf BorderlessSizeableForm_Paint
        AddHandler Me.MouseDown, AddressOf BorderlessSizeableForm_MouseDown
        AddHandler Me.MouseMove, AddressOf BorderlessSizeableForm_MouseMove
    End Sub

#End Region

#Region "BorderlessSizeableForm"

    Private Sub BorderlessSizeableForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Removing the system border leaves moving and resizing to the handlers below;
        ' DoubleBuffered cuts flicker when the strips are repainted during a drag.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.BackColor = Color.FromArgb(217, 227, 237)
        Me.DoubleBuffered = True

    End Sub

    Private Sub BorderlessSizeableForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
#End Region

#Region "BorderlessSizeableForm:MouseDownData"
    ''' <summary>
    ''' Lays the zones over the current size: R1 to R4 the left, right, top and bottom edges, R5 to
    ''' R8 the top-left, top-right, bottom-left and bottom-right corners, all VIRTUALBORDER pixels
    ''' wide; R9 the rest, which moves the form; R0 the whole form.
    ''' </summary>
    Private Sub CalculateZones()
        Dim w As Integer = ClientSize.Width
        Dim h As Integer = ClientSize.Height
        Dim b As Integer = VIRTUALBORDER
        ' Rectangle.Contains excludes the right and bottom edges, so when width and height are at
        ' least twice VIRTUALBORDER, R1 to R9 tile the form and each point falls in exactly one of
        ' them.
        R0 = New Rectangle(0, 0, w, h)
        R1 = New Rectangle(0, b, b, h - 2 * b)
        R2 = New Rectangle(w - b, b, b, h - 2 * b)
        R3 = New Rectangle(b, 0, w - 2 * b, b)
        R4 = New Rectangle(b, h - b, w - 2 * b, b)
        R5 = New Rectangle(0, 0, b, b)
        R6 = New Rectangle(w - b, 0, b, b)
        R7 = New Rectangle(0, h - b, b, b)
        R8 = New Rectangle(w - b, h - b, b, b)
        R9 = New Rectangle(b, b, w - 2 * b, h - 2 * b)
    End Sub

    Private Sub BorderlessSizeableForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Zones are recalculated here so the strips follow the current size; only the eight strips
        ' are painted, in ForeColor.
        If SHOWVIRTUALBORDERS Then
            CalculateZones()
            Using borderBrush As New SolidBrush(ForeColor)
                e.Graphics.FillRectangles(borderBrush, New Rectangle() {R1, R2, R3, R4, R5, R6, R7, R8})
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Notes where the pointer went down and starts a move inside, or a resize on the edge or
    ''' corner under it.
    ''' </summary>
    Private Sub BorderlessSizeableForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Presses with other buttons leave the previous flags as they are.
        If e.Button <> MouseButtons.Left Then Return
        CalculateZones()
        MOUSEPOS = e.Location
        RESIZESTART = New Point(Left + e.X, Top + e.Y)
        ISRESIZINGLEFT = R1.Contains(e.Location)
        ISRESIZINGRIGHT = R2.Contains(e.Location)
        ISRESIZINGTOP = R3.Contains(e.Location)
        ISRESIZINGBOTTOM = R4.Contains(e.Location)
        ISRESIZINGTOPLEFT = R5.Contains(e.Location)
        ISRESIZINGTOPRIGHT = R6.Contains(e.Location)
        ISRESIZINGBOTTOMLEFT = R7.Contains(e.Location)
        ISRESIZINGBOTTOMRIGHT = R8.Contains(e.Location)
        ISMOVING = R9.Contains(e.Location)
        ' Any press inside the form but outside the move zone is a resize, and at most one
        ' direction flag is set because the zones don't overlap.
        ISRESIZING = R0.Contains(e.Location) And Not ISMOVING
    End Sub

    ''' <summary>
    ''' Shows the cursor of the zone under the pointer, and moves or resizes the form while a drag
    ''' is on. The width stays within MINWIDTH..MAXWIDTH and the height within MINHEIGHT..MAXHEIGHT.
    ''' </summary>
    Private Sub BorderlessSizeableForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If ISMOVING Then
            ' Moves by how far the pointer has drifted from its press point: pressed at (10,5) and
            ' now at (14,5) in client coordinates, the form shifts 4 pixels right.
            Location = New Point(Left + e.X - MOUSEPOS.X, Top + e.Y - MOUSEPOS.Y)
        ElseIf ISRESIZING Then
            RESIZEDESTINATION = New Point(Left + e.X, Top + e.Y)
            Dim dx As Integer = RESIZEDESTINATION.X - RESIZESTART.X
            Dim dy As Integer = RESIZEDESTINATION.Y - RESIZESTART.Y
            Dim newBounds As Rectangle = Bounds
            ' Left-side drags keep the right edge fixed: Width 300 with Right 400 and dx -10 gives
            ' width 310 and X 90. The width is clamped before X is derived, so at a limit the edge
            ' stops instead of the form moving.
            If ISRESIZINGLEFT Or ISRESIZINGTOPLEFT Or ISRESIZINGBOTTOMLEFT Then
                newBounds.Width = Math.Min(Math.Max(Width - dx, MINWIDTH), MAXWIDTH)
                newBounds.X = Right - newBounds.Width
            ElseIf ISRESIZINGRIGHT Or ISRESIZINGTOPRIGHT Or ISRESIZINGBOTTOMRIGHT Then
                newBounds.Width = Math.Min(Math.Max(Width + dx, MINWIDTH), MAXWIDTH)
            End If
            ' Top-side drags do the same for height and keep the bottom edge fixed.
            If ISRESIZINGTOP Or ISRESIZINGTOPLEFT Or ISRESIZINGTOPRIGHT Then
                newBounds.Height = Math.Min(Math.Max(Height - dy, MINHEIGHT), MAXHEIGHT)
                newBounds.Y = Bottom - newBounds.Height
            ElseIf ISRESIZINGBOTTOM Or ISRESIZINGBOTTOMLEFT Or ISRESIZINGBOTTOMRIGHT Then
                newBounds.Height = Math.Min(Math.Max(Height + dy, MINHEIGHT), MAXHEIGHT)
            End If
            ' A single Bounds assignment sets position and size together; Invalidate then repaints
            ' the strips at the new size.
            Bounds = newBounds
            RESIZESTART = RESIZEDESTINATION
            Invalidate()
        Else
            ' With no drag on, only the cursor changes: corners R5 and R8 share the top-left to
            ' bottom-right diagonal cursor, and R6 and R7 share the other one.
            CalculateZones()
            If R1.Contains(e.Location) Or R2.Contains(e.Location) Then
                Cursor = Cursors.SizeWE
            ElseIf R3.Contains(e.Location) Or R4.Contains(e.Location) Then
                Cursor = Cursors.SizeNS
            ElseIf R5.Contains(e.Location) Or R8.Contains(e.Location) Then
                Cursor = Cursors.SizeNWSE
            ElseIf R6.Contains(e.Location) Or R7.Contains(e.Location) Then
                Cursor = Cursors.SizeNESW
            Else
                Cursor = Cursors.Default
            End If
        End If
    End Sub
#End Region

#Region "BorderlessSizeableForm:MouseUpLogic"
    Private Sub BorderlessSizeableForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Clearing every flag returns MouseMove to cursor feedback until the next left press.
        ISMOVING = False

        ISRESIZING = False
        ISRESIZINGLEFT = False
        ISRESIZINGRIGHT = False
        ISRESIZINGTOP = False
        ISRESIZINGBOTTOM = False
        ISRESIZINGTOPRIGHT = False
        ISRESIZINGTOPLEFT = False
        ISRESIZINGBOTTOMRIGHT = False
        ISRESIZINGBOTTOMLEFT = False

    End Sub
#End Region


End Class

Option Explicit On
Option Strict On

Public Class BorderlessSizeableForm
    Inherits System.Windows.Forms.Form


#Region "Helpers:Variables"
    Private VIRTUALBORDER As Integer = 2

    Private SHOWVIRTUALBORDERS As Boolean = True

    Private MINHEIGHT As Integer = 10
    Private MAXHEIGHT As Integer = 300
    Private MINWIDTH As Integer = 20
    Private MAXWIDTH As Integer = 600

    Private RESIZESTART As Point
    Private RESIZEDESTINATION As Point
    Private MOUSEPOS As Point

    Private R0, R1, R2, R3, R4, R5, R6, R7, R8, R9 As Rectangle

    'resize detection on borders
    Private ISMOVING As Boolean
    Private ISREZISING As Boolean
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
    ''' <summary>
    ''' Paint, MouseDown and MouseMove are wired here, while Load, Resize and MouseUp use Handles
    ''' clauses.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Me.Paint, AddressOf BorderlessBorderlessSizeableForm_Paint
        AddHandler Me.MouseDown, AddressOf BorderlessSizeableForm_MouseDown
        AddHandler Me.MouseMove, AddressOf BorderlessSizeableForm_MouseMove
    End Sub

#End Region

#Region "BorderlessBorderlessSizeableForm"

    Private Sub BorderlessSizeableForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The border is removed at load time because the designer leaves the default border style.
        ' Moving and resizing then depend on the mouse handlers.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.BackColor = Color.FromArgb(217, 227, 237)
        Me.DoubleBuffered = True

    End Sub

    Private Sub BorderlessSizeableForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
#End Region

#Region "BorderlessSizeableForm:MouseDownData"

#End Region

#Region "BorderlessSizeableForm:MouseUpLogic"
    ''' <summary>
    ''' Releasing any mouse button ends every move or resize mode at once. This keeps a later
    ''' MouseMove without a button held from continuing the drag.
    ''' </summary>
    Private Sub BorderlessSizeableForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ISMOVING = False

        ISREZISING = False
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

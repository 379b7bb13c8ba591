' Provides a closable pop-up tooltip control that derived classes fill with content and then show
' at a screen point. The constructor builds a background painter, a pop-up host and an
' outside-click listener, then wires the mouse handlers. The painter draws the background and also
' supplies the size of the close area that the mouse handlers test. Showing detaches the control
' from its designer parent, passes that parent to the pop-up host, starts the listener and makes
' the control visible. CerrarToolTip undoes these steps and is reached from the close area, from
' an outside click or from callers.
Imports DorraVik
Imports AlroVio
Imports RalvoNia
Imports MitaVo
Imports CysaTo
Imports GTAyudaDeIconos
Imports GTAccesoCapaDatosSoporte
Imports Infragistics.Win.UltraWinGrid
Imports System.Linq.Enumerable
Public Class GTToolTipBase

    
#Region "Propiedades"



    ''' <summary>
    ''' Draws the background and holds the PermiteCerrar flag and the close-area width and height
    ''' that IsInCerrarArea reads.
    ''' </summary>
    Private _toolTipBackgroundPaint As IToolTipBackgroundPaint = Nothing
    Private _popUp As DALNENIAPopup = Nothing
    Private _clickOutsideControl As ClickOutsideControl = Nothing
    ''' <summary>
    ''' Designer parent, captured once by InicializarToolTip and later handed to the pop-up host; it
    ''' stays Nothing if the control had no parent at that first call.
    ''' </summary>
    Private _parentControle As Windows.Forms.Control = Nothing
    ''' <summary>
    ''' Not read by this class; derived classes use it through EsInitializado to run their one-time
    ''' setup only once.
    ''' </summary>
    Private _bEsInitializado As Boolean = False


#End Region

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar las Variables
        InicializarToolTipBackgroundPaint()
        InicializarPopUp()
        InicializarClickOutsideControl()

        ' Inicializar los eventos de los controles
        InicializarEventosDeControles()

    End Sub

    Private Sub InicializarToolTipBackgroundPaint()

        _toolTipBackgroundPaint = New BackgroundSkinToolTip

    End Sub

    Private Sub InicializarPopUp()

        _popUp = New DALNENIAPopup

    End Sub

    Private Sub InicializarClickOutsideControl()

        _clickOutsideControl = New ClickOutsideControl(Me)

    End Sub

    Private Sub InicializarEventosDeControles()

        ' Cerrar el ToolTip
        AddHandler Me.MouseMove, AddressOf _MouseMove
        AddHandler Me.MouseUp, AddressOf _MouseUp

        ' Cerrar cuando el Usuario hace click en el parent del toolTip
        AddHandler _clickOutsideControl.OnMouseClickOutsideControl, AddressOf _clickOutsideControlOnMouseClickOutsideControl

    End Sub


#Region "Heredable de los Controles que derivan de esta Clase"

    Protected ReadOnly Property ToolTipBackgroundPaint() As IToolTipBackgroundPaint
        Get
            Return _toolTipBackgroundPaint
        End Get
    End Property

    Protected Overloads Property EsInitializado() As Boolean
        Get
            Return _bEsInitializado
        End Get
        Set(ByVal value As Boolean)
            _bEsInitializado = value
        End Set
    End Property

#End Region

    Overloads Public Property PermiteCerrar() As Boolean
        Get
            Return _toolTipBackgroundPaint.PermiteCerrar
        End Get
        Set(ByVal value As Boolean)
            _toolTipBackgroundPaint.PermiteCerrar = value
            ' Repaints so the painter redraws with the new close setting.
            Me.Invalidate()
        End Set
    End Property

#Region "Overrides Paint"

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' The comparison avoids reassigning BackColor, and the repaint that assignment causes,
        ' when the schema color already matches.
        If Me.BackColor <> ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal Then
            Me.BackColor = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
        End If
        MyBase.OnPaintBackground(e)

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        With e.ClipRectangle
            ' Painting is skipped only for an empty clip; the painter always receives the full
            ' client rectangle and a green at alpha 135, never the clip.
            If .Width > 0 Or e.ClipRectangle.Height > 0 Then

                If Not _toolTipBackgroundPaint Is Nothing Then
                    _toolTipBackgroundPaint.OnToolTipBackgroundPaint(e.Graphics, Me.ClientRectangle, Color.FromArgb(135, Color.Green))
                End If

            End If
        End With


    End Sub

#End Region


#Region "Cerrar ToolTip"

    Private Sub _MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If IsInCerrarArea(e.Location) Then
            Me.Cursor = Windows.Forms.Cursors.Hand
        Else
            Me.Cursor = Windows.Forms.Cursors.Default
        End If

    End Sub

    Private Sub _MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If IsInCerrarArea(e.Location) Then
            CerrarToolTip()
        End If

        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

    Private Function IsInCerrarArea(ByVal location As Point) As Boolean

        ' The close area is a top-right strip kept 2 px inside the edges: with client width 200,
        ' CerrarWidth 20 and CerrarHeight 20, X must be 182 to 197 and Y 3 to 18.
        If location.X < (Me.ClientRectangle.Width - 2) And _
            location.X >= (Me.ClientRectangle.Width - (_toolTipBackgroundPaint.CerrarWidth - 2)) And _
            location.Y > 2 And _
            location.Y <= (_toolTipBackgroundPaint.CerrarHeight - 2) Then

            Return True

        End If

        Return False

    End Function

    Private Sub _clickOutsideControlOnMouseClickOutsideControl(ByVal button As System.Windows.Forms.MouseButtons)

        If Me.Visible Then
            CerrarToolTip()
        End If


    End Sub

#End Region

    Public Sub InicializarToolTip()
        Dim size As New Size

        ' Detaching runs only while no parent has been captured; Size is saved and reassigned
        ' around the removal so the control keeps its designed dimensions.
        If _parentControle Is Nothing And Not Me.Parent Is Nothing Then
            _parentControle = Me.Parent
            size = Me.Size
            _parentControle.Controls.Remove(Me)
            Me.Size = size
        End If

    End Sub

    Overridable Overloads Sub MostrarToolTip(ByVal location As Point)
        If Not Me.Visible Then

            InicializarToolTip()

            ' Puts the tooltip's bottom-right corner 10 px above the given point: with Width 300,
            ' Height 100 and location (500, 400) the pop-up opens at (200, 290), so the size must
            ' be final before this runs.
            location.Y = location.Y - (Me.Height + 10)
            location.X = location.X - Me.Width

            _clickOutsideControl.StartListen(New Size(Me.Width, Me.Height))
            _popUp.PopupShow(Me, _parentControle, location)
            Me.Visible = True
            Me.Focus()

        End If
    End Sub


    Public Sub CerrarToolTip()
        If Me.Visible Then

            ' Reverse of MostrarToolTip: the listener is stopped, the pop-up is closed and the
            ' control is hidden.
            _clickOutsideControl.StopListen()
            _popUp.PopupClose()
            Me.Visible = False

        End If
    End Sub

End Class

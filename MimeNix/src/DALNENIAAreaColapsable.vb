' Wraps a header strip and one hosted content control into a panel that collapses to the header's
' height or expands to a fixed taller height. Header appearance properties pass straight through
' to ctrlMaximizarMinimizarVerticalTope. The minimized state, the two heights, the margin and the
' hosted control all feed LlevarDimenciones, which resizes the panel and lays the content out
' under the header. _ctrlMaximizarMinimizarVerticalTopeMinimizarCambiar redoes the layout first
' and then re-raises MinimizarCambiar with this panel as sender.
Imports DorraVik

Public Class DALNENIAAreaColapsable

    ''' <summary>
    ''' Raised only after the layout has been adjusted to the new state, so handlers already see the
    ''' final Height.
    ''' </summary>
    Public Event MinimizarCambiar(ByVal sender As DALNENIAAreaColapsable, _
                                  ByVal bEsMinimizado As Boolean)


#Region "  Atributos  "

    Private _iAlturaMinimizado As Integer
    Private _iAlturaMaximizado As Integer
    Private _margenControle As Padding
    Private _controle As Control

    ''' <summary>
    ''' True only while LlevarDimenciones runs; _Resize checks it so the Height changes made during
    ''' layout do not start a nested layout.
    ''' </summary>
    Private _bEsActualizar As Boolean
    ''' <summary>
    ''' While True, layout calls are ignored unless forced, so several property changes can be made
    ''' and then applied with a single LlevarDimenciones(True).
    ''' </summary>
    Private _bCancelarLlevarDimenciones As Boolean

#End Region

#Region "  Propiedades  "

    Public Property IconoCabecera() As Bitmap
        Get
            Return ctrlMaximizarMinimizarVerticalTope.IconoCabecera
        End Get
        Set(ByVal value As Bitmap)
            ctrlMaximizarMinimizarVerticalTope.IconoCabecera() = value
        End Set
    End Property

    Public Property TextoCabecera() As String
        Get
            Return ctrlMaximizarMinimizarVerticalTope.TextoCabecera
        End Get
        Set(ByVal value As String)
            ctrlMaximizarMinimizarVerticalTope.TextoCabecera = value
        End Set
    End Property

    Public Property FuenteCabecera() As Font
        Get
            Return ctrlMaximizarMinimizarVerticalTope.FuenteCabecera
        End Get
        Set(ByVal value As Font)
            ctrlMaximizarMinimizarVerticalTope.FuenteCabecera = value
        End Set
    End Property

    Public ReadOnly Property TieneFocus() As Boolean
        Get
            Return ctrlMaximizarMinimizarVerticalTope.TieneFocus
        End Get
    End Property

    Public Property CancelarLlevarDimenciones() As Boolean
        Get
            Return _bCancelarLlevarDimenciones
        End Get
        Set(ByVal value As Boolean)
            _bCancelarLlevarDimenciones = value
        End Set
    End Property

    Public Property Controle() As Control
        Get
            Return _controle
        End Get
        Set(ByVal value As Control)
            ' The previous control is removed only if it is still a child of this panel; the new
            ' one is then added and laid out at once.
            If Not _controle Is Nothing And Me.Controls.Contains(_controle) Then
                Me.Controls.Remove(_controle)
            End If
            _controle = value
            Me.Controls.Add(_controle)
            LlevarDimenciones()
        End Set
    End Property


    Public Property MargenControle() As Padding
        Get
            Return _margenControle
        End Get
        Set(ByVal value As Padding)
            _margenControle = value
            LlevarDimenciones()
        End Set
    End Property

    Public Property AlturaMinimizado() As Integer
        Get
            Return _iAlturaMinimizado
        End Get
        Set(ByVal value As Integer)
            _iAlturaMinimizado = value
            LlevarDimenciones()
        End Set
    End Property

    Public Property AlturaMaximizado() As Integer
        Get
            Return _iAlturaMaximizado
        End Get
        Set(ByVal value As Integer)
            ' Unlike AlturaMinimizado, this setter does not redo the layout; the new height takes
            ' effect at the next LlevarDimenciones call, for example from a resize or a toggle.
            _iAlturaMaximizado = value
        End Set
    End Property

    Public Property DrawBottomLine() As Boolean
        Get
            Return ctrlMaximizarMinimizarVerticalTope.DrawBottomLine
        End Get
        Set(ByVal value As Boolean)
            ctrlMaximizarMinimizarVerticalTope.DrawBottomLine = value
        End Set
    End Property

    Public Property HooverCursor() As Cursor
        Get
            Return ctrlMaximizarMinimizarVerticalTope.HooverCursor
        End Get
        Set(ByVal value As Cursor)
            ctrlMaximizarMinimizarVerticalTope.HooverCursor = value
        End Set
    End Property

    Public Property EsMinimizado() As Boolean
        Get
            Return ctrlMaximizarMinimizarVerticalTope.EsMinimizado
        End Get
        Set(ByVal value As Boolean)
            ctrlMaximizarMinimizarVerticalTope.EsMinimizado = value
            ' Setting the state on the header repaints its arrow but raises no MinimizarCambiar,
            ' so the layout is applied here directly.
            LlevarDimenciones()
        End Set
    End Property

#End Region

#Region "  Metodos  "

    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If _bEsActualizar = False Then
            LlevarDimenciones()
        End If
    End Sub

    Private Sub _ctrlMaximizarMinimizarVerticalTopeMinimizarCambiar(ByVal bEsMinimizado As Boolean)
        LlevarDimenciones()
        RaiseEvent MinimizarCambiar(Me, bEsMinimizado)
    End Sub

    ''' <summary>
    ''' The optional flag forces the layout even while CancelarLlevarDimenciones is True. Example,
    ''' expanded: heights 24 and 200, margins left 2, top 4, right 2, bottom 4, width 300 give panel
    ''' Height 200, content Top 28, Height 200-(24+4+4)=168, Left 2 and Width 296.
    ''' </summary>
    Public Sub LlevarDimenciones(Optional ByVal bForceLlevarDimenciones As Boolean = False)
        If bForceLlevarDimenciones = True Or _bCancelarLlevarDimenciones = False Then
            _bEsActualizar = True

            ' The header always keeps the minimized height, so in the collapsed state the panel
            ' shows exactly the header and nothing else.
            ctrlMaximizarMinimizarVerticalTope.Height = _iAlturaMinimizado

            If ctrlMaximizarMinimizarVerticalTope.EsMinimizado = True Then
                Me.Height = _iAlturaMinimizado
            Else
                Me.Height = _iAlturaMaximizado
                If Not _controle Is Nothing Then
                    ' Anchoring is cleared so the bounds set below are the only placement; the
                    ' width follows the panel because _Resize runs this method again.
                    _controle.Anchor = AnchorStyles.None
                    _controle.Top = _iAlturaMinimizado + _margenControle.Top
                    _controle.Height = _iAlturaMaximizado - (_iAlturaMinimizado + _margenControle.Top + _margenControle.Bottom)
                    _controle.Left = _margenControle.Left
                    _controle.Width = Me.Width - (_margenControle.Left + _margenControle.Right)
                End If
            End If

            If Not _controle Is Nothing Then
                ' The content leaves the tab order while collapsed, so keyboard focus cannot move
                ' into the hidden control.
                _controle.TabStop = Not ctrlMaximizarMinimizarVerticalTope.EsMinimizado
            End If

            _bEsActualizar = False
        End If
    End Sub

#End Region

End Class

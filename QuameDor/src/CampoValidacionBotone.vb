' Wraps a GTBoton as a validation field that never holds a value, never counts as changed and
' always validates. The constructor initializes the base with fixed settings and hooks the
' button's KeyDown and click events. Unmodified Escape and F1–F12 go to the owner, and a click
' clears the error shown on the button.
Imports System.Windows.Forms

Imports MimeNix

Public Class CampoValidacionBotone
    Inherits CampoValidacionBase

    Public Sub New(ByVal owner As ICampoValidacion, _
                   ByVal errProveedor As ErrorProvider, _
                   ByVal btnTarget As GTBoton, _
                   ByVal iIDIdiomaCampoNombre As Integer)
        ' Resolves to the private four-argument overload below, not to the base method.
        Me.InitializeValidacion(owner, errProveedor, btnTarget, iIDIdiomaCampoNombre)

    End Sub

    Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, _
                                    ByVal errProveedor As ErrorProvider, _
                                    ByVal btnTarget As GTBoton, _
                                    ByVal iIDIdiomaCampoNombre As Integer)

        ' Required False and lengths of -1 turn off every text check; the baseline is Nothing.
        Me.InitializeValidacion(owner, errProveedor, CampoValidacionBase.enCampoTipo.Botone, CampoValidacionBase.enValidacionTipo.AllCharaceters, btnTarget, _
                                iIDIdiomaCampoNombre, String.Empty, _
                                False, -1, -1, _
                                Nothing)

        If btnTarget Is Nothing = False Then
            AddHandler btnTarget.KeyDown, AddressOf _InternalKeyDown
            AddHandler btnTarget.OnButtonClicked, AddressOf _InternalOnButtonClicked
        End If

    End Sub

    Protected Overrides Function ValidateInternal() As Boolean
        Return True
    End Function

    Public Overrides Sub SetFocus()
        Dim btn As GTBoton = Nothing
        Try
            ' The catch swallows a failed cast or a missing control, so SetFocus then does
            ' nothing.
            btn = CType(Me.TargetControl, GTBoton)
            btn.Focus()
        Catch
        End Try
    End Sub

    Protected Overrides Function AllowComma(ByVal sender As Object) As Boolean
        Return False
    End Function

    Protected Overrides Function AllowMinus(ByVal sender As Object) As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property EsCampoCambiar() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property ValorNuevo() As Object
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Unlike the base _KeyDown, this handler never raises OnEnter and suppresses no keys.
    ''' </summary>
    Private Sub _InternalKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Manejar los casos estandares
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.RaiseOnEscape()
                    Exit Sub

                Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12
                    Me.RaiseOnFunctionKeyDown(e.KeyCode)
                    Exit Sub

            End Select
        End If
    End Sub

    ''' <summary>
    ''' SetError with an empty string removes the icon but also sets PassedValidacion to False.
    ''' </summary>
    Private Sub _InternalOnButtonClicked(ByVal sender As GTBoton)
        ' Borrar el error actual
        Me.SetError(String.Empty)
    End Sub

End Class

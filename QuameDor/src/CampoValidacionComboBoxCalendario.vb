' Wraps a GTComboBoxCalendario as a validation field whose value is the selected day passed
' through CalendarioInfo.ObtenerPrimerDelDia. That normalized date becomes the baseline at
' construction, and the control's date-change event marks the field dirty. Once an edit has been
' reported, EsCampoCambiar compares the baseline with the current normalized date. Keys reach the
' owner only while the drop-down is closed, and ValidateInternal always passes.
Imports System
Imports System.Windows.Forms

Imports MimeNix
Imports RalvoNia

Public Class CampoValidacionComboBoxCalendario
    Inherits CampoValidacionBase


    Public Sub New(ByVal owner As ICampoValidacion, _
                   ByVal errProveedor As ErrorProvider, _
                   ByVal ctrlTarget As GTComboBoxCalendario, _
                   ByVal iIDIdiomaCampoNombre As Integer)
        Me.InitializeValidacion(owner, errProveedor, ctrlTarget, iIDIdiomaCampoNombre)
    End Sub

    Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, _
                    ByVal errProveedor As ErrorProvider, _
                    ByVal ctrlTarget As GTComboBoxCalendario, _
                    ByVal iIDIdiomaCampoNombre As Integer)

        ' Assigning Nothing to a Date gives its default value, which stays the baseline when no
        ' control is passed.
        Dim dtDiaOriginal As Date = Nothing
        If ctrlTarget Is Nothing = False Then dtDiaOriginal = CalendarioInfo.ObtenerPrimerDelDia(ctrlTarget.DiaSelecionado)
        Me.InitializeValidacion(owner, errProveedor, CampoValidacionBase.enCampoTipo.ComboBoxCalendario, CampoValidacionBase.enValidacionTipo.AllCharaceters, ctrlTarget, _
                                iIDIdiomaCampoNombre, String.Empty, _
                                False, -1, -1, _
                                dtDiaOriginal)

        ' The base _KeyDown is not hooked, so no keys are filtered; this class's own handler does
        ' the owner notifications.
        If ctrlTarget Is Nothing = False Then
            AddHandler ctrlTarget.KeyDown, AddressOf Me._KeyDownInternal
            AddHandler ctrlTarget.OnFechaCambiar, AddressOf Me._OnFechaCambiar
        End If

    End Sub


    Protected Overrides Function ValidateInternal() As Boolean
        Return True
    End Function

    Public Overrides Sub SetFocus()
        Dim comboBoxCalendario As GTComboBoxCalendario = Nothing
        Try
            comboBoxCalendario = CType(Me.TargetControl, GTComboBoxCalendario)
            comboBoxCalendario.Focus()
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
            Dim bIsCambiar As Boolean = False
            Dim dtCompararValor As DateTime
            Dim dtValornuevoValor As DateTime


            ' ValorOriginal must hold a date for CDate to succeed; the constructor and
            ' ValorNuevoEsValorOriginal both store one.
            dtCompararValor = CDate(Me.ValorOriginal)
            dtValornuevoValor = CalendarioInfo.ObtenerPrimerDelDia(CType(Me.TargetControl, GTComboBoxCalendario).DiaSelecionado)


            ' Dirty alone is not enough: picking another day and then the original again leaves
            ' EsCambiar True, but Compare returns 0, so no change is reported.
            If Me.EsCambiar Then
                bIsCambiar = (DateTime.Compare(dtCompararValor, dtValornuevoValor) <> 0)

            Else
                ' No dirty has been notified yet.
                bIsCambiar = False

            End If

            Return bIsCambiar
        End Get

    End Property

    Public Overrides ReadOnly Property ValorNuevo() As Object
        Get
            Return CalendarioInfo.ObtenerPrimerDelDia(CType(Me.TargetControl, GTComboBoxCalendario).DiaSelecionado)
        End Get
    End Property

    ''' <summary>
    ''' The new date is not used here, because EsCampoCambiar and ValorNuevo reread the control.
    ''' </summary>
    Protected Overridable Sub _OnFechaCambiar(ByVal sender As GTComboBoxCalendario, ByVal dtFechaNuevo As DateTime)
        Me.SetIsDirty()
    End Sub

    Protected Overridable Sub _KeyDownInternal(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' No checar si el calendario seta droppedDown
        If CType(Me.TargetControl, GTComboBoxCalendario).EsDroppedDown() Then
            Exit Sub
        End If

        ' Chequear los KeyPress standards
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Enter
                    Me.RaiseOnEnter()
                    Exit Sub

                Case Keys.Escape
                    Me.RaiseOnEscape()
                    Exit Sub

                Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12
                    Me.RaiseOnFunctionKeyDown(e.KeyCode)
                    Exit Sub

            End Select
        End If
    End Sub

End Class

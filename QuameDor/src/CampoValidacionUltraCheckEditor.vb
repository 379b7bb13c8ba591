' Wraps an Infragistics UltraCheckEditor so it takes part in change tracking without ever failing
' validation. The single constructor reaches the private InitializeValidacion. It passes the
' starting Checked value to the base initializer with the AllCharaceters type, no required flag
' and no length limits, then wires the key and check-state events. _AfterCheckStateChanged calls
' SetIsDirty, and EsCampoCambiar compares the current Boolean with the original one.
Imports MimeNix
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win

Public Class CampoValidacionUltraCheckEditor
    Inherits CampoValidacionBase

    '*
    '*  CONSTRUCTOR
    '*
    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal uceTarget As UltraCheckEditor, ByVal iIDIdiomaCampoNombre As Integer)

        InitializeValidacion(owner, errProveedor, uceTarget, iIDIdiomaCampoNombre)
    End Sub

    Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal uceTarget As UltraCheckEditor, ByVal iIDIdiomaCampoNombre As Integer)

        Dim bCheckedOriginal As Boolean = False
        ' With no control the value passed on stays False, and no handlers are attached below.
        If Not uceTarget Is Nothing Then bCheckedOriginal = uceTarget.Checked
        InitializeValidacion(owner, errProveedor, enCampoTipo.UltraCheckEditor, enValidacionTipo.AllCharaceters, uceTarget, iIDIdiomaCampoNombre, String.Empty, False, -1, -1, bCheckedOriginal)

        ' Error icons for this control sit at the bottom left; this is set after the base
        ' initializer has run.
        Me.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomLeft

        If Not uceTarget Is Nothing Then

            AddHandler uceTarget.KeyDown, AddressOf _KeyDown
            AddHandler uceTarget.AfterCheckStateChanged, AddressOf _AfterCheckStateChanged
        End If
    End Sub

    '*
    '*  OVERRIDES/EVENTS
    '*
    Protected Overrides Function ValidateInternal() As Boolean

        ' A check box has no invalid state, so validation always succeeds.
        Return True
    End Function

    Public Overrides Sub SetFocus()
        Dim uceEnfocar As UltraCheckEditor = Nothing

        Try
            uceEnfocar = TargetControl
            uceEnfocar.Focus()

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
            Dim bEsCambiar As Boolean = False
            Dim bValorOriginal As Boolean = Me.ValorOriginal
            Dim bValorNuevo As Boolean = CType(Me.TargetControl, UltraCheckEditor).Checked

            If Me.EsCambiar Then

                ' Reports a change only when EsCambiar is set and the state differs. Toggling
                ' twice back to the original reports no change, even though SetIsDirty was called
                ' on each toggle.
                bEsCambiar = Not (bValorOriginal = bValorNuevo)
            Else

                bEsCambiar = False
            End If

            Return bEsCambiar
        End Get
    End Property

    Public Overrides ReadOnly Property ValorNuevo() As Object

        Get
            Return (CType(TargetControl, UltraCheckEditor).Checked)
        End Get
    End Property

    '*
    '*  EVENTOS
    '*
    Private Sub _AfterCheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.SetIsDirty()
    End Sub

End Class

' Shows modal message and confirmation-with-reason dialogs and prepares a waiting form, centring
' each on the owner window when one is given and on the screen otherwise. The two modal helpers
' build the form, show it with ShowDialog, read its ResultadoDePantalla once it closes, then
' dispose it, so callers receive only the outcome. The waiting form is returned unshown and
' undisposed, so showing, closing and disposing it is left to the caller.
Imports System.Windows.Forms

Public Class AyudaPantalla
    Public Shared Function MostrarMensajeModal(ByVal owner As System.Windows.Forms.IWin32Window, ByVal strTitulo As String, ByVal strMesaje As String, _
                                                   ByVal msgBoxTipo As frmMsgBox.enMsgBoxTipo, Optional ByVal msgBoxBotones As frmMsgBox.enMsgBoxBotones = frmMsgBox.enMsgBoxBotones.OK, _
                                                   Optional ByVal strButonCancelarTexto As String = "", Optional ByVal strButonSiTexto As String = "", Optional ByVal strButonNoTexto As String = "") As enResultadoDePantalla
        Dim frmMsg As frmMsgBox = Nothing
        Dim resultadoDePantalla As enResultadoDePantalla = enResultadoDePantalla.Cancel

        frmMsg = New frmMsgBox(strTitulo, strMesaje, msgBoxTipo, msgBoxBotones)
        ' Each caption override applies only when its text is non-empty, so the default "" keeps
        ' the caption the form already has for that button.
        If strButonCancelarTexto.Length > 0 Then frmMsg.LlevarButonCancelarTexto(strButonCancelarTexto)
        If strButonSiTexto.Length > 0 Then frmMsg.LlevarButonSiTexto(strButonSiTexto)
        If strButonNoTexto.Length > 0 Then frmMsg.LlevarButonNoTexto(strButonNoTexto)

        If owner IsNot Nothing Then
            frmMsg.StartPosition = FormStartPosition.CenterParent
            frmMsg.ShowDialog(owner)
        Else
            frmMsg.StartPosition = FormStartPosition.CenterScreen
            frmMsg.ShowDialog()
        End If

        ' The result is read before Dispose because the form is released right after and not used
        ' again.
        resultadoDePantalla = frmMsg.ResultadoDePantalla
        frmMsg.Dispose()
        frmMsg = Nothing

        Return resultadoDePantalla
    End Function
    Public Shared Function MostrarConfirmacionYRazonModal(ByVal owner As System.Windows.Forms.IWin32Window, ByVal strTitulo As String, ByVal strMesaje As String, _
                                                   ByVal confirmacionYRazonTipo As frmConfirmacionYRazon.enConfirmacionYRazonTipo, ByRef strRazon As String) As enResultadoDePantalla
        Dim frmMsg As frmConfirmacionYRazon
        Dim resultadoDePantalla As enResultadoDePantalla = enResultadoDePantalla.Cancel

        frmMsg = New frmConfirmacionYRazon(strTitulo, strMesaje, confirmacionYRazonTipo)

        If owner IsNot Nothing Then
            frmMsg.StartPosition = FormStartPosition.CenterParent
            frmMsg.ShowDialog(owner)
        Else
            frmMsg.StartPosition = FormStartPosition.CenterScreen
            frmMsg.ShowDialog()
        End If

        resultadoDePantalla = frmMsg.ResultadoDePantalla
        ' strRazon is ByRef and is written only on OK; after Cancel or any other result the
        ' caller's variable keeps the value it had.
        If resultadoDePantalla = enResultadoDePantalla.OK Then
            strRazon = frmMsg.Razon
        End If
        frmMsg.Dispose()
        frmMsg = Nothing

        Return resultadoDePantalla
    End Function
    Public Shared Function CrearMensajeEspera(ByVal owner As System.Windows.Forms.IWin32Window, ByVal strMesaje As String) As frmEspera
        Dim frmMsg As frmEspera = Nothing

        frmMsg = New frmEspera(strMesaje)
        ' The owner only chooses the start position here; it is not passed to the form or stored,
        ' so it has no other effect in this method.
        If owner IsNot Nothing Then
            frmMsg.StartPosition = FormStartPosition.CenterParent
        Else
            frmMsg.StartPosition = FormStartPosition.CenterScreen
        End If
        Return frmMsg
    End Function
End Class

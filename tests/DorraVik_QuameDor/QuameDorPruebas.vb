' Runs QuameDor's CampoValidacionTextBox on MimeNix text boxes that are not placed on a form. Each
' field reports to a stub screen that only counts dirty notifications, and to a real
' ErrorProvider. Validate returns the result and leaves a message on the provider for the control.
' That message is compared with the text SoporteDeIdiomas builds from the same number and
' arguments.
Imports System.Windows.Forms
Imports MimeNix
Imports MitaVo
Imports QuameDor
Imports Xunit

''' <summary>
''' QuameDor's field rules on real MimeNix text boxes, with the messages the program shows.
''' </summary>
Public Class QuameDorPruebas

    ''' <summary>
    ''' The screen a field reports to; here it only counts the changes.
    ''' </summary>
    Private Class Pantalla
        Implements ICampoValidacion

        ''' <summary>
        ''' Counts _OnDirty calls; the facts only check that it went up.
        ''' </summary>
        Public intCambios As Integer = 0

        ''' <summary>
        ''' Left empty because the facts never send keys, Enter or Escape.
        ''' </summary>
        Public Sub _OnFunctionKeyDown(ByVal key As Keys) Implements ICampoValidacion._OnFunctionKeyDown
        End Sub
        Public Sub _OnDirty() Implements ICampoValidacion._OnDirty
            intCambios += 1
        End Sub
        Public Sub _OnEnter() Implements ICampoValidacion._OnEnter
        End Sub
        Public Sub _OnEscape() Implements ICampoValidacion._OnEscape
        End Sub
    End Class

    <Fact>
    Public Sub CampoObligatorio_VacioFallaConSuMensajeYLlenoPasa()
        Dim objPantalla As New Pantalla()
        Dim errProveedor As New ErrorProvider()
        Dim txtNombre As New GTTextBox()
        ' "Nombre" is the label the field puts into its messages, which is why the expected text
        ' below is built with it.
        Dim campo As New CampoValidacionTextBox(objPantalla, errProveedor, CampoValidacionBase.enValidacionTipo.Obligatorio, txtNombre, -1, "Nombre", True, 49)

        Assert.False(campo.Validate())
        ' The error is read back from the provider for this control, so the field must set it
        ' there.
        Assert.Equal(SoporteDeIdiomas.TomarTextoConArgs(16001, "Nombre"), errProveedor.GetError(txtNombre))

        ' Setting Text from code also counts as a change that is reported to the screen.
        txtNombre.Text = "Ana"
        Assert.True(objPantalla.intCambios > 0)
        Assert.True(campo.Validate())
        ' PassedValidacion keeps the result of the last Validate call.
        Assert.True(campo.PassedValidacion)
    End Sub

    <Fact>
    Public Sub CampoLargoYNumerico_SeHacenCumplir()
        Dim objPantalla As New Pantalla()
        Dim errProveedor As New ErrorProvider()
        Dim txtCodigo As New GTTextBox()
        Dim txtFrecuencia As New GTTextBox()
        Dim campoCodigo As New CampoValidacionTextBox(objPantalla, errProveedor, CampoValidacionBase.enValidacionTipo.Texto, txtCodigo, -1, "Codigo", False, 5)
        ' An integer field; the value True here is the only other difference from the code field
        ' above.
        Dim campoFrecuencia As New CampoValidacionTextBox(objPantalla, errProveedor, CampoValidacionBase.enValidacionTipo.Entero, txtFrecuencia, -1, "Frecuencia", True, 3)

        ' El largo maximo pasa al control y se comprueba al validar.
        Assert.Equal(5, txtCodigo.MaxLength)
        ' Seven characters set from code go two over the limit of five, so Validate is what has to
        ' reject them.
        txtCodigo.Text = "ABCDEFG"
        Assert.False(campoCodigo.Validate())
        ' The message takes the label and the limit as its two arguments.
        Assert.Equal(SoporteDeIdiomas.TomarTextoConArgs(16003, "Codigo", "5"), errProveedor.GetError(txtCodigo))
        txtCodigo.Text = "ABCDE"
        Assert.True(campoCodigo.Validate())

        ' "1a" is not an integer, so validation fails with the numeric message.
        txtFrecuencia.Text = "1a"
        Assert.False(campoFrecuencia.Validate())
        Assert.Equal(SoporteDeIdiomas.TomarTextoConArgs(16004, "Frecuencia"), errProveedor.GetError(txtFrecuencia))
        ' "12" is an integer, so validation passes.
        txtFrecuencia.Text = "12"
        Assert.True(campoFrecuencia.Validate())
    End Sub

End Class

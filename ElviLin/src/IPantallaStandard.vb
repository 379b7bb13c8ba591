''' <summary>
''' Lo que toda pantalla modal o no modal del sistema devuelve al cerrarse: los plug-ins leen el
''' resultado a traves de esta interfaz sin saber que formulario abrieron (frmBase, frmMsgBox o
''' frmConfirmacionYRazon).
''' </summary>
Public Interface IPantallaStandard
    ''' <summary>
    ''' Resultado con el que se cerro la pantalla; se lee despues de cerrarla.
    ''' </summary>
    ReadOnly Property ResultadoDePantalla() As enResultadoDePantalla
End Interface

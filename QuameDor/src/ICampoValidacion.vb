''' <summary>
''' Implemented by the owner that fields notify of function keys, changes, Enter and Escape.
''' </summary>
Public Interface ICampoValidacion

    ' Metodos que debe implementar un campo para ser validado
    '
    Sub _OnFunctionKeyDown(ByVal key As System.Windows.Forms.Keys)

#Region "IsDirty"
    ' Cuando cambia un campo
    ' 
    Sub _OnDirty()

#End Region

#Region "Focus"
    ' Enter
    '
    Sub _OnEnter()

    ' Escape
    '
    Sub _OnEscape()
#End Region

End Interface

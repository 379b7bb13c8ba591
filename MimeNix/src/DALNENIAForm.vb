''' <summary>
''' Base form of the program's dialogs (ElviLin.frmBase and ElviLin.frmMsgBox). It is a plain
''' Form that also carries Tag2, a second free slot beside Tag, as GTComboBoxCheck does.
''' </summary>
Public Class DALNENIAForm
    Inherits System.Windows.Forms.Form

#Region "  Atributos  "

    Private _objTag2 As Object = Nothing

#End Region

#Region "  Propiedades  "

    ''' <summary>
    ''' Holds whatever the caller needs to read back when the form closes (for example, the
    ''' item a confirmation was asked about, with Tag holding another).
    ''' </summary>
    Public Property Tag2() As Object
        Get
            Return _objTag2
        End Get
        Set(ByVal value As Object)
            _objTag2 = value
        End Set
    End Property

#End Region

End Class

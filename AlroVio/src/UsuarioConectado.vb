' Caches the logged-in user's entity, display preferences and permission list in one object.
' LlevarUsuario loads every value from per-user configuration by the entity's id and must run
' before the properties return real data; until then the fields keep their initial defaults. The
' number-format properties feed the formatting helpers in PresentacionNumeros, and
' UsuarioTienePermisos answers permission checks from the list loaded at the same time.
#Region " Imports "

Imports CysaTo.EntityClasses

Imports GTAccesoCapaDatosSoporte

#End Region



#Region " Clase UsuarioConectado "

''' <summary>
''' Clase para la representación de los datos del usuario conectado
''' </summary>
''' <remarks>creado 5-3-2008</remarks>
Public Class UsuarioConectado

#Region " Variables "

    Private _usuario As UsuarioEntity = Nothing
    Private _alturaDeLaFila As enAlturaDeLaFila = enAlturaDeLaFila.Alto
    Private _tamanoDeLaFuente As enTamanoDeLaFuente = enTamanoDeLaFuente.Medio

    Private _colorParaRemanentesNegativos As Drawing.Color = Nothing
    Private _colorParaLosDiasNoLaborables As Drawing.Color = Nothing

    Private _lsUsuarioConectadoPermiso As List(Of Integer) = Nothing

    ''' <summary>
    ''' Defaults before LlevarUsuario: empty symbols, -1 for decimals and mask, and no currency
    ''' shown.
    ''' </summary>
    Private _strSimboloDecimal As String = String.Empty
    Private _strSimboloMillares As String = String.Empty
    Private _iNroDecimales As Integer = -1
    Private _iMascara As Integer = -1
    Private _bPresentarMoneda As Boolean = False

#End Region


#Region " Métodos "

    ''' <summary>
    ''' Para llevar los datos del usuario conectado 
    ''' </summary>
    ''' <param name="usuario"></param>
    ''' <remarks>creado 5-3-2008</remarks>
    Public Sub LlevarUsuario(ByVal usuario As UsuarioEntity)

        ' Each call overwrites the fields from the given user's configuration, in order; a Nothing
        ' entity throws before anything changes, and a value that fails to convert leaves earlier
        ' fields already updated.
        Dim iIdUsuario As Integer = -1

        iIdUsuario = usuario.Idusuario
        _usuario = usuario

        ' Stored text becomes an Integer assigned straight to the enum field; nothing limits it to
        ' defined members.
        _alturaDeLaFila = Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.AlturaFila, iIdUsuario))
        _tamanoDeLaFuente = Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.TamanoLetra, iIdUsuario))

        ' The stored integer is read as an ARGB value and its alpha is then forced to 255; e.g.
        ' 255 gives A0 R0 G0 B255, kept as opaque blue.
        _colorParaRemanentesNegativos = Drawing.Color.FromArgb(255, Drawing.Color.FromArgb(Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.ColorRemanentesNegativos, iIdUsuario))))
        _colorParaLosDiasNoLaborables = Drawing.Color.FromArgb(255, Drawing.Color.FromArgb(Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.ColorDiasNoLaborables, iIdUsuario))))

        _strSimboloDecimal = SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.SimboloDecimal, iIdUsuario)
        _strSimboloMillares = SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.SimboloMillares, iIdUsuario)
        _iNroDecimales = Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.NroDecimales, iIdUsuario))
        _iMascara = Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.Mascara, iIdUsuario))
        ' Only the exact text 1 enables currency display; anything else, including empty, means
        ' False.
        _bPresentarMoneda = (SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.PresentarMoneda, iIdUsuario) = "1")

        ' The permission list is loaded last; before any call reaches this line it is Nothing, and
        ' UsuarioTienePermisos answers False.
        _lsUsuarioConectadoPermiso = SoporteLogin.ObtenerPermisosUsuario(usuario.Idusuario, False)

    End Sub


    ''' <summary>
    ''' Checks whether the permission's enum value appears in the loaded list of integer ids.
    ''' </summary>
    Public Function UsuarioTienePermisos(ByVal usuarioPermiso As enDBUsuarioPermiso) As Boolean

        If _lsUsuarioConectadoPermiso Is Nothing Then Return False

        Return _lsUsuarioConectadoPermiso.Contains(usuarioPermiso)

    End Function

#End Region

#Region " Properties "

    ReadOnly Property Usuario() As UsuarioEntity
        Get
            Return _usuario
        End Get
    End Property

    ReadOnly Property AlturaDeLaFila() As enAlturaDeLaFila
        Get
            Return _alturaDeLaFila
        End Get
    End Property

    ReadOnly Property TamanoDeLaFuente() As enTamanoDeLaFuente
        Get
            Return _tamanoDeLaFuente
        End Get
    End Property

#Region " Colores "

    ReadOnly Property ColorParaRemanentesNegativos() As Drawing.Color
        Get
            Return _colorParaRemanentesNegativos
        End Get
    End Property

    ReadOnly Property ColorParaRemanentesNegativosRGB() As Integer
        Get
            ' Rebuilds the colour with alpha 0 so the integer holds only the RGB bits; for the
            ' opaque blue above this returns 255, the same number as stored.
            Return Drawing.Color.FromArgb(0, _colorParaRemanentesNegativos.R, _colorParaRemanentesNegativos.G, _colorParaRemanentesNegativos.B).ToArgb()
        End Get
    End Property

    ReadOnly Property ColorParaLosDiasNoLaborables() As Drawing.Color
        Get
            Return _colorParaLosDiasNoLaborables
        End Get
    End Property

    ReadOnly Property ColorParaLosDiasNoLaborablesRGB() As Integer
        Get
            ' Same zero-alpha packing as ColorParaRemanentesNegativosRGB, applied to the
            ' non-working-day colour.
            Return Drawing.Color.FromArgb(0, _colorParaLosDiasNoLaborables.R, _colorParaLosDiasNoLaborables.G, _colorParaLosDiasNoLaborables.B).ToArgb()
        End Get
    End Property

#End Region

    ReadOnly Property SimboloDecimal() As String
        Get
            Return _strSimboloDecimal
        End Get
    End Property

    ReadOnly Property SimboloMillares() As String
        Get
            Return _strSimboloMillares
        End Get
    End Property

    ReadOnly Property NroDecimales() As Integer
        Get
            Return _iNroDecimales
        End Get
    End Property

    ReadOnly Property Mascara() As Integer
        Get
            Return _iMascara
        End Get
    End Property

    ReadOnly Property PresentarMoneda() As Boolean
        Get
            Return _bPresentarMoneda
        End Get
    End Property

#End Region

End Class

#End Region

Imports System.Collections.Generic

Imports CysaTo
Imports CysaTo.EntityClasses

''' <summary>
''' One entry row read from an import file. Each coded field keeps its raw text (the ...Texto
''' properties) next to a parsed value. Unrecognized codes map to Ninguno. The date fields stay
''' at Date.MinValue when their text is empty or does not match its format.
''' </summary>
Public Class ImportacionApunte

    ''' <summary>
    ''' El tipo del apunte Cobro o Pago
    ''' </summary>
    Private _strApunteTipo As String = String.Empty

    ''' <summary>
    ''' El tipo del apunte Cobro o Pago
    ''' </summary>
    Public Property ApunteTipoTexto() As String
        Get
            Return _strApunteTipo
        End Get
        Set(value As String)
            _strApunteTipo = value
        End Set
    End Property

    ''' <summary>
    ''' El tipo del apunte Cobro o Pago
    ''' </summary>
    Private _apunteTipo As enImportacionApunteTipo = enImportacionApunteTipo.Ninguno

    ''' <summary>
    ''' El tipo del apunte Cobro o Pago
    ''' </summary>
    Public Property ApunteTipo() As enImportacionApunteTipo
        Get
            ' Ninguno unless the tipo cell is "c" or "p", in any letter case.
            Return _apunteTipo
        End Get
        Set(value As enImportacionApunteTipo)
            _apunteTipo = value
        End Set
    End Property

    ''' <summary>
    ''' La fecha del apunte que coicide con el FormatImportacionCampo.
    ''' </summary>
    Private _strFecha As String = String.Empty

    '''<summary>
    ''' La fecha del apunte que coicide con el FormatImportacionCampo.
    ''' </summary>
    Public Property FechaTexto() As String
        Get
            ' Raw text as read. Fecha holds the parsed value.
            Return _strFecha
        End Get
        Set(value As String)
            _strFecha = value
        End Set
    End Property

    ''' <summary>
    ''' La fecha del apunte
    ''' </summary>
    Private _dtFecha As Date

    '''<summary>
    ''' La fecha del apunte
    ''' </summary>
    Public Property Fecha() As Date
        Get
            ' Date.MinValue when the text is empty or does not parse with the column's
            ' FormatImportacionCampo.
            Return _dtFecha
        End Get
        Set(ByVal value As Date)
            _dtFecha = value
        End Set
    End Property

    ''' <summary>
    ''' Estatus del apunte Aplicado o Pendiente
    ''' </summary>
    Private _strApunteEstatus As String = String.Empty

    ''' <summary>
    ''' El estatus del apunte Aplicado o Pendiente
    ''' </summary>
    Public Property ApunteEstatusTexto() As String
        Get
            Return _strApunteEstatus
        End Get
        Set(value As String)
            _strApunteEstatus = value
        End Set
    End Property

    ''' <summary>
    ''' Estatus del apunte Aplicado o Pendiente
    ''' </summary>
    Private _apunteEstatus As enImportacionApunteEstatus = enImportacionApunteEstatus.Ninguno

    ''' <summary>
    ''' El estatus del apunte Aplicado o Pendiente
    ''' </summary>
    Public Property ApunteEstatus() As enImportacionApunteEstatus
        Get
            ' Ninguno unless the status cell is "a" or "p", in any letter case.
            Return _apunteEstatus
        End Get
        Set(value As enImportacionApunteEstatus)
            _apunteEstatus = value
        End Set
    End Property

    ''' <summary>
    ''' El concepto del apunte.
    ''' </summary>
    Private _strConcepto As String = String.Empty

    ''' <summary>
    ''' El concepto del apunte.
    ''' </summary>
    Public Property Concepto() As String
        Get
            Return _strConcepto
        End Get
        Set(value As String)
            _strConcepto = value
        End Set
    End Property

    ''' <summary>
    ''' El Codigo de cliente o proveedor relacionado con el apunte.
    ''' </summary>
    Private _strCodigo As String = String.Empty

    ''' <summary>
    ''' El Codigo de cliente o proveedor relacionado con el apunte.
    ''' </summary>
    Public Property Codigo() As String
        Get
            Return _strCodigo
        End Get
        Set(value As String)
            _strCodigo = value
        End Set
    End Property

    ''' <summary>
    ''' El entidad Tipo del apunte.
    ''' </summary>
    Private _strEntidataTipo As String = String.Empty

    ''' <summary>
    ''' El entidad Tipo del apunte.
    ''' </summary>
    Public Property EntidadTipoTexto() As String
        Get
            Return _strEntidataTipo
        End Get
        Set(value As String)
            _strEntidataTipo = value
        End Set
    End Property

    ''' <summary>
    ''' El entidad Tipo del apunte.
    ''' </summary>
    Private _entidataTipo As enImportacionEntidadTipo = enImportacionEntidadTipo.Ninguno

    ''' <summary>
    ''' El entidad Tipo del apunte.
    ''' </summary>
    Public Property EntidadTipo() As enImportacionEntidadTipo
        Get
            ' Ninguno unless the tipoe cell is "b" (Banco) or "c" (Caja).
            Return _entidataTipo
        End Get
        Set(value As enImportacionEntidadTipo)
            _entidataTipo = value
        End Set
    End Property

    ''' <summary>
    ''' El Nombre entidad del apunte que puede ser de Cliente o Provedor.
    ''' </summary>
    Private _strEntidad As String = String.Empty

    ''' <summary>
    ''' El Nombre entidad del apunte que puede ser de Cliente o Provedor.
    ''' </summary>
    Public Property Entidad() As String
        Get
            Return _strEntidad
        End Get
        Set(value As String)
            _strEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' El importe del apunte
    ''' </summary>
    Private _strImporte As String = String.Empty

    ''' <summary>
    ''' El importe del apunte
    ''' </summary>
    Public Property ImporteTexto() As String
        Get
            Return _strImporte
        End Get
        Set(value As String)
            _strImporte = value
        End Set
    End Property

    ''' <summary>
    ''' El importe del apunte
    ''' </summary>
    Private _dImporte As Double = 0

    ''' <summary>
    ''' El importe del apunte
    ''' </summary>
    Public Property Importe() As Double
        Get
            ' Parsed from ImporteTexto, with the last two digits taken as cents.
            Return _dImporte
        End Get
        Set(value As Double)
            _dImporte = value
        End Set
    End Property

    ''' <summary>
    ''' Numero de factura que se relacionará con el plan log o el apunte.
    ''' </summary>
    Private _strNumFac As String = String.Empty

    ''' <summary>
    ''' Numero de factura que se relacionará con el plan log o el apunte.
    ''' </summary>
    Public Property NumFac() As String
        Get
            Return _strNumFac
        End Get
        Set(value As String)
            _strNumFac = value
        End Set
    End Property

    ''' <summary>
    ''' Es uan fecha que coicide con el FormatImportacionCampo.
    ''' </summary>
    Private _strFechaFac As String = String.Empty

    '''<summary>
    ''' Es uan fecha que coicide con el FormatImportacionCampo.
    ''' </summary>
    Public Property FechaFacTexto() As String
        Get
            Return _strFechaFac
        End Get
        Set(value As String)
            _strFechaFac = value
        End Set
    End Property

    ''' <summary>
    ''' Es uan fecha que coicide con el FormatImportacionCampo.
    ''' </summary>
    Private _dtFechaFac As Date

    '''<summary>
    ''' Es uan fecha que coicide con el FormatImportacionCampo.
    ''' </summary>
    Public Property FechaFac() As Date
        Get
            ' Same parsing rule as Fecha, using the format configured for the fechafac column.
            Return _dtFechaFac
        End Get
        Set(value As Date)
            _dtFechaFac = value
        End Set
    End Property

    ''' <summary>
    ''' El numero de la fila leida del archivo de importar
    ''' </summary>
    Private _iNoFila As Integer = -1

    ''' <summary>
    ''' El numero de la fila leida del archivo de importar
    ''' </summary>
    Public Property NoFila() As Integer
        Get
            Return _iNoFila
        End Get
        Set(value As Integer)
            _iNoFila = value
        End Set
    End Property

    ''' <summary>
    ''' Reads one row by position: the nth entry of lsImportacionCampoOrden names the field in
    ''' the nth cell of lsFila. Field names are matched in lower case, and the status column is
    ''' named "status". lsFila needs at least as many cells as there are configured columns.
    ''' </summary>
    Public Sub New(lsFila As List(Of String), lsImportacionCampoOrden As List(Of ImportacionCampoEntity), iFila As Integer)

        Dim i As Integer = -1

        Dim importacionCampoEntity As ImportacionCampoEntity = Nothing

        Dim strCampo As String = String.Empty

        i = -1

        Dim iEnOrden As Integer = 0

        Me._iNoFila = iFila

        For Each importacionCampoEntity In lsImportacionCampoOrden

            ' Cell and configuration entry share one index, so a skipped column still consumes
            ' its cell.
            strCampo = lsFila(iEnOrden)

            Select Case importacionCampoEntity.NombreImportacionCampo.ToLower()

                Case "tipo"
                    _strApunteTipo = strCampo
                    ' Here "c" means Cobro, while in the tipoe column "c" means Caja. The
                    ' meaning of a letter depends on the column.
                    Select Case strCampo.ToLower()
                        Case "c"
                            _apunteTipo = enImportacionApunteTipo.Cobro
                        Case "p"
                            _apunteTipo = enImportacionApunteTipo.Pago
                        Case Else
                            _apunteTipo = enImportacionApunteTipo.Ninguno
                    End Select

                Case "fecha"
                    _strFecha = strCampo
                    If strCampo.Length > 0 Then
                        ' Escaping "/" makes it a literal slash, whereas an unescaped "/"
                        ' stands for the culture's date separator. With no provider the
                        ' current culture applies. On a mismatch TryParseExact sets _dtFecha
                        ' to Date.MinValue, and that value stays.
                        Date.TryParseExact(strCampo, importacionCampoEntity.FormatImportacionCampo.Replace("/", "\/"), Nothing, System.Globalization.DateTimeStyles.None, _dtFecha)
                    End If

                Case "status"
                    _strApunteEstatus = strCampo
                    ' Here "p" means Pendiente, while in the tipo column it means Pago.
                    Select Case strCampo.ToLower()
                        Case "a"
                            _apunteEstatus = enImportacionApunteEstatus.Aplicado
                        Case "p"
                            _apunteEstatus = enImportacionApunteEstatus.Pendiente
                        Case Else
                            _apunteEstatus = enImportacionApunteEstatus.Ninguno
                    End Select


                Case "concepto"
                    _strConcepto = strCampo

                Case "codigo"
                    _strCodigo = strCampo

                Case "tipoe"
                    _strEntidataTipo = strCampo
                    Select Case strCampo.ToLower()
                        Case "b"
                            _entidataTipo = enImportacionEntidadTipo.Banco
                        Case "c"
                            _entidataTipo = enImportacionEntidadTipo.Caja
                        Case Else
                            _entidataTipo = enImportacionEntidadTipo.Ninguno
                    End Select

                Case "entidad"
                    _strEntidad = strCampo

                Case "importe"
                    ' The text carries no decimal separator; the last two digits are cents.
                    ' Example: "-12345" gives 123 + 45/100, then the sign, so -123.45.
                    _strImporte = strCampo
                    Dim iparteEntera As Long = 0
                    Dim iParteDecimal As Long = 0
                    Dim iHayNegativo As Boolean = False

                    ' The sign is stripped first so both parts parse as non-negative and the
                    ' sign is applied once to the total.
                    If strCampo.StartsWith("-") = True Then
                        iHayNegativo = True
                        strCampo = strCampo.Substring(1)
                    End If

                    If strCampo.Length > 2 Then
                        ' Long.Parse throws FormatException on a comma, a dot or an inner
                        ' space, and the exception leaves the constructor.
                        iparteEntera = Long.Parse(strCampo.Substring(0, strCampo.Length - 2))
                        iParteDecimal = Long.Parse(strCampo.Substring(strCampo.Length - 2, 2))
                        _dImporte = iparteEntera
                        ' VB's "/" always yields Double, so 45 / 100 gives 0.45 rather than 0.
                        _dImporte += iParteDecimal / 100
                        If iHayNegativo = True Then
                            _dImporte *= -1
                        End If
                    End If

                Case "numfac"
                    _strNumFac = strCampo

                Case "fechafac"
                    _strFechaFac = strCampo
                    If strCampo.Length > 0 Then
                        ' Same literal-slash format and Date.MinValue on mismatch as the fecha
                        ' column.
                        Date.TryParseExact(strCampo, importacionCampoEntity.FormatImportacionCampo.Replace("/", "\/"), Nothing, System.Globalization.DateTimeStyles.None, _dtFechaFac)
                    End If

                ' Unknown column names are ignored, but their cell is still consumed.
                Case Else

            End Select

            ' Advanced for every column, matched or not.
            iEnOrden = iEnOrden + 1

        Next

    End Sub

End Class

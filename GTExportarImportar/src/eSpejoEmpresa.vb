' Gathers one company's full export/import image into a single serializable object: company
' scalars, file notes, logo bytes, and lists of user-field masters and values, clients, suppliers,
' cash and bank entities, plan, alarms, concept groups, non-working days, entries and company
' groups. Every list is created in the constructor and exposed read-only, so the graph is filled
' in place. Most lists have a private dictionary from original to new integer identifier that
' stays Nothing until the first lookup, which builds it once from the list; the lookups then
' translate identifiers carried in the data into the new ones stored on the list items, answering
' -1 when the key is unknown.
Imports System.Xml.Serialization

''' <summary>
''' Marked Serializable so binary serialization copies the whole graph, including any lookup
''' dictionaries already built; XmlSerializer instead sees only the public read/write properties and
''' the get-only lists.
''' </summary>
<System.Serializable()> _
Public Class EspejoEmpresa

    Public Sub New()
        MyBase.New()

        _strNotasArchivo = String.Empty

        ' Integer scalars start at -1 as an unset marker, strings start empty and the active flag
        ' starts False.
        _iIDEmpresaNuevo = -1
        _strNombre = String.Empty
        _strNIF = String.Empty
        ' Nothing on a Date yields Date.MinValue rather than a null, so code reading these dates
        ' cannot tell an unset value from that minimum.
        _dtFechaPeriodoInicial = Nothing
        _bEsActivo = False
        _iPeriodosHistoricos = -1
        _iPeriodosEnEstudio = -1
        _strMoneda = String.Empty
        _iParametrizacion = -1
        _strNotas = String.Empty
        ' The logo has no bytes until set, so readers of Logo must handle Nothing.
        _imgLogo = Nothing
        _dtTiempoUltimoControlPeriodo = Nothing

        _lsCamposDeUsuarioValor = Nothing

        _lsGrupoEmpresa = Nothing

        _lsCamposDeUsuarioEmpresaMaster = Nothing
        ' The dictionaries stay Nothing here: each Obtener method builds its map from the matching
        ' list on first call, so the list must be complete, with new IDs set, before that call.
        _dicCamposDeUsuarioEmpresaMasterOriginalANuevo = Nothing

        _lsCamposDeUsuarioClienteMaster = Nothing
        _dicCamposDeUsuarioClienteMasterOriginalANuevo = Nothing

        _lsCamposDeUsuarioEntidadBancoMaster = Nothing
        _dicCamposDeUsuarioEntidadBancoMasterOriginalANuevo = Nothing

        _lsCamposDeUsuarioEntidadCajaMaster = Nothing
        _dicCamposDeUsuarioEntidadCajaMasterOriginalANuevo = Nothing

        _lsCamposDeUsuarioProveedorMaster = Nothing
        _dicCamposDeUsuarioProveedorMasterOriginalANuevo = Nothing

        _lsCliente = Nothing
        _dicClienteOriginalANuevo = Nothing
        _lsProveedor = Nothing
        _dicProveedorOriginalANuevo = Nothing
        _lsEntidadCaja = Nothing
        _dicEntidadCajaOriginalANuevo = Nothing
        _lsPlan = Nothing
        _dicPlanOriginalANuevo = Nothing
        _lsEntidadBanco = Nothing
        _dicEntidadBancoOriginalANuevo = Nothing
        _lsAlarma = Nothing
        _lsConceptoGrupo = Nothing
        _lsDiaNoLaborable = Nothing

        _lsApunte = Nothing

        ' Every list is created after the Nothing resets above, so the read-only properties never
        ' return Nothing and XmlSerializer can add deserialized items to them.
        _lsCamposDeUsuarioClienteMaster = New List(Of EspejoCamposDeUsuarioMaster)
        _lsCamposDeUsuarioEmpresaMaster = New List(Of EspejoCamposDeUsuarioMaster)
        _lsCamposDeUsuarioEntidadBancoMaster = New List(Of EspejoCamposDeUsuarioMaster)
        _lsCamposDeUsuarioEntidadCajaMaster = New List(Of EspejoCamposDeUsuarioMaster)
        _lsCamposDeUsuarioProveedorMaster = New List(Of EspejoCamposDeUsuarioMaster)

        _lsCamposDeUsuarioValor = New List(Of EspejoCamposDeUsuarioValor)

        _lsCliente = New List(Of EspejoEmpresaClienteProveedor)
        _lsProveedor = New List(Of EspejoEmpresaClienteProveedor)

        _lsEntidadCaja = New List(Of EspejoEmpresaEntidad)
        _lsEntidadBanco = New List(Of EspejoEmpresaEntidad)

        _lsAlarma = New List(Of EspejoEmpresaAlarma)
        _lsConceptoGrupo = New List(Of EspejoEmpresaConceptoGrupo)
        _lsDiaNoLaborable = New List(Of EspejoEmpresaDiaNoLaborable)

        _lsPlan = New List(Of EspejoEmpresaPlan)

        _lsApunte = New List(Of EspejoEmpresaApunte)

        _lsGrupoEmpresa = New List(Of EspejoEmpresaGrupo)
    End Sub

#Region " Atributos Privados "

    ''' <summary>
    ''' A private instance field rather than a constant; XmlSerializer never writes private fields,
    ''' so only the Version property exposes this value.
    ''' </summary>
    Private VERSIONEMPRESAEXPORTARIMPORTAR As String = "1.0.0"
    Private _strNotasArchivo As String

    Private _iIDEmpresaNuevo As Integer
    Private _strNombre As String
    Private _strNIF As String
    Private _dtFechaPeriodoInicial As Date
    Private _bEsActivo As Boolean
    Private _iPeriodosHistoricos As Integer
    Private _iPeriodosEnEstudio As Integer
    Private _strMoneda As String
    Private _iParametrizacion As Integer
    Private _strNotas As String
    Private _imgLogo() As Byte
    Private _dtTiempoUltimoControlPeriodo As DateTime

    Private _lsCamposDeUsuarioValor As List(Of EspejoCamposDeUsuarioValor)

    Private _lsGrupoEmpresa As List(Of EspejoEmpresaGrupo)

    Private _lsCamposDeUsuarioEmpresaMaster As List(Of EspejoCamposDeUsuarioMaster)
    ''' <summary>
    ''' Each dictionary below maps an original ID to a new ID for its own list, so equal original
    ''' IDs in different kinds of data never clash.
    ''' </summary>
    Private _dicCamposDeUsuarioEmpresaMasterOriginalANuevo As Dictionary(Of Integer, Integer)

    Private _lsCamposDeUsuarioClienteMaster As List(Of EspejoCamposDeUsuarioMaster)
    Private _dicCamposDeUsuarioClienteMasterOriginalANuevo As Dictionary(Of Integer, Integer)

    Private _lsCamposDeUsuarioEntidadBancoMaster As List(Of EspejoCamposDeUsuarioMaster)
    Private _dicCamposDeUsuarioEntidadBancoMasterOriginalANuevo As Dictionary(Of Integer, Integer)

    Private _lsCamposDeUsuarioEntidadCajaMaster As List(Of EspejoCamposDeUsuarioMaster)
    Private _dicCamposDeUsuarioEntidadCajaMasterOriginalANuevo As Dictionary(Of Integer, Integer)

    Private _lsCamposDeUsuarioProveedorMaster As List(Of EspejoCamposDeUsuarioMaster)
    Private _dicCamposDeUsuarioProveedorMasterOriginalANuevo As Dictionary(Of Integer, Integer)

    Private _lsCliente As List(Of EspejoEmpresaClienteProveedor)
    Private _dicClienteOriginalANuevo As Dictionary(Of Integer, Integer)
    Private _lsProveedor As List(Of EspejoEmpresaClienteProveedor)
    Private _dicProveedorOriginalANuevo As Dictionary(Of Integer, Integer)

    Private _lsEntidadCaja As List(Of EspejoEmpresaEntidad)
    Private _dicEntidadCajaOriginalANuevo As Dictionary(Of Integer, Integer)
    Private _lsPlan As List(Of EspejoEmpresaPlan)
    Private _dicPlanOriginalANuevo As Dictionary(Of Integer, Integer)
    Private _lsEntidadBanco As List(Of EspejoEmpresaEntidad)
    Private _dicEntidadBancoOriginalANuevo As Dictionary(Of Integer, Integer)

    Private _lsAlarma As List(Of EspejoEmpresaAlarma)
    Private _lsConceptoGrupo As List(Of EspejoEmpresaConceptoGrupo)
    Private _lsDiaNoLaborable As List(Of EspejoEmpresaDiaNoLaborable)

    Private _lsApunte As List(Of EspejoEmpresaApunte)

#End Region


#Region " Propiedades Públicas "

    ''' <summary>
    ''' Always reports the field's value; the empty setter discards anything written, including what
    ''' XmlSerializer reads from a file, and its presence lets the serializer, which writes only
    ''' read/write properties, emit the version.
    ''' </summary>
    Public Property Version() As String
        Get
            Return VERSIONEMPRESAEXPORTARIMPORTAR
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property NotasArchivo() As String
        Get
            Return _strNotasArchivo
        End Get
        Set(ByVal Value As String)
            _strNotasArchivo = Value
        End Set
    End Property


    Public Property IDEmpresaNuevo() As Integer
        Get
            Return _iIDEmpresaNuevo
        End Get
        Set(ByVal Value As Integer)
            _iIDEmpresaNuevo = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return _strNombre
        End Get
        Set(ByVal Value As String)
            _strNombre = Value
        End Set
    End Property

    Public Property NIF() As String
        Get
            Return _strNIF
        End Get
        Set(ByVal Value As String)
            _strNIF = Value
        End Set
    End Property

    Public Property FechaPeriodoInicial() As Date
        Get
            Return _dtFechaPeriodoInicial
        End Get
        Set(ByVal Value As Date)
            _dtFechaPeriodoInicial = Value
        End Set
    End Property

    Public Property EsActivo() As Boolean
        Get
            Return _bEsActivo
        End Get
        Set(ByVal Value As Boolean)
            _bEsActivo = Value
        End Set
    End Property

    Public Property PeriodosHistoricos() As Integer
        Get
            Return _iPeriodosHistoricos
        End Get
        Set(ByVal Value As Integer)
            _iPeriodosHistoricos = Value
        End Set
    End Property

    Public Property PeriodosEnEstudio() As Integer
        Get
            Return _iPeriodosEnEstudio
        End Get
        Set(ByVal Value As Integer)
            _iPeriodosEnEstudio = Value
        End Set
    End Property


    Public Property Moneda() As String
        Get
            Return _strMoneda
        End Get
        Set(ByVal Value As String)
            _strMoneda = Value
        End Set
    End Property

    Public Property Parametrizacion() As Integer
        Get
            Return _iParametrizacion
        End Get
        Set(ByVal Value As Integer)
            _iParametrizacion = Value
        End Set
    End Property

    Public Property Notas() As String
        Get
            Return _strNotas
        End Get
        Set(ByVal Value As String)
            _strNotas = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns and stores the array reference itself, so changes made through the caller's array
    ''' show up here and the reverse.
    ''' </summary>
    Public Property Logo() As Byte()
        Get
            Return _imgLogo
        End Get
        Set(ByVal Value() As Byte)
            _imgLogo = Value
        End Set
    End Property

    Public Property TiempoUltimoControlPeriodo() As Date
        Get
            Return _dtTiempoUltimoControlPeriodo
        End Get
        Set(ByVal Value As Date)
            _dtTiempoUltimoControlPeriodo = Value
        End Set
    End Property

    ''' <summary>
    ''' As with every list property here, only the reference is fixed: callers add items directly,
    ''' and an item reaches the matching lookup dictionary only if it was added before that
    ''' dictionary's first lookup.
    ''' </summary>
    Public ReadOnly Property CamposDeUsuarioClienteMaster() As List(Of EspejoCamposDeUsuarioMaster)
        Get
            Return _lsCamposDeUsuarioClienteMaster
        End Get
    End Property

    Public ReadOnly Property CamposDeUsuarioEmpresaMaster() As List(Of EspejoCamposDeUsuarioMaster)
        Get
            Return _lsCamposDeUsuarioEmpresaMaster
        End Get
    End Property
    ''' <summary>
    ''' Builds a fresh list of master names on every read, in list order with duplicates kept; an
    ''' empty master list gives an empty result, and editing the result leaves the masters
    ''' untouched.
    ''' </summary>
    Public ReadOnly Property CamposDeUsuarioEmpresaMasterComoListaString() As List(Of String)
        Get

            Dim lsResultado As List(Of String) = Nothing
            lsResultado = New List(Of String)
            ' Reads the master list at call time, unlike the cached dictionaries, so names added
            ' later still appear.
            For Each cCampoDeUsuario As EspejoCamposDeUsuarioMaster In _lsCamposDeUsuarioEmpresaMaster
                lsResultado.Add(cCampoDeUsuario.Nombre)
            Next cCampoDeUsuario

            Return lsResultado

        End Get
    End Property

    Public ReadOnly Property CamposDeUsuarioEntidadBancoMaster() As List(Of EspejoCamposDeUsuarioMaster)
        Get
            Return _lsCamposDeUsuarioEntidadBancoMaster
        End Get
    End Property

    Public ReadOnly Property CamposDeUsuarioEntidadCajaMaster() As List(Of EspejoCamposDeUsuarioMaster)
        Get
            Return _lsCamposDeUsuarioEntidadCajaMaster
        End Get
    End Property

    Public ReadOnly Property CamposDeUsuarioProveedorMaster() As List(Of EspejoCamposDeUsuarioMaster)
        Get
            Return _lsCamposDeUsuarioProveedorMaster
        End Get
    End Property

    Public ReadOnly Property CamposDeUsuarioValores() As List(Of EspejoCamposDeUsuarioValor)
        Get
            Return _lsCamposDeUsuarioValor
        End Get
    End Property

    Public ReadOnly Property Clientes() As List(Of EspejoEmpresaClienteProveedor)
        Get
            Return _lsCliente
        End Get
    End Property

    Public ReadOnly Property Proveedores() As List(Of EspejoEmpresaClienteProveedor)
        Get
            Return _lsProveedor
        End Get
    End Property

    Public ReadOnly Property EntidadCaja() As List(Of EspejoEmpresaEntidad)
        Get
            Return _lsEntidadCaja
        End Get
    End Property

    Public ReadOnly Property EntidadBanco() As List(Of EspejoEmpresaEntidad)
        Get
            Return _lsEntidadBanco
        End Get
    End Property

    Public ReadOnly Property Alarma() As List(Of EspejoEmpresaAlarma)
        Get
            Return _lsAlarma
        End Get
    End Property

    Public ReadOnly Property ConceptoGrupo() As List(Of EspejoEmpresaConceptoGrupo)
        Get
            Return _lsConceptoGrupo
        End Get
    End Property

    Public ReadOnly Property DiasNoLaborables() As List(Of EspejoEmpresaDiaNoLaborable)
        Get
            Return _lsDiaNoLaborable
        End Get
    End Property

    Public ReadOnly Property Plan() As List(Of EspejoEmpresaPlan)
        Get
            Return _lsPlan
        End Get
    End Property

    Public ReadOnly Property Apunte() As List(Of EspejoEmpresaApunte)
        Get
            Return _lsApunte
        End Get
    End Property

    Public ReadOnly Property GrupoEmpresa() As List(Of EspejoEmpresaGrupo)
        Get
            Return _lsGrupoEmpresa
        End Get
    End Property

#End Region


#Region " Métodos Públicos "

    ''' <summary>
    ''' Translates an original company user-field ID into the new ID stored on its master, building
    ''' the map lazily from CamposDeUsuarioEmpresaMaster on the first call and reading only the map
    ''' afterwards.
    ''' </summary>
    Public Function ObtenerCamposDeUsuarioEmpresaMasterNuevoDesdeNuevo(ByVal iIDUsuarioCamposOriginal As Integer) As Integer

        ' -1 is returned for a missing key, and also when the stored new ID is still the master's
        ' default -1.
        Dim iCamposDeUsuarioEmpresaMasterNuevo As Integer = -1

        ' The map is built once from the current list, so masters added or new IDs changed after
        ' the first call are not seen. Two masters with the same original ID make Add throw
        ' ArgumentException, leaving a partly filled dictionary in place that later calls reuse
        ' without rebuilding.
        If _dicCamposDeUsuarioEmpresaMasterOriginalANuevo Is Nothing Then
            _dicCamposDeUsuarioEmpresaMasterOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cCamposDeUsuarioEmpresaMaster As EspejoCamposDeUsuarioMaster In _lsCamposDeUsuarioEmpresaMaster
                _dicCamposDeUsuarioEmpresaMasterOriginalANuevo.Add(cCamposDeUsuarioEmpresaMaster.IDUsuarioCamposOriginal, cCamposDeUsuarioEmpresaMaster.IDUsuarioCamposNew)
            Next cCamposDeUsuarioEmpresaMaster
        End If

        ' Example: with masters (original 7, new 42) and (original 9, new 43), an argument of 7
        ' returns 42 and an argument of 8 returns -1.
        If _dicCamposDeUsuarioEmpresaMasterOriginalANuevo.ContainsKey(iIDUsuarioCamposOriginal) = True Then
            iCamposDeUsuarioEmpresaMasterNuevo = _dicCamposDeUsuarioEmpresaMasterOriginalANuevo(iIDUsuarioCamposOriginal)
        End If

        Return iCamposDeUsuarioEmpresaMasterNuevo

    End Function

    ''' <summary>
    ''' Same lazy pattern over the client masters with a dictionary of their own, so the first call
    ''' must come after every client master has its new ID.
    ''' </summary>
    Public Function ObtenerCamposDeUsuarioClienteMasterNuevoDesdeNuevo(ByVal iIDUsuarioCamposOriginal As Integer) As Integer

        Dim iCamposDeUsuarioClienteMasterNuevo As Integer = -1

        If _dicCamposDeUsuarioClienteMasterOriginalANuevo Is Nothing Then
            _dicCamposDeUsuarioClienteMasterOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cCamposDeUsuarioClienteMaster As EspejoCamposDeUsuarioMaster In _lsCamposDeUsuarioClienteMaster
                _dicCamposDeUsuarioClienteMasterOriginalANuevo.Add(cCamposDeUsuarioClienteMaster.IDUsuarioCamposOriginal, cCamposDeUsuarioClienteMaster.IDUsuarioCamposNew)
            Next cCamposDeUsuarioClienteMaster
        End If

        If _dicCamposDeUsuarioClienteMasterOriginalANuevo.ContainsKey(iIDUsuarioCamposOriginal) = True Then
            iCamposDeUsuarioClienteMasterNuevo = _dicCamposDeUsuarioClienteMasterOriginalANuevo(iIDUsuarioCamposOriginal)
        End If

        Return iCamposDeUsuarioClienteMasterNuevo

    End Function

    ''' <summary>
    ''' Same lazy translation for the supplier masters, built from CamposDeUsuarioProveedorMaster on
    ''' first call.
    ''' </summary>
    Public Function ObtenerCamposDeUsuarioProveedorMasterNuevoDesdeNuevo(ByVal iIDUsuarioCamposOriginal As Integer) As Integer

        Dim iCamposDeUsuarioProveedorMasterNuevo As Integer = -1

        If _dicCamposDeUsuarioProveedorMasterOriginalANuevo Is Nothing Then
            _dicCamposDeUsuarioProveedorMasterOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cCamposDeUsuarioProveedorMaster As EspejoCamposDeUsuarioMaster In _lsCamposDeUsuarioProveedorMaster
                _dicCamposDeUsuarioProveedorMasterOriginalANuevo.Add(cCamposDeUsuarioProveedorMaster.IDUsuarioCamposOriginal, cCamposDeUsuarioProveedorMaster.IDUsuarioCamposNew)
            Next cCamposDeUsuarioProveedorMaster
        End If

        If _dicCamposDeUsuarioProveedorMasterOriginalANuevo.ContainsKey(iIDUsuarioCamposOriginal) = True Then
            iCamposDeUsuarioProveedorMasterNuevo = _dicCamposDeUsuarioProveedorMasterOriginalANuevo(iIDUsuarioCamposOriginal)
        End If

        Return iCamposDeUsuarioProveedorMasterNuevo

    End Function

    ''' <summary>
    ''' Same lazy translation for the bank entity masters, with its own cached dictionary.
    ''' </summary>
    Public Function ObtenerCamposDeUsuarioEntidadBancoMasterNuevoDesdeNuevo(ByVal iIDUsuarioCamposOriginal As Integer) As Integer

        Dim iCamposDeUsuarioEntidadBancoMasterNuevo As Integer = -1

        If _dicCamposDeUsuarioEntidadBancoMasterOriginalANuevo Is Nothing Then
            _dicCamposDeUsuarioEntidadBancoMasterOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cCamposDeUsuarioEntidadBancoMaster As EspejoCamposDeUsuarioMaster In _lsCamposDeUsuarioEntidadBancoMaster
                _dicCamposDeUsuarioEntidadBancoMasterOriginalANuevo.Add(cCamposDeUsuarioEntidadBancoMaster.IDUsuarioCamposOriginal, cCamposDeUsuarioEntidadBancoMaster.IDUsuarioCamposNew)
            Next cCamposDeUsuarioEntidadBancoMaster
        End If

        If _dicCamposDeUsuarioEntidadBancoMasterOriginalANuevo.ContainsKey(iIDUsuarioCamposOriginal) = True Then
            iCamposDeUsuarioEntidadBancoMasterNuevo = _dicCamposDeUsuarioEntidadBancoMasterOriginalANuevo(iIDUsuarioCamposOriginal)
        End If

        Return iCamposDeUsuarioEntidadBancoMasterNuevo

    End Function

    ''' <summary>
    ''' Same lazy translation for the cash entity masters, with its own cached dictionary.
    ''' </summary>
    Public Function ObtenerCamposDeUsuarioEntidadCajaMasterNuevoDesdeNuevo(ByVal iIDUsuarioCamposOriginal As Integer) As Integer

        Dim iCamposDeUsuarioEntidadCajaMasterNuevo As Integer = -1

        If _dicCamposDeUsuarioEntidadCajaMasterOriginalANuevo Is Nothing Then
            _dicCamposDeUsuarioEntidadCajaMasterOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cCamposDeUsuarioEntidadCajaMaster As EspejoCamposDeUsuarioMaster In _lsCamposDeUsuarioEntidadCajaMaster
                _dicCamposDeUsuarioEntidadCajaMasterOriginalANuevo.Add(cCamposDeUsuarioEntidadCajaMaster.IDUsuarioCamposOriginal, cCamposDeUsuarioEntidadCajaMaster.IDUsuarioCamposNew)
            Next cCamposDeUsuarioEntidadCajaMaster
        End If

        If _dicCamposDeUsuarioEntidadCajaMasterOriginalANuevo.ContainsKey(iIDUsuarioCamposOriginal) = True Then
            iCamposDeUsuarioEntidadCajaMasterNuevo = _dicCamposDeUsuarioEntidadCajaMasterOriginalANuevo(iIDUsuarioCamposOriginal)
        End If

        Return iCamposDeUsuarioEntidadCajaMasterNuevo

    End Function
    ''' <summary>
    ''' Translates a client's IDOriginal into its IDNuevo through a map built from Clientes on the
    ''' first call; clients and suppliers share an item type but keep separate maps, so the same
    ''' original ID can mean different records in each.
    ''' </summary>
    Public Function ObtenerClienteNuevoDesdeNuevo(ByVal iIDClienteOriginal As Integer) As Integer

        Dim iIDClienteNuevo As Integer = -1

        If _dicClienteOriginalANuevo Is Nothing Then
            _dicClienteOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cCliente As EspejoEmpresaClienteProveedor In _lsCliente
                ' A duplicate IDOriginal among clients makes Add throw ArgumentException, and the
                ' partly filled map stays cached.
                _dicClienteOriginalANuevo.Add(cCliente.IDOriginal, cCliente.IDNuevo)
            Next cCliente
        End If

        If _dicClienteOriginalANuevo.ContainsKey(iIDClienteOriginal) = True Then
            iIDClienteNuevo = _dicClienteOriginalANuevo(iIDClienteOriginal)
        End If

        Return iIDClienteNuevo

    End Function

    ''' <summary>
    ''' Same lazy translation for suppliers, built from Proveedores on the first call and returning
    ''' -1 for an unknown ID.
    ''' </summary>
    Public Function ObtenerProveedorNuevoDesdeNuevo(ByVal iIDProveedorOriginal As Integer) As Integer

        Dim iIDProveedorNuevo As Integer = -1

        If _dicProveedorOriginalANuevo Is Nothing Then
            _dicProveedorOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cProveedor As EspejoEmpresaClienteProveedor In _lsProveedor
                _dicProveedorOriginalANuevo.Add(cProveedor.IDOriginal, cProveedor.IDNuevo)
            Next cProveedor
        End If

        If _dicProveedorOriginalANuevo.ContainsKey(iIDProveedorOriginal) = True Then
            iIDProveedorNuevo = _dicProveedorOriginalANuevo(iIDProveedorOriginal)
        End If

        Return iIDProveedorNuevo

    End Function

    ''' <summary>
    ''' Translates a bank entity's IDEntidadOriginal into its IDEntidadNuevo; the dictionary it
    ''' builds is the same one ObtenerEntidadNuevoDesdeNuevo uses, so whichever method runs first
    ''' fixes its contents.
    ''' </summary>
    Public Function ObtenerEntidadBancoNuevoDesdeNuevo(ByVal iIDEntidadBancoOriginal As Integer) As Integer

        Dim iIDEntidadBancoNuevo As Integer = -1

        If _dicEntidadBancoOriginalANuevo Is Nothing Then
            _dicEntidadBancoOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cEntidadBanco As EspejoEmpresaEntidad In _lsEntidadBanco
                _dicEntidadBancoOriginalANuevo.Add(cEntidadBanco.IDEntidadOriginal, cEntidadBanco.IDEntidadNuevo)
            Next cEntidadBanco
        End If

        If _dicEntidadBancoOriginalANuevo.ContainsKey(iIDEntidadBancoOriginal) = True Then
            iIDEntidadBancoNuevo = _dicEntidadBancoOriginalANuevo(iIDEntidadBancoOriginal)
        End If

        Return iIDEntidadBancoNuevo

    End Function

    ''' <summary>
    ''' Translates a cash entity's original ID the same way, sharing its dictionary with
    ''' ObtenerEntidadNuevoDesdeNuevo.
    ''' </summary>
    Public Function ObtenerEntidadCajaNuevoDesdeNuevo(ByVal iIDEntidadCajaOriginal As Integer) As Integer

        Dim iIDEntidadCajaNuevo As Integer = -1

        If _dicEntidadCajaOriginalANuevo Is Nothing Then
            _dicEntidadCajaOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cEntidadCaja As EspejoEmpresaEntidad In _lsEntidadCaja
                _dicEntidadCajaOriginalANuevo.Add(cEntidadCaja.IDEntidadOriginal, cEntidadCaja.IDEntidadNuevo)
            Next cEntidadCaja
        End If

        If _dicEntidadCajaOriginalANuevo.ContainsKey(iIDEntidadCajaOriginal) = True Then
            iIDEntidadCajaNuevo = _dicEntidadCajaOriginalANuevo(iIDEntidadCajaOriginal)
        End If

        Return iIDEntidadCajaNuevo

    End Function
    ''' <summary>
    ''' Looks up an entity without knowing whether it is bank or cash: builds whichever of the two
    ''' maps is still Nothing, sharing them with the dedicated methods, and then searches both.
    ''' </summary>
    Public Function ObtenerEntidadNuevoDesdeNuevo(ByVal iIDEntidadOriginal As Integer) As Integer

        Dim iIDEntidadNuevo As Integer = -1

        If _dicEntidadBancoOriginalANuevo Is Nothing Then
            _dicEntidadBancoOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cEntidadBanco As EspejoEmpresaEntidad In _lsEntidadBanco
                _dicEntidadBancoOriginalANuevo.Add(cEntidadBanco.IDEntidadOriginal, cEntidadBanco.IDEntidadNuevo)
            Next cEntidadBanco
        End If

        If _dicEntidadCajaOriginalANuevo Is Nothing Then
            _dicEntidadCajaOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cEntidadCaja As EspejoEmpresaEntidad In _lsEntidadCaja
                _dicEntidadCajaOriginalANuevo.Add(cEntidadCaja.IDEntidadOriginal, cEntidadCaja.IDEntidadNuevo)
            Next cEntidadCaja
        End If

        ' Bank is searched before cash. Example: with bank 5 to 12 and cash 5 to 30, an argument
        ' of 5 gives 12; with cash 6 to 31 only, 6 gives 31; an ID in neither map gives -1.
        If _dicEntidadBancoOriginalANuevo.ContainsKey(iIDEntidadOriginal) = True Then
            iIDEntidadNuevo = _dicEntidadBancoOriginalANuevo(iIDEntidadOriginal)
        ElseIf _dicEntidadCajaOriginalANuevo.ContainsKey(iIDEntidadOriginal) = True Then
            iIDEntidadNuevo = _dicEntidadCajaOriginalANuevo(iIDEntidadOriginal)
        End If

        Return iIDEntidadNuevo

    End Function

    ''' <summary>
    ''' Translates a plan's IDPlanOriginal into its IDPlanNuevo through a map built from Plan on the
    ''' first call; a duplicate original ID throws during that build, and an unknown ID returns -1.
    ''' </summary>
    Public Function ObtenerPlanNuevoDesdeNuevo(ByVal iIDPlanOriginal As Integer) As Integer

        Dim iIDPlanNuevo As Integer = -1

        If _dicPlanOriginalANuevo Is Nothing Then
            _dicPlanOriginalANuevo = New Dictionary(Of Integer, Integer)
            For Each cPlan As EspejoEmpresaPlan In _lsPlan
                _dicPlanOriginalANuevo.Add(cPlan.IDPlanOriginal, cPlan.IDPlanNuevo)
            Next cPlan
        End If

        If _dicPlanOriginalANuevo.ContainsKey(iIDPlanOriginal) = True Then
            iIDPlanNuevo = _dicPlanOriginalANuevo(iIDPlanOriginal)
        End If

        Return iIDPlanNuevo

    End Function


#End Region


End Class

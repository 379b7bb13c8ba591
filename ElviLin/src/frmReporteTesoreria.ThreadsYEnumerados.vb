Imports RalvoNia
Imports AlroVio
Imports CysaTo
Imports GTReportes
Imports MimeNix
Imports PerpetuumSoft.Reporting.Components
Imports PerpetuumSoft.Reporting.Export.Pdf
Imports System.Drawing.Printing
Imports Microsoft.SqlServer.Management
Imports Microsoft.SqlServer.Management.Smo
Imports System.Data.SqlClient

Partial Public Class frmReporteTesoreria
    Inherits frmBase

#Region "Clases"


#Region "ThreadCrearReportePrevisionPagos"


    Partial Private Class ThreadCrearReportePrevisionPagos
        Inherits RalvoNia.BaseThread

#Region "Atributos"

        Private _dtFechaInicial As Date = Date.MinValue
        Private _dtFechaUltimo As Date = Date.MinValue

        Private _bIncluyeSumarioEntidades As Boolean = False
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. 
        'Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        ''' <summary>
        ''' Date.MinValue here means no report date has been recorded.
        ''' </summary>
        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        ''' <summary>
        ''' The slot starts as Nothing, so a caller that prints from it must allow for Nothing
        ''' first.
        ''' </summary>
        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        Public Sub New(ByVal frmEspera As frmEspera, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                       ByVal lsProveedor As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal lsEstatus As List(Of SimpleItemCheckList), _
                       ByVal bIncluyeSumarioEntidades As Boolean, ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean)
            ' VB runs the base constructor before the field initializers and the assignments
            ' below. Anything BaseThread does during construction sees only default field values.
            MyBase.New()
            _frmEspera = frmEspera

            ' The dates are stored exactly as passed. Nothing here checks that the initial date is
            ' not after the last one, so any range check has to happen before construction.
            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            ' The lists are kept by reference, not copied, so anything the caller adds, removes or
            ' checks afterwards is seen by this worker. That includes changes made while it runs
            ' in the background, so the caller should leave them alone until the report is built.
            _lsProveedor = lsProveedor
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad
            _lsEstatus = lsEstatus

            _bIncluyeSumarioEntidades = bIncluyeSumarioEntidades
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos

        End Sub


        ''' <summary>
        ''' Entrada del hilo: crea el reporte de prevision de pagos con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReportePrevisionPagos.CrearReportePrevisionPagos(_dtFechaInicial, _dtFechaUltimo, _lsProveedor, _lsEntidadTipo, _lsEntidad, _lsEstatus, _strNombreDeReporte, _dtFechaDeReporte, _bIncluyeSumarioEntidades, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#Region "ThreadCrearReportePrevisionCobros"


    ''' <summary>
    ''' This worker has the same shape as the payment-forecast worker, with a customer list in place
    ''' of the supplier list.
    ''' </summary>
    Private Class ThreadCrearReportePrevisionCobros
        Inherits RalvoNia.BaseThread

#Region "Atributos"
        Private _frmEspera As frmEspera = Nothing

        Private _dtFechaInicial As Date = Date.MinValue
        Private _dtFechaUltimo As Date = Date.MinValue
        Private _lsCliente As List(Of SimpleItemCheckList)
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing
        Private _lsEstatus As List(Of SimpleItemCheckList)

        Private _bIncluyeSumarioEntidades As Boolean = False
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. 
        'Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto
        Private _reportSlot As ReportSlot = Nothing

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        Public Sub New(ByVal frmEspera As frmEspera, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                       ByVal lsCliente As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal lsEstatus As List(Of SimpleItemCheckList), _
                       ByVal bIncluyeSumarioEntidades As Boolean, ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean)
            MyBase.New()
            _frmEspera = frmEspera

            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            ' As in the other workers, these lists are shared with the caller rather than copied.
            ' They should stay unchanged until the worker has finished.
            _lsCliente = lsCliente
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad
            _lsEstatus = lsEstatus

            _bIncluyeSumarioEntidades = bIncluyeSumarioEntidades
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos

        End Sub


        ''' <summary>
        ''' Entrada del hilo: crea el reporte de prevision de cobros con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReportePrevisionCobros.CrearReportePrevisionCobros(_dtFechaInicial, _dtFechaUltimo, _lsCliente, _lsEntidadTipo, _lsEntidad, _lsEstatus, _strNombreDeReporte, _dtFechaDeReporte, _bIncluyeSumarioEntidades, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#Region "ThreadCrearReporteMovimientoDeTesoreria"


    ''' <summary>
    ''' This is the only forecast-style worker that carries customer, supplier and status filters
    ''' together, alongside the entity filters.
    ''' </summary>
    Private Class ThreadCrearReporteMovimientoDeTesoreria
        Inherits RalvoNia.BaseThread

#Region "Atributos"
        Private _frmEspera As frmEspera = Nothing

        Private _dtFechaInicial As Date = Date.MinValue
        Private _dtFechaUltimo As Date = Date.MinValue
        Private _lsCliente As List(Of SimpleItemCheckList) = Nothing
        Private _lsProveedor As List(Of SimpleItemCheckList) = Nothing
        Private _lsEstatus As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing

        Private _bIncluyeSumarioEntidades As Boolean = False
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. 
        'Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto
        Private _reportSlot As ReportSlot = Nothing

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        ''' <summary>
        ''' All five list parameters share one type, so the compiler cannot catch them passed in the
        ''' wrong order. Here status comes before entity type and entity; in the forecast workers it
        ''' comes last.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                       ByVal lsCliente As List(Of SimpleItemCheckList), _
                       ByVal lsProveedor As List(Of SimpleItemCheckList), _
                       ByVal lsEstatus As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal bIncluyeSumarioEntidades As Boolean, ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean)
            MyBase.New()
            _frmEspera = frmEspera

            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            _lsCliente = lsCliente
            _lsProveedor = lsProveedor
            _lsEstatus = lsEstatus
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad

            _bIncluyeSumarioEntidades = bIncluyeSumarioEntidades
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos

        End Sub


        ''' <summary>
        ''' Entrada del hilo: crea el reporte de movimientos de tesoreria con los datos tomados en
        ''' el constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteMovimientoTesoreria.CrearReporteMovimientoTesoreria(_dtFechaInicial, _dtFechaUltimo, _lsCliente, _lsProveedor, _lsEntidadTipo, _lsEntidad, _lsEstatus, _strNombreDeReporte, _dtFechaDeReporte, _bIncluyeSumarioEntidades, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#Region "ThreadCrearReportePrevisionesDeTesoreria"

    Private Class ThreadCrearReportePrevisionesDeTesoreria
        Inherits RalvoNia.BaseThread

#Region "Atributos"
        Private _frmEspera As frmEspera = Nothing

        ''' <summary>
        ''' This worker takes a period and a view as SimpleItem selections instead of a date range.
        ''' It keeps no customer, supplier or entity lists.
        ''' </summary>
        Private _periodo As SimpleItem = Nothing
        Private _lsEstatus As List(Of SimpleItemCheckList)
        Private _vista As SimpleItem = Nothing

        Private _bIncluyeSumarioEntidades As Boolean = False
        ''' <summary>
        ''' This field has no initializer, so it starts as False, like the flags below that are set
        ''' explicitly.
        ''' </summary>
        Private _bIncluyeGrafico As Boolean
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto
        Private _reportSlot As ReportSlot = Nothing

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        ''' <summary>
        ''' The chart flag comes before the entity-summary flag, the reverse of the field order.
        ''' Both are Boolean and adjacent, so a call that swaps them still compiles and silently
        ''' exchanges the two options.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal periodo As SimpleItem, ByVal vista As SimpleItem, _
                       ByVal bIncluyeGrafico As Boolean, ByVal bIncluyeSumarioEntidades As Boolean, _
                       ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean)
            MyBase.New()
            _frmEspera = frmEspera
            _periodo = periodo
            _vista = vista

            _bIncluyeGrafico = bIncluyeGrafico
            _bIncluyeSumarioEntidades = bIncluyeSumarioEntidades
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos
        End Sub
        ''' <summary>
        ''' Entrada del hilo: crea el reporte de previsiones de tesoreria con los datos tomados en
        ''' el constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReportePrevisionTesoreria.CrearReportePrevisionTesoreria(_periodo, _lsEstatus, _vista, _bIncluyeGrafico, _strNombreDeReporte, _dtFechaDeReporte, _bIncluyeSumarioEntidades, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#Region "ThreadCrearReporteTransferenciaIncrementoDecremento"

    ''' <summary>
    ''' Filters here are entity type, entity and entry type only, with no customer, supplier or
    ''' status lists.
    ''' </summary>
    Private Class ThreadCrearReporteTransferenciaIncrementoDecremento
        Inherits RalvoNia.BaseThread

#Region "Atributos"
        Private _frmEspera As frmEspera = Nothing

        Private _dtFechaInicial As Date = Date.MinValue
        Private _dtFechaUltimo As Date = Date.MinValue
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing
        Private _lsApunteTipo As List(Of SimpleItemCheckList)

        Private _bIncluyeSumarioEntidades As Boolean = False
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. 
        'Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto
        Private _reportSlot As ReportSlot = Nothing

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        Public Sub New(ByVal frmEspera As frmEspera, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal lsApunteTipo As List(Of SimpleItemCheckList), _
                       ByVal bIncluyeSumarioEntidades As Boolean, ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean)
            MyBase.New()
            _frmEspera = frmEspera

            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad
            _lsApunteTipo = lsApunteTipo

            _bIncluyeSumarioEntidades = bIncluyeSumarioEntidades
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos

        End Sub


        ''' <summary>
        ''' Entrada del hilo: crea el reporte de transferencias, incrementos y decrementos con los
        ''' datos tomados en el constructor, deja el resultado (o el mensaje de error) en BaseThread
        ''' y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteTransferenciaIncrementoDecremento.CrearReporteTransferenciaIncrementoDecremento(_dtFechaInicial, _dtFechaUltimo, _lsEntidadTipo, _lsEntidad, _lsApunteTipo, _strNombreDeReporte, _dtFechaDeReporte, _bIncluyeSumarioEntidades, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#Region "ThreadCrearReporteApuntesRechazados"

    ''' <summary>
    ''' This worker combines customer, supplier, entity and entry-type filters but keeps no status
    ''' list.
    ''' </summary>
    Private Class ThreadCrearReporteApuntesRechazados
        Inherits RalvoNia.BaseThread

#Region "Atributos"
        Private _frmEspera As frmEspera = Nothing

        Private _dtFechaInicial As Date = Date.MinValue
        Private _dtFechaUltimo As Date = Date.MinValue
        Private _lsCliente As List(Of SimpleItemCheckList) = Nothing
        Private _lsProveedor As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing
        Private _lsApunteTipo As List(Of SimpleItemCheckList) = Nothing

        Private _bIncluyeSumarioEntidades As Boolean = False
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. 
        'Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto
        Private _reportSlot As ReportSlot = Nothing

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        ''' <summary>
        ''' The order is customer, supplier, entity type, entity, entry type. All five have the same
        ''' type, so a call that swaps any two still compiles.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                       ByVal lsCliente As List(Of SimpleItemCheckList), _
                       ByVal lsProveedor As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal lsApunteTipo As List(Of SimpleItemCheckList), _
                       ByVal bIncluyeSumarioEntidades As Boolean, ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean)
            MyBase.New()
            _frmEspera = frmEspera

            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            _lsCliente = lsCliente
            _lsProveedor = lsProveedor
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad
            _lsApunteTipo = lsApunteTipo

            _bIncluyeSumarioEntidades = bIncluyeSumarioEntidades
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos

        End Sub


        ''' <summary>
        ''' Entrada del hilo: crea el reporte de apuntes rechazados con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteApuntesRechazados.CrearReporteApunteRechazado(_dtFechaInicial, _dtFechaUltimo, _lsCliente, _lsProveedor, _lsEntidadTipo, _lsEntidad, _lsApunteTipo, _bIncluyeSumarioEntidades, _strNombreDeReporte, _dtFechaDeReporte, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#Region "ThreadCrearReporteEntidadesSumarial"

    ''' <summary>
    ''' Like the detailed entity worker, this one takes a period as well as a date range and has no
    ''' entity-summary flag.
    ''' </summary>
    Private Class ThreadCrearReporteEntidadesSumarial
        Inherits RalvoNia.BaseThread

#Region "Atributos"
        Private _frmEspera As frmEspera = Nothing

        Private _periodo As SimpleItem = Nothing
        Private _dtFechaInicial As Date = Date.MinValue
        Private _dtFechaUltimo As Date = Date.MinValue
        Private _lsCliente As List(Of SimpleItemCheckList) = Nothing
        Private _lsProveedor As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing

        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. 
        'Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto
        Private _reportSlot As ReportSlot = Nothing

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        ''' <summary>
        ''' A period and an explicit date range are both stored, and nothing here reconciles them
        ''' when they disagree. Unlike most workers, there is no entity-summary flag to pass.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal periodo As SimpleItem, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                       ByVal lsCliente As List(Of SimpleItemCheckList), _
                       ByVal lsProveedor As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean)
            MyBase.New()
            _frmEspera = frmEspera

            _periodo = periodo
            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            _lsCliente = lsCliente
            _lsProveedor = lsProveedor
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad

            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos

        End Sub


        ''' <summary>
        ''' Entrada del hilo: crea el reporte sumarial de entidades con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteEntidadesSumarial.CrearReporteEntidadesSumarial(_periodo, _dtFechaInicial, _dtFechaUltimo, _lsCliente, _lsProveedor, _lsEntidadTipo, _lsEntidad, _strNombreDeReporte, _dtFechaDeReporte, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#Region "ThreadCrearReporteEntidadesDetallado"

    ''' <summary>
    ''' This worker takes the same filters as the summarised entity worker, plus a view and a chart
    ''' option.
    ''' </summary>
    Private Class ThreadCrearReporteEntidadesDetallado
        Inherits RalvoNia.BaseThread

#Region "Atributos"
        Private _frmEspera As frmEspera = Nothing

        Private _periodo As SimpleItem = Nothing
        Private _dtFechaInicial As Date = Date.MinValue
        Private _dtFechaUltimo As Date = Date.MinValue
        Private _lsCliente As List(Of SimpleItemCheckList) = Nothing
        Private _lsProveedor As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing
        Private _vista As SimpleItem = Nothing
        ''' <summary>
        ''' This field has no initializer, so it is False until the constructor assigns it.
        ''' </summary>
        Private _bIncluyeGrafico As Boolean


        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Date.MinValue
        '-- nombre del reporte creado. 
        'Se crea una variable para madar a imprimir el reporte, ya que si se manda a imprimir
        'desde la clase gtReportes, regresa un handle incorrecto
        Private _reportSlot As ReportSlot = Nothing

#End Region

#Region "Propiedades"
        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

#End Region

#Region "Metodos"
        ''' <summary>
        ''' The view and chart option sit between the filter lists and the orientation flags. The
        ''' trailing Booleans are matched only by position, so a call that swaps them still
        ''' compiles.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal periodo As SimpleItem, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                       ByVal lsCliente As List(Of SimpleItemCheckList), _
                       ByVal lsProveedor As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal vista As SimpleItem, ByVal bIncluyeGrafico As Boolean, _
                       ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean)
            MyBase.New()
            _frmEspera = frmEspera

            _periodo = periodo
            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            _lsCliente = lsCliente
            _lsProveedor = lsProveedor
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad
            _vista = vista
            _bIncluyeGrafico = bIncluyeGrafico

            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos

        End Sub

        ''' <summary>
        ''' Entrada del hilo: crea el reporte detallado de entidades con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteEntidadesDetallado.CrearReporteEntidadesDetallado(_periodo, _dtFechaInicial, _dtFechaUltimo, _lsCliente, _lsProveedor, _lsEntidadTipo, _lsEntidad, _vista, _bIncluyeGrafico, _strNombreDeReporte, _dtFechaDeReporte, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

#End Region

#End Region

#Region "Enumerados"

#Region "Reporte enumerado"
    ''' <summary>
    ''' Every value is explicit, so reordering members or inserting new ones does not renumber the
    ''' existing reports.
    ''' </summary>
    Private Enum enReporte
        PrevisionCobros = 1
        PrevisionPagos = 2
        MovimientoDeTesoreria = 3
        PrevisionesDeTesoreria = 4
        TransferenciaIncrementoDecremento = 5
        ApuntesRechazados = 6
        EntidadesSumarial = 7
        EntidadesDetallado = 8
    End Enum
#End Region
#Region "Vista Tipo"
    ''' <summary>
    ''' This enum is Public, unlike enReporte, so code outside this form can name these view types.
    ''' </summary>
    Public Enum enVistaTipo
        Meses = 1
        Semanales = 2
        Diarios = 3
        TesoreriaDiaria = 4
        ''' <summary>
        ''' This value is kept at 100, apart from the consecutive 1 to 4, so further views can be
        ''' numbered from 5 upwards without colliding with it.
        ''' </summary>
        TodoLaTesoreria = 100
        ''' <summary>
        ''' The "general" item (text 10037) of the detailed accounts view list: the whole treasury.
        ''' </summary>
        General = TodoLaTesoreria
    End Enum
#End Region

#End Region

End Class

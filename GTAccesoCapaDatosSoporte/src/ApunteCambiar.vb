' Pairs a planned-entry entity with a snapshot of its earlier values. Both constructors fill the
' seven core values through the shorter one, and the longer one then adds concept, client and
' supplier. After construction only the entity reference can change. Every original value is
' exposed read-only, so the snapshot stays fixed for the life of the object.
Imports CysaTo.EntityClasses

''' <summary>
''' A planned entry being changed: the entry itself, as it will be saved, and the values it had
''' before the change, which the change log compares against. Concept, client and supplier are
''' kept only when the caller passes them; otherwise they stay empty and Nothing.
''' </summary>
Public Class ApunteCambiar

#Region "Variables"
    ''' <summary>
    ''' Held by reference, so edits made to the entity elsewhere show up here. Nothing in this class
    ''' copies it or compares it with the original values.
    ''' </summary>
    Private _apunte As ApunteEntity = Nothing
    ''' <summary>
    ''' Both constructors overwrite this field and the next four, so these initial values are never
    ''' seen through the properties.
    ''' </summary>
    Private _dtFechaOriginal As Date = Date.MinValue
    Private _enTipoDeApunteOriginal As enDBApunteTipo = enDBApunteTipo.Nada
    ''' <summary>
    ''' Assigning Nothing to an enum field gives it the enum's zero-valued member.
    ''' </summary>
    Private _enEstatusDeApunteOriginal As enDBApunteEstatus = Nothing
    Private _intEntidadDeApunteOriginal As Integer = -1
    Private _dblSaldoOriginal As Double = 0
    Private _strFacturaOriginal As String = String.Empty
    ''' <summary>
    ''' Only the ten-argument constructor writes this field and the next two. It stores what it is
    ''' given, so passing Nothing here makes ConceptoOriginal Nothing rather than empty.
    ''' </summary>
    Private _strConceptoOriginal As String = String.Empty
    Private _intIDClienteOriginal As Nullable(Of Integer) = Nothing
    Private _intIDProveedorOriginal As Nullable(Of Integer) = Nothing
#End Region

#Region "Constructores"
    Public Sub New(ByVal apunte As ApunteEntity, ByVal dtFechaOriginal As Date, ByVal enTipoDeApunteOriginal As enDBApunteTipo, _
                   ByVal enEstatusDeApunteOriginal As enDBApunteEstatus, ByVal intEntidadDeApunteOriginal As Integer, _
                   ByVal dblSaldoOriginal As Double, ByVal strFacturaOriginal As String)
        _apunte = apunte
        _dtFechaOriginal = dtFechaOriginal
        _enTipoDeApunteOriginal = enTipoDeApunteOriginal
        _enEstatusDeApunteOriginal = enEstatusDeApunteOriginal
        _intEntidadDeApunteOriginal = intEntidadDeApunteOriginal
        _dblSaldoOriginal = dblSaldoOriginal
        _strFacturaOriginal = strFacturaOriginal
    End Sub

    Public Sub New(ByVal apunte As ApunteEntity, ByVal dtFechaOriginal As Date, ByVal enTipoDeApunteOriginal As enDBApunteTipo, _
                   ByVal enEstatusDeApunteOriginal As enDBApunteEstatus, ByVal intEntidadDeApunteOriginal As Integer, _
                   ByVal dblSaldoOriginal As Double, ByVal strFacturaOriginal As String, ByVal strConceptoOriginal As String, _
                   ByVal intIDClienteOriginal As Nullable(Of Integer), ByVal intIDProveedorOriginal As Nullable(Of Integer))
        ' Chaining runs the seven assignments first, so the three extra fields are the only
        ' difference between the two constructors.
        Me.New(apunte, dtFechaOriginal, enTipoDeApunteOriginal, enEstatusDeApunteOriginal, intEntidadDeApunteOriginal, dblSaldoOriginal, strFacturaOriginal)
        _strConceptoOriginal = strConceptoOriginal
        _intIDClienteOriginal = intIDClienteOriginal
        _intIDProveedorOriginal = intIDProveedorOriginal
    End Sub
#End Region

#Region "Propiedades"
    Public Property Apunte As ApunteEntity
        Get
            Return _apunte
        End Get
        Set(ByVal value As ApunteEntity)
            _apunte = value
        End Set
    End Property

    Public ReadOnly Property FechaOriginal As Date
        Get
            Return _dtFechaOriginal
        End Get
    End Property

    Public ReadOnly Property TipoDeApunteOriginal As enDBApunteTipo
        Get
            Return _enTipoDeApunteOriginal
        End Get
    End Property

    Public ReadOnly Property EstatusDeApunteOrginal As enDBApunteEstatus
        Get
            Return _enEstatusDeApunteOriginal
        End Get
    End Property

    Public ReadOnly Property EntidadDeApunteOriginal As Integer
        Get
            Return _intEntidadDeApunteOriginal
        End Get
    End Property

    Public ReadOnly Property SaldoOriginal As Double
        Get
            Return _dblSaldoOriginal
        End Get
    End Property

    Public ReadOnly Property FacturaOriginal As String
        Get
            Return _strFacturaOriginal
        End Get
    End Property

    Public ReadOnly Property ConceptoOriginal As String
        Get
            Return _strConceptoOriginal
        End Get
    End Property

    ''' <summary>
    ''' HasValue is False when the seven-argument constructor was used or when the caller passed
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property IDClienteOriginal As Nullable(Of Integer)
        Get
            Return _intIDClienteOriginal
        End Get
    End Property

    Public ReadOnly Property IDProveedorOriginal As Nullable(Of Integer)
        Get
            Return _intIDProveedorOriginal
        End Get
    End Property
#End Region

End Class

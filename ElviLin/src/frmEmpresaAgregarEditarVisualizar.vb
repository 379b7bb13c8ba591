' Implements the add, edit and view form for a company record. The constructors fix the screen
' mode, then set the header, size and place the fixed controls, create one text box per
' user-defined company field, fill everything from the entity or from defaults, and register
' validators. Validar applies uniqueness and activation rules, and Aceptar routes to Agregar or
' Editar. Agregar builds and saves a new entity together with a starter bank entity and cash
' entity. Editar confirms dropped options and shortened period ranges, then passes every value to
' the nested ThreadEditarEmpresa. That worker applies the values to the shared entity and saves,
' repositions periods and deletes logs in one transaction while the form waits on a modal wait
' screen.
Imports MitaVo
Imports CysaTo
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports DorraVik
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla

''' <summary>
''' Every initialization step branches on ModoPantalla, so it is set before any of them runs.
''' _empresa stays Nothing when adding through the parameterless constructor. The many 'If Not
''' _empresa Is Nothing' checks choose between values loaded from the entity and the defaults for a
''' new company.
''' </summary>
Public Class frmEmpresaAgregarEditarVisualizar
    Inherits ElviLin.frmBase

#Region "Variables"

    ''' <summary>
    ''' Prefix for the Name of each generated user-field text box; the suffix is the field's
    ''' sequence number, so sequence 3 gives txtUsuarioCampos3. InicializarCamposTitulos,
    ''' InicializarValidacion, InicializarCamposDeUsuarios, Agregar and Editar all find the boxes
    ''' through Me.Controls with this key, so the prefix and suffix rule must stay the same
    ''' everywhere.
    ''' </summary>
    Public Const CDU_CamposDeUsusarioFieldKey As String = "txtUsuarioCampos"
    Private _empresa As CysaTo.EntityClasses.EmpresaEntity = Nothing
    ''' <summary>
    ''' Active user-field definitions, loaded in InicializarPantalla. InicializarControlesPosicion
    ''' needs Count for its row calculation and creates one text box per entry, so this must be
    ''' loaded before the layout pass runs.
    ''' </summary>
    Private _colEmpresaCamposDeUsuarios As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection = Nothing
    ''' <summary>
    ''' True only when the parameterless constructor is used. With no entity, it keeps the Activo
    ''' checkbox disabled, and InicializarSimple checks that box for new companies, so the first
    ''' company is always created active.
    ''' </summary>
    Private _bCrearPrimeraEmpresa As Boolean = False
    Private _bLlevarSaldoInicialBancoYCajaDinamicoPregunta As Boolean = False
    Private _bLlevarSaldoInicialBancoYCajaDinamico As Boolean = False

    ''' <summary>
    ''' Copied from the worker after a successful edit and exposed through ModPeriodos, so callers
    ''' can tell whether the periods were repositioned.
    ''' </summary>
    Private _bModPeriodos As Boolean = False
    ''' <summary>
    ''' Set after a successful edit from the change state of txtMoneda and exposed as
    ''' PresentacionMonedaCambiar.
    ''' </summary>
    Private _bPresentacionMonedaCambiar As Boolean = False

#End Region

#Region "Constructors"

    ''' <summary>
    ''' The order of the Inicializar calls matters. InicializarPantalla loads the user-field
    ''' definitions. The visual pass sets the add-group button size and the notes height, which the
    ''' position pass reads to compute widths. The position pass creates the user-field boxes that
    ''' titles, values and validators later look up by name. Validators are registered last, once
    ''' the controls hold their loaded values.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        '
        ' This call is required by the Windows Form Designer.
        '
        InitializeComponent()

        '
        ' Add any initialization after the InitializeComponent() call
        '
        ModoPantalla = enModoPantalla.Agregar
        _bCrearPrimeraEmpresa = True
        Call InicializarPantalla()
        Call InicializarControlesPresentacionVisual()
        Call InicializarControlesPosicion()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        EsInitializado = True

    End Sub

    ''' <summary>
    ''' Runs the same initialization sequence as the parameterless constructor, but with the given
    ''' mode and entity, which drive every loaded value and whether inputs are enabled.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, _
                   ByVal empresa As CysaTo.EntityClasses.EmpresaEntity)

        MyBase.New()

        '
        ' This call is required by the Windows Form Designer.
        '
        InitializeComponent()

        '
        ' Add any initialization after the InitializeComponent() call
        '
        Me.ModoPantalla = modoPantalla
        _empresa = empresa
        _bCrearPrimeraEmpresa = False
        Call InicializarPantalla()
        Call InicializarControlesPresentacionVisual()
        Call InicializarControlesPosicion()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        EsInitializado = True

    End Sub

#End Region

#Region "MultiThreaded"

    ''' <summary>
    ''' Editar reads every control value on the UI thread and hands it to this object. As a result,
    ''' the worker reads only these fields and the shared entity, never the controls. Results flow
    ''' back through BaseThreadExitoso, MsjError and ModPeriodos, which the form reads only after
    ''' the wait screen closes.
    ''' </summary>
    Private Class ThreadEditarEmpresa
        Inherits RalvoNia.BaseThread

#Region "Variables"
        ''' <summary>
        ''' _frmEspera is the wait screen the worker closes through MataMe at the end of
        ''' IniciarThread. _iIDUsuario is the connected user's id, passed on to the period
        ''' repositioning.
        ''' </summary>
        Private _frmEspera As frmEspera = Nothing
        Private _frmBase As frmBase = Nothing
        Private _empresa As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Private _iIDUsuario As Integer = -1

        Private _strNombre As String = String.Empty
        Private _strNIF As String = String.Empty
        Private _bEsActivoEmpresa As Boolean = False
        Private _strMoneda As String = String.Empty

        ''' <summary>
        ''' These hold the selected start day and the first and last day of the new period range
        ''' computed in Editar. _bFechaPeriodoCambiarEmpressa says whether the date or either period
        ''' count changed, and it gates the repositioning step.
        ''' </summary>
        Private _dtFechaPeriodoInicialEmpressa As Date = Nothing
        Private _dtFechaPrimerPeriodoPrimerDia As Date = Nothing
        Private _dtFechaUltimoPeriodoUltimoDia As Date = Nothing
        Private _bFechaPeriodoCambiarEmpressa As Boolean = False

        ''' <summary>
        ''' These hold the current option items and the options that were checked originally. An
        ''' option counts as dropped when it is unchecked now but appears in the original list, and
        ''' only dropped options cause log deletions.
        ''' </summary>
        Private _lsParametrizacion As List(Of SimpleItemCheckList) = Nothing
        Private _lsParametrizacionCheckedOriginal As List(Of SimpleItemCheckList) = Nothing


        Private _iNroPeriodosHistoricos As Integer = -1
        Private _iNroPeriodosEnEstudioEmpresa As Integer = -1

        Private _lsEmpresaGroup As List(Of SimpleItemCheckList) = Nothing

        Private _lsEmpresaAdministrador As List(Of SimpleItemCheckList) = Nothing

        ''' <summary>
        ''' _imgLogo is the picture control's current image. It is written to the entity only when
        ''' _bLogoEsCambiar is True.
        ''' </summary>
        Private _imgLogo As Image = Nothing
        Private _bLogoEsCambiar As Boolean = False

        ''' <summary>
        ''' Keyed by the sequence of each non-deleted field definition; each value is the trimmed
        ''' text of that field's box.
        ''' </summary>
        Private _dicCamposDeUsusario As Dictionary(Of Integer, String) = Nothing

        Private _strNotas As String = String.Empty

        ''' <summary>
        ''' ManejarLlevarEmpresa fills this with the group links that are no longer checked.
        ''' ManejarEditarEmpresa then passes it to EditarEmpresa inside the transaction, so
        ''' ManejarLlevarEmpresa must run first.
        ''' </summary>
        Private _lsDeletedGrupoEmpresa As List(Of GrupoEmpresaEmpresaEntity) = Nothing

        Private _bModPeriodos As Boolean = False

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Name, NIF and currency are trimmed here. The list, dictionary and image references are
        ''' stored as given, not copied. The worker thread reads them later, while the form is
        ''' blocked in the modal wait dialog.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal frmBase As frmBase, _
                       ByVal empresa As CysaTo.EntityClasses.EmpresaEntity, _
                       ByVal iIDUsuario As Integer, _
                       ByVal strNombre As String, _
                       ByVal strNIF As String, _
                       ByVal bEsActivoEmpresa As Boolean, _
                       ByVal strMoneda As String, _
                       ByVal dtFechaPeriodoInicial As Date, _
                       ByVal dtFechaPrimerPeriodoPrimerDia As Date, _
                       ByVal dtFechaUltimoPeriodoUltimoDia As Date, _
                       ByVal bFechaPeriodoCambiar As Boolean, _
                       ByVal lsParametrizacion As List(Of SimpleItemCheckList), _
                       ByVal lsParametrizacionCheckedOriginal As List(Of SimpleItemCheckList), _
                       ByVal iNroPeriodosHistoricos As Integer, _
                       ByVal iNroPeriodosEnEstudioEmpresa As Integer, _
                       ByVal lsEmpresaGroup As List(Of SimpleItemCheckList), _
                       ByVal lsEmpresaAdministrador As List(Of SimpleItemCheckList), _
                       ByVal imgLogo As Image, _
                       ByVal bLogoEsCambiar As Boolean, _
                       ByVal dicCamposDeUsusario As Dictionary(Of Integer, String), _
                       ByVal strNotas As String)
            MyBase.New()
            _frmEspera = frmEspera
            _frmBase = frmBase
            _empresa = empresa
            _iIDUsuario = iIDUsuario

            _strNombre = strNombre.Trim
            _strNIF = strNIF.Trim
            _bEsActivoEmpresa = bEsActivoEmpresa
            _strMoneda = strMoneda.Trim

            _dtFechaPeriodoInicialEmpressa = dtFechaPeriodoInicial
            _dtFechaUltimoPeriodoUltimoDia = dtFechaUltimoPeriodoUltimoDia
            _dtFechaPrimerPeriodoPrimerDia = dtFechaPrimerPeriodoPrimerDia

            _bFechaPeriodoCambiarEmpressa = bFechaPeriodoCambiar

            _lsParametrizacion = lsParametrizacion
            _lsParametrizacionCheckedOriginal = lsParametrizacionCheckedOriginal

            _iNroPeriodosHistoricos = iNroPeriodosHistoricos
            _iNroPeriodosEnEstudioEmpresa = iNroPeriodosEnEstudioEmpresa

            _lsEmpresaGroup = lsEmpresaGroup

            _lsEmpresaAdministrador = lsEmpresaAdministrador

            _imgLogo = imgLogo
            _bLogoEsCambiar = bLogoEsCambiar

            _dicCamposDeUsusario = dicCamposDeUsusario

            _strNotas = strNotas

        End Sub
#End Region

#Region "Metodos Privados"

        ''' <summary>
        ''' Copies the captured values onto _empresa in memory, before any transaction exists. Any
        ''' exception is caught, its last inner message goes to MsjError, and the False result stops
        ''' IniciarThread before a transaction is opened.
        ''' </summary>
        Private Function ManejarLlevarEmpresa() As Boolean
            Dim bResultado As Boolean = False
            Dim iconlumn As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection = Nothing
            Dim empresaUsuario As EmpresaUsuarioEntity = Nothing
            Dim groupEmpresa As GrupoEmpresaEmpresaEntity = Nothing
            Dim bBusquedaEntrada As Boolean = False
            Dim objCampoSimple As SimpleItemCheckList = Nothing

            Try

                _empresa.NombreEmpresa = _strNombre
                _empresa.Nifempresa = _strNIF
                _empresa.EsActivoEmpresa = _bEsActivoEmpresa
                _empresa.MonedaEmpresa = _strMoneda

                ' Each option owns one bit. A checked option ORs its bit in; an unchecked one ANDs
                ' the mask held in its tag. Example: a stored value of 257 (bits 1 and 256) with
                ' option 256 unchecked gives 257 And 134217471 = 1.
                For Each objCampoSimple In _lsParametrizacion
                    If objCampoSimple.ItemChecked Then
                        _empresa.ParametrizacionEmpresa = _empresa.ParametrizacionEmpresa Or objCampoSimple.ItemID
                    Else
                        _empresa.ParametrizacionEmpresa = _empresa.ParametrizacionEmpresa And CInt(objCampoSimple.ItemTag)
                    End If

                Next


                _empresa.PeriodosHistoricosEmpresa = _iNroPeriodosHistoricos
                _empresa.PeriodosEnEstudioEmpresa = _iNroPeriodosEnEstudioEmpresa

                _lsDeletedGrupoEmpresa = New List(Of GrupoEmpresaEmpresaEntity)

                ' First pass: collect the links whose group id no longer appears among the checked
                ' items. Removal waits for the second loop, so the collection is not changed while
                ' this loop enumerates it.
                For Each groupEmpresa In _empresa.GetMultiGrupoEmpresaEmpresa(False)
                    bBusquedaEntrada = False
                    For Each objCampoSimple In _lsEmpresaGroup
                        If objCampoSimple.ItemID = groupEmpresa.IdgrupoEmpresa Then
                            bBusquedaEntrada = True
                            Exit For
                        End If
                    Next
                    If Not bBusquedaEntrada Then _lsDeletedGrupoEmpresa.Add(groupEmpresa)
                Next

                For Each groupEmpresa In _lsDeletedGrupoEmpresa
                    _empresa.GetMultiGrupoEmpresaEmpresa(False).Remove(groupEmpresa)
                Next

                ' A checked group gets a new link only when its GrupoEmpresaEntity, carried in the
                ' item's ItemTag, is not already among the company's groups. ItemID supplies the
                ' foreign key of the new link.
                For Each objCampoSimple In _lsEmpresaGroup
                    If _empresa.GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(False).Contains(CType(objCampoSimple.ItemTag, GrupoEmpresaEntity)) = False Then
                        Dim ghEmp As GrupoEmpresaEmpresaEntity
                        ghEmp = _empresa.GetMultiGrupoEmpresaEmpresa(False).AddNew
                        ghEmp.IdgrupoEmpresa = objCampoSimple.ItemID
                    End If
                Next

                ' Administrators are never unlinked here. A user who was an administrator but is
                ' no longer checked keeps the company link, with only the admin flag cleared.
                For Each empresaUsuario In _empresa.GetMultiEmpresaUsuario(False)
                    If empresaUsuario.EsEmpresaAdministrador = True Then
                        bBusquedaEntrada = False
                        For Each objCampoSimple In _lsEmpresaAdministrador
                            If objCampoSimple.ItemID = empresaUsuario.Idusuario Then
                                bBusquedaEntrada = True
                                Exit For
                            End If
                        Next
                        If Not bBusquedaEntrada Then empresaUsuario.EsEmpresaAdministrador = False
                    End If
                Next

                ' A checked user who is not yet linked gets a new link flagged as administrator. A
                ' user who is already linked, for example a plain member, is found by id and
                ' flagged.
                For Each objCampoSimple In _lsEmpresaAdministrador
                    If _empresa.GetMultiUsuarioCollectionViaEmpresaUsuario(False).Contains(CType(objCampoSimple.ItemTag, UsuarioEntity)) = False Then
                        empresaUsuario = _empresa.GetMultiEmpresaUsuario(False).AddNew
                        empresaUsuario.Idusuario = objCampoSimple.ItemID
                        empresaUsuario.EsEmpresaAdministrador = True
                    Else
                        For Each empresaUsuario In _empresa.GetMultiEmpresaUsuario(False)
                            If empresaUsuario.Idusuario = objCampoSimple.ItemID Then
                                empresaUsuario.EsEmpresaAdministrador = True
                                Exit For
                            End If
                        Next
                    End If
                Next

                ' The logo is stored as PNG only when the picture control reported a change.
                If _bLogoEsCambiar Then
                    SoporteEmpresas.LlevarEmpresaLogo(_empresa, _imgLogo, Imaging.ImageFormat.Png)
                End If

                'Agregamos los campos de usuario
                _empresa.NotasEmpresa = _strNotas
                ' Values come from the dictionary Editar built with the same deleted-field filter
                ' and the same sequence key, so each non-deleted field finds its entry. A missing
                ' key would raise KeyNotFoundException, which the Catch turns into a failed step.
                iconlumn = _empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False)
                For Each entcolumn As UsuarioCamposEmpresaMasterEmpresaEntity In iconlumn
                    If entcolumn.GetSingleUsuarioCamposEmpresaMaster().EsBorradoUsuarioCamposEmpresaMaster = False Then
                        entcolumn.ValorEmpresaUsuarioCamposEmpresaMaster = _dicCamposDeUsusario(entcolumn.GetSingleUsuarioCamposEmpresaMaster(False).SecuenciaUsuarioCamposEmpresaMaster)
                    End If
                Next

                bResultado = True
            Catch oEx As Exception
                MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)
                bResultado = False
            End Try
            Return bResultado

        End Function

        ''' <summary>
        ''' Saves the entity and deletes the removed group links through EditarEmpresa, inside the
        ''' shared transaction. Errors are stored in MsjError and the method returns False, which
        ''' makes IniciarThread roll back.
        ''' </summary>
        Private Function ManejarEditarEmpresa(ByVal trans As CysaTo.HelperClasses.Transaction) As Boolean
            Dim bResult As Boolean = False
            Dim apuntedel As CysaTo.EntityClasses.ApunteEntity = Nothing

            Dim cambiarApunte As GTAccesoCapaDatosSoporte.ApunteCambiar = Nothing

            Try

                SoporteEmpresas.EditarEmpresa(_empresa, _lsDeletedGrupoEmpresa, trans)
                bResult = True

            Catch oEx As Exception
                bResult = False
                MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)
            End Try

            Return bResult

        End Function

        ''' <summary>
        ''' Reads four option bits (256, 512, 1024 and 8192) from the captured list. Their checked
        ''' state is passed as flags to the repositioning call. They are read before the Try, so
        ''' they do not depend on the repositioning succeeding.
        ''' </summary>
        Private Function ManejarPeriodosReposicionar(ByVal trans As CysaTo.HelperClasses.Transaction) As Boolean
            Dim bResult As Boolean = False
            Dim bLlevarSaldoEnCursoAcumulado As Boolean = False
            Dim bLlevarSaldoHistorico As Boolean = False
            Dim bMantenerSaldoInicialVinculos As Boolean = False
            Dim bLlevarSaldoEnCurso As Boolean = False
            Dim cambioParametizacion As SimpleItemCheckList = Nothing

            For Each cambioParametizacion In _lsParametrizacion
                Select Case cambioParametizacion.ItemID
                    Case 256
                        bLlevarSaldoHistorico = cambioParametizacion.ItemChecked
                    Case 512
                        bLlevarSaldoEnCurso = cambioParametizacion.ItemChecked
                    Case 1024
                        bLlevarSaldoEnCursoAcumulado = cambioParametizacion.ItemChecked
                    Case 8192
                        bMantenerSaldoInicialVinculos = cambioParametizacion.ItemChecked
                End Select
            Next

            Try

                ' Repositioning runs only when the start date or either period count changed.
                ' _bModPeriodos is set here even though a later step may still roll back; the form
                ' reads it only after a commit.
                If _bFechaPeriodoCambiarEmpressa Then

                    SoporteEmpresas.ReposicionarEmpresaPeriodInicial( _
                        _empresa.Idempresa, _
                        _iIDUsuario, _
                        _dtFechaPeriodoInicialEmpressa, _
                        _dtFechaPrimerPeriodoPrimerDia, _
                        _dtFechaUltimoPeriodoUltimoDia, _
                        bMantenerSaldoInicialVinculos, _
                        bLlevarSaldoHistorico, _
                        bLlevarSaldoEnCurso, _
                        bLlevarSaldoEnCursoAcumulado, _
                        trans)
                    _bModPeriodos = True
                End If

                bResult = True

            Catch oEx As Exception
                bResult = False
                MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)
            End Try

            Return bResult

        End Function

        ''' <summary>
        ''' Deletes change logs for each logging option the user switched off, using the same
        ''' dropped-option rule as Editar, recomputed from the captured lists. Option 2048 clears
        ''' two areas, option 4096 clears four, and option 8192 uses a separate call for eliminated
        ''' items. An option that was not checked originally deletes nothing, even when it is
        ''' unchecked now.
        ''' </summary>
        Private Function ManejarEliminacionLogs(ByVal trans As CysaTo.HelperClasses.Transaction) As Boolean
            Dim bEliminarSaldoCuentas As Boolean
            Dim bEliminarSaldoGrupos As Boolean
            Dim bEliminarSaldoEnCursoAcumulado As Boolean
            Dim bEliminarSaldoHistorico As Boolean
            Dim bEliminarItemsEliminados As Boolean
            Dim bEliminarSaldoEnCurso As Boolean
            Dim bResult As Boolean = False
            bEliminarItemsEliminados = False
            bEliminarSaldoHistorico = False
            bEliminarSaldoEnCurso = False
            bEliminarSaldoEnCursoAcumulado = False
            bEliminarSaldoGrupos = False
            bEliminarSaldoCuentas = False
            Dim cambioParametizacion As SimpleItemCheckList = Nothing

            For Each cambioParametizacion In _lsParametrizacion
                Select Case cambioParametizacion.ItemID
                    Case 256
                        bEliminarSaldoHistorico = Not cambioParametizacion.ItemChecked And _lsParametrizacionCheckedOriginal.Contains(cambioParametizacion)
                    Case 512
                        bEliminarSaldoEnCurso = Not cambioParametizacion.ItemChecked And _lsParametrizacionCheckedOriginal.Contains(cambioParametizacion)
                    Case 1024
                        bEliminarSaldoEnCursoAcumulado = Not cambioParametizacion.ItemChecked And _lsParametrizacionCheckedOriginal.Contains(cambioParametizacion)
                    Case 2048
                        bEliminarSaldoGrupos = Not cambioParametizacion.ItemChecked And _lsParametrizacionCheckedOriginal.Contains(cambioParametizacion)
                    Case 4096
                        bEliminarSaldoCuentas = Not cambioParametizacion.ItemChecked And _lsParametrizacionCheckedOriginal.Contains(cambioParametizacion)
                    Case 8192
                        bEliminarItemsEliminados = Not cambioParametizacion.ItemChecked And _lsParametrizacionCheckedOriginal.Contains(cambioParametizacion)
                End Select
            Next

            Try
                If bEliminarSaldoHistorico Then SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.cuentaHistorica, -1, trans)
                If bEliminarSaldoEnCurso Then SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.cuentaEnCursoSimple, -1, trans)
                If bEliminarSaldoEnCursoAcumulado Then SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.cuentaEnCursoAcumulado, -1, trans)

                If bEliminarSaldoGrupos Then
                    SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.grupoSaldoModelo, -1, trans)
                    SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.grupoSaldoDinámica, -1, trans)
                End If
                If bEliminarSaldoCuentas Then
                    SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.cuentaInicialArticulo, -1, trans)
                    SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.cuentaBalanceTiempo, -1, trans)
                    SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.cuentas_exBalance, -1, trans)
                    SoporteChangeLog.EliminarChangeLog(_empresa.Idempresa, enDBChangeLogArea.cuentaSimpleTiempo, -1, trans)
                End If
                If bEliminarItemsEliminados Then
                    SoporteChangeLog.EliminarChangeLogParaItemsEliminados(_empresa.Idempresa, trans)
                End If

                bResult = True

            Catch oEx As Exception
                bResult = False
                MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)
            End Try

            Return bResult

        End Function

#End Region

#Region "Metodos/Propiedades Publicas"

        ''' <summary>
        ''' Meaningful only after the worker has finished. Editar reads it after the wait screen
        ''' closes, and only when the thread succeeded.
        ''' </summary>
        Public ReadOnly Property ModPeriodos() As Boolean

            Get
                Return (_bModPeriodos)
            End Get

        End Property

#End Region


        ''' <summary>
        ''' Entrada del hilo: lleva los valores a la empresa y, en una sola transaccion, la guarda,
        ''' reposiciona sus periodos y borra los logs de las opciones desmarcadas. Deja el resultado
        ''' en BaseThread y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' BaseThreadExitoso starts False and becomes True only after Commit, so every failure
            ' path, including a caught exception, leaves it False.
            MyBase.BaseThreadCorriendo = True
            Dim trans As CysaTo.HelperClasses.Transaction = Nothing
            MyBase.BaseThreadExitoso = False
            ' Values are applied before the transaction opens. If this step fails, no transaction
            ' is created, and the wait screen is still closed at the end.
            If Me.ManejarLlevarEmpresa() Then
                Try
                    trans = New CysaTo.HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "EditarEmpresa")
                    ' AndAlso stops at the first step that returns False: the remaining steps are
                    ' skipped and everything done in the transaction is rolled back. Each step
                    ' stores its own error in MsjError, so the outer Catch handles failures raised
                    ' by the transaction object itself, Commit or Rollback.
                    If Me.ManejarEditarEmpresa(trans) AndAlso Me.ManejarPeriodosReposicionar(trans) AndAlso Me.ManejarEliminacionLogs(trans) Then
                        trans.Commit()
                        MyBase.BaseThreadExitoso = True
                    Else
                        trans.Rollback()
                    End If
                Catch ex As Exception
                    MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                    If trans IsNot Nothing Then trans.Rollback()
                Finally
                    If trans IsNot Nothing Then trans.Dispose()
                End Try
            End If
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

#End Region

#Region "Woking with the Screen"

    ''' <summary>
    ''' Sets up a fixed-size, closable window and picks the header text and icon for the current
    ''' mode. It also loads the user-field definitions that every later step needs.
    ''' </summary>
    Private Sub InicializarPantalla()

        PermiteCambiarTamano = False
        PermiteCerrar = True
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        Select Case ModoPantalla
            Case enModoPantalla.Agregar
                Header = SoporteDeIdiomas.TomarTexto(32200)
                HeaderImage = My.Resources.Resources.EmpresaAgregar48x48

            Case enModoPantalla.Editar
                Header = SoporteDeIdiomas.TomarTexto(32201)
                HeaderImage = My.Resources.Resources.EmpresaEditar48x48

            Case enModoPantalla.Visualizar
                Header = SoporteDeIdiomas.TomarTexto(32203)
                HeaderImage = My.Resources.Resources.EmpresaVisualizar_48x48

        End Select

        _colEmpresaCamposDeUsuarios = _
            SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEmpresa(False)

        ' In edit and view mode, the F7 log button appears only for users with the change-log
        ' permission. VB's And and Or evaluate every operand, so the permission is queried even in
        ' add mode.
        If (ModoPantalla = enModoPantalla.Editar Or ModoPantalla = enModoPantalla.Visualizar) And AlroVio.SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.verChangeLogDeEntidad) Then
            SetButtonOpcion1Visible(True, My.Resources.Resources.LogsLista_24x24, Nothing, SoporteDeIdiomas.TomarTexto(32204), Keys.F7)
        End If

        ' The accounts button (F8) appears only when editing an existing company: the account list
        ' (ManejarEntidades) has no read-only mode of its own.
        If ModoPantalla = enModoPantalla.Editar Then
            SetButtonOpcion2Visible(True, My.Resources.Resources.EntidadEditar_48x48, Nothing, SoporteDeIdiomas.TomarTexto(12049), Keys.F8)
        End If

    End Sub

    ''' <summary>
    ''' Applies the fonts and heights from SchemaFuente. InicializarControlesPosicion reads sizes
    ''' set here: the add-group button width feeds the group list width, and the notes height fixes
    ''' the logo size.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim fontDato As Font = Nothing
        Dim iHeightControles As Integer = -1
        Dim iCamposDeUsuarioClaseSimpleItemHeight As Integer
        Dim iTextMultilineHeightControles As Integer = -1

        iCamposDeUsuarioClaseSimpleItemHeight = -1

        fontDato = SchemaFuente.FuenteCamposContenido
        iHeightControles = SchemaFuente.CampoTamano
        iTextMultilineHeightControles = SchemaFuente.CamposContenidoTextoTamano
        iCamposDeUsuarioClaseSimpleItemHeight = SchemaFuente.CampoTamanoItem

        uceActivo.Font = SchemaFuente.FuenteCamposTitulos
        txtNombre.Font = fontDato
        txtNIF.Font = fontDato
        txtMoneda.Font = fontDato
        dtpFechaPeriodoInicial.Font = fontDato
        cbcParametrizacionValores.Font = fontDato
        cbcEmpresaAdministradores.Font = fontDato
        cbcEmpresaGroups.Font = fontDato
        btnAgregarGrupo.Font = fontDato
        cboNroDePeriodosHistoricos.Font = fontDato
        cboNroDePeriodosEnEstudio.Font = fontDato
        cboNroDePeriodosEnEstudio.Font = fontDato
        txtNotas.Font = fontDato

        txtNombre.Height = iHeightControles
        txtNIF.Height = iHeightControles
        txtMoneda.Height = iHeightControles

        dtpFechaPeriodoInicial.HeightFixed = iHeightControles
        cbcParametrizacionValores.HeightFixed = iHeightControles
        cbcEmpresaAdministradores.HeightFixed = iHeightControles
        cbcEmpresaGroups.HeightFixed = iHeightControles
        ' The button is 8 pixels wider than it is tall. Its radius is half of the height minus 6:
        ' height 22 gives 8. Convert.ToInt32 rounds halves to even, so height 21 gives 7.5, which
        ' becomes 8.
        btnAgregarGrupo.FixedSize = New Size(iHeightControles + 8, iHeightControles)
        btnAgregarGrupo.OverrideRadius(Convert.ToInt32(((iHeightControles - 6) / 2)))
        cboNroDePeriodosHistoricos.HeightFixed = iHeightControles
        cboNroDePeriodosEnEstudio.HeightFixed = iHeightControles
        cboNroDePeriodosEnEstudio.HeightFixed = iHeightControles

        ' The notes box holds three text lines plus 8 when the line height exceeds 12, and four
        ' lines otherwise. Line height 15 gives 53; line height 12 gives 56.
        If iTextMultilineHeightControles > 12 Then
            txtNotas.Height = 8 + (iTextMultilineHeightControles * 3)
        Else
            txtNotas.Height = 8 + (iTextMultilineHeightControles * 4)
        End If

        cbcParametrizacionValores.ItemHeight = iCamposDeUsuarioClaseSimpleItemHeight
        cbcEmpresaAdministradores.ItemHeight = iCamposDeUsuarioClaseSimpleItemHeight
        cbcEmpresaGroups.ItemHeight = iCamposDeUsuarioClaseSimpleItemHeight
        cboNroDePeriodosHistoricos.ItemHeight = iCamposDeUsuarioClaseSimpleItemHeight
        cboNroDePeriodosEnEstudio.ItemHeight = iCamposDeUsuarioClaseSimpleItemHeight
        cboNroDePeriodosEnEstudio.ItemHeight = iCamposDeUsuarioClaseSimpleItemHeight

        ' The logo keeps a 3:2 shape against the notes height. For example, 53 gives 79.5, which
        ' Convert.ToInt32 rounds to even as 80.
        picLogo.Size = New Size(Convert.ToInt32(txtNotas.Height * 1.5), txtNotas.Height)

    End Sub

    ''' <summary>
    ''' Lays out a grid of five 175-wide columns. The first row holds the name (two columns plus a
    ''' gap), NIF, currency and start date. Next come the option and administrator lists, then
    ''' groups with the add button and the two period combos, then the user fields five per row, and
    ''' finally logo and notes. bEnabledAll is False only in view mode, where every input is
    ''' disabled.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        Dim iBorde As Integer = -1
        Dim iCambioHorizontal As Integer = -1
        Dim iIncrementoHorizontal As Integer = -1
        Dim iCabeceraHeight As Integer = -1
        Dim iNextAvailableTop As Integer = -1
        Dim iAlturaTotal As Integer = -1
        Dim iHeightControles As Integer = -1
        Dim bEnabledAll As Boolean = False
        Dim iWidthControles As Integer = 175
        Dim iFilasContiendaDeUsuario As Integer = -1
        Dim iCamposDeUsuarioFilas As Integer = -1
        Dim iColumnasCampoDeUsuario As Integer = -1
        Dim iRowCampoDeUsuario As Integer = -1

        Dim fontDato As Font = Nothing


        Dim campoDeUsuario As CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEntity = Nothing
        Dim campoDeUsuarioControl As MimeNix.GTTextBox = Nothing

        campoDeUsuarioControl = Nothing
        fontDato = Nothing


        iBorde = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde
        iCambioHorizontal = SchemaFuente.PantallaBorde
        iIncrementoHorizontal = SchemaFuente.PantallaControlesIncrHorz
        iCabeceraHeight = SchemaFuente.CampoIncrementoVerticalConCabecera
        iNextAvailableTop = SchemaFuente.CampoIncrementoVerticalSinCabecera
        iAlturaTotal = SchemaFuente.BotoneHeight
        iHeightControles = SchemaFuente.CampoTamano

        fontDato = SchemaFuente.FuenteCamposContenido
        bEnabledAll = (ModoPantalla = enModoPantalla.Agregar Or _
                       ModoPantalla = enModoPantalla.Editar)

        ' Used as the number of columns in the user-field grid, so each row holds five fields.
        iFilasContiendaDeUsuario = 5

        'Calculamos las filas que ocupan los campos de usuario, para calcular
        'la posicion vertical
        If ((_colEmpresaCamposDeUsuarios.Count + 20) Mod iFilasContiendaDeUsuario) > 0 Then
            iCamposDeUsuarioFilas = _
                CType(Math.Floor((_colEmpresaCamposDeUsuarios.Count + 20) / iFilasContiendaDeUsuario), Integer) + 1
        Else
            iCamposDeUsuarioFilas = CType((_colEmpresaCamposDeUsuarios.Count + 20) / iFilasContiendaDeUsuario, Integer)
        End If


        'Activo
        uceActivo.Top = iBorde
        uceActivo.Left = iCambioHorizontal * 2
        uceActivo.Width = iWidthControles
        ' For an existing company, Activo is editable only by one of that company's
        ' administrators. For a new company it is editable unless this is the first company, which
        ' therefore stays active.
        If Not _empresa Is Nothing Then

            uceActivo.Enabled = bEnabledAll And _
                SoporteEmpresas.VerificaActualUsuarioEsEmpresaAdministrador(AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _empresa.Idempresa)
        Else
            uceActivo.Enabled = bEnabledAll And _
                Not _bCrearPrimeraEmpresa
        End If
        'Nombre
        txtNombre.Top = uceActivo.Top + iNextAvailableTop
        txtNombre.Left = iCambioHorizontal * 2
        txtNombre.Width = iWidthControles * 2 + iIncrementoHorizontal
        txtNombre.Enabled = bEnabledAll
        'NIF
        txtNIF.Top = uceActivo.Top + iNextAvailableTop
        txtNIF.Left = txtNombre.Left + txtNombre.Width + iIncrementoHorizontal
        txtNIF.Width = iWidthControles
        txtNIF.Enabled = bEnabledAll
        'Moneda
        txtMoneda.Top = uceActivo.Top + iNextAvailableTop
        txtMoneda.Left = txtNIF.Left + txtNIF.Width + iIncrementoHorizontal
        txtMoneda.Width = iWidthControles
        txtMoneda.Enabled = bEnabledAll
        'Fecha Inicial
        dtpFechaPeriodoInicial.Top = uceActivo.Top + iNextAvailableTop
        dtpFechaPeriodoInicial.Left = txtMoneda.Left + txtMoneda.Width + iIncrementoHorizontal
        dtpFechaPeriodoInicial.Width = iWidthControles
        dtpFechaPeriodoInicial.Enabled = bEnabledAll
        'Parametrizacion
        cbcParametrizacionValores.Top = txtNombre.Top + iCabeceraHeight
        cbcParametrizacionValores.Left = iCambioHorizontal * 2
        ' The options list spans two and a half columns plus one gap; 437.5 rounds to even as 438.
        ' The administrators list starts one gap later and is two gaps plus 437.5 wide, so it ends
        ' at the right edge of the fifth column.
        cbcParametrizacionValores.Width = Convert.ToInt32(iWidthControles * 2.5) + iIncrementoHorizontal
        cbcParametrizacionValores.Enabled = bEnabledAll
        'Administradores
        cbcEmpresaAdministradores.Top = txtNombre.Top + iCabeceraHeight
        cbcEmpresaAdministradores.Left = cbcParametrizacionValores.Left + cbcParametrizacionValores.Width + iIncrementoHorizontal
        cbcEmpresaAdministradores.Width = CType(iIncrementoHorizontal * 2 + (iWidthControles * 2.5), Integer)
        cbcEmpresaAdministradores.Enabled = bEnabledAll
        'Groups
        cbcEmpresaGroups.Top = cbcParametrizacionValores.Top + iCabeceraHeight
        cbcEmpresaGroups.Left = iCambioHorizontal * 2
        ' The group list leaves room for the button and half a gap, so list plus button end where
        ' the options list above them ends.
        cbcEmpresaGroups.Width = CType(iIncrementoHorizontal * 1.5 + (iWidthControles * 2.5) - (iIncrementoHorizontal + btnAgregarGrupo.Width), Integer)
        cbcEmpresaGroups.Enabled = bEnabledAll


        'Agrear Groups
        btnAgregarGrupo.Top = cbcParametrizacionValores.Top + iCabeceraHeight
        btnAgregarGrupo.Left = cbcEmpresaGroups.Left + cbcEmpresaGroups.Width + CType((iIncrementoHorizontal / 2), Integer)
        btnAgregarGrupo.Visible = bEnabledAll
        btnAgregarGrupo.Enabled = bEnabledAll

        'No mas periodos historicos
        cboNroDePeriodosHistoricos.Top = cbcParametrizacionValores.Top + iCabeceraHeight
        cboNroDePeriodosHistoricos.Left = btnAgregarGrupo.Width + btnAgregarGrupo.Left + iIncrementoHorizontal
        cboNroDePeriodosHistoricos.Width = CType(iWidthControles * 1.3, Integer)
        cboNroDePeriodosHistoricos.Enabled = bEnabledAll

        'No de Periodos en Estudio
        cboNroDePeriodosEnEstudio.Top = cbcParametrizacionValores.Top + iCabeceraHeight
        cboNroDePeriodosEnEstudio.Left = cboNroDePeriodosHistoricos.Left + cboNroDePeriodosHistoricos.Width + iIncrementoHorizontal
        cboNroDePeriodosEnEstudio.Width = CType(iWidthControles * 1.3, Integer)
        cboNroDePeriodosEnEstudio.Enabled = bEnabledAll


        For Each campoDeUsuario In _colEmpresaCamposDeUsuarios
            ' Sequence s maps to grid cell s + 19: integer division by 5 gives the row, the
            ' remainder gives the column. Sequence 1 gives 20, which is row 4, column 0, one
            ' header step below the groups row (4 - 3). Sequence 6 gives 25, which is row 5,
            ' column 0. Logo and notes land below the last field only when sequences run from 1 to
            ' Count.
            iColumnasCampoDeUsuario = CType(Math.Floor((campoDeUsuario.SecuenciaUsuarioCamposEmpresaMaster + 19) / iFilasContiendaDeUsuario), Integer)
            iRowCampoDeUsuario = ((campoDeUsuario.SecuenciaUsuarioCamposEmpresaMaster + 19) Mod iFilasContiendaDeUsuario)

            campoDeUsuarioControl = New MimeNix.GTTextBox

            campoDeUsuarioControl.Name = CDU_CamposDeUsusarioFieldKey & campoDeUsuario.SecuenciaUsuarioCamposEmpresaMaster.ToString
            campoDeUsuarioControl.TabStop = True
            ' TabIndex uses the same s + 19 value as the grid cell, so tabbing through the user
            ' fields follows the grid row by row.
            campoDeUsuarioControl.TabIndex = campoDeUsuario.SecuenciaUsuarioCamposEmpresaMaster + 19
            campoDeUsuarioControl.Width = iWidthControles
            campoDeUsuarioControl.Height = iHeightControles
            campoDeUsuarioControl.Font = fontDato
            campoDeUsuarioControl.Top = cbcEmpresaGroups.Top + (iCabeceraHeight * (iColumnasCampoDeUsuario - 3))
            campoDeUsuarioControl.Left = (iCambioHorizontal * 2) + ((iIncrementoHorizontal * iRowCampoDeUsuario) + (iWidthControles * iRowCampoDeUsuario))
            campoDeUsuarioControl.Enabled = bEnabledAll
            campoDeUsuarioControl.Visible = True

            ' Added with its key name; every later lookup by name depends on this.
            Me.Controls.Add(campoDeUsuarioControl)
        Next

        'Logo
        picLogo.Top = cbcEmpresaGroups.Top + (iCabeceraHeight * (iCamposDeUsuarioFilas - 3))
        picLogo.Left = iCambioHorizontal * 2
        picLogo.Enabled = bEnabledAll
        'Notas
        txtNotas.Top = cbcEmpresaGroups.Top + (iCabeceraHeight * (iCamposDeUsuarioFilas - 3))
        txtNotas.Left = picLogo.Left + picLogo.Width + iIncrementoHorizontal
        ' The notes width is the five-column span minus the logo width and one gap, so its right
        ' edge lines up with the fifth column.
        txtNotas.Width = (iWidthControles * iFilasContiendaDeUsuario) + (iIncrementoHorizontal * (iFilasContiendaDeUsuario - 1)) - (picLogo.Width + iIncrementoHorizontal)
        txtNotas.Enabled = bEnabledAll

        ' Form width is the five-column span plus four borders. Form height adds the button area
        ' and three borders below the notes.
        Me.Width = (iCambioHorizontal * 4) + _
                   (iWidthControles * iFilasContiendaDeUsuario) + _
                   (iIncrementoHorizontal * (iFilasContiendaDeUsuario - 1))
        Me.Height = txtNotas.Top + _
                    txtNotas.Height + _
                    iAlturaTotal + _
                    (iCambioHorizontal * 3)

    End Sub

    ''' <summary>
    ''' Attaches captions through the skin, with each caption text taken from SoporteDeIdiomas. For
    ''' user fields, the caption is the definition's own name and the flag passed is its EsRequerido
    ''' value. The user-field boxes must already exist under their key names.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Dim campoDeUsuario As CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEntity = Nothing
        Dim campoDeUsuarioControl As MimeNix.GTTextBox = Nothing

        uceActivo.Text = SoporteDeIdiomas.TomarTexto(12047)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, SoporteDeIdiomas.TomarTexto(12015), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNIF, SoporteDeIdiomas.TomarTexto(10016), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtMoneda, SoporteDeIdiomas.TomarTexto(32421), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(dtpFechaPeriodoInicial, SoporteDeIdiomas.TomarTexto(12044), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(cbcParametrizacionValores, SoporteDeIdiomas.TomarTexto(32406), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cbcEmpresaAdministradores, SoporteDeIdiomas.TomarTexto(12060), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cbcEmpresaGroups, SoporteDeIdiomas.TomarTexto(12031), False)
        ttBase.SetToolTip(btnAgregarGrupo, SoporteDeIdiomas.TomarTexto(33000))
        PantallaBackgroundPaint.LlevarTextoTitulo(cboNroDePeriodosHistoricos, SoporteDeIdiomas.TomarTexto(32404), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboNroDePeriodosEnEstudio, SoporteDeIdiomas.TomarTexto(32405), True)

        For Each campoDeUsuario In _colEmpresaCamposDeUsuarios
            campoDeUsuarioControl = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoDeUsuario.SecuenciaUsuarioCamposEmpresaMaster.ToString), MimeNix.GTTextBox)
            PantallaBackgroundPaint.LlevarTextoTitulo(campoDeUsuarioControl, campoDeUsuario.NombreUsuarioCamposEmpresaMaster, campoDeUsuario.EsRequeridoUsuarioCamposEmpresaMaster)
        Next

        PantallaBackgroundPaint.LlevarTextoTitulo(picLogo, SoporteDeIdiomas.TomarTexto(32423), True)
        ttBase.SetToolTip(picLogo, SoporteDeIdiomas.TomarTexto(33001))
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)

    End Sub

    ''' <summary>
    ''' Validators are registered only outside view mode, so in view mode nothing is checked. Each
    ''' entry pairs a control with its caption text id, except user fields, which pass -1 and their
    ''' own name. The numbers after the required flag (49, 30, 5 and 249) are the values given to
    ''' the porLongitud checks. Editar later reads CampoValidacionValorOriginal for the date, option
    ''' and period controls.
    ''' </summary>
    Private Sub InicializarValidacion()
        Dim campoDeUsuario As CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEntity = Nothing
        Dim campoDeUsuarioControl As MimeNix.GTTextBox = Nothing

        If ModoPantalla <> enModoPantalla.Visualizar Then
            CampoValidacionAgregar(New QuameDor.CampoValidacionUltraCheckEditor(Me, errProveedor, uceActivo, 12047), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.porLongitud, txtNombre, 12015, True, 49), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.porLongitud, txtNIF, 10016, False, 30), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.porLongitud, txtMoneda, 32421, True, 5), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCalendario(Me, errProveedor, dtpFechaPeriodoInicial, 12044), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, errProveedor, cbcParametrizacionValores, 32406, False), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, errProveedor, cbcEmpresaAdministradores, 12060, True), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, errProveedor, cbcEmpresaGroups, 12031, False), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionBotone(Me, errProveedor, btnAgregarGrupo, 33000), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboNroDePeriodosHistoricos, 32404, False, True), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboNroDePeriodosEnEstudio, 32405, False, True), True)


            For Each campoDeUsuario In _colEmpresaCamposDeUsuarios
                campoDeUsuarioControl = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoDeUsuario.SecuenciaUsuarioCamposEmpresaMaster.ToString), MimeNix.GTTextBox)
                CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.porLongitud, campoDeUsuarioControl, -1, campoDeUsuario.NombreUsuarioCamposEmpresaMaster, campoDeUsuario.EsRequeridoUsuarioCamposEmpresaMaster, 249), True)
            Next

            CampoValidacionAgregar(New QuameDor.CampoValidacionImageView(Me, errProveedor, picLogo, 32423, True), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.porLongitud, txtNotas, 12014, False, 249), True)
        End If
    End Sub

    ''' <summary>
    ''' Exactly five control events are handled: add group, logo click, start-date change,
    ''' historic-count change, and option check.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

        AddHandler btnAgregarGrupo.OnButtonClicked, AddressOf _btnAgregarGrupoOnButtonClicked
        AddHandler picLogo.OnImageClick, AddressOf _picLogoOnImageClick
        AddHandler dtpFechaPeriodoInicial.OnFechaCambiar, AddressOf _dtpInicalPeriodOnFechaCambiar
        AddHandler cboNroDePeriodosHistoricos.OnSelectedItemChanged, AddressOf _cboNroDePeriodosHistoricosOnSelectedIndexChanged
        AddHandler cbcParametrizacionValores.OnItemCheck, AddressOf _cbcParametrizacionValoresOnItemCheck

    End Sub

    ''' <summary>
    ''' Both period combos are filled before InicializarInicialEmpresa, which reads
    ''' cboNroDePeriodosHistoricos.SelectedItem. User-field values are filled after the position
    ''' pass has created their boxes.
    ''' </summary>
    Private Sub InicializarControles()

        Call InicializarSimple()
        Call InicializarNroDePeriodosHistoricos()
        Call InicializarNroDePeriodosEnEstudio()
        Call InicializarInicalPeriod()
        Call InicializarInicialEmpresa()
        Call InicializarEmpresaAdministradores()
        Call InicializarEmpresaGroups()
        Call InicializarParametros()
        Call InicializarCamposDeUsuarios()
        Call InicializarLogo()

    End Sub

    ''' <summary>
    ''' Stored text is trimmed, and notes are read only when the NotasEmpresa field is not null. A
    ''' new company starts active, with the euro sign as its currency and every other text empty.
    ''' </summary>
    Private Sub InicializarSimple()

        If Not _empresa Is Nothing Then
            uceActivo.Checked = _empresa.EsActivoEmpresa
            txtNombre.Text = _empresa.NombreEmpresa.Trim
            txtNIF.Text = _empresa.Nifempresa.Trim
            txtMoneda.Text = _empresa.MonedaEmpresa.Trim
            If Not _empresa.TestCurrentFieldValueForNull(CysaTo.EmpresaFieldIndex.NotasEmpresa) Then
                txtNotas.Text = _empresa.NotasEmpresa.Trim
            Else
                txtNotas.Text = String.Empty
            End If
        Else
            uceActivo.Checked = True
            txtNombre.Text = String.Empty
            txtNIF.Text = String.Empty
            txtMoneda.Text = "€"
            txtNotas.Text = String.Empty
        End If

    End Sub

    Private Sub InicializarInicialEmpresa()
        Dim dtFecha As Date = Nothing

        dtFecha = dtpFechaPeriodoInicial.DiaSelecionado
        ' The picker works in 1999, a year that is not a leap year, so the day is never 29 February.
        dtFecha = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(New Date(Date.Today.Year, dtFecha.Month, dtFecha.Day))

        If dtFecha.Month < Date.Today.Month Or _
           (dtFecha.Month = Date.Today.Month And dtFecha.Day <= Date.Today.Day) Then
            dtFecha = dtFecha.AddYears(0 - cboNroDePeriodosHistoricos.SelectedItem.ItemID)
        Else
            dtFecha = dtFecha.AddYears(0 - (1 + cboNroDePeriodosHistoricos.SelectedItem.ItemID))
        End If

    End Sub

    ''' <summary>
    ''' Expands each non-working range of the company into single days, from start to end inclusive,
    ''' after both ends pass through ObtenerPrimerDelDia. Example: a range from day 3 to day 5 gives
    ''' a DateDiff of 2, and the loop adds days 3, 4 and 5. Overlapping ranges add each day only
    ''' once because of Contains. A range whose end comes before its start adds nothing, because the
    ''' loop bound is negative.
    ''' </summary>
    Private Function InicializarDiasNoLaborables( _
        ByVal empresa As CysaTo.EntityClasses.EmpresaEntity) As List(Of Date)
        Dim lsDiasNoLaborables As List(Of Date) = Nothing
        Dim diasNoLaborablesColeccion As CysaTo.CollectionClasses.DiaNoLaborableMasterCollection = Nothing
        Dim diaNolaborable As CysaTo.EntityClasses.DiaNoLaborableMasterEntity = Nothing
        Dim diasDeTrabajo As Integer = -1
        Dim iContador As Integer = -1
        Dim dtTemp As Date = Nothing

        diaNolaborable = Nothing
        diasNoLaborablesColeccion = Nothing
        diasDeTrabajo = -1
        iContador = -1
        dtTemp = Nothing


        diasNoLaborablesColeccion = _
                SoporteDiaNoLaborable.ObtenerDiasNoLaborables(empresa.Idempresa)
        lsDiasNoLaborables = New List(Of Date)

        For Each diaNolaborable In diasNoLaborablesColeccion
            diasDeTrabajo = _
                CType(DateDiff(DateInterval.Day, _
                               RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(diaNolaborable.FechaInicioDiaNoLaborableMaster), _
                               RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(diaNolaborable.FechaUltimoDiaNoLaborableMaster)), Integer)
            For iContador = 0 To diasDeTrabajo
                dtTemp = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(diaNolaborable.FechaInicioDiaNoLaborableMaster).AddDays(iContador)
                If lsDiasNoLaborables.Contains(dtTemp) = False Then lsDiasNoLaborables.Add(dtTemp)
            Next
        Next
        'Devolvemos los dias no laborables
        Return (lsDiasNoLaborables)

    End Function

    ''' <summary>
    ''' Passes the stored start date, plus whether bit 1 of the parametrization is set, to the
    ''' picker. New companies get day 1 of month 1 with the flag off. The option-check handler keeps
    ''' the picker in step with bit 1 afterwards.
    ''' </summary>
    Private Sub InicializarInicalPeriod()

        If Not _empresa Is Nothing Then
            dtpFechaPeriodoInicial.InitializeMesYDia(_empresa.FechaPeriodoInicialEmpresa, (Me.Empresa.ParametrizacionEmpresa And 1) <> 0)
        Else
            dtpFechaPeriodoInicial.InitializeMesYDia(New Date(2000, 1, 1), False)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the group list from all groups. With bMantenerItemsSeleccionada, current checks are
    ''' kept and iIDGrupoEmpresa is checked too, which is how a newly created group appears checked.
    ''' Otherwise checks come from the entity's groups, with none for a new company. Each item
    ''' carries its GrupoEmpresaEntity as tag, and ManejarLlevarEmpresa compares that tag against
    ''' existing links.
    ''' </summary>
    Private Sub InicializarEmpresaGroups(Optional ByVal bMantenerItemsSeleccionada As Boolean = False, _
                                         Optional ByVal iIDGrupoEmpresa As Integer = -1)
        Dim bChecked As Boolean = False
        Dim grupoColeccion As CysaTo.CollectionClasses.GrupoEmpresaCollection = Nothing
        Dim grupoEmpresa As CysaTo.EntityClasses.GrupoEmpresaEntity = Nothing

        Dim lsItemsSeleccionados As List(Of SimpleItemCheckList) = Nothing
        Dim objCampoSimple As SimpleItemCheckList = Nothing

        ' The checked items must be read before Clear empties the list.
        If bMantenerItemsSeleccionada Then lsItemsSeleccionados = cbcEmpresaGroups.CheckedItems

        cbcEmpresaGroups.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcEmpresaGroups.NroItemsMostrar = 6


        cbcEmpresaGroups.BeginUpdate()
        cbcEmpresaGroups.Clear()
        cbcEmpresaGroups.ItemTodosMostrar = False

        grupoColeccion = SoporteEmpresas.ObtenerGruposEmpresas
        For Each grupoEmpresa In grupoColeccion

            If bMantenerItemsSeleccionada Then
                bChecked = False
                If grupoEmpresa.IdgrupoEmpresa = iIDGrupoEmpresa Then
                    bChecked = True
                Else
                    For Each objCampoSimple In lsItemsSeleccionados
                        If objCampoSimple.ItemID = grupoEmpresa.IdgrupoEmpresa Then
                            bChecked = True
                            Exit For
                        End If
                    Next
                End If
            Else
                If Not _empresa Is Nothing Then
                    bChecked = _empresa.GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(False).Contains(grupoEmpresa)
                Else
                    bChecked = False
                End If
            End If

            cbcEmpresaGroups.AgregarItem(-1, _
                                        grupoEmpresa.NombreGrupoEmpresa, _
                                        grupoEmpresa.IdgrupoEmpresa, _
                                        bChecked, _
                                        grupoEmpresa)
        Next

        cbcEmpresaGroups.EndUpdate()

    End Sub

    ''' <summary>
    ''' Lists only users with permission to edit companies. A user is checked when a link to this
    ''' company exists with the admin flag set, so plain members appear unchecked. The UsuarioEntity
    ''' tag is what ManejarLlevarEmpresa tests to decide whether a link already exists.
    ''' </summary>
    Private Sub InicializarEmpresaAdministradores()
        Dim bChecked As Boolean = False
        Dim userColeccion As CysaTo.CollectionClasses.UsuarioCollection = Nothing
        Dim empresaUsuarios As CysaTo.EntityClasses.EmpresaUsuarioEntity = Nothing
        Dim UsuarioEntity As CysaTo.EntityClasses.UsuarioEntity = Nothing

        cbcEmpresaAdministradores.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcEmpresaAdministradores.NroItemsMostrar = 6


        cbcEmpresaAdministradores.BeginUpdate()
        cbcEmpresaAdministradores.Clear()
        cbcEmpresaAdministradores.ItemTodosMostrar = False

        userColeccion = SoporteEmpresas.ObtenerUsuariosTienePermisoEditarEmpresa(False)
        For Each UsuarioEntity In userColeccion

            If Not _empresa Is Nothing Then
                bChecked = False
                For Each empresaUsuarios In _empresa.GetMultiEmpresaUsuario(False)
                    If empresaUsuarios.Idusuario = UsuarioEntity.Idusuario And _
                       empresaUsuarios.EsEmpresaAdministrador = True Then
                        bChecked = True
                        Exit For
                    End If
                Next
            Else
                bChecked = False
            End If

            cbcEmpresaAdministradores.AgregarItem(-1, _
                                                  UsuarioEntity.NombreUsuario, _
                                                  UsuarioEntity.Idusuario, _
                                                  bChecked, _
                                                  UsuarioEntity)
        Next

        cbcEmpresaAdministradores.EndUpdate()

    End Sub

    ''' <summary>
    ''' Offers 1 to 3 historic periods, where index = value - 1, so a stored 2 selects index 1. New
    ''' companies default to the last item, 3.
    ''' </summary>
    Private Sub InicializarNroDePeriodosHistoricos()

        Dim iIDNroPeriodosHistorico As Integer = -1

        cboNroDePeriodosHistoricos.BeginUpdate()
        cboNroDePeriodosHistoricos.Clear()

        For iIDNroPeriodosHistorico = 1 To 3
            cboNroDePeriodosHistoricos.AgregarItem(New RalvoNia.SimpleItem(-1, iIDNroPeriodosHistorico.ToString, iIDNroPeriodosHistorico))
        Next

        cboNroDePeriodosHistoricos.EndUpdate()
        If Not _empresa Is Nothing Then
            cboNroDePeriodosHistoricos.SelectedIndex = _empresa.PeriodosHistoricosEmpresa - 1
        Else
            cboNroDePeriodosHistoricos.SelectedIndex = cboNroDePeriodosHistoricos.ItemCount - 1
        End If

    End Sub

    ''' <summary>
    ''' Offers 2 to 10 periods, nine items in all, where index = value - 2. New companies get index
    ''' 9 - 6 = 3, which is the value 5.
    ''' </summary>
    Private Sub InicializarNroDePeriodosEnEstudio()

        Dim iIDNroPeriodosHistorico As Integer = -1

        cboNroDePeriodosEnEstudio.BeginUpdate()
        cboNroDePeriodosEnEstudio.Clear()

        For iIDNroPeriodosHistorico = 2 To 10
            cboNroDePeriodosEnEstudio.AgregarItem(New RalvoNia.SimpleItem(-1, iIDNroPeriodosHistorico.ToString, iIDNroPeriodosHistorico))
        Next

        cboNroDePeriodosEnEstudio.EndUpdate()
        If Not _empresa Is Nothing Then
            cboNroDePeriodosEnEstudio.SelectedIndex = _empresa.PeriodosEnEstudioEmpresa - 2
        Else
            cboNroDePeriodosEnEstudio.SelectedIndex = cboNroDePeriodosEnEstudio.ItemCount - 6
        End If

    End Sub

    ''' <summary>
    ''' Puts stored values into the generated boxes, skipping values whose field definition is
    ''' marked deleted. Each box is found by the prefix plus the definition's sequence.
    ''' </summary>
    Private Sub InicializarCamposDeUsuarios()
        Dim iconlumn As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection = Nothing
        Dim campoDeUsuarioControl As MimeNix.GTTextBox = Nothing
        Dim empresaentcolumn As CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEmpresaEntity = Nothing

        If Not _empresa Is Nothing Then
            iconlumn = _empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False)
            For Each empresaentcolumn In iconlumn
                If empresaentcolumn.GetSingleUsuarioCamposEmpresaMaster().EsBorradoUsuarioCamposEmpresaMaster = False Then
                    campoDeUsuarioControl = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & _
                                                               empresaentcolumn.GetSingleUsuarioCamposEmpresaMaster(False).SecuenciaUsuarioCamposEmpresaMaster.ToString), MimeNix.GTTextBox)
                    campoDeUsuarioControl.Text = empresaentcolumn.ValorEmpresaUsuarioCamposEmpresaMaster
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the option list of bit flags. The SortedDictionary is keyed on the translated
    ''' caption, so options show alphabetically in the current language; two options with the same
    ''' translated text would make Add throw. Each item holds its caption id, its bit, its checked
    ''' state, and a mask equal to 134217727 minus its bit, meaning every bit below 2^27 except its
    ''' own.
    ''' </summary>
    Private Sub InicializarParametros()
        Dim objSimple As SimpleItemCheckList = Nothing
        Dim arraySort As SortedDictionary(Of String, SimpleItemCheckList) = Nothing


        objSimple = Nothing

        cbcParametrizacionValores.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcParametrizacionValores.NroItemsMostrar = 6
        cbcParametrizacionValores.MostrarTextoDinamicamente = False
        cbcParametrizacionValores.Text = "[" & SoporteDeIdiomas.TomarTexto(32602) & "]"

        cbcParametrizacionValores.BeginUpdate()
        cbcParametrizacionValores.Clear()
        cbcParametrizacionValores.ItemTodosMostrar = False

        arraySort = New SortedDictionary(Of String, SimpleItemCheckList)

        If Not _empresa Is Nothing Then
            ' Each check reflects whether its bit is set in the stored value. No option uses bit
            ' 128, and every mask keeps that bit, so a stored 128 survives saving. Any unchecked
            ' option also clears every bit at 2^27 and above.
            arraySort.Add(SoporteDeIdiomas.TomarTexto(32603), _
                          New SimpleItemCheckList(32603, _
                                                SoporteDeIdiomas.TomarTexto(32603), _
                                                1, _
                                                (_empresa.ParametrizacionEmpresa And 1) <> 0, _
                                                134217726))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32604), _
                         New SimpleItemCheckList(32604, _
                                               SoporteDeIdiomas.TomarTexto(32604), _
                                               2, _
                                               (_empresa.ParametrizacionEmpresa And 2) <> 0, _
                                               134217725))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32605), _
                         New SimpleItemCheckList(32605, _
                                               SoporteDeIdiomas.TomarTexto(32605), _
                                               4, _
                                               (_empresa.ParametrizacionEmpresa And 4) <> 0, _
                                               134217723))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32606), _
                         New SimpleItemCheckList(32606, _
                                               SoporteDeIdiomas.TomarTexto(32606), _
                                               8, _
                                               (_empresa.ParametrizacionEmpresa And 8) <> 0, _
                                               134217719))
            arraySort.Add(SoporteDeIdiomas.TomarTexto(32607), _
                         New SimpleItemCheckList(32607, _
                                               SoporteDeIdiomas.TomarTexto(32607), _
                                               16, _
                                               (_empresa.ParametrizacionEmpresa And 16) <> 0, _
                                               134217711))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32608), _
                         New SimpleItemCheckList(32608, _
                                               SoporteDeIdiomas.TomarTexto(32608), _
                                               32, _
                                               (_empresa.ParametrizacionEmpresa And 32) <> 0, _
                                               134217695))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32609), _
                         New SimpleItemCheckList(32609, _
                                               SoporteDeIdiomas.TomarTexto(32609), _
                                               64, _
                                               (_empresa.ParametrizacionEmpresa And 64) <> 0, _
                                               134217663))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32610), _
                         New SimpleItemCheckList(32610, _
                                               SoporteDeIdiomas.TomarTexto(32610), _
                                               256, _
                                               (_empresa.ParametrizacionEmpresa And 256) <> 0, _
                                               134217471))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32611), _
                         New SimpleItemCheckList(32611, _
                                               SoporteDeIdiomas.TomarTexto(32611), _
                                               512, _
                                               (_empresa.ParametrizacionEmpresa And 512) <> 0, _
                                               134217215))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32612), _
                         New SimpleItemCheckList(32612, _
                                               SoporteDeIdiomas.TomarTexto(32612), _
                                               1024, _
                                               (_empresa.ParametrizacionEmpresa And 1024) <> 0, _
                                               134216703))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32613), _
                         New SimpleItemCheckList(32613, _
                                               SoporteDeIdiomas.TomarTexto(32613), _
                                               2048, _
                                               (_empresa.ParametrizacionEmpresa And 2048) <> 0, _
                                               134215679))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32614), _
                         New SimpleItemCheckList(32614, _
                                               SoporteDeIdiomas.TomarTexto(32614), _
                                               4096, _
                                               (_empresa.ParametrizacionEmpresa And 4096) <> 0, _
                                               134213631))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32615), _
                         New SimpleItemCheckList(32615, _
                                               SoporteDeIdiomas.TomarTexto(32615), _
                                               8192, _
                                               (_empresa.ParametrizacionEmpresa And 8192) <> 0, _
                                               134209535))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32616), _
                         New SimpleItemCheckList(32616, _
                                               SoporteDeIdiomas.TomarTexto(32616), _
                                               16384, _
                                               (_empresa.ParametrizacionEmpresa And 16384) <> 0, _
                                               134201343))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32617), _
                         New SimpleItemCheckList(32617, _
                                               SoporteDeIdiomas.TomarTexto(32617), _
                                               32768, _
                                               (_empresa.ParametrizacionEmpresa And 32768) <> 0, _
                                               134184959))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32618), _
                         New SimpleItemCheckList(32618, _
                                               SoporteDeIdiomas.TomarTexto(32618), _
                                               65536, _
                                               (_empresa.ParametrizacionEmpresa And 65536) <> 0, _
                                               134152191))
        Else

            ' Defaults for a new company: bits 32, 64, 256, 512, 4096, 8192 and 16384 start
            ' checked; all other options start unchecked.
            arraySort.Add(SoporteDeIdiomas.TomarTexto(32603), _
                          New SimpleItemCheckList(32603, _
                                                SoporteDeIdiomas.TomarTexto(32603), _
                                                1, _
                                                False, _
                                                134217726))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32604), _
                         New SimpleItemCheckList(32604, _
                                               SoporteDeIdiomas.TomarTexto(32604), _
                                               2, _
                                               False, _
                                               134217725))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32605), _
                         New SimpleItemCheckList(32605, _
                                               SoporteDeIdiomas.TomarTexto(32605), _
                                               4, _
                                               False, _
                                               134217723))
            arraySort.Add(SoporteDeIdiomas.TomarTexto(32606), _
                         New SimpleItemCheckList(32606, _
                                               SoporteDeIdiomas.TomarTexto(32606), _
                                               8, _
                                               False, _
                                               134217719))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32607), _
                         New SimpleItemCheckList(32607, _
                                               SoporteDeIdiomas.TomarTexto(32607), _
                                               16, _
                                               False, _
                                               134217711))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32608), _
                         New SimpleItemCheckList(32608, _
                                               SoporteDeIdiomas.TomarTexto(32608), _
                                               32, _
                                               True, _
                                               134217695))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32609), _
                         New SimpleItemCheckList(32609, _
                                               SoporteDeIdiomas.TomarTexto(32609), _
                                               64, _
                                               True, _
                                               134217663))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32610), _
                         New SimpleItemCheckList(32610, _
                                               SoporteDeIdiomas.TomarTexto(32610), _
                                               256, _
                                               True, _
                                               134217471))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32611), _
                         New SimpleItemCheckList(32611, _
                                               SoporteDeIdiomas.TomarTexto(32611), _
                                               512, _
                                               True, _
                                               134217215))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32612), _
                         New SimpleItemCheckList(32612, _
                                               SoporteDeIdiomas.TomarTexto(32612), _
                                               1024, _
                                               False, _
                                               134216703))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32613), _
                         New SimpleItemCheckList(32613, _
                                               SoporteDeIdiomas.TomarTexto(32613), _
                                               2048, _
                                               False, _
                                               134215679))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32614), _
                         New SimpleItemCheckList(32614, _
                                               SoporteDeIdiomas.TomarTexto(32614), _
                                               4096, _
                                               True, _
                                               134213631))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32615), _
                         New SimpleItemCheckList(32615, _
                                               SoporteDeIdiomas.TomarTexto(32615), _
                                               8192, _
                                               True, _
                                               134209535))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32616), _
                         New SimpleItemCheckList(32616, _
                                               SoporteDeIdiomas.TomarTexto(32616), _
                                               16384, _
                                               True, _
                                               134201343))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32617), _
                         New SimpleItemCheckList(32617, _
                                               SoporteDeIdiomas.TomarTexto(32617), _
                                               32768, _
                                               False, _
                                               134184959))

            arraySort.Add(SoporteDeIdiomas.TomarTexto(32618), _
                         New SimpleItemCheckList(32618, _
                                               SoporteDeIdiomas.TomarTexto(32618), _
                                               65536, _
                                               False, _
                                               134152191))
        End If


        ' Items are added in key order, which is the order shown to the user.
        For Each objSimple In arraySort.Values
            cbcParametrizacionValores.AgregarItem(objSimple)
        Next

        cbcParametrizacionValores.EndUpdate()

    End Sub

    ''' <summary>
    ''' Loads the stored logo, or the default logo for a new company. Agregar stores a logo only
    ''' when Me(picLogo) is True.
    ''' </summary>
    Private Sub InicializarLogo()

        If Not _empresa Is Nothing Then

            picLogo.Image = SoporteEmpresas.ObtenerEmpresaLogo(_empresa.Idempresa)

        Else

            picLogo.Image = SoporteEmpresas.ObtenerEmpresaLogoDefaulte

        End If

    End Sub

#End Region

#Region "Metodos llamados por Eventos"

    ''' <summary>
    ''' Bit 1 sets the picker's Saturday flag directly. Bits 32768 and 65536 are linked: unchecking
    ''' 32768 also unchecks 65536, and checking 65536 also checks 32768. As a result, a click cannot
    ''' leave 65536 checked while 32768 is unchecked.
    ''' </summary>
    Private Sub _cbcParametrizacionValoresOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)

        If item.ItemID = 1 Then

            Me.dtpFechaPeriodoInicial.SabadoEsDiaNoLaboral = item.ItemChecked

        ElseIf item.ItemID = 32768 And item.ItemChecked = False Then

            For Each objItem As RalvoNia.SimpleItemCheckList In cbcParametrizacionValores.CheckedItems
                If objItem.ItemID = 65536 Then
                    objItem.ItemChecked = False
                    Exit For
                End If
            Next

        ElseIf item.ItemID = 65536 And item.ItemChecked = True Then

            For Each objItem As RalvoNia.SimpleItemCheckList In cbcParametrizacionValores.ListItems
                If objItem.ItemID = 32768 Then
                    objItem.ItemChecked = True
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub _cboNroDePeriodosHistoricosOnSelectedIndexChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        Call LlevarFechaEmpresa()
    End Sub

    Private Sub _dtpInicalPeriodOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
        Call LlevarFechaEmpresa()
    End Sub

    Private Sub _picLogoOnImageClick(ByVal sender As MimeNix.GTImageView)
        Call LogoSeleccione()
    End Sub

    ''' <summary>
    ''' Opens the group dialog as a modal window. On OK, the list is rebuilt with the current checks
    ''' kept and the new group checked, and ForceIsDirty marks the form as changed. The dialog is
    ''' disposed in both outcomes.
    ''' </summary>
    Private Sub _btnAgregarGrupoOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Dim frm As frmEmpresaGrupoAgregar = Nothing
        frm = New frmEmpresaGrupoAgregar
        frm.ShowDialog(Me)
        If frm.ResultadoDePantalla = enResultadoDePantalla.OK Then
            frm.Hide()
            Call InicializarEmpresaGroups(True, frm.EmpresaGrupo.IdgrupoEmpresa)
            ForceIsDirty = True
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub LlevarFechaEmpresa()
        Dim dtFecha As Date = Nothing

        dtFecha = dtpFechaPeriodoInicial.DiaSelecionado
        ' Same calculation as InicializarInicialEmpresa. It runs whenever the start date or the
        ' historic count changes.
        dtFecha = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(New Date(Date.Today.Year, dtFecha.Month, dtFecha.Day))

        If dtFecha.Month < Date.Today.Month Or _
           (dtFecha.Month = Date.Today.Month And dtFecha.Day <= Date.Today.Day) Then
            dtFecha = dtFecha.AddYears(0 - cboNroDePeriodosHistoricos.SelectedItem.ItemID)
        Else
            dtFecha = dtFecha.AddYears(0 - (1 + cboNroDePeriodosHistoricos.SelectedItem.ItemID))
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a jpg, png, bmp or gif file. The file is loaded, converted to a 159 by
    ''' 106 PNG and shown. The loaded original is disposed unless ConvertirImagen returned that same
    ''' object, which also releases the file that Image.FromFile keeps open. Load or conversion
    ''' errors show message 33608; errors from the dialog itself show 33609.
    ''' </summary>
    Private Sub LogoSeleccione()
        Dim dildgImage As OpenFileDialog = Nothing
        Dim imgOriginal As Image = Nothing
        Dim strMsgError As String = String.Empty

        dildgImage = New OpenFileDialog
        dildgImage.Multiselect = False
        dildgImage.AddExtension = False
        dildgImage.DereferenceLinks = True
        dildgImage.ReadOnlyChecked = True
        dildgImage.ShowReadOnly = False
        dildgImage.ShowHelp = False
        dildgImage.SupportMultiDottedExtensions = True
        dildgImage.ValidateNames = True
        dildgImage.Filter = SoporteDeIdiomas.TomarTexto(10806) & " (*.jpg)|*.jpg|" & _
                            SoporteDeIdiomas.TomarTexto(10808) & " (*.png)|*.png|" & _
                            SoporteDeIdiomas.TomarTexto(10809) & " (*.bmp)|*.bmp|" & _
                            SoporteDeIdiomas.TomarTexto(10807) & " (*.gif)|*.gif"
        dildgImage.FilterIndex = 0
        dildgImage.FileName = String.Empty

        ' With existence checks off in the dialog, a missing file surfaces as an exception from
        ' Image.FromFile and is handled by the inner Catch.
        dildgImage.CheckFileExists = False
        dildgImage.CheckPathExists = False

        Try
            If dildgImage.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                If dildgImage.FileName.Trim.Length > 0 Then
                    Try
                        imgOriginal = Image.FromFile(dildgImage.FileName.Trim)
                        picLogo.Image = TelsaTra.DALNENIAAyudaImagen.ConvertirImagen(imgOriginal, Imaging.ImageFormat.Png, 159, 106)
                    Catch oExInt As Exception
                        strMsgError = Environment.NewLine & _
                                      Environment.NewLine & _
                                      TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oExInt)

                        AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Header, _
                            SoporteDeIdiomas.TomarTextoConArgs(33608, strMsgError), _
                            frmMsgBox.enMsgBoxTipo.Error, _
                            frmMsgBox.enMsgBoxBotones.OK, _
                            String.Empty, _
                            String.Empty, _
                            String.Empty)
                    Finally
                        If Not imgOriginal Is Nothing AndAlso Not imgOriginal Is picLogo.Image Then imgOriginal.Dispose()
                    End Try
                End If
            End If
        Catch oEx As Exception
            strMsgError = Environment.NewLine & _
                          Environment.NewLine & _
                          TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)

            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Header, _
                SoporteDeIdiomas.TomarTextoConArgs(33609, strMsgError), _
                frmMsgBox.enMsgBoxTipo.Error, _
                frmMsgBox.enMsgBoxBotones.OK, _
                String.Empty, _
                String.Empty, _
                String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' After Agregar this holds the newly saved entity; after Editar, the same instance as updated
    ''' by the worker.
    ''' </summary>
    Public ReadOnly Property Empresa() As CysaTo.EntityClasses.EmpresaEntity

        Get
            Return (_empresa)
        End Get

    End Property

    ''' <summary>
    ''' True only after a successful edit in which the currency field changed.
    ''' </summary>
    Public ReadOnly Property PresentacionMonedaCambiar() As Boolean
        Get
            Return (_bPresentacionMonedaCambiar)
        End Get
    End Property


    Public ReadOnly Property ModPeriodos() As Boolean
        Get
            Return (_bModPeriodos)
        End Get
    End Property

#End Region

#Region "ReImplementar Area de Botones"

    ''' <summary>
    ''' Option 1 (F7) shows this company's change log; option 2 (F8) opens its account list.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Select Case iNroDeOpcion
            Case Is = 1
                ManejarVisualizarLogs()
            Case Is = 2
                ManejarEntidades()
        End Select
    End Sub

    ''' <summary>
    ''' The log viewer opens on the company information area for this company's id. It needs
    ''' _empresa, which exists in the edit and view modes where the button is shown.
    ''' </summary>
    Private Sub ManejarVisualizarLogs()
        Dim formCambioLogs As frmLogsVisualizar = Nothing

        formCambioLogs = _
            New frmLogsVisualizar( _
                GTAccesoCapaDatosSoporte.enDBChangeLogArea.empresaInformación, _
                _empresa.Idempresa, _
                True)
        formCambioLogs.ShowDialog(Me)
        formCambioLogs.Dispose()

    End Sub

    Private Sub ManejarEntidades()
        Dim frmEntidad As frmEntidadListaDesdeEmpresa = Nothing

        frmEntidad = _
            New frmEntidadListaDesdeEmpresa(_empresa)
        frmEntidad.ShowDialog(Me)
        frmEntidad.Dispose()

    End Sub

#End Region

#Region "ReImplementar Area de Validacion"

    ''' <summary>
    ''' Runs first-level field validation, then adds business rules. bSonValidos only ever moves to
    ''' False, so every failing rule sets its error in the same pass. View mode returns True without
    ''' any check.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bSonValidos As Boolean = True
        Dim entEmpresa As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Dim entUsuario As CysaTo.EntityClasses.UsuarioEntity = Nothing
        Dim bUsuarioEncontrado As Boolean = False
        Dim bEmpresaEncontrada As Boolean = False

        If ModoPantalla <> enModoPantalla.Visualizar Then

            bSonValidos = CampoValidacionValidarPrimerNivel

            'Si no hay ninguna entidad activa, no puede estar la empresa activada
            If uceActivo.Checked = False And CampoValidacionPassedValidacion(uceActivo) = True And _
               ModoPantalla = enModoPantalla.Editar Then

                ' A company cannot be deactivated while it is the company selected for the
                ' session.
                If _empresa.Idempresa = AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa Then
                    CampoValidacionSetError(uceActivo, SoporteDeIdiomas.TomarTexto(33619))
                    bSonValidos = False
                End If

            End If

            'Verificamos que el nombre es unico
            If CampoValidacionPassedValidacion(txtNombre) = True AndAlso txtNombre.Text.Trim.Length > 0 Then
                ' The uniqueness helper returns True when the name is free. When editing, the
                ' company's own id is excluded, so keeping the current name passes.
                If ModoPantalla = enModoPantalla.Agregar Then
                    bEmpresaEncontrada = SoporteEmpresas.VerificaEmpresaNombreUnico(txtNombre.Text.Trim)
                Else
                    bEmpresaEncontrada = SoporteEmpresas.VerificaEmpresaNombreUnico(txtNombre.Text.Trim, _empresa.Idempresa)
                End If
                If Not bEmpresaEncontrada Then
                    CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(33600, txtNombre.Text.Trim))
                    bSonValidos = False
                End If
            End If
            'Verificamos el NIF es unico
            If CampoValidacionPassedValidacion(txtNIF) = True AndAlso txtNIF.Text.Trim.Length > 0 Then
                ' NIF is optional, so uniqueness is checked only when it is not empty; when
                ' editing, the company's own id is excluded.
                If ModoPantalla = enModoPantalla.Agregar Then
                    bEmpresaEncontrada = SoporteEmpresas.VerificaEmpresaNIFUnico(txtNIF.Text.Trim)
                Else
                    bEmpresaEncontrada = SoporteEmpresas.VerificaEmpresaNIFUnico(txtNIF.Text.Trim, _empresa.Idempresa)
                End If
                If Not bEmpresaEncontrada Then
                    CampoValidacionSetError(txtNIF, SoporteDeIdiomas.TomarTextoConArgs(16012, txtNIF.Text.Trim))
                    bSonValidos = False
                End If
            End If

            'Verificamos si algun usuario de la empresa que se desactiva
            'no tiene ninguna otra empresa activada
            If CampoValidacionPassedValidacion(uceActivo) = True AndAlso _
               uceActivo.Checked = False And ModoPantalla = enModoPantalla.Editar Then

                ' Deactivation is refused if any linked user would be left with no other active
                ' company. For each user the flag starts True and is cleared as soon as another
                ' active company is found. The first user whose flag stays True ends the search,
                ' and with no linked users nothing is reported.
                bUsuarioEncontrado = False

                For Each entUsuario In _empresa.GetMultiUsuarioCollectionViaEmpresaUsuario(False)

                    bUsuarioEncontrado = True
                    'Verificamos si el usuario tiene una otra empresa activada
                    For Each entEmpresa In entUsuario.GetMultiEmpresaCollectionViaEmpresaUsuario(False)
                        If entEmpresa.EsActivoEmpresa = True And Not entEmpresa.Idempresa = _empresa.Idempresa Then
                            bUsuarioEncontrado = False
                            Exit For
                        End If
                    Next

                    If bUsuarioEncontrado = True Then Exit For

                Next

                If bUsuarioEncontrado = True Then
                    CampoValidacionSetError(uceActivo, SoporteDeIdiomas.TomarTexto(33605))
                    bSonValidos = False
                End If

            End If

        End If

        Return (bSonValidos)

    End Function

#End Region

#Region "ReImplementar Area de Aceptar"

    ''' <summary>
    ''' View mode keeps True without saving. After a successful add or edit, the change log for the
    ''' company information area is written with the company id; for a new company, that id exists
    ''' only after AgregarEmpresa has saved it.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bResult As Boolean = True
        Select Case ModoPantalla
            Case enModoPantalla.Agregar
                bResult = Agregar()

            Case enModoPantalla.Editar
                bResult = Editar()

        End Select

        If bResult Then CampoValidacionManejarChangeLog(-1, _empresa.Idempresa, GTAccesoCapaDatosSoporte.enDBChangeLogArea.empresaInformación, String.Empty)

        Return (bResult)

    End Function

    ''' <summary>
    ''' Builds a new entity from the controls on the UI thread and saves it without a transaction.
    ''' Each option bit is ORed in or masked out, the same way ManejarLlevarEmpresa does it.
    ''' </summary>
    Private Function Agregar() As Boolean
        Dim resultado As Boolean = True
        Dim objSimple As SimpleItemCheckList = Nothing
        Dim empresaUsuario As EmpresaUsuarioEntity = Nothing
        Dim columnCollection As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection = Nothing
        Dim strMsgError As String
        Dim campoDeUsuario As CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEntity = Nothing
        Dim campoDeUsuarioEmpresa As CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEmpresaEntity = Nothing
        Dim campoDeUsuarioControl As MimeNix.GTTextBox = Nothing
        Dim entidad As EntidadEntity = Nothing
        strMsgError = String.Empty
        _empresa = New EmpresaEntity

        _empresa.NombreEmpresa = txtNombre.Text.Trim
        _empresa.Nifempresa = txtNIF.Text.Trim
        _empresa.EsActivoEmpresa = uceActivo.Checked
        _empresa.MonedaEmpresa = txtMoneda.Text.Trim

        For Each objSimple In cbcParametrizacionValores.ListItems
            If objSimple.ItemChecked Then
                _empresa.ParametrizacionEmpresa = _empresa.ParametrizacionEmpresa Or objSimple.ItemID
            Else
                _empresa.ParametrizacionEmpresa = _empresa.ParametrizacionEmpresa And CInt(objSimple.ItemTag)
            End If
        Next

        _empresa.FechaPeriodoInicialEmpresa = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpFechaPeriodoInicial.DiaSelecionado)
        _empresa.PeriodosHistoricosEmpresa = cboNroDePeriodosHistoricos.SelectedItem.ItemID
        _empresa.PeriodosEnEstudioEmpresa = cboNroDePeriodosEnEstudio.SelectedItem.ItemID
        _empresa.NotasEmpresa = txtNotas.Text.Trim

        For Each objSimple In cbcEmpresaGroups.CheckedItems
            Dim entgrupoEntidad As GrupoEmpresaEmpresaEntity = Nothing
            entgrupoEntidad = _empresa.GetMultiGrupoEmpresaEmpresa(False).AddNew
            entgrupoEntidad.IdgrupoEmpresa = objSimple.ItemID
        Next

        For Each objSimple In cbcEmpresaAdministradores.CheckedItems
            empresaUsuario = _empresa.GetMultiEmpresaUsuario(False).AddNew
            empresaUsuario.Idusuario = objSimple.ItemID
            empresaUsuario.EsEmpresaAdministrador = True
        Next

        columnCollection = _empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False)
        'Campos usuario
        For Each campoDeUsuario In _colEmpresaCamposDeUsuarios
            campoDeUsuarioControl = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoDeUsuario.SecuenciaUsuarioCamposEmpresaMaster.ToString), MimeNix.GTTextBox)
            campoDeUsuarioEmpresa = columnCollection.AddNew()
            campoDeUsuarioEmpresa.IdusuarioCamposEmpresaMaster = campoDeUsuario.IdusuarioCamposEmpresaMaster
            campoDeUsuarioEmpresa.ValorEmpresaUsuarioCamposEmpresaMaster = campoDeUsuarioControl.Text.Trim
        Next

        ' The logo is stored only when the picture control reports a change, so an untouched
        ' default image is not saved.
        If Me(picLogo) Then _
            SoporteEmpresas.LlevarEmpresaLogo(_empresa, picLogo.Image, Imaging.ImageFormat.Png)
        _empresa.TiempoUltimoControlPeriodoEmpresa = _
            RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Now)

        Try
            ' After the company is saved, two starter entities are added, each with sequence 1,
            ' balance 0, active and primary, starting on day 1 of month 1 of the current year: one
            ' of type Banco and one of type Caja. Each of the three saves is separate and passes
            ' Nothing as the transaction. Any exception here shows message 16006 and returns
            ' False.
            SoporteEmpresas.AgregarEmpresa(_empresa, Nothing)

            entidad = Nothing
            entidad = _empresa.Entidad.AddNew()
            entidad.SecuenciaEntidad = 1
            entidad.NombreEntidad = "Banco 1"
            entidad.IdentidadTipo = enDBEntidadTipo.Banco

            entidad.FechaInicialEntidad = New Date(Date.Today.Year, 1, 1)
            entidad.SaldoInicialEntidad = 0
            entidad.EsActivoEntidad = True
            entidad.EsPrimariaEntidad = True
            entidad.NotasEntidad = String.Empty

            SoporteEntidades.AgregarEntidad(_empresa.Idempresa, entidad, Nothing)

            entidad = _empresa.Entidad.AddNew()
            entidad.SecuenciaEntidad = 1
            entidad.NombreEntidad = "Caja 1"
            entidad.IdentidadTipo = enDBEntidadTipo.Caja

            entidad.FechaInicialEntidad = New Date(Date.Today.Year, 1, 1)
            entidad.SaldoInicialEntidad = 0
            entidad.EsActivoEntidad = True
            entidad.EsPrimariaEntidad = True
            entidad.NotasEntidad = String.Empty

            SoporteEntidades.AgregarEntidad(_empresa.Idempresa, entidad, Nothing)

            resultado = True

        Catch oEx As Exception
            strMsgError = Environment.NewLine & _
                          Environment.NewLine & _
                          TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)

            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Header, _
                SoporteDeIdiomas.TomarTextoConArgs(16006, strMsgError), _
                frmMsgBox.enMsgBoxTipo.Error, _
                frmMsgBox.enMsgBoxBotones.OK, _
                String.Empty, _
                String.Empty, _
                String.Empty)
            resultado = False
        End Try

        Return (resultado)

    End Function

    ''' <summary>
    ''' Runs the edit on the UI thread in stages: find options being switched off, confirm each
    ''' loss, and confirm any shortened period range. It then captures all values and runs
    ''' ThreadEditarEmpresa while a modal wait screen blocks the form, and finally deletes groups no
    ''' longer in use. Any No answer returns False with nothing saved.
    ''' </summary>
    Private Function Editar() As Boolean
        Dim resultado As Boolean = True
        Dim bEliminarSaldoCuentas As Boolean = False
        Dim bEliminarSaldoGrupos As Boolean = False
        Dim bEliminarSaldoEnCursoAcumulado As Boolean = False
        Dim bEliminarSaldoHistorico As Boolean = False
        Dim bEliminarItemsEliminados As Boolean = False
        Dim bEliminarSaldoEnCurso As Boolean = False
        Dim bCambiosManejados As Boolean = False
        Dim columnCollection As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection = Nothing
        Dim dicCamposDeUsuarioCambiador As Dictionary(Of Integer, String) = Nothing
        Dim dtPeriodoPrimerDia As Date = Nothing
        Dim dtPeriodoPrimerDiaAnt As Date = Nothing
        Dim dtPeriodoUltimoDia As Date = Nothing
        Dim dtPeriodoUltimoDiaAnt As Date = Nothing
        Dim thread As ThreadEditarEmpresa = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim lsContigutCheckListOriginal As List(Of SimpleItemCheckList) = Nothing
        Dim msgResultadoPeriodo As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim offensiveMsgResuldo As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim strMsgPeriodoCambio1 As String = String.Empty
        Dim strMsgPeriodoCambio2 As String = String.Empty
        Dim strMsgError2 As String = String.Empty
        Dim strMsg As String = String.Empty
        Dim strMsgError As String = String.Empty
        Dim hilgo As Threading.Thread = Nothing
        Dim campoDeUsuarioControl As MimeNix.GTTextBox = Nothing
        Dim campoDeUsuarioEmpresa As CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEmpresaEntity = Nothing

        If Not _empresa Is Nothing Then

            Try
                ' The options that were checked originally, as recorded by the validation layer.
                ' An option is being dropped when it is unchecked now and present in this list.
                ' The same list is passed to the worker, which recomputes the same flags to decide
                ' which logs to delete.
                lsContigutCheckListOriginal = CType(CampoValidacionValorOriginal(cbcParametrizacionValores), List(Of SimpleItemCheckList))

                For Each parameterObjetoSimple As SimpleItemCheckList In cbcParametrizacionValores.ListItems
                    Select Case parameterObjetoSimple.ItemID
                        Case Is = 256
                            bEliminarSaldoHistorico = Not parameterObjetoSimple.ItemChecked And _
                                                      lsContigutCheckListOriginal.Contains(parameterObjetoSimple)
                        Case Is = 512
                            bEliminarSaldoEnCurso = Not parameterObjetoSimple.ItemChecked And _
                                                    lsContigutCheckListOriginal.Contains(parameterObjetoSimple)
                        Case Is = 1024
                            bEliminarSaldoEnCursoAcumulado = Not parameterObjetoSimple.ItemChecked And _
                                                             lsContigutCheckListOriginal.Contains(parameterObjetoSimple)
                        Case Is = 2048
                            bEliminarSaldoGrupos = Not parameterObjetoSimple.ItemChecked And _
                                                   lsContigutCheckListOriginal.Contains(parameterObjetoSimple)
                        Case Is = 4096
                            bEliminarSaldoCuentas = Not parameterObjetoSimple.ItemChecked And _
                                                    lsContigutCheckListOriginal.Contains(parameterObjetoSimple)
                        Case Is = 8192
                            bEliminarItemsEliminados = Not parameterObjetoSimple.ItemChecked And _
                                                       lsContigutCheckListOriginal.Contains(parameterObjetoSimple)
                    End Select
                Next

                ' Warnings run in this order: 8192, 256, 512, 1024, 2048, 4096. No cancels the
                ' edit, SiATodo accepts this warning and every later one, and any other answer
                ' moves on to the next warning.
                If resultado = True And bCambiosManejados = False And bEliminarItemsEliminados Then

                    offensiveMsgResuldo = _
                        AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Header, _
                            SoporteDeIdiomas.TomarTexto(33613), _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.SiATodoSiNo, _
                            String.Empty, _
                            String.Empty, _
                            String.Empty)
                    Select Case offensiveMsgResuldo
                        Case Is = enResultadoDePantalla.No
                            resultado = False
                        Case Is = enResultadoDePantalla.SiATodo
                            bCambiosManejados = True
                    End Select

                End If
                If resultado = True And bCambiosManejados = False And bEliminarSaldoHistorico Then

                    offensiveMsgResuldo = _
                        AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Header, _
                            SoporteDeIdiomas.TomarTexto(33614), _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.SiATodoSiNo, _
                            String.Empty, _
                            String.Empty, _
                            String.Empty)
                    Select Case offensiveMsgResuldo
                        Case Is = enResultadoDePantalla.No
                            resultado = False
                        Case Is = enResultadoDePantalla.SiATodo
                            bCambiosManejados = True
                    End Select

                End If
                If resultado = True And bCambiosManejados = False And bEliminarSaldoEnCurso Then
                    offensiveMsgResuldo = _
                        AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Header, _
                            SoporteDeIdiomas.TomarTexto(33615), _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.SiATodoSiNo, _
                            String.Empty, _
                            String.Empty, _
                            String.Empty)
                    Select Case offensiveMsgResuldo
                        Case Is = enResultadoDePantalla.No
                            resultado = False
                        Case Is = enResultadoDePantalla.SiATodo
                            bCambiosManejados = True
                    End Select

                End If
                If resultado = True And bCambiosManejados = False And bEliminarSaldoEnCursoAcumulado Then
                    offensiveMsgResuldo = _
                        AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Header, _
                            SoporteDeIdiomas.TomarTexto(33616), _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.SiATodoSiNo, _
                            String.Empty, _
                            String.Empty, _
                            String.Empty)
                    Select Case offensiveMsgResuldo
                        Case Is = enResultadoDePantalla.No
                            resultado = False
                        Case Is = enResultadoDePantalla.SiATodo
                            bCambiosManejados = True
                    End Select

                End If
                If resultado = True And bCambiosManejados = False And bEliminarSaldoGrupos Then
                    offensiveMsgResuldo = _
                        AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Header, _
                            SoporteDeIdiomas.TomarTexto(33617), _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.SiATodoSiNo, _
                            String.Empty, _
                            String.Empty, _
                            String.Empty)
                    Select Case offensiveMsgResuldo
                        Case Is = enResultadoDePantalla.No
                            resultado = False
                        Case Is = enResultadoDePantalla.SiATodo
                            bCambiosManejados = True
                    End Select
                End If
                If resultado = True And bCambiosManejados = False And bEliminarSaldoCuentas Then
                    offensiveMsgResuldo = _
                        AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Header, _
                            SoporteDeIdiomas.TomarTexto(33618), _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.SiATodoSiNo, _
                            String.Empty, _
                            String.Empty, _
                            String.Empty)
                    Select Case offensiveMsgResuldo
                        Case Is = enResultadoDePantalla.No
                            resultado = False
                        Case Is = enResultadoDePantalla.SiATodo
                            bCambiosManejados = True
                    End Select
                End If

                If resultado Then
                    ' Compares the period range built from current values with the one built from
                    ' the original values. The first day depends on the start day and the historic
                    ' count; the last day depends on the start day and the study count.
                    dtPeriodoPrimerDia = _
                        RalvoNia.PeriodoInfo.ObtenerPeriodoPrimerPrimerDia( _
                            dtpFechaPeriodoInicial.DiaSelecionado, _
                            cboNroDePeriodosHistoricos.SelectedItem.ItemID)
                    dtPeriodoPrimerDiaAnt = _
                        RalvoNia.PeriodoInfo.ObtenerPeriodoPrimerPrimerDia( _
                            CDate(CampoValidacionValorOriginal(dtpFechaPeriodoInicial)), _
                            CType(CampoValidacionValorOriginal(cboNroDePeriodosHistoricos), RalvoNia.SimpleItem).ItemID)

                    dtPeriodoUltimoDia = _
                        RalvoNia.PeriodoInfo.ObtenerPeriodoUltimoUltimoDia( _
                            dtpFechaPeriodoInicial.DiaSelecionado, _
                            cboNroDePeriodosEnEstudio.SelectedItem.ItemID)
                    dtPeriodoUltimoDiaAnt = _
                        RalvoNia.PeriodoInfo.ObtenerPeriodoUltimoUltimoDia( _
                            CDate(CampoValidacionValorOriginal(dtpFechaPeriodoInicial)), _
                            CType(CampoValidacionValorOriginal(cboNroDePeriodosEnEstudio), RalvoNia.SimpleItem).ItemID)

                    ' A later first day means the leading part of the range is lost: the message
                    ' covers the old first day up to the day before the new one. An earlier last
                    ' day loses the span from the day after the new last day up to the old last
                    ' day. Messages 55600, 55601 and 55602 cover both parts, only the first, and
                    ' only the second.
                    If dtPeriodoPrimerDia > dtPeriodoPrimerDiaAnt Then
                        strMsgPeriodoCambio1 = _
                            "(" & _
                            RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtPeriodoPrimerDiaAnt) & _
                            " - " & _
                            RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtPeriodoPrimerDia.AddDays(-1)) & _
                            ")"
                    Else
                        strMsgPeriodoCambio1 = String.Empty
                    End If

                    If dtPeriodoUltimoDia < dtPeriodoUltimoDiaAnt Then
                        strMsgPeriodoCambio2 = _
                            "(" & _
                            RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtPeriodoUltimoDia.AddDays(1)) & _
                            " - " & _
                            RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtPeriodoUltimoDiaAnt) & _
                            ")"
                    Else
                        strMsgPeriodoCambio2 = String.Empty
                    End If
                    If strMsgPeriodoCambio1.Length > 0 Or strMsgPeriodoCambio2.Length > 0 Then
                        If strMsgPeriodoCambio1.Length > 0 And strMsgPeriodoCambio2.Length > 0 Then
                            strMsg = SoporteDeIdiomas.TomarTextoConArgs(55600, strMsgPeriodoCambio1, strMsgPeriodoCambio2)
                        ElseIf strMsgPeriodoCambio1.Length > 0 Then
                            strMsg = SoporteDeIdiomas.TomarTextoConArgs(55601, strMsgPeriodoCambio1)
                        Else
                            strMsg = SoporteDeIdiomas.TomarTextoConArgs(55602, strMsgPeriodoCambio2)
                        End If

                        msgResultadoPeriodo = _
                            AyudaPantalla.MostrarMensajeModal( _
                                Me, _
                                Header, _
                                strMsg, _
                                frmMsgBox.enMsgBoxTipo.Pregunta, _
                                frmMsgBox.enMsgBoxBotones.SiNo, _
                                String.Empty, _
                                String.Empty, _
                                String.Empty)
                        ' Declining the period question, or the second warning 16000 that follows
                        ' it, moves focus to the start date and cancels. Both answers must be Si
                        ' to continue.
                        If msgResultadoPeriodo <> enResultadoDePantalla.Si Then
                            dtpFechaPeriodoInicial.Focus()
                            resultado = False
                        End If

                        If resultado Then
                            strMsg = SoporteDeIdiomas.TomarTexto(16000)
                            msgResultadoPeriodo = _
                                AyudaPantalla.MostrarMensajeModal( _
                                    Me, _
                                    Header, _
                                    strMsg, _
                                    frmMsgBox.enMsgBoxTipo.Advertencia, _
                                    frmMsgBox.enMsgBoxBotones.SiNo, _
                                    String.Empty, _
                                    String.Empty, _
                                    String.Empty)
                            If msgResultadoPeriodo <> enResultadoDePantalla.Si Then
                                dtpFechaPeriodoInicial.Focus()
                                resultado = False
                            End If
                        End If
                    End If
                End If
                If resultado Then

                    ' Collects the values of non-deleted user fields by sequence on the UI thread,
                    ' matching how ManejarLlevarEmpresa looks them up.
                    dicCamposDeUsuarioCambiador = New Dictionary(Of Integer, String)
                    columnCollection = _empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False)
                    'Campos usuario
                    For Each campoDeUsuarioEmpresa In columnCollection
                        If campoDeUsuarioEmpresa.GetSingleUsuarioCamposEmpresaMaster().EsBorradoUsuarioCamposEmpresaMaster = False Then

                            campoDeUsuarioControl = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoDeUsuarioEmpresa.GetSingleUsuarioCamposEmpresaMaster(False).SecuenciaUsuarioCamposEmpresaMaster.ToString), MimeNix.GTTextBox)

                            dicCamposDeUsuarioCambiador.Add( _
                                 campoDeUsuarioEmpresa.GetSingleUsuarioCamposEmpresaMaster(False).SecuenciaUsuarioCamposEmpresaMaster, _
                                 campoDeUsuarioControl.Text.Trim)

                        End If
                    Next

                    'En esta seccion vamos a actualizar las campos de Empresas y 
                    'todos los cambios en el caso de que fuera necesario 

                    frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(32003))

                    ' bFechaPeriodoCambiar is True when the start date or either period count
                    ' changed. bLogoEsCambiar comes from the picture control. Both values read the
                    ' base form's per-control default property Me(...).
                    thread = New ThreadEditarEmpresa( _
                                  frmEspera, _
                                  Me, _
                                  _empresa, _
                                  AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                                  txtNombre.Text.Trim, _
                                  txtNIF.Text.Trim, _
                                  uceActivo.Checked, _
                                  txtMoneda.Text.Trim, _
                                  dtpFechaPeriodoInicial.DiaSelecionado, _
                                  dtPeriodoPrimerDia, _
                                  dtPeriodoUltimoDia, _
                                  (Me(dtpFechaPeriodoInicial) Or Me(cboNroDePeriodosHistoricos) Or Me(cboNroDePeriodosEnEstudio)), _
                                  cbcParametrizacionValores.ListItems, _
                                  lsContigutCheckListOriginal, _
                                  cboNroDePeriodosHistoricos.SelectedItem.ItemID, _
                                  cboNroDePeriodosEnEstudio.SelectedItem.ItemID, _
                                  cbcEmpresaGroups.CheckedItems, _
                                  cbcEmpresaAdministradores.CheckedItems, _
                                  picLogo.Image, _
                                  Me(picLogo), _
                                  dicCamposDeUsuarioCambiador, _
                                  txtNotas.Text.Trim)

                    ' The worker starts before ShowDialog, and the modal wait screen keeps this
                    ' thread in its message loop until the worker calls MataMe. Only after that
                    ' are the thread's result and error read. Nothing here joins the thread, so
                    ' the result depends on MataMe being the worker's last call.
                    hilgo = New Threading.Thread(AddressOf thread.IniciarThread)
                    hilgo.Start()
                    frmEspera.ShowDialog(Me)

                    ' On failure, the worker's MsjError is shown inside message 16007. On success,
                    ' the period and currency flags become readable through the form's properties.
                    If thread.BaseThreadExitoso = False Then
                        strMsgError = Environment.NewLine & _
                                      Environment.NewLine & _
                                      thread.MsjError
                        AyudaPantalla.MostrarMensajeModal( _
                           Me, _
                           Header, _
                           SoporteDeIdiomas.TomarTextoConArgs(16007, strMsgError), _
                           frmMsgBox.enMsgBoxTipo.Error, _
                           frmMsgBox.enMsgBoxBotones.OK, _
                           String.Empty, _
                           String.Empty, _
                           String.Empty)
                        resultado = False
                    Else
                        resultado = True
                        _bModPeriodos = thread.ModPeriodos
                        _bPresentacionMonedaCambiar = Me(txtMoneda)
                    End If

                End If

            Catch oEx As Exception
                strMsgError = Environment.NewLine & _
                              Environment.NewLine & _
                              TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)

                AyudaPantalla.MostrarMensajeModal( _
                   Me, _
                   Header, _
                   SoporteDeIdiomas.TomarTextoConArgs(16006, strMsgError), _
                   frmMsgBox.enMsgBoxTipo.Error, _
                   frmMsgBox.enMsgBoxBotones.OK, _
                   String.Empty, _
                   String.Empty, _
                   String.Empty)
                resultado = False
            Finally
                ' The wait screen is disposed whatever the outcome, and any error raised while
                ' disposing it is ignored.
                hilgo = Nothing
                thread = Nothing
                If Not frmEspera Is Nothing Then
                    Try
                        frmEspera.Dispose()
                        frmEspera = Nothing
                    Catch oExDispose As Exception
                    End Try
                End If
            End Try

            ' ********************************************************************************************************
            ' Removemos los grupos que no se estuvieron enuso
            ' ********************************************************************************************************
            If resultado Then
                ' After a successful edit, unused groups are removed outside the transaction. A
                ' True result shows the details in strMsgError2 as information message 33604, and
                ' an exception shows 33603; neither changes the value returned.
                Try
                    If SoporteEmpresas.EliminarEmpresaGrupoNoEnuso(strMsgError2, Nothing) Then
                        strMsgError = Environment.NewLine & _
                                      Environment.NewLine & _
                                      strMsgError2

                        AyudaPantalla.MostrarMensajeModal( _
                           Me, _
                           Header, _
                           SoporteDeIdiomas.TomarTextoConArgs(33604, strMsgError), _
                           frmMsgBox.enMsgBoxTipo.Information, _
                           frmMsgBox.enMsgBoxBotones.OK, _
                           String.Empty, _
                           String.Empty, _
                           String.Empty)
                    End If

                Catch oEx As Exception

                    strMsgError = Environment.NewLine & _
                                  Environment.NewLine & _
                                  TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)

                    AyudaPantalla.MostrarMensajeModal( _
                        Me, _
                        Header, _
                        SoporteDeIdiomas.TomarTextoConArgs(33603, strMsgError), _
                        frmMsgBox.enMsgBoxTipo.Error, _
                        frmMsgBox.enMsgBoxBotones.OK, _
                        String.Empty, _
                        String.Empty, _
                        String.Empty)

                End Try
            End If

        End If

        Return (resultado)

    End Function

#End Region

End Class

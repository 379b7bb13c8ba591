' Exports one company and its related data into a single XML file, with a note supplied by the
' caller. ExportarEmpresa loads the company and fills a new EspejoEmpresa through CrearData.
' CrearData runs the Agregar* helpers one after another, and each helper copies one kind of record
' into its own list on the mirror. Only when every step succeeds does CrearArchivoXML serialize
' the mirror to disk. Failures never throw to the caller: each level returns False and fills the
' ByRef message with localized text, and a failure stops every later step.
Option Strict On
Option Explicit On

Imports CysaTo
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports TelsaTra.DALNENIARutasYArchivos
Imports System.Xml.Serialization
Imports System.IO

Public Class EmpresaExportar

    ''' <summary>
    ''' Entry point. Returns True only when the company was found, every section was copied and the
    ''' file was written. On False, strMsjErr holds a message ready to show; on True it is left as
    ''' the caller passed it. Example: an unknown iIDEmpresa gives False with text 47603, and no
    ''' file is created or touched.
    ''' </summary>
    Public Shared Function ExportarEmpresa(iIDEmpresa As Integer, strRutaArchivoYNombre As String, _
                                           strNotasArchivo As String, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = True
        Dim empresa As EmpresaEntity = Nothing
        Dim espejoEmpresa As EspejoEmpresa = Nothing

        ' ObtenerEmpresa may return Nothing, or an entity whose ID is not positive; the next check
        ' treats both cases as not found.
        empresa = SoporteEmpresas.ObtenerEmpresa(iIDEmpresa)

        ' OrElse matters here: when empresa is Nothing, Idempresa is never read, so no exception
        ' is raised.
        If empresa Is Nothing OrElse empresa.Idempresa <= 0 Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTexto(47603)
            bRta = False
        End If

        ' Each later stage is gated on bRta, so the first failure skips everything after it while
        ' strMsjErr keeps that failure's text.
        If bRta Then
            ' The mirror is created fresh for each call, so nothing carries over between exports.
            espejoEmpresa = New EspejoEmpresa
            ' The caller's note is stored on the mirror before the data, so it is written into the
            ' XML with the rest.
            espejoEmpresa.NotasArchivo = strNotasArchivo

            ' CrearData fills espejoEmpresa in place. On failure the mirror may be half filled,
            ' but it is then dropped because the file step below does not run.
            bRta = CrearData(empresa, espejoEmpresa, strMsjErr)
        End If

        If bRta Then
            ' A file is written only after the whole mirror has been built, so a data error never
            ' leaves an export file behind.
            bRta = CrearArchivoXML(strRutaArchivoYNombre, espejoEmpresa, strMsjErr)
        End If

        Return bRta
    End Function

    ''' <summary>
    ''' Runs the section copiers in a fixed chain. Every step is guarded by "bRta AndAlso", so once
    ''' one returns False the rest are never called. The steps write to separate lists of the
    ''' mirror, so the order decides which sections are filled before a failure and which failure
    ''' gets reported. Returns True only if all thirteen steps succeed.
    ''' </summary>
    Private Shared Function CrearData(empresa As EmpresaEntity, ByVal espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = True
        ' One detail buffer is shared by all steps. Because the chain stops at the first failure,
        ' the detail shown always belongs to the step that failed.
        Dim strDetalleMsjErr As String = String.Empty

        ' Every failure message has the same shape. Template 47604 is formatted with the section's
        ' own text ID as its argument, followed by two blank lines and the exception detail from
        ' the helper. Only the inner text ID differs from step to step; here it is 12007.
        If bRta AndAlso Not AgregarEmpresa(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12007)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' Group memberships are copied right after the company's own fields, using the same
        ' message pattern with text 12031.
        If bRta AndAlso Not AgregarGrupoEmpresa(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12031)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' Unlike its neighbours, this step takes no empresa. The field definitions it copies come
        ' from a global lookup, not from the company.
        If bRta AndAlso Not AgregarCamposUsuarioEmpresaMaster(espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12077)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' The next four steps copy the field definitions held by the company for clients, bank
        ' entities, cash entities and suppliers. Each step fills its own list, so a value can
        ' later be matched against its master by ID.
        If bRta AndAlso Not AgregarCamposUsuarioClienteMaster(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12062)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        If bRta AndAlso Not AgregarCamposUsuarioEntidadBancosMaster(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12063)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        If bRta AndAlso Not AgregarCamposUsuarioEntidadCajasMaster(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12064)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        If bRta AndAlso Not AgregarCamposUsuarioProveedoresMaster(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12065)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' Clients and suppliers are copied after their field definitions. Each record carries its
        ' own field values, keyed by the master IDs exported just before.
        If bRta AndAlso Not AgregarClientes(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12066)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        If bRta AndAlso Not AgregarProveedores(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12067)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' Entities are split by type into bank and cash lists inside AgregarEntidades, using text
        ' 12068 if that step fails.
        If bRta AndAlso Not AgregarEntidades(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12068)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' Alarms, concepts and non-working days follow the entities; alarms refer to entities by
        ' their source IDs.
        If bRta AndAlso Not AgregarAlarmas(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12069)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        If bRta AndAlso Not AgregarConceptos(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12070)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        If bRta AndAlso Not AgregarDiasNoLaborables(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12071)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' Plans come before entries. Both refer to clients, suppliers and entities by source IDs,
        ' and entries also refer to plans.
        If bRta AndAlso Not AgregarPlanificaciones(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12072)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' Last step: the company's entries, reported with text 12073 if copying them fails.
        If bRta AndAlso Not AgregarApuntes(empresa, espejoEmpresa, strDetalleMsjErr) Then
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(47604, MitaVo.SoporteDeIdiomas.TomarTexto(12073)) _
                & Environment.NewLine & Environment.NewLine & strDetalleMsjErr
            bRta = False
        End If

        ' True only when every guarded step above ran and succeeded.
        Return bRta
    End Function

    ''' <summary>
    ''' Serializes the whole mirror to the given path, then applies the access rules from
    ''' ObtenerSeguridadDeArchivo. Any exception from creating the serializer, opening the file or
    ''' writing it is turned into message 49604, which names the path, and a False result. The
    ''' stream is closed in every case.
    ''' </summary>
    Private Shared Function CrearArchivoXML(ByVal strRutaArchivoYNombre As String, ByVal espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = True
        Dim xmlSerializer As XmlSerializer = Nothing
        Dim fstreamArchivo As FileStream = Nothing

        Try

            ' XmlSerializer works from the public shape of EspejoEmpresa and its nested types. Any
            ' new mirror member must therefore be public, serializable and reachable from this
            ' type, or it will not appear in the file.
            xmlSerializer = New XmlSerializer(GetType(EspejoEmpresa))
            ' FileMode.Create makes a new file, or truncates an existing file at that path, so a
            ' repeated export overwrites the previous one.
            fstreamArchivo = New FileStream(strRutaArchivoYNombre, FileMode.Create)
            ' The whole graph, with every list filled by CrearData, is written in one call.
            xmlSerializer.Serialize(fstreamArchivo, espejoEmpresa)

            Try
                ' ACLs are applied by path while the stream is still open. An exception here other
                ' than PlatformNotSupportedException falls through to the outer Catch and fails
                ' the export, even though the XML is already written.
                File.SetAccessControl(strRutaArchivoYNombre, ObtenerSeguridadDeArchivo)
            Catch exPlataforma As PlatformNotSupportedException
                ' Access rules are Windows file ACLs: where the platform has none (Mono), the file keeps its folder's.
            End Try

        Catch ex As Exception
            ' The path is placed in the text template, and the exception detail follows after a
            ' blank line, in the same style as the section errors from CrearData.
            strMsjErr = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(49604, strRutaArchivoYNombre) & Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        Finally
            Try
                ' Closing is wrapped in its own Try so that an error while closing cannot replace
                ' the result or the message already set above.
                If fstreamArchivo IsNot Nothing Then fstreamArchivo.Close()

            Catch innerEx As Exception
            End Try
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies the company's scalar fields and its company-level field values onto the mirror
    ''' itself, not into a sub-list. bRta starts False and turns True only after the loop ends, so
    ''' any exception gives False with the helper's detail text. Values added before the exception
    ''' stay in the list.
    ''' </summary>
    Private Shared Function AgregarEmpresa(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oCampoUsrValor As EspejoCamposDeUsuarioValor = Nothing

        Try
            espejoEmpresa.Nombre = empresa.NombreEmpresa
            espejoEmpresa.NIF = empresa.Nifempresa
            espejoEmpresa.FechaPeriodoInicial = empresa.FechaPeriodoInicialEmpresa
            espejoEmpresa.EsActivo = empresa.EsActivoEmpresa
            espejoEmpresa.PeriodosHistoricos = empresa.PeriodosHistoricosEmpresa
            espejoEmpresa.PeriodosEnEstudio = empresa.PeriodosEnEstudioEmpresa
            espejoEmpresa.Moneda = empresa.MonedaEmpresa
            espejoEmpresa.Parametrizacion = empresa.ParametrizacionEmpresa
            espejoEmpresa.Notas = empresa.NotasEmpresa
            espejoEmpresa.Logo = empresa.LogoEmpresa
            espejoEmpresa.TiempoUltimoControlPeriodo = empresa.TiempoUltimoControlPeriodoEmpresa

            ' Each value keeps the ID of its field definition. That ID matches
            ' IDUsuarioCamposOriginal in the definitions exported by
            ' AgregarCamposUsuarioEmpresaMaster, so the pair can be joined.
            For Each valorCampoUsuarioEmpresa As UsuarioCamposEmpresaMasterEmpresaEntity In empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(True)
                oCampoUsrValor = New EspejoCamposDeUsuarioValor
                oCampoUsrValor.IDUsuarioCamposMasterOriginal = valorCampoUsuarioEmpresa.IdusuarioCamposEmpresaMaster
                oCampoUsrValor.ValorUsuarioCamposMaster = valorCampoUsuarioEmpresa.ValorEmpresaUsuarioCamposEmpresaMaster
                espejoEmpresa.CamposDeUsuarioValores.Add(oCampoUsrValor)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies the groups the company belongs to, reached through the company-to-group link. Only
    ''' the name and notes are kept, with no group ID, so in the file a group is told apart only by
    ''' its name.
    ''' </summary>
    Private Shared Function AgregarGrupoEmpresa(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim espejoGrupoEmpresa As EspejoEmpresaGrupo = Nothing

        Try
            For Each grupoEmpresa As GrupoEmpresaEntity In empresa.GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(True)
                espejoGrupoEmpresa = New EspejoEmpresaGrupo
                espejoGrupoEmpresa.NombreGrupoEmpresa = grupoEmpresa.NombreGrupoEmpresa
                espejoGrupoEmpresa.NotasGrupoEmpresa = grupoEmpresa.NotasGrupoEmpresa

                espejoEmpresa.GrupoEmpresa.Add(espejoGrupoEmpresa)
            Next
            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Exports the company-level field definitions from SoporteCamposDeUsuarios, called with no
    ''' company argument. Entries marked as deleted are copied as well, and their EsBorrado flag is
    ''' carried over.
    ''' </summary>
    Private Shared Function AgregarCamposUsuarioEmpresaMaster(ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oUsrCampoMaster As EspejoCamposDeUsuarioMaster = Nothing

        Try
            For Each usrCampoMaster As UsuarioCamposEmpresaMasterEntity In SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEmpresa(True)
                oUsrCampoMaster = New EspejoCamposDeUsuarioMaster
                ' The source ID is kept so that the company's field values, copied in
                ' AgregarEmpresa, can point at this definition.
                oUsrCampoMaster.IDUsuarioCamposOriginal = usrCampoMaster.IdusuarioCamposEmpresaMaster
                oUsrCampoMaster.Secuencia = usrCampoMaster.SecuenciaUsuarioCamposEmpresaMaster
                oUsrCampoMaster.Nombre = usrCampoMaster.NombreUsuarioCamposEmpresaMaster
                oUsrCampoMaster.Notas = usrCampoMaster.NotasUsuarioCamposEmpresaMaster
                oUsrCampoMaster.EsRequerido = usrCampoMaster.EsRequeridoUsuarioCamposEmpresaMaster
                oUsrCampoMaster.EsBorrado = usrCampoMaster.EsBorradoUsuarioCamposEmpresaMaster
                espejoEmpresa.CamposDeUsuarioEmpresaMaster.Add(oUsrCampoMaster)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Same mapping as the company-level definitions, but the client field definitions are read
    ''' from the company itself. They go into CamposDeUsuarioClienteMaster, which AgregarClientes'
    ''' values refer to by ID.
    ''' </summary>
    Private Shared Function AgregarCamposUsuarioClienteMaster(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oUsrCampoMaster As EspejoCamposDeUsuarioMaster = Nothing

        Try
            For Each usrCampoMaster As UsuarioCamposClienteMasterEntity In empresa.GetMultiUsuarioCamposClienteMaster(True)
                oUsrCampoMaster = New EspejoCamposDeUsuarioMaster
                oUsrCampoMaster.IDUsuarioCamposOriginal = usrCampoMaster.IdusuarioCamposClienteMaster
                oUsrCampoMaster.Secuencia = usrCampoMaster.SecuenciaUsuarioCamposClienteMaster
                oUsrCampoMaster.Nombre = usrCampoMaster.NombreUsuarioCamposClienteMaster
                oUsrCampoMaster.Notas = usrCampoMaster.NotasUsuarioCamposClienteMaster
                oUsrCampoMaster.EsRequerido = usrCampoMaster.EsRequeridoUsuarioCamposClienteMaster
                oUsrCampoMaster.EsBorrado = usrCampoMaster.EsBorradoUsuarioCamposClienteMaster
                espejoEmpresa.CamposDeUsuarioClienteMaster.Add(oUsrCampoMaster)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Bank-entity field definitions from the company. Bank entities exported in AgregarEntidades
    ''' carry values keyed by these IDs.
    ''' </summary>
    Private Shared Function AgregarCamposUsuarioEntidadBancosMaster(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oUsrCampoMaster As EspejoCamposDeUsuarioMaster = Nothing

        Try
            For Each usrCampoMaster As UsuarioCamposEntidadBancoMasterEntity In empresa.GetMultiUsuarioCamposEntidadBancoMaster(True)
                oUsrCampoMaster = New EspejoCamposDeUsuarioMaster
                oUsrCampoMaster.IDUsuarioCamposOriginal = usrCampoMaster.IdusuarioCamposEntidadBancoMaster
                oUsrCampoMaster.Secuencia = usrCampoMaster.SecuenciaUsuarioCamposEntidadBancoMaster
                oUsrCampoMaster.Nombre = usrCampoMaster.NombreUsuarioCamposEntidadBancoMaster
                oUsrCampoMaster.Notas = usrCampoMaster.NotasUsuarioCamposEntidadBancoMaster
                oUsrCampoMaster.EsRequerido = usrCampoMaster.EsRequeridoUsuarioCamposEntidadBancoMaster
                oUsrCampoMaster.EsBorrado = usrCampoMaster.EsBorradoUsuarioCamposEntidadBancoMaster
                espejoEmpresa.CamposDeUsuarioEntidadBancoMaster.Add(oUsrCampoMaster)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Cash-entity field definitions from the company, mirrored the same way; AgregarEntidades
    ''' refers to them for type 2 entities.
    ''' </summary>
    Private Shared Function AgregarCamposUsuarioEntidadCajasMaster(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oUsrCampoMaster As EspejoCamposDeUsuarioMaster = Nothing

        Try
            For Each usrCampoMaster As UsuarioCamposEntidadCajaMasterEntity In empresa.GetMultiUsuarioCamposEntidadCajaMaster(True)
                oUsrCampoMaster = New EspejoCamposDeUsuarioMaster
                oUsrCampoMaster.IDUsuarioCamposOriginal = usrCampoMaster.IdusuarioCamposEntidadCajaMaster
                oUsrCampoMaster.Secuencia = usrCampoMaster.SecuenciaUsuarioCamposEntidadCajaMaster
                oUsrCampoMaster.Nombre = usrCampoMaster.NombreUsuarioCamposEntidadCajaMaster
                oUsrCampoMaster.Notas = usrCampoMaster.NotasUsuarioCamposEntidadCajaMaster
                oUsrCampoMaster.EsRequerido = usrCampoMaster.EsRequeridoUsuarioCamposEntidadCajaMaster
                oUsrCampoMaster.EsBorrado = usrCampoMaster.EsBorradoUsuarioCamposEntidadCajaMaster
                espejoEmpresa.CamposDeUsuarioEntidadCajaMaster.Add(oUsrCampoMaster)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Supplier field definitions from the company, referred to by the values attached in
    ''' AgregarProveedores.
    ''' </summary>
    Private Shared Function AgregarCamposUsuarioProveedoresMaster(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oUsrCampoMaster As EspejoCamposDeUsuarioMaster = Nothing

        Try
            For Each usrCampoMaster As UsuarioCamposProveedorMasterEntity In empresa.GetMultiUsuarioCamposProveedorMaster(True)
                oUsrCampoMaster = New EspejoCamposDeUsuarioMaster
                oUsrCampoMaster.IDUsuarioCamposOriginal = usrCampoMaster.IdusuarioCamposProveedorMaster
                oUsrCampoMaster.Secuencia = usrCampoMaster.SecuenciaUsuarioCamposProveedorMaster
                oUsrCampoMaster.Nombre = usrCampoMaster.NombreUsuarioCamposProveedorMaster
                oUsrCampoMaster.Notas = usrCampoMaster.NotasUsuarioCamposProveedorMaster
                oUsrCampoMaster.EsRequerido = usrCampoMaster.EsRequeridoUsuarioCamposProveedorMaster
                oUsrCampoMaster.EsBorrado = usrCampoMaster.EsBorradoUsuarioCamposProveedorMaster
                espejoEmpresa.CamposDeUsuarioProveedorMaster.Add(oUsrCampoMaster)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Builds one EspejoEmpresaClienteProveedor per client, with its field values nested inside it.
    ''' Clients and suppliers share this mirror type and differ only by the list they are added to.
    ''' Clients marked as deleted are still exported, and their EsBorrado flag goes with them.
    ''' </summary>
    Private Shared Function AgregarClientes(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoCliente As EspejoEmpresaClienteProveedor = Nothing
        Dim oCampoUsrValor As EspejoCamposDeUsuarioValor = Nothing

        Try
            For Each cliente As ClienteEntity In empresa.GetMultiCliente(True)
                oEspejoCliente = New EspejoEmpresaClienteProveedor
                ' The source client ID is stored because plans and entries export their client
                ' reference as that same source ID, so the two can be matched.
                oEspejoCliente.IDOriginal = cliente.Idcliente
                oEspejoCliente.Codigo = cliente.CodigoCliente
                oEspejoCliente.Nombre = cliente.NombreCliente
                oEspejoCliente.NIF = cliente.Nifcliente
                oEspejoCliente.Notas = cliente.NotasCliente
                oEspejoCliente.EsBorrado = cliente.EsBorradoCliente
                oEspejoCliente.Cuenta = cliente.CuentaCliente
                oEspejoCliente.UltimoUsadoNroApuntes = cliente.UltimoUsadoNroApuntesCliente
                oEspejoCliente.UltimoUsadoFrequencia = cliente.UltimoUsadoFrequenciaCliente

                ' Each value names its definition by the client master ID exported in
                ' AgregarCamposUsuarioClienteMaster, so values and definitions line up by ID.
                For Each valorCampoUsuarioCliente As UsuarioCamposClienteMasterClienteEntity In cliente.GetMultiUsuarioCamposClienteMasterCliente(True)
                    oCampoUsrValor = New EspejoCamposDeUsuarioValor
                    oCampoUsrValor.IDUsuarioCamposMasterOriginal = valorCampoUsuarioCliente.IdusuarioCamposClienteMaster
                    oCampoUsrValor.ValorUsuarioCamposMaster = valorCampoUsuarioCliente.ValorUsuarioCamposClienteMasterCliente
                    oEspejoCliente.ValoresCampoUsuario.Add(oCampoUsrValor)
                Next

                ' A client is added only after all of its values have been attached, so an
                ' exception inside the inner loop leaves that client out of the list.
                espejoEmpresa.Clientes.Add(oEspejoCliente)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Same mapping as AgregarClientes, applied to suppliers and added to Proveedores. The
    ''' supplier's source ID goes into IDOriginal for plans and entries to refer to.
    ''' </summary>
    Private Shared Function AgregarProveedores(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoProveedor As EspejoEmpresaClienteProveedor = Nothing
        Dim oCampoUsrValor As EspejoCamposDeUsuarioValor = Nothing

        Try
            For Each proveedor As ProveedorEntity In empresa.GetMultiProveedor(True)
                oEspejoProveedor = New EspejoEmpresaClienteProveedor
                oEspejoProveedor.IDOriginal = proveedor.Idproveedor
                oEspejoProveedor.Codigo = proveedor.CodigoProveedor
                oEspejoProveedor.Nombre = proveedor.NombreProveedor
                oEspejoProveedor.NIF = proveedor.Nifproveedor
                oEspejoProveedor.Notas = proveedor.NotasProveedor
                oEspejoProveedor.EsBorrado = proveedor.EsBorradoProveedor
                oEspejoProveedor.Cuenta = proveedor.CuentaProveedor
                oEspejoProveedor.UltimoUsadoNroApuntes = proveedor.UltimoUsadoNroApuntesProveedor
                oEspejoProveedor.UltimoUsadoFrequencia = proveedor.UltimoUsadoFrequenciaProveedor

                ' Values point at supplier master IDs from AgregarCamposUsuarioProveedoresMaster.
                For Each valorCampoUsuarioProveedor As UsuarioCamposProveedorMasterProveedorEntity In proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(True)
                    oCampoUsrValor = New EspejoCamposDeUsuarioValor
                    oCampoUsrValor.IDUsuarioCamposMasterOriginal = valorCampoUsuarioProveedor.IdusuarioCamposProveedorMaster
                    oCampoUsrValor.ValorUsuarioCamposMaster = valorCampoUsuarioProveedor.ValorUsuarioCamposProveedorMasterProveedor
                    oEspejoProveedor.ValoresCampoUsuario.Add(oCampoUsrValor)
                Next

                espejoEmpresa.Proveedores.Add(oEspejoProveedor)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies every company entity into the bank or the cash list according to its type, with the
    ''' matching kind of field values. The source ID and type ID go with each entity, because
    ''' alarms, plans and entries refer to entities by their source IDs.
    ''' </summary>
    Private Shared Function AgregarEntidades(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoEntidad As EspejoEmpresaEntidad = Nothing
        Dim oCampoUsrValor As EspejoCamposDeUsuarioValor = Nothing

        Try
            For Each entidad As EntidadEntity In empresa.GetMultiEntidad(True)
                oEspejoEntidad = New EspejoEmpresaEntidad
                ' The source ID is what AlarmaEntidades, IDEntidadDestino and IDEntidadOrigen
                ' elsewhere in the mirror hold.
                oEspejoEntidad.IDEntidadOriginal = entidad.Identidad
                oEspejoEntidad.IDEntidadTipo = entidad.IdentidadTipo
                oEspejoEntidad.SecuenciaEntidad = entidad.SecuenciaEntidad
                oEspejoEntidad.NombreEntidad = entidad.NombreEntidad
                oEspejoEntidad.FechaInicialEntidad = entidad.FechaInicialEntidad
                oEspejoEntidad.SaldoInicialEntidad = entidad.SaldoInicialEntidad
                oEspejoEntidad.EsPrimariaEntidad = entidad.EsPrimariaEntidad
                oEspejoEntidad.EsActivoEntidad = entidad.EsActivoEntidad
                oEspejoEntidad.NotasEntidad = entidad.NotasEntidad

                ' The type decides both which value table is read and which list receives the
                ' entity. Example: an entity of type 2 gets cash field values and ends up in
                ' EntidadCaja. An entity whose type is neither 1 nor 2 matches no case and is not
                ' written to the file.
                Select Case entidad.IdentidadTipo
                    Case 1
                        For Each valorCampoUsuarioEntidadBanco As UsuarioCamposEntidadBancoMasterEntidadEntity In entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(True)
                            oCampoUsrValor = New EspejoCamposDeUsuarioValor
                            oCampoUsrValor.IDUsuarioCamposMasterOriginal = valorCampoUsuarioEntidadBanco.IdusuarioCamposEntidadBancoMaster
                            oCampoUsrValor.ValorUsuarioCamposMaster = valorCampoUsuarioEntidadBanco.ValorUsuarioCamposEntidadBancoMasterEntidad
                            oEspejoEntidad.CamposDeUsuarioValores.Add(oCampoUsrValor)
                        Next
                        ' Added after its values, so EntidadBanco holds only fully built bank
                        ' entities.
                        espejoEmpresa.EntidadBanco.Add(oEspejoEntidad)

                    Case 2
                        For Each valorCampoUsuarioEntidadCaja As UsuarioCamposEntidadCajaMasterEntidadEntity In entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(True)
                            oCampoUsrValor = New EspejoCamposDeUsuarioValor
                            oCampoUsrValor.IDUsuarioCamposMasterOriginal = valorCampoUsuarioEntidadCaja.IdusuarioCamposEntidadCajaMaster
                            oCampoUsrValor.ValorUsuarioCamposMaster = valorCampoUsuarioEntidadCaja.ValorUsuarioCamposEntidadCajaMasterEntidad
                            oEspejoEntidad.CamposDeUsuarioValores.Add(oCampoUsrValor)
                        Next
                        ' Cash entities are kept separate from bank entities, in EntidadCaja.
                        espejoEmpresa.EntidadCaja.Add(oEspejoEntidad)

                End Select

            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies each alarm with its icon, type and group IDs, and the list of entity IDs it watches.
    ''' The alarm itself gets no source ID in the mirror.
    ''' </summary>
    Private Shared Function AgregarAlarmas(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoAlarma As EspejoEmpresaAlarma = Nothing

        Try
            For Each alarma As AlarmaEntity In empresa.GetMultiAlarma(True)
                oEspejoAlarma = New EspejoEmpresaAlarma
                oEspejoAlarma.IDAlarmaIcon = alarma.IdalarmaIcon
                oEspejoAlarma.IDAlarmaTipo = alarma.IdalarmaTipo
                oEspejoAlarma.IDAlarmaGrupo = alarma.IdalarmaGrupo
                oEspejoAlarma.NombreAlarma = alarma.NombreAlarma
                oEspejoAlarma.NivelAlarma = alarma.NivelAlarma
                oEspejoAlarma.NotasAlarma = alarma.NotasAlarma

                For Each alarmaEntidad As AlarmaEntidadEntity In alarma.GetMultiAlarmaEntidad(True)
                    ' Only the entity's source ID is stored, as a plain value, which matches
                    ' IDEntidadOriginal of an exported entity.
                    oEspejoAlarma.AlarmaEntidades.Add(alarmaEntidad.Identidad)
                Next

                espejoEmpresa.Alarma.Add(oEspejoAlarma)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies concepts as a two-level tree, groups holding their concepts, each concept holding the
    ''' entry type IDs linked to it. Groups and concepts keep no source IDs, so they are identified
    ''' by name in the file.
    ''' </summary>
    Private Shared Function AgregarConceptos(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoConceptoGrupo As EspejoEmpresaConceptoGrupo = Nothing
        Dim oEspejoConcepto As EspejoConcepto = Nothing

        Try
            For Each conceptoGrupo As ConceptoGrupoEntity In empresa.GetMultiConceptoGrupo(True)
                oEspejoConceptoGrupo = New EspejoEmpresaConceptoGrupo
                oEspejoConceptoGrupo.NombreConceptoGrupo = conceptoGrupo.NombreConceptoGrupo
                oEspejoConceptoGrupo.NotasConceptoGrupo = conceptoGrupo.NotasConceptoGrupo

                For Each concepto As ConceptoEntity In conceptoGrupo.GetMultiConcepto(True)
                    oEspejoConcepto = New EspejoConcepto
                    oEspejoConcepto.NombreConcepto = concepto.NombreConcepto
                    oEspejoConcepto.NotasConcepto = concepto.NotasConcepto
                    oEspejoConcepto.EsActivoConcepto = concepto.EsActivoConcepto

                    For Each conceptoApunteTipo As ConceptoApunteTipoEntity In concepto.GetMultiConceptoApunteTipo(True)
                        ' Only the entry type ID is kept for each link; these are the same
                        ' IDApunteTipo values that plans and entries carry.
                        oEspejoConcepto.ConceptoApunteTipo.Add(conceptoApunteTipo.IdapunteTipo)
                    Next

                    oEspejoConceptoGrupo.Concepto.Add(oEspejoConcepto)
                Next

                espejoEmpresa.ConceptoGrupo.Add(oEspejoConceptoGrupo)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies each non-working period with its first and last dates, name and notes. No ID is kept
    ''' for it.
    ''' </summary>
    Private Shared Function AgregarDiasNoLaborables(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoDiaNoLaborable As EspejoEmpresaDiaNoLaborable = Nothing

        Try
            For Each diaNoLaborable As DiaNoLaborableMasterEntity In empresa.GetMultiDiaNoLaborableMaster(True)
                oEspejoDiaNoLaborable = New EspejoEmpresaDiaNoLaborable
                oEspejoDiaNoLaborable.NombreDiaNoLaborableMaster = diaNoLaborable.NombreDiaNoLaborableMaster
                oEspejoDiaNoLaborable.FechaInicioDiaNoLaborableMaster = diaNoLaborable.FechaInicioDiaNoLaborableMaster
                oEspejoDiaNoLaborable.FechaUltimoDiaNoLaborableMaster = diaNoLaborable.FechaUltimoDiaNoLaborableMaster
                oEspejoDiaNoLaborable.NotasDiaNoLaborableMaster = diaNoLaborable.NotasDiaNoLaborableMaster
                espejoEmpresa.DiasNoLaborables.Add(oEspejoDiaNoLaborable)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies every plan, including those marked as deleted. References to entry type, frequency
    ''' type, target entity, client and supplier are kept as source IDs. The plan's own source ID is
    ''' kept so entries can refer to it.
    ''' </summary>
    Private Shared Function AgregarPlanificaciones(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, _
                                                ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoEmpresaPlan As EspejoEmpresaPlan = Nothing

        Try
            For Each plan As PlanEntity In empresa.GetMultiPlan(True)
                oEspejoEmpresaPlan = New EspejoEmpresaPlan()
                ' Entries export IDPlan from the same source table, so this value is what links an
                ' entry back to its plan.
                oEspejoEmpresaPlan.IDPlanOriginal = plan.Idplan
                oEspejoEmpresaPlan.IDApunteTipo = plan.IdapunteTipo
                oEspejoEmpresaPlan.IDPlanFrecuenciaTipo = plan.IdplanFrecuenciaTipo
                oEspejoEmpresaPlan.IDEntidadDestino = plan.IdentidadDestino
                ' IDCliente and IDProveedor carry the values copied as is from the plan; with
                ' Option Strict On, the mirror's property types must match the entity's types,
                ' nullable ones included.
                oEspejoEmpresaPlan.IDCliente = plan.Idcliente
                oEspejoEmpresaPlan.IDProveedor = plan.Idproveedor
                oEspejoEmpresaPlan.ConceptoPlan = plan.ConceptoPlan
                oEspejoEmpresaPlan.NroApuntesPlan = plan.NroApuntesPlan
                oEspejoEmpresaPlan.FechaInicialPlan = plan.FechaInicialPlan
                oEspejoEmpresaPlan.FechaUltimoPlan = plan.FechaUltimoPlan
                oEspejoEmpresaPlan.PeriodicosIndefinidosPlan = plan.PeriodicosIndefinidosPlan
                oEspejoEmpresaPlan.SaldoDefaultPlan = plan.SaldoDefaultPlan
                oEspejoEmpresaPlan.FacturaApuntePlan = plan.FacturaApuntePlan
                oEspejoEmpresaPlan.PorcentajePlan = plan.PorcentajePlan
                oEspejoEmpresaPlan.InformacionAdicionalPlan = plan.InformacionAdicionalPlan
                oEspejoEmpresaPlan.NotasPlan = plan.NotasPlan
                oEspejoEmpresaPlan.EsBorradoPlan = plan.EsBorradoPlan

                espejoEmpresa.Plan.Add(oEspejoEmpresaPlan)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

    ''' <summary>
    ''' Copies every entry of the company as a flat list. Each entry refers to entity, client,
    ''' supplier and plan by the source IDs exported in the earlier steps, and it keeps no ID of its
    ''' own.
    ''' </summary>
    Private Shared Function AgregarApuntes(ByVal empresa As EmpresaEntity, ByRef espejoEmpresa As EspejoEmpresa, _
                                                ByRef strMsjErr As String) As Boolean
        Dim bRta As Boolean = False
        Dim oEspejoEmpresaApunte As EspejoEmpresaApunte = Nothing

        Try
            For Each ApunteEntity As ApunteEntity In empresa.GetMultiApunte(True)
                oEspejoEmpresaApunte = New EspejoEmpresaApunte
                ' Type and status are stored as raw IDs, not names, so they read correctly only
                ' against the same lookup values.
                oEspejoEmpresaApunte.IDApunteTipo = ApunteEntity.IdapunteTipo
                oEspejoEmpresaApunte.IDEntidadDestino = ApunteEntity.IdentidadDestino
                oEspejoEmpresaApunte.IDEntidadOrigen = ApunteEntity.IdentidadOrigen
                oEspejoEmpresaApunte.IDApunteEstatus = ApunteEntity.IdapunteEstatus
                oEspejoEmpresaApunte.IDCliente = ApunteEntity.Idcliente
                oEspejoEmpresaApunte.IDProveedor = ApunteEntity.Idproveedor
                ' Points at IDPlanOriginal of an exported plan; NroVezPlanApunte is carried over
                ' as is alongside it.
                oEspejoEmpresaApunte.IDPlan = ApunteEntity.Idplan
                oEspejoEmpresaApunte.ConceptoApunte = ApunteEntity.ConceptoApunte
                oEspejoEmpresaApunte.SaldoApunte = ApunteEntity.SaldoApunte
                oEspejoEmpresaApunte.FacturaApunte = ApunteEntity.FacturaApunte
                oEspejoEmpresaApunte.FechaApunte = ApunteEntity.FechaApunte
                oEspejoEmpresaApunte.NotasApunte = ApunteEntity.NotasApunte
                oEspejoEmpresaApunte.NroVezPlanApunte = ApunteEntity.NroVezPlanApunte
                oEspejoEmpresaApunte.EsCambiarSaldoApunte = ApunteEntity.EsCambiarSaldoApunte
                ' Entries are appended in the order GetMultiApunte returns them; nothing here
                ' sorts them.
                espejoEmpresa.Apunte.Add(oEspejoEmpresaApunte)
            Next

            bRta = True
        Catch ex As Exception
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            bRta = False
        End Try

        Return bRta
    End Function

End Class

' Rebuilds a company in the database from an XML file that deserializes into an EspejoEmpresa
' mirror, and can replace an existing company in the process. LeerExportarArchivo must run first
' to load the file into the mirror, which ImportarEmpresa then passes to LeerData. LeerData reads
' the destination's existing master user fields, company groups and user links outside any
' transaction. It then runs the Leer steps in a fixed order inside one transaction and stops at
' the first failure. Each step turns mirror records into new entities and writes the new database
' IDs back onto the mirror, where later steps look up old IDs through the mirror's
' Obtener...NuevoDesdeNuevo methods. Failures come back as a Boolean plus a message string, and
' the transaction commits only when every step succeeds.
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports TelsaTra.DALNENIAAyudaError

Imports System
Imports System.Data
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Imports MitaVo.SoporteDeidiomas
Imports AlroVio.SistemaPreferencias
Imports TelsaTra.DALNENIARutasYArchivos

''' <summary>
''' Clase que importa la información de una empresa que fe exportada previamente. 
''' </summary>
Public Class EmpresaImportar

#Region " Métodos públicos "

    ''' <summary>
    ''' The public first step of an import. It replaces the caller's espejoEmpresa before reading,
    ''' so whatever the caller passed in is never reused. On failure the caller gets back either an
    ''' empty mirror (when reading threw) or Nothing (when the file parsed to no object), together
    ''' with False and a message in strMsjErr. On success strMsjErr is left as the caller passed it.
    ''' </summary>
    Public Shared Function LeerExportarArchivo( _
                                               ByVal strRutaArchivoYNombre As String, _
                                               ByRef espejoEmpresa As EspejoEmpresa, _
                                               ByRef strMsjErr As String _
                                               ) As Boolean

        ' Overwritten by LeerArchivoXML's result, so this True only matters as the value before
        ' the call.
        Dim bOk As Boolean = True
        Dim empresa As EmpresaEntity = Nothing

        ' Created before reading so the ByRef argument never carries a previous import's mirror.
        ' If deserialization throws, this empty instance is what the caller receives along with
        ' False.
        espejoEmpresa = New EspejoEmpresa

        bOk = LeerArchivoXML( _
                            strRutaArchivoYNombre, _
                            espejoEmpresa, _
                            strMsjErr _
                            )

        ' The same Boolean that LeerArchivoXML returned. A caller should check it before passing
        ' the mirror to ImportarEmpresa.
        Return bOk

    End Function

    ''' <summary>
    ''' The public second step, called with the mirror produced by LeerExportarArchivo. A positive
    ''' iIDEmpresaSobescribir names a company to replace; zero or less adds the import as one more
    ''' company. lsAdministrador is the caller's own list and can gain entries when a company is
    ''' replaced. The mirror is changed in place: new IDs are written onto its records, and after
    ''' success IDEmpresaNuevo holds the ID of the created company.
    ''' </summary>
    Public Shared Function ImportarEmpresa(ByVal iIDEmpresaSobescribir As Integer, _
                                               ByVal lsAdministrador As List(Of Integer), _
                                               ByVal bCrearCamposUsuarioEmpresaMaster As Boolean, _
                                               ByRef espejoEmpresa As EspejoEmpresa, _
                                               ByRef strMsjErr As String _
                                               ) As Boolean

        Dim bOk As Boolean = True
        Dim empresa As EmpresaEntity = Nothing

        ' A fresh, unsaved entity. LeerData fills it, inserts it inside its transaction and
        ' attaches all imported children to it. Because this local is not returned, the caller
        ' sees the result only through IDEmpresaNuevo on the mirror.
        empresa = New EmpresaEntity

        ' Passed ByRef but only read back here for its Boolean result; strMsjErr carries
        ' LeerData's message to the caller.
        bOk = LeerData(espejoEmpresa, iIDEmpresaSobescribir, lsAdministrador, bCrearCamposUsuarioEmpresaMaster, empresa, strMsjErr)

        Return bOk

    End Function

    ''' <summary>
    ''' Deserializes the file at strRutaArchivoYNombre into an EspejoEmpresa. Any exception from
    ''' access control, opening or parsing becomes message 49602, with the path and the detail from
    ''' ObtenerUltimoInnerExptionMsj. A parse that succeeds but yields Nothing becomes message
    ''' 47605. The stream is closed in every case, and a failure while closing is ignored so it
    ''' cannot replace the real outcome.
    ''' </summary>
    Private Shared Function LeerArchivoXML(  _
                                     ByVal strRutaArchivoYNombre As String, _
                                     ByRef espejoEmpresa As EspejoEmpresa, _
                                     ByRef strMsjErr As String _
                                     ) As Boolean

        Dim bOk As Boolean = True
        Dim fs As FileStream
        Dim ser As XmlSerializer
        ' Declared here so the Catch below can assign into this existing variable instead of
        ' declaring a new one.
        Dim ex As Exception
        Dim settings As XmlReaderSettings

        ' Both start as Nothing so the Finally can tell whether the stream was ever opened.
        ser = Nothing
        fs = Nothing

        Try

            Try
                ' ObtenerSeguridadDeArchivo supplies the access rules applied to the file before
                ' it is opened. Any exception other than PlatformNotSupportedException escapes
                ' this inner Try and reaches the outer Catch, which ends the read with message
                ' 49602.
                File.SetAccessControl(strRutaArchivoYNombre, ObtenerSeguridadDeArchivo())
            Catch exPlataforma As PlatformNotSupportedException
                ' Access rules are Windows file ACLs: where the platform has none (Mono), the file keeps its folder's.
            End Try

            ' The serializer is built for EspejoEmpresa only, so the file's root element has to
            ' match that type's XML mapping. Otherwise Deserialize throws
            ' InvalidOperationException, which is reported as message 49602.
            ser = New XmlSerializer(GetType(EspejoEmpresa))
            ' Opened read-only with FileMode.Open, so a missing file throws here instead of being
            ' created.
            fs = New FileStream(strRutaArchivoYNombre, FileMode.Open, FileAccess.Read)
            settings = New XmlReaderSettings
            ' With DtdProcessing.Prohibit the reader throws as soon as it meets a DOCTYPE. With no
            ' XmlResolver it fetches no external resources. A file that carries a DTD therefore
            ' fails with message 49602 instead of being read.
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            ' The cast accepts either an EspejoEmpresa or Nothing. A Nothing result passes the
            ' cast silently and is caught by the check after the Try block.
            espejoEmpresa = CType(ser.Deserialize(XmlReader.Create(fs, settings)), EspejoEmpresa)

        Catch ex
            ' The path and the exception detail are the two arguments inserted into message 49602.
            ' The mirror keeps the empty instance set by LeerExportarArchivo, because the
            ' assignment above never completed.
            strMsjErr = TomarTextoConArgs(49602, strRutaArchivoYNombre, ObtenerUltimoInnerExptionMsj(ex))
            bOk = False
        Finally
            Try
                ' Only closes a stream whose constructor succeeded. fs stays Nothing when the
                ' failure happened earlier, in SetAccessControl or in building the serializer.
                If Not fs Is Nothing Then fs.Close()
            Catch : End Try
        End Try

        ' Reached only when no exception occurred. It covers a parse that completed but produced
        ' no object, a case the Catch never sees.
        If bOk And espejoEmpresa Is Nothing Then

            ' Unlike 49602, message 47605 takes only the path, since there is no exception detail
            ' to report.
            strMsjErr = TomarTextoConArgs(47605, strRutaArchivoYNombre)
            bOk = False

        End If

        Return bOk

    End Function

    ''' <summary>
    ''' Performs the whole import in two phases. Phase one runs outside any transaction: it loads
    ''' existing master user fields and company groups into dictionaries keyed by trimmed,
    ''' upper-cased name, collects the users of the company being replaced, and loads all companies;
    ''' any failure there gives message 49605. Phase two runs every Leer step inside one
    ''' transaction, each guarded by bOk so the first failure skips the rest. It then deletes a
    ''' replaced company and commits, or rolls everything back.
    ''' </summary>
    Private Shared Function LeerData(ByVal espejoEmpresa As EspejoEmpresa, _
                                     ByVal iIDEmpresaSobescribir As Integer, _
                                     ByVal lsAdministrador As List(Of Integer), _
                                     ByVal bCrearCamposUsuarioEmpresaMaster As Boolean, _
                                     ByRef empresa As EmpresaEntity, _
                                     ByRef strMsjErr As String _
                                     ) As Boolean

        Dim bOk As Boolean = True
        Dim colEmpresas As EmpresaCollection = Nothing
        Dim usuarioCamposEmpresaMaster As UsuarioCamposEmpresaMasterEntity = Nothing
        Dim dicUsuarioCamposEmpresaMasterExiste As Dictionary(Of String, UsuarioCamposEmpresaMasterEntity) = Nothing
        Dim grupoEmpresa As GrupoEmpresaEntity = Nothing
        Dim dicGrupoEmpresaExiste As Dictionary(Of String, Integer) = Nothing
        Dim lsNombreUsuario As List(Of Integer) = Nothing
        Dim empresaExiste As EmpresaEntity = Nothing
        Dim strDescripcionCampo As String = String.Empty
        ' Created at the start of phase two and disposed in that phase's Finally. It stays Nothing
        ' when phase one fails, because phase two is then skipped.
        Dim trans As Transaction = Nothing

        ' Each helper below receives this string as its strMsjErr, and on failure it is appended
        ' under the step's own message.
        strDescripcionCampo = String.Empty

        If bOk Then
            ' Leer los Campos de Usuario Familia Master en un diccionario 
            Try
                If bOk Then
                    ' Keys are trimmed and upper-cased, so a file field named ' ventas ' matches
                    ' an existing 'VENTAS'. Dictionary.Add throws on a repeated key. Two existing
                    ' fields whose names differ only in case or surrounding spaces therefore abort
                    ' phase one with message 49605.
                    dicUsuarioCamposEmpresaMasterExiste = New Dictionary(Of String, UsuarioCamposEmpresaMasterEntity)

                    ' This dictionary goes on to LeerCamposUsuarioEmpresaMaster, which removes
                    ' every name it matches. After that step, only the destination fields the file
                    ' lacks are left in it.
                    For Each usuarioCamposEmpresaMaster In GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEmpresa(True)
                        dicUsuarioCamposEmpresaMasterExiste.Add( _
                                                                usuarioCamposEmpresaMaster.NombreUsuarioCamposEmpresaMaster.Trim.ToUpper, _
                                                                usuarioCamposEmpresaMaster _
                                                                )
                    Next
                End If

                ' Leer los Grupos de Empresas que estén definidos en la empresa original
                ' y crear un diccionario. 
                If bOk Then
                    ' Maps each trimmed, upper-case group name to its ID. Existing groups whose
                    ' names are equal after normalizing make Add throw and end phase one. Groups
                    ' created later during the import are never added here.
                    dicGrupoEmpresaExiste = New Dictionary(Of String, Integer)

                    For Each grupoEmpresa In GTAccesoCapaDatosSoporte.SoporteEmpresas.ObtenerEmpresaGrupos
                        dicGrupoEmpresaExiste.Add(grupoEmpresa.NombreGrupoEmpresa.Trim.ToUpper, _
                                                      grupoEmpresa.IdgrupoEmpresa)
                    Next
                End If

                ' Si la empresa ya existe (sobreescribe), buscar los usuarios asociados a la empresa
                ' actulmente, para luego eliminar las asociaciones de esos usuarios con la nueva empresa
                If bOk Then
                    ' Created even when nothing is replaced, so LeerEmpresa always gets a list to
                    ' loop over; on a fresh import it stays empty.
                    lsNombreUsuario = New List(Of Integer)
                    ' Only a positive ID means a company is being replaced. The old company is
                    ' loaded here, outside the transaction, only to read its user links. Example:
                    ' the old company has users 5 and 8 as administrators and 7 as a plain user,
                    ' and the caller passes {5, 9}. User 5 is skipped, 8 is appended, and 7 goes
                    ' to lsNombreUsuario, which gives administrators {5, 9, 8} and users {7}.
                    If iIDEmpresaSobescribir > 0 Then
                        empresaExiste = New EmpresaEntity(iIDEmpresaSobescribir)
                        For Each empresaUsuario As EmpresaUsuarioEntity In empresaExiste.GetMultiEmpresaUsuario(True)
                            ' Users already in lsAdministrador are skipped. A user the caller
                            ' names as administrator keeps that role even if the old company had
                            ' them as a plain user, and no user taken from the old company ends up
                            ' in both lists.
                            If Not lsAdministrador.Contains(empresaUsuario.Idusuario) Then
                                If empresaUsuario.EsEmpresaAdministrador Then
                                    ' This adds to the caller's own list object: List is a
                                    ' reference type even when passed ByVal. A caller that reuses
                                    ' the list after the call will find the old company's
                                    ' administrators in it.
                                    lsAdministrador.Add(empresaUsuario.Idusuario)
                                Else
                                    lsNombreUsuario.Add(empresaUsuario.Idusuario)
                                End If
                            End If
                        Next
                    End If
                End If

                ' All companies are loaded once here, with the arguments True and -1. The
                ' collection is handed to LeerCamposUsuarioEmpresaMaster, which passes it to
                ' AgregarCampoDeUsuarionEmpresaPorImportacion whenever it creates a new master
                ' field.
                colEmpresas = GTAccesoCapaDatosSoporte.SoporteEmpresas.ObtenerEmpresas(True, -1)

            Catch ex As Exception
                ' Any exception from the reads above ends up here. Dictionaries that were only
                ' partly filled are simply discarded, because bOk being False blocks phase two.
                strMsjErr = TomarTexto(49605) & Environment.NewLine & Environment.NewLine & ObtenerUltimoInnerExptionMsj(ex)
                bOk = False
            End Try

        End If

        If bOk Then

            Try

                ' A ReadCommitted transaction named ImportarEmpresa. Every insert, every changelog
                ' entry and the final delete of a replaced company go through it, so a failure
                ' anywhere removes all of them together.
                trans = New Transaction(IsolationLevel.ReadCommitted, "ImportarEmpresa")

                If bOk Then
                    ' Must run before LeerEmpresa. It writes IDUsuarioCamposNew onto each mirror
                    ' master field, inserting new fields in this transaction when allowed, and
                    ' LeerEmpresa then asks the mirror for new field IDs. strDescripcionCampo
                    ' receives the helper's own error detail.
                    If Not LeerCamposUsuarioEmpresaMaster(espejoEmpresa, dicUsuarioCamposEmpresaMasterExiste, bCrearCamposUsuarioEmpresaMaster, colEmpresas, empresa, trans, strDescripcionCampo) Then
                        ' Message 47606 takes the text of the failing step as its argument; each
                        ' step below uses a different text ID. A blank line and the helper's
                        ' detail follow it.
                        strMsjErr = TomarTextoConArgs(47606, TomarTexto(12077)) & Environment.NewLine & Environment.NewLine & _
                                    strDescripcionCampo
                        bOk = False
                    End If
                End If

                If bOk Then
                    ' Fills the unsaved company entity and stages its user-field values and user
                    ' links. Nothing is inserted by this step itself. A failure here still needs
                    ' the rollback, because the previous step may already have inserted new master
                    ' fields.
                    If Not LeerEmpresa(espejoEmpresa, lsAdministrador, lsNombreUsuario, empresa, trans, strDescripcionCampo) Then
                        strMsjErr = TomarTextoConArgs(47606, TomarTexto(12074)) & Environment.NewLine & Environment.NewLine & _
                                    strDescripcionCampo
                        bOk = False
                    End If
                End If

                If bOk Then
                    ' Groups not found by name are inserted at once to obtain IDs. The link rows
                    ' to this company are only staged on the entity until the company is added.
                    If Not LeerGrupoEmpresa(espejoEmpresa, empresa, dicGrupoEmpresaExiste, trans, strDescripcionCampo) Then
                        strMsjErr = TomarTextoConArgs(47606, TomarTexto(12075)) & Environment.NewLine & Environment.NewLine & _
                                    strDescripcionCampo
                        bOk = False
                    End If
                End If

                ' The whole following block runs only when the company's own data and groups were
                ' built. That is why the steps inside it can rely on the company having been added
                ' first.
                If bOk Then
                    ' Agregar la empresa 
                    GTAccesoCapaDatosSoporte.SoporteEmpresas.AgregarEmpresa(empresa, trans)
                    espejoEmpresa.IDEmpresaNuevo = empresa.Idempresa

                    ' Agregar los campos de usuario cliente master empresa

                    If bOk Then
                        ' The four master field steps run before clients, suppliers and entities.
                        ' Those later steps translate each value's old field ID through the
                        ' mirror, and these steps are where the new field IDs are written onto it.
                        If Not LeerCamposUsuarioClienteMaster(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12062)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    ' Supplier fields are needed before LeerProveedors for the same reason that
                    ' client fields are needed before LeerClientes.
                    If bOk Then
                        If Not LeerCamposUsuarioProveedorMaster(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12065)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    ' Bank and cash entity fields both have to exist before LeerEntidades, which
                    ' uses one lookup for bank entities and another for cash entities.
                    If bOk Then
                        If Not LeerCamposUsuarioEntidadBancoMaster(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12063)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        If Not LeerCamposUsuarioEntidadCajaMaster(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12064)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        ' Clients, then suppliers, then entities record their new IDs on the
                        ' mirror as IDNuevo and IDEntidadNuevo. Alarms, plans and apuntes
                        ' translate old references through the mirror afterwards, so this block
                        ' has to stay ahead of them.
                        If Not LeerClientes(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12066)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        If Not LeerProveedors(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12067)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        If Not LeerEntidades(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12068)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        ' Alarms need new entity IDs only for manually defined alarms. No later
                        ' step reads anything the alarm step writes.
                        If Not LeerAlarmas(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12069)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        ' Concepts and non-working days need nothing from the other steps apart
                        ' from the company itself.
                        If Not LeerConceptos(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12070)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        If Not LeerDiasNoLaborables(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12071)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        ' Plans must come before apuntes. LeerPlanificaciones records IDPlanNuevo
                        ' for each plan, and apuntes translate their old plan reference through
                        ' the mirror.
                        If Not LeerPlanificaciones(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12072)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                    If bOk Then
                        ' Apuntes come last among the data steps because they may refer to
                        ' entities, clients, suppliers and plans, and all of those have been
                        ' imported by now.
                        If Not LeerApuntes(espejoEmpresa, empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, TomarTexto(12073)) & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If


                    If bOk Then
                        ' Runs after every insert, so each record it logs already has its new ID.
                        ' The argument passed to 47606 here is the literal text logs instead of a
                        ' text ID.
                        If Not CrearChangeLogs(empresa, trans, strDescripcionCampo) Then
                            strMsjErr = TomarTextoConArgs(47606, "logs") & Environment.NewLine & Environment.NewLine & _
                                        strDescripcionCampo
                            bOk = False
                        End If
                    End If

                End If

                ' Eliminar empresa que está siendo sobreescrita
                If bOk Then
                    ' The replaced company is deleted last and in the same transaction, so it is
                    ' never touched when anything above fails. If the delete itself throws, the
                    ' Catch rolls back the new company as well.
                    If (iIDEmpresaSobescribir > 0) Then
                        GTAccesoCapaDatosSoporte.SoporteEmpresas.EliminarEmpresa(iIDEmpresaSobescribir, trans)
                    End If
                End If

                If bOk Then
                    ' Commits only when every step and the delete succeeded. Otherwise the
                    ' rollback undoes the new groups, master fields, company and children that
                    ' were already inserted.
                    trans.Commit()
                Else
                    trans.Rollback()
                End If

            Catch ex As Exception

                Try
                    ' The rollback runs inside its own Try, so a second error cannot hide the
                    ' original exception whose detail becomes the message. That includes trans
                    ' being Nothing when the Transaction constructor threw.
                    trans.Rollback()
                Catch
                End Try

                ' Unlike the other failure messages, this one is a fixed English text rather than
                ' one taken from TomarTexto.
                strMsjErr = "Error importing data for the company." & Environment.NewLine & Environment.NewLine & _
                            ObtenerUltimoInnerExptionMsj(ex)
                bOk = False
            Finally
                ' Disposes the transaction whether it was committed, rolled back or left after an
                ' exception.
                If Not trans Is Nothing Then trans.Dispose()
            End Try

        End If

        ' False covers three cases: a failed first phase, a failed step, or an exception in phase
        ' two. strMsjErr holds the matching message in each case.
        Return bOk
    End Function


    ''' <summary>
    ''' Lee los Campos de Usuario Empresa Master en el archivo de importación. 
    ''' </summary>
    ''' <param name="dicUsuarioCampoEmpresaMasterExiste">Diccionario que contiene los Campos de Usuario Empresa Master
    ''' que ya están definidos.</param>
    ''' <param name="bCrearCamposUsuarioEmpresaMaster">Indica si es necesario crear los campos de usuario que no existen
    ''' actualmente.</param>
    ''' <param name="colEmpresa">Colección de empresas donde será necesario buscar los Campos de Usuario que 
    ''' falten en una empresa, a los cuáles se les deberá crear al menos un registro con un valor vacío.</param>
    ''' <param name="empresa">Empresa donde se importará el Concepto.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerCamposUsuarioEmpresaMaster(ByVal espejoEmpresa As EspejoEmpresa, _
                                                           ByVal dicUsuarioCampoEmpresaMasterExiste As Dictionary(Of String, UsuarioCamposEmpresaMasterEntity), _
                                                           ByVal bCrearCamposUsuarioEmpresaMaster As Boolean, _
                                                           ByVal colEmpresa As EmpresaCollection, _
                                                           ByRef empresa As EmpresaEntity, _
                                                           ByRef trans As Transaction, _
                                                           ByRef strMsjErr As String _
                                                           ) As Boolean

        Dim bOk As Boolean = False
        Dim espejoCampoDeUsuarioMaster As EspejoCamposDeUsuarioMaster = Nothing
        ' Starts at -1 but is replaced with the dictionary count before any new sequence number is
        ' handed out.
        Dim iSecuencia As Integer = -1
        Dim usuarioCamposEmpresaMaster As UsuarioCamposEmpresaMasterEntity = Nothing
        Dim usuarioCampoEmpresaMaster As UsuarioCamposEmpresaMasterEmpresaEntity = Nothing


        ' The count is taken before the loop removes matched names from the dictionary. New fields
        ' are therefore numbered after every field the destination had when the import started.
        iSecuencia = dicUsuarioCampoEmpresaMasterExiste.Count

        Try

            ' Leer los Campos de Usuario en la fuente y remplazar por los del destino. Si el de destino no existe 
            For Each espejoCampoDeUsuarioMaster In espejoEmpresa.CamposDeUsuarioEmpresaMaster
                ' Fields are matched by trimmed, upper-cased name. A match takes the destination's
                ' existing ID and removes that name from the dictionary. A second file field with
                ' the same normalized name then finds no key and goes down the creation path.
                If dicUsuarioCampoEmpresaMasterExiste.ContainsKey(espejoCampoDeUsuarioMaster.Nombre.Trim.ToUpper) Then
                    espejoCampoDeUsuarioMaster.IDUsuarioCamposNew = dicUsuarioCampoEmpresaMasterExiste(espejoCampoDeUsuarioMaster.Nombre.Trim.ToUpper).IdusuarioCamposEmpresaMaster
                    dicUsuarioCampoEmpresaMasterExiste.Remove(espejoCampoDeUsuarioMaster.Nombre.Trim.ToUpper)
                Else
                    ' When creation is not allowed, an unmatched field is given -1. LeerEmpresa
                    ' drops any value whose field ID is not positive, so that field's values are
                    ' not imported.
                    If bCrearCamposUsuarioEmpresaMaster Then
                        usuarioCamposEmpresaMaster = New UsuarioCamposEmpresaMasterEntity

                        If Not espejoCampoDeUsuarioMaster.EsBorrado Then
                            ' Only fields that are not deleted consume a number. Example: 3
                            ' existing fields and new file fields B, C (deleted) and D in that
                            ' order give B sequence 4, C sequence -1 and D sequence 5.
                            iSecuencia += 1
                            usuarioCamposEmpresaMaster.SecuenciaUsuarioCamposEmpresaMaster = iSecuencia
                        Else
                            usuarioCamposEmpresaMaster.SecuenciaUsuarioCamposEmpresaMaster = -1
                        End If
                        usuarioCamposEmpresaMaster.NombreUsuarioCamposEmpresaMaster = espejoCampoDeUsuarioMaster.Nombre
                        usuarioCamposEmpresaMaster.NotasUsuarioCamposEmpresaMaster = espejoCampoDeUsuarioMaster.Notas
                        usuarioCamposEmpresaMaster.EsRequeridoUsuarioCamposEmpresaMaster = espejoCampoDeUsuarioMaster.EsRequerido
                        usuarioCamposEmpresaMaster.EsBorradoUsuarioCamposEmpresaMaster = espejoCampoDeUsuarioMaster.EsBorrado

                        ' Inserted immediately inside the transaction so its generated ID can be
                        ' stored on the mirror. The company collection loaded in LeerData goes
                        ' along to the data layer.
                        GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEmpresaPorImportacion(usuarioCamposEmpresaMaster, _
                                                                                                                     colEmpresa, _
                                                                                                                     trans)

                        ' The new ID is recorded on the mirror entry so that values which referred
                        ' to this field in the file can be mapped to it. Next, a changelog entry
                        ' of type Nuevo is written for the created field with the tag
                        ' ##**42001**##, built by replacing the single n in the pattern.
                        espejoCampoDeUsuarioMaster.IDUsuarioCamposNew = usuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster

                        ' Agregar el changelog
                        GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog(empresa.Idempresa, _
                                                       UsuarioConectado.Usuario.Idusuario, _
                                                       usuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster, _
                                                       GTAccesoCapaDatosSoporte.enDBChangeLogArea.UsuarioCamposEmpresaMaster, _
                                                       GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                       "##**n**##".Replace("n", (42001).ToString()), _
                                                       trans)
                    Else
                        ' Callers that look up this field's new ID get -1, which the value loops
                        ' treat as no field.
                        espejoCampoDeUsuarioMaster.IDUsuarioCamposNew = -1
                    End If
                End If
            Next

            ' Agregar CamposDeUsuarioMaster de la empresa que tienen existencia en el destino pero no en la 
            ' fuente. En este caso se busca en todas las empresas esos CamposDeUsuario para crearle valores vacíos. 
            For Each usuarioCamposEmpresaMaster In dicUsuarioCampoEmpresaMasterExiste.Values
                ' Each destination field that the file lacks gets a value row with an empty string
                ' on the new company. These rows are only staged on the unsaved entity, not
                ' inserted here.
                usuarioCampoEmpresaMaster = empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False).AddNew
                usuarioCampoEmpresaMaster.IdusuarioCamposEmpresaMaster = usuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster
                usuarioCampoEmpresaMaster.ValorEmpresaUsuarioCamposEmpresaMaster = String.Empty
            Next

            bOk = True

        Catch ex As Exception
            ' The helper's error detail goes back through strMsjErr, which LeerData receives as
            ' strDescripcionCampo and appends under its own message.
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee las definiciones de empresa.
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="lsAdministrador">Lista de usuarios que se asociarán a la empresa como adminstrador.</param>
    ''' <param name="lsUsuario">Lista de usuarios que se asociarán a la empresa como usuario. </param>
    ''' <param name="empresa">Empresa donde se importará la relación.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerEmpresa(ByVal espejoEmpresa As EspejoEmpresa, _
                                        ByVal lsAdministrador As List(Of Integer), _
                                        ByVal lsUsuario As List(Of Integer), _
                                        ByRef empresa As EmpresaEntity, _
                                        ByRef trans As Transaction, _
                                        ByRef strMsjErr As String _
                                        ) As Boolean

        Dim bOk As Boolean = False
        Dim empresaUsuario As EmpresaUsuarioEntity = Nothing
        Dim idUsuarioCamposEmpresaMasterEmpresa As Integer = -1
        ' Reused for every value row staged in the loop below; each AddNew gives a new instance.
        Dim usuarioCamposEmpresaMasterEmpresa As UsuarioCamposEmpresaMasterEmpresaEntity = Nothing

        Try

            ' Agregar datos generales. 
            empresa.NombreEmpresa = espejoEmpresa.Nombre
            ' Scalar settings are copied exactly as they are in the mirror. ParametrizacionEmpresa
            ' set here is the bit set that CrearChangeLogs later tests to decide which areas get
            ' changelog entries.
            empresa.Nifempresa = espejoEmpresa.NIF
            empresa.FechaPeriodoInicialEmpresa = espejoEmpresa.FechaPeriodoInicial
            empresa.EsActivoEmpresa = espejoEmpresa.EsActivo
            empresa.PeriodosHistoricosEmpresa = espejoEmpresa.PeriodosHistoricos
            empresa.PeriodosEnEstudioEmpresa = espejoEmpresa.PeriodosEnEstudio
            empresa.MonedaEmpresa = espejoEmpresa.Moneda
            empresa.ParametrizacionEmpresa = espejoEmpresa.Parametrizacion
            empresa.NotasEmpresa = espejoEmpresa.Notas
            empresa.LogoEmpresa = espejoEmpresa.Logo
            empresa.TiempoUltimoControlPeriodoEmpresa = espejoEmpresa.TiempoUltimoControlPeriodo

            'Agregar los datos de empresa usuario 
            For Each esposoEmpresaUsuarioValor As EspejoCamposDeUsuarioValor In espejoEmpresa.CamposDeUsuarioValores
                ' Translates the file's field ID into the destination's ID. Fields that were
                ' neither matched nor created come back as not positive, and their values are
                ' dropped.
                idUsuarioCamposEmpresaMasterEmpresa = espejoEmpresa.ObtenerCamposDeUsuarioEmpresaMasterNuevoDesdeNuevo(esposoEmpresaUsuarioValor.IDUsuarioCamposMasterOriginal)
                If idUsuarioCamposEmpresaMasterEmpresa > 0 Then
                    usuarioCamposEmpresaMasterEmpresa = empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False).AddNew
                    usuarioCamposEmpresaMasterEmpresa.IdusuarioCamposEmpresaMaster = idUsuarioCamposEmpresaMasterEmpresa
                    usuarioCamposEmpresaMasterEmpresa.ValorEmpresaUsuarioCamposEmpresaMaster = esposoEmpresaUsuarioValor.ValorUsuarioCamposMaster
                End If
            Next

            ' Agregar los usuarios que son administrador de la empresa 
            For Each idUsuario As Integer In lsAdministrador
                ' Agregar a la empresa
                empresaUsuario = empresa.GetMultiEmpresaUsuario(False).AddNew
                ' Each list entry gives one link, so an ID repeated in lsAdministrador produces
                ' repeated links. Administrators are staged before plain users.
                empresaUsuario.Idusuario = idUsuario
                empresaUsuario.EsEmpresaAdministrador = True
            Next

            ' Agregar los usuarios que son usuario de la empresa
            For Each idUsuario As Integer In lsUsuario
                ' Agregar a la empresa
                empresaUsuario = empresa.GetMultiEmpresaUsuario(False).AddNew
                ' Plain users come only from a company being replaced. On a fresh import lsUsuario
                ' is empty and only the caller's administrators are linked.
                empresaUsuario.Idusuario = idUsuario
                empresaUsuario.EsEmpresaAdministrador = False
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los Grupos de Empresa en el archivo de importación. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará la relación.</param>
    ''' <param name="dicGrupoEmpresaExiste">Diccionario que contiene los Grupos de Empresa que ya existen actualmente.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerGrupoEmpresa(ByVal espejoEmpresa As EspejoEmpresa, _
                                              ByRef empresa As EmpresaEntity, _
                                              ByVal dicGrupoEmpresaExiste As Dictionary(Of String, Integer), _
                                              ByRef trans As Transaction, _
                                              ByRef strMsjErr As String _
                                              ) As Boolean

        Dim bOk As Boolean = False
        Dim grupoEmpresa As GrupoEmpresaEntity = Nothing
        Dim grupoEmpresaEmpresa As GrupoEmpresaEmpresaEntity = Nothing
        ' Holds the ID for the current file group, taken either from the dictionary or from a
        ' newly inserted group.
        Dim idGrupoEmpresa As Integer = -1

        Try

            ' Leer los Grupo de Empresas en la fuente y remplazar por los del destino. 
            For Each espejoEmpresaGrupo As EspejoEmpresaGrupo In espejoEmpresa.GrupoEmpresa
                ' Existing groups are reused by trimmed, upper-cased name, so no group is created
                ' whose name matches one loaded in LeerData after normalizing. Groups created here
                ' are not added to the dictionary, so two file groups with the same normalized
                ' name each create their own group.
                If Not dicGrupoEmpresaExiste.ContainsKey(espejoEmpresaGrupo.NombreGrupoEmpresa.Trim.ToUpper) Then
                    ' Crear el Grupo de Empresa
                    grupoEmpresa = empresa.GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(False).AddNew
                    grupoEmpresa.NombreGrupoEmpresa = espejoEmpresaGrupo.NombreGrupoEmpresa
                    grupoEmpresa.NotasGrupoEmpresa = espejoEmpresaGrupo.NotasGrupoEmpresa
                    ' Inserted now, not with the company, because its generated ID is needed for
                    ' the link row staged after the If.
                    GTAccesoCapaDatosSoporte.SoporteEmpresas.AgregarEmpresaGrupo(grupoEmpresa, trans)
                    idGrupoEmpresa = grupoEmpresa.IdgrupoEmpresa
                Else
                    ' For an existing group only its ID is used; its name and notes in the
                    ' destination are left unchanged.
                    idGrupoEmpresa = dicGrupoEmpresaExiste.Item(espejoEmpresaGrupo.NombreGrupoEmpresa.Trim.ToUpper)
                End If

                ' Agregar la empresa a la que pertenencerá la relación
                empresa.GetMultiGrupoEmpresaEmpresa(False).AddNew.IdgrupoEmpresa = idGrupoEmpresa
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los Campos de Usuario Cliente Master en el archivo de importación. 
    ''' </summary>
    ''' <param name="empresa">Empresa donde se importará el Campo.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerCamposUsuarioClienteMaster(ByVal espejoEmpresa As EspejoEmpresa, _
                                                           ByRef empresa As EmpresaEntity, _
                                                           ByRef trans As Transaction, _
                                                           ByRef strMsjErr As String _
                                                           ) As Boolean

        Dim bOk As Boolean = False
        ' One entity per file entry; the variable is reassigned on every iteration.
        Dim usuarioCamposClienteMaster As UsuarioCamposClienteMasterEntity = Nothing

        Try

            ' Leer los Campos de Usuario en la fuente y remplazar por los del destino. Si el de destino no existe 
            For Each espejoCampoDeUsuarioMaster As EspejoCamposDeUsuarioMaster In espejoEmpresa.CamposDeUsuarioClienteMaster
                ' Unlike the company-level fields, client fields are never matched against the
                ' destination. Each file entry becomes a new field on the new company.
                usuarioCamposClienteMaster = empresa.GetMultiUsuarioCamposClienteMaster(False).AddNew
                ' The file's sequence is kept unchanged here, whereas company-level fields are
                ' renumbered after the existing ones.
                usuarioCamposClienteMaster.SecuenciaUsuarioCamposClienteMaster = espejoCampoDeUsuarioMaster.Secuencia
                usuarioCamposClienteMaster.NombreUsuarioCamposClienteMaster = espejoCampoDeUsuarioMaster.Nombre
                usuarioCamposClienteMaster.NotasUsuarioCamposClienteMaster = espejoCampoDeUsuarioMaster.Notas
                usuarioCamposClienteMaster.EsRequeridoUsuarioCamposClienteMaster = espejoCampoDeUsuarioMaster.EsRequerido
                usuarioCamposClienteMaster.EsBorradoUsuarioCamposClienteMaster = espejoCampoDeUsuarioMaster.EsBorrado
                ' Runs after AgregarEmpresa, so the company already has its ID when this field is
                ' inserted inside the transaction.
                GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.AgregarCampoDeUsuarionClientePorImportacion(usuarioCamposClienteMaster, trans)
                ' Stored on the mirror entry before LeerClientes runs, because that step asks the
                ' mirror to translate each client value's original field ID.
                espejoCampoDeUsuarioMaster.IDUsuarioCamposNew = usuarioCamposClienteMaster.IdusuarioCamposClienteMaster
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los Campos de Usuario Proveedor Master en el archivo de importación. 
    ''' </summary>
    ''' <param name="empresa">Empresa donde se importará el Campo.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerCamposUsuarioProveedorMaster(ByVal espejoEmpresa As EspejoEmpresa, _
                                                           ByRef empresa As EmpresaEntity, _
                                                           ByRef trans As Transaction, _
                                                           ByRef strMsjErr As String _
                                                           ) As Boolean

        Dim bOk As Boolean = False
        Dim usuarioCamposProveedorMaster As UsuarioCamposProveedorMasterEntity = Nothing

        Try

            ' Leer los Campos de Usuario en la fuente y remplazar por los del destino. Si el de destino no existe 
            For Each espejoCampoDeUsuarioMaster As EspejoCamposDeUsuarioMaster In espejoEmpresa.CamposDeUsuarioProveedorMaster
                ' Same create-always pattern as the client fields: each entry becomes a new field
                ' on the new company with its original sequence, and nothing is matched by name.
                usuarioCamposProveedorMaster = empresa.GetMultiUsuarioCamposProveedorMaster(False).AddNew
                usuarioCamposProveedorMaster.SecuenciaUsuarioCamposProveedorMaster = espejoCampoDeUsuarioMaster.Secuencia
                usuarioCamposProveedorMaster.NombreUsuarioCamposProveedorMaster = espejoCampoDeUsuarioMaster.Nombre
                usuarioCamposProveedorMaster.NotasUsuarioCamposProveedorMaster = espejoCampoDeUsuarioMaster.Notas
                usuarioCamposProveedorMaster.EsRequeridoUsuarioCamposProveedorMaster = espejoCampoDeUsuarioMaster.EsRequerido
                usuarioCamposProveedorMaster.EsBorradoUsuarioCamposProveedorMaster = espejoCampoDeUsuarioMaster.EsBorrado
                GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.AgregarCampoDeUsuarionProveedorPorImportacion(usuarioCamposProveedorMaster, trans)
                ' Stored on the mirror entry before LeerProveedors runs, because that step asks
                ' the mirror to translate each supplier value's original field ID.
                espejoCampoDeUsuarioMaster.IDUsuarioCamposNew = usuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los Campos de Usuario Entidad Banco Master en el archivo de importación. 
    ''' </summary>
    ''' <param name="empresa">Empresa donde se importará el Campo.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerCamposUsuarioEntidadBancoMaster(ByVal espejoEmpresa As EspejoEmpresa, _
                                                           ByRef empresa As EmpresaEntity, _
                                                           ByRef trans As Transaction, _
                                                           ByRef strMsjErr As String _
                                                           ) As Boolean

        Dim bOk As Boolean = False
        Dim usuarioCamposEntidadBancoMaster As UsuarioCamposEntidadBancoMasterEntity = Nothing

        Try

            ' Leer los Campos de Usuario en la fuente y remplazar por los del destino. Si el de destino no existe 
            For Each espejoCampoDeUsuarioMaster As EspejoCamposDeUsuarioMaster In espejoEmpresa.CamposDeUsuarioEntidadBancoMaster
                ' Bank entity fields follow the same create-always pattern. LeerEntidades uses the
                ' bank lookup for the entities listed under EntidadBanco.
                usuarioCamposEntidadBancoMaster = empresa.GetMultiUsuarioCamposEntidadBancoMaster(False).AddNew
                usuarioCamposEntidadBancoMaster.SecuenciaUsuarioCamposEntidadBancoMaster = espejoCampoDeUsuarioMaster.Secuencia
                usuarioCamposEntidadBancoMaster.NombreUsuarioCamposEntidadBancoMaster = espejoCampoDeUsuarioMaster.Nombre
                usuarioCamposEntidadBancoMaster.NotasUsuarioCamposEntidadBancoMaster = espejoCampoDeUsuarioMaster.Notas
                usuarioCamposEntidadBancoMaster.EsRequeridoUsuarioCamposEntidadBancoMaster = espejoCampoDeUsuarioMaster.EsRequerido
                usuarioCamposEntidadBancoMaster.EsBorradoUsuarioCamposEntidadBancoMaster = espejoCampoDeUsuarioMaster.EsBorrado
                GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEntidadBancoPorImportacion(usuarioCamposEntidadBancoMaster, trans)
                ' Written to the mirror right after the insert, when the generated ID exists.
                espejoCampoDeUsuarioMaster.IDUsuarioCamposNew = usuarioCamposEntidadBancoMaster.IdusuarioCamposEntidadBancoMaster
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los Campos de Usuario Entidad Caja Master en el archivo de importación. 
    ''' </summary>
    ''' <param name="empresa">Empresa donde se importará el Campo.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerCamposUsuarioEntidadCajaMaster(ByVal espejoEmpresa As EspejoEmpresa, _
                                                           ByRef empresa As EmpresaEntity, _
                                                           ByRef trans As Transaction, _
                                                           ByRef strMsjErr As String _
                                                           ) As Boolean

        Dim bOk As Boolean = False
        Dim usuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntity = Nothing

        Try

            ' Leer los Campos de Usuario en la fuente y remplazar por los del destino. Si el de destino no existe 
            For Each espejoCampoDeUsuarioMaster As EspejoCamposDeUsuarioMaster In espejoEmpresa.CamposDeUsuarioEntidadCajaMaster
                ' Cash entity fields mirror the bank ones; LeerEntidades uses their lookup for the
                ' entities listed under EntidadCaja.
                usuarioCamposEntidadCajaMaster = empresa.GetMultiUsuarioCamposEntidadCajaMaster(False).AddNew
                usuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster = espejoCampoDeUsuarioMaster.Secuencia
                usuarioCamposEntidadCajaMaster.NombreUsuarioCamposEntidadCajaMaster = espejoCampoDeUsuarioMaster.Nombre
                usuarioCamposEntidadCajaMaster.NotasUsuarioCamposEntidadCajaMaster = espejoCampoDeUsuarioMaster.Notas
                usuarioCamposEntidadCajaMaster.EsRequeridoUsuarioCamposEntidadCajaMaster = espejoCampoDeUsuarioMaster.EsRequerido
                usuarioCamposEntidadCajaMaster.EsBorradoUsuarioCamposEntidadCajaMaster = espejoCampoDeUsuarioMaster.EsBorrado
                GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEntidadCajaPorImportacion(usuarioCamposEntidadCajaMaster, trans)
                ' The last master field step, so the mirror holds new IDs for all four kinds of
                ' fields once this loop ends.
                espejoCampoDeUsuarioMaster.IDUsuarioCamposNew = usuarioCamposEntidadCajaMaster.IdusuarioCamposEntidadCajaMaster
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los clientes existentes en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el cliente.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerClientes(ByVal espejoEmpresa As EspejoEmpresa, _
                                         ByRef empresa As EmpresaEntity, _
                                         ByRef trans As Transaction, _
                                         ByRef strMsjErr As String _
                                         ) As Boolean

        Dim bOk As Boolean = False
        Dim cliente As ClienteEntity = Nothing
        Dim iIDUsuarioCamposMaster As Integer = -1
        Dim campoCliente As UsuarioCamposClienteMasterClienteEntity = Nothing

        Try

            ' Agregar los clientes. 
            For Each espejoEmpresaCliente As EspejoEmpresaClienteProveedor In espejoEmpresa.Clientes
                ' Each client is staged on the company collection and filled from the mirror. The
                ' last-used counters are included, so the imported client keeps the usage data the
                ' file carried.
                cliente = empresa.GetMultiCliente(False).AddNew
                cliente.NombreCliente = espejoEmpresaCliente.Nombre
                cliente.CodigoCliente = espejoEmpresaCliente.Codigo
                cliente.Nifcliente = espejoEmpresaCliente.NIF
                cliente.NotasCliente = espejoEmpresaCliente.Notas
                cliente.EsBorradoCliente = espejoEmpresaCliente.EsBorrado
                cliente.CuentaCliente = espejoEmpresaCliente.Cuenta
                cliente.UltimoUsadoNroApuntesCliente = espejoEmpresaCliente.UltimoUsadoNroApuntes
                cliente.UltimoUsadoFrequenciaCliente = espejoEmpresaCliente.UltimoUsadoFrequencia

                ' Agregar información de los campos de usuario
                For Each espejoEmpresaClienteCampo As EspejoCamposDeUsuarioValor In espejoEmpresaCliente.ValoresCampoUsuario
                    ' Values whose field does not translate to a positive new ID are skipped, so a
                    ' client can arrive with fewer values than the file lists.
                    iIDUsuarioCamposMaster = espejoEmpresa.ObtenerCamposDeUsuarioClienteMasterNuevoDesdeNuevo(espejoEmpresaClienteCampo.IDUsuarioCamposMasterOriginal)
                    If iIDUsuarioCamposMaster > 0 Then
                        campoCliente = cliente.GetMultiUsuarioCamposClienteMasterCliente(False).AddNew
                        campoCliente.IdusuarioCamposClienteMaster = iIDUsuarioCamposMaster
                        campoCliente.ValorUsuarioCamposClienteMasterCliente = espejoEmpresaClienteCampo.ValorUsuarioCamposMaster
                    End If
                Next

                ' Each client is inserted on its own, with its staged field values, inside the
                ' transaction.
                GTAccesoCapaDatosSoporte.SoporteClientes.AgregarClienteParaImportacion(cliente, trans)
                ' IDNuevo is written only after the insert, when the generated ID exists. Plans
                ' and apuntes translate old client references through the mirror later.
                espejoEmpresaCliente.IDNuevo = cliente.Idcliente
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los proveedores existentes en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el proveedor.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerProveedors(ByVal espejoEmpresa As EspejoEmpresa, _
                                           ByRef empresa As EmpresaEntity, _
                                           ByRef trans As Transaction, _
                                           ByRef strMsjErr As String _
                                           ) As Boolean

        Dim bOk As Boolean = False
        Dim proveedor As ProveedorEntity = Nothing
        Dim iIDUsuarioCamposMaster As Integer = -1
        Dim campoProveedor As UsuarioCamposProveedorMasterProveedorEntity = Nothing

        Try

            ' Agregar los proveedores. 
            For Each espejoEmpresaProveedor As EspejoEmpresaClienteProveedor In espejoEmpresa.Proveedores
                ' Suppliers repeat the client logic over the Proveedores list, including the
                ' counters and the skipping of values whose field does not translate.
                proveedor = empresa.GetMultiProveedor(False).AddNew
                proveedor.NombreProveedor = espejoEmpresaProveedor.Nombre
                proveedor.CodigoProveedor = espejoEmpresaProveedor.Codigo
                proveedor.Nifproveedor = espejoEmpresaProveedor.NIF
                proveedor.NotasProveedor = espejoEmpresaProveedor.Notas
                proveedor.EsBorradoProveedor = espejoEmpresaProveedor.EsBorrado
                proveedor.CuentaProveedor = espejoEmpresaProveedor.Cuenta
                proveedor.UltimoUsadoNroApuntesProveedor = espejoEmpresaProveedor.UltimoUsadoNroApuntes
                proveedor.UltimoUsadoFrequenciaProveedor = espejoEmpresaProveedor.UltimoUsadoFrequencia

                ' Agregar información de los campos de usuario
                For Each espejoEmpresaProveedorCampo As EspejoCamposDeUsuarioValor In espejoEmpresaProveedor.ValoresCampoUsuario
                    ' Uses the supplier field lookup, which draws on the IDs recorded by
                    ' LeerCamposUsuarioProveedorMaster.
                    iIDUsuarioCamposMaster = espejoEmpresa.ObtenerCamposDeUsuarioProveedorMasterNuevoDesdeNuevo(espejoEmpresaProveedorCampo.IDUsuarioCamposMasterOriginal)
                    If iIDUsuarioCamposMaster > 0 Then
                        campoProveedor = proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False).AddNew
                        campoProveedor.IdusuarioCamposProveedorMaster = iIDUsuarioCamposMaster
                        campoProveedor.ValorUsuarioCamposProveedorMasterProveedor = espejoEmpresaProveedorCampo.ValorUsuarioCamposMaster
                    End If
                Next

                GTAccesoCapaDatosSoporte.SoporteProveedores.AgregarProveedorParaImportacion(proveedor, trans)
                ' Recorded after the insert; plans and apuntes translate old supplier references
                ' through the mirror later.
                espejoEmpresaProveedor.IDNuevo = proveedor.Idproveedor
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los entidades existentes en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el entidad.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerEntidades(ByVal espejoEmpresa As EspejoEmpresa, _
                                          ByRef empresa As EmpresaEntity, _
                                          ByRef trans As Transaction, _
                                          ByRef strMsjErr As String _
                                          ) As Boolean

        Dim bOk As Boolean = False
        Dim entidad As EntidadEntity = Nothing
        Dim campoEntidadBanco As UsuarioCamposEntidadBancoMasterEntidadEntity = Nothing
        Dim campoEntidadCaja As UsuarioCamposEntidadCajaMasterEntidadEntity = Nothing

        Try

            ' Agregar los entidades Banco
            For Each espejoEmpresaEntidad As EspejoEmpresaEntidad In espejoEmpresa.EntidadBanco
                ' Bank entities come first, then cash entities, and both go into the same entity
                ' collection. IdentidadTipo is copied from the file, so the list an entity came
                ' from does not itself set its type.
                entidad = empresa.GetMultiEntidad(False).AddNew
                entidad.IdentidadTipo = espejoEmpresaEntidad.IDEntidadTipo
                entidad.SecuenciaEntidad = espejoEmpresaEntidad.SecuenciaEntidad
                entidad.NombreEntidad = espejoEmpresaEntidad.NombreEntidad
                entidad.FechaInicialEntidad = espejoEmpresaEntidad.FechaInicialEntidad
                entidad.SaldoInicialEntidad = espejoEmpresaEntidad.SaldoInicialEntidad
                entidad.EsPrimariaEntidad = espejoEmpresaEntidad.EsPrimariaEntidad
                entidad.EsActivoEntidad = espejoEmpresaEntidad.EsActivoEntidad
                entidad.NotasEntidad = espejoEmpresaEntidad.NotasEntidad

                ' Agregar información de los campos de usuario
                For Each espejoEmpresaEntidadBancoCampo As EspejoCamposDeUsuarioValor In espejoEmpresaEntidad.CamposDeUsuarioValores
                    campoEntidadBanco = entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False).AddNew
                    ' Bank entity values are mapped through the bank field lookup, and a row is
                    ' staged for each value in the file.
                    campoEntidadBanco.IdusuarioCamposEntidadBancoMaster = espejoEmpresa.ObtenerCamposDeUsuarioEntidadBancoMasterNuevoDesdeNuevo(espejoEmpresaEntidadBancoCampo.IDUsuarioCamposMasterOriginal)
                    campoEntidadBanco.ValorUsuarioCamposEntidadBancoMasterEntidad = espejoEmpresaEntidadBancoCampo.ValorUsuarioCamposMaster
                Next

                GTAccesoCapaDatosSoporte.SoporteEntidades.AgregarEntidadParaImportacion(entidad, trans)
                ' IDEntidadNuevo is set after each insert. Alarms, plans and apuntes translate old
                ' entity IDs through the mirror after this step.
                espejoEmpresaEntidad.IDEntidadNuevo = entidad.Identidad
            Next

            ' Agregar los entidades Caja
            For Each espejoEmpresaEntidad As EspejoEmpresaEntidad In espejoEmpresa.EntidadCaja
                ' Cash entities repeat the bank loop, except that their field values go through
                ' the cash field lookup.
                entidad = empresa.GetMultiEntidad(False).AddNew
                entidad.IdentidadTipo = espejoEmpresaEntidad.IDEntidadTipo
                entidad.SecuenciaEntidad = espejoEmpresaEntidad.SecuenciaEntidad
                entidad.NombreEntidad = espejoEmpresaEntidad.NombreEntidad
                entidad.FechaInicialEntidad = espejoEmpresaEntidad.FechaInicialEntidad
                entidad.SaldoInicialEntidad = espejoEmpresaEntidad.SaldoInicialEntidad
                entidad.EsPrimariaEntidad = espejoEmpresaEntidad.EsPrimariaEntidad
                entidad.EsActivoEntidad = espejoEmpresaEntidad.EsActivoEntidad
                entidad.NotasEntidad = espejoEmpresaEntidad.NotasEntidad

                ' Agregar información de los campos de usuario
                For Each espejoEmpresaEntidadCajaCampo As EspejoCamposDeUsuarioValor In espejoEmpresaEntidad.CamposDeUsuarioValores
                    campoEntidadCaja = entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False).AddNew
                    campoEntidadCaja.IdusuarioCamposEntidadCajaMaster = espejoEmpresa.ObtenerCamposDeUsuarioEntidadCajaMasterNuevoDesdeNuevo(espejoEmpresaEntidadCajaCampo.IDUsuarioCamposMasterOriginal)
                    campoEntidadCaja.ValorUsuarioCamposEntidadCajaMasterEntidad = espejoEmpresaEntidadCajaCampo.ValorUsuarioCamposMaster
                Next

                GTAccesoCapaDatosSoporte.SoporteEntidades.AgregarEntidadParaImportacion(entidad, trans)
                ' Cash entity IDs are recorded on the mirror in the same way as bank ones, so
                ' later lookups cover both lists.
                espejoEmpresaEntidad.IDEntidadNuevo = entidad.Identidad
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee las alarmas existentes en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el alarma.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerAlarmas(ByVal espejoEmpresa As EspejoEmpresa, _
                                        ByRef empresa As EmpresaEntity, _
                                        ByRef trans As Transaction, _
                                        ByRef strMsjErr As String _
                                        ) As Boolean

        Dim bOk As Boolean = False
        Dim alarma As AlarmaEntity = Nothing
        Dim alarmaEntidad As AlarmaEntidadEntity = Nothing

        Try

            ' Agregar las alarmas
            For Each espejoEmpresaAlarma As EspejoEmpresaAlarma In espejoEmpresa.Alarma
                ' The alarm icon, type and group IDs are copied unchanged from the file rather
                ' than translated.
                alarma = empresa.GetMultiAlarma(False).AddNew
                alarma.IdalarmaIcon = espejoEmpresaAlarma.IDAlarmaIcon
                alarma.IdalarmaTipo = espejoEmpresaAlarma.IDAlarmaTipo
                alarma.IdalarmaGrupo = espejoEmpresaAlarma.IDAlarmaGrupo
                alarma.NombreAlarma = espejoEmpresaAlarma.NombreAlarma
                alarma.NivelAlarma = espejoEmpresaAlarma.NivelAlarma
                alarma.NotasAlarma = espejoEmpresaAlarma.NotasAlarma

                ' Si la alarma es de Entidad, agregar en la relación 
                If espejoEmpresaAlarma.IDAlarmaTipo = GTAccesoCapaDatosSoporte.enDBAlarmaTipo.DefinidoManualmente Then
                    ' Only manually defined alarms get entity links; AlarmaEntidades on any other
                    ' alarm type is ignored. Each old entity ID is translated through the mirror,
                    ' which is why LeerEntidades runs first.
                    For Each iIDEntidadVieja As Integer In espejoEmpresaAlarma.AlarmaEntidades
                        alarmaEntidad = alarma.GetMultiAlarmaEntidad(False).AddNew
                        alarmaEntidad.Identidad = espejoEmpresa.ObtenerEntidadNuevoDesdeNuevo(iIDEntidadVieja)
                    Next
                End If

                ' Inserted with its staged entity links. No new alarm ID is recorded, because no
                ' later step refers to alarms.
                GTAccesoCapaDatosSoporte.SoporteAlarmas.AgregarAlarmaParaImportacion(alarma, trans)

            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los Conceptos existentes en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el concepto.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerConceptos(ByVal espejoEmpresa As EspejoEmpresa, _
                                          ByRef empresa As EmpresaEntity, _
                                          ByRef trans As Transaction, _
                                          ByRef strMsjErr As String _
                                          ) As Boolean

        Dim bOk As Boolean = False
        Dim concepto As ConceptoEntity = Nothing
        Dim cpAT As ConceptoApunteTipoEntity = Nothing
        Dim concpGrupo As ConceptoGrupoEntity = Nothing
        Dim iIDConceptoGrupoNuevo As Integer = -1

        Try

            ' Agregar los grupos de conceptos como concepto
            For Each espejoConceptoGrupo As EspejoEmpresaConceptoGrupo In espejoEmpresa.ConceptoGrupo
                ' Groups are created fresh and never matched against existing ones. Each group is
                ' inserted before its concepts so its generated ID can be set on them.
                concpGrupo = empresa.GetMultiConceptoGrupo(False).AddNew

                concpGrupo.NombreConceptoGrupo = espejoConceptoGrupo.NombreConceptoGrupo
                concpGrupo.NotasConceptoGrupo = espejoConceptoGrupo.NotasConceptoGrupo
                GTAccesoCapaDatosSoporte.SoporteConceptos.AgregarConceptoGrupoParaImportacion(concpGrupo, trans)
                iIDConceptoGrupoNuevo = concpGrupo.IdconceptoGrupo

                ' Agregar los conceptos que están definidos bajo el grupo de concepto
                For Each espejoConcepto As EspejoConcepto In espejoConceptoGrupo.Concepto
                    ' Concepts are built as standalone entities rather than through the group's
                    ' collection. They are tied to the group only through IdconceptoGrupo.
                    concepto = New ConceptoEntity
                    concepto.IdconceptoGrupo = iIDConceptoGrupoNuevo
                    concepto.NombreConcepto = espejoConcepto.NombreConcepto
                    concepto.NotasConcepto = espejoConcepto.NotasConcepto
                    concepto.EsActivoConcepto = espejoConcepto.EsActivoConcepto

                    ' Apunte type IDs from the file are copied as they are, with one staged row
                    ' per ID. The rows go to the database with the concept on the next insert
                    ' call.
                    For Each iIDApunteTipo As Integer In espejoConcepto.ConceptoApunteTipo
                        cpAT = concepto.GetMultiConceptoApunteTipo(False).AddNew
                        cpAT.IdapunteTipo = iIDApunteTipo
                    Next

                    ' Agregar el concepto
                    GTAccesoCapaDatosSoporte.SoporteConceptos.AgregarConceptoParaImportacion(concepto, trans)
                Next
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los días no ;laborables en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el día no laborable.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerDiasNoLaborables(ByVal espejoEmpresa As EspejoEmpresa, _
                                                 ByRef empresa As EmpresaEntity, _
                                                 ByRef trans As Transaction, _
                                                 ByRef strMsjErr As String _
                                                 ) As Boolean

        Dim bOk As Boolean = False
        Dim dnlMaster As DiaNoLaborableMasterEntity = Nothing

        Try

            ' Agregar los días no laborables
            For Each espejoDNL As EspejoEmpresaDiaNoLaborable In espejoEmpresa.DiasNoLaborables
                ' Each non-working day range is copied with its first and last dates and inserted
                ' one at a time. Nothing else in the import refers to these records.
                dnlMaster = empresa.GetMultiDiaNoLaborableMaster(False).AddNew
                dnlMaster.NombreDiaNoLaborableMaster = espejoDNL.NombreDiaNoLaborableMaster
                dnlMaster.FechaInicioDiaNoLaborableMaster = espejoDNL.FechaInicioDiaNoLaborableMaster
                dnlMaster.FechaUltimoDiaNoLaborableMaster = espejoDNL.FechaUltimoDiaNoLaborableMaster
                dnlMaster.NotasDiaNoLaborableMaster = espejoDNL.NotasDiaNoLaborableMaster

                ' The data-layer call used for imported days is AgregarDiaNoLaborableParaConcepto.
                GTAccesoCapaDatosSoporte.SoporteDiaNoLaborable.AgregarDiaNoLaborableParaConcepto(dnlMaster, trans)
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los Planificaciones en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el plan.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerPlanificaciones(ByVal espejoEmpresa As EspejoEmpresa, _
                                                ByRef empresa As EmpresaEntity, _
                                                ByRef trans As Transaction, _
                                                ByRef strMsjErr As String _
                                                ) As Boolean

        Dim bOk As Boolean = False
        Dim plan As PlanEntity = Nothing

        Try

            ' Agregar los plans
            For Each espejoEmpresaPlan As EspejoEmpresaPlan In espejoEmpresa.Plan
                plan = empresa.GetMultiPlan(False).AddNew

                ' The apunte type and frequency type are copied as IDs without translation.
                plan.IdapunteTipo = espejoEmpresaPlan.IDApunteTipo
                plan.IdplanFrecuenciaTipo = espejoEmpresaPlan.IDPlanFrecuenciaTipo
                ' The destination entity is always translated through the mirror, whatever the
                ' plan's type.
                plan.IdentidadDestino = espejoEmpresa.ObtenerEntidadNuevoDesdeNuevo(espejoEmpresaPlan.IDEntidadDestino)

                ' Client and supplier references are optional. A present value is translated to
                ' the new ID; an absent one stays Nothing instead of being mapped.
                If espejoEmpresaPlan.IDCliente.HasValue Then
                    plan.Idcliente = espejoEmpresa.ObtenerClienteNuevoDesdeNuevo(espejoEmpresaPlan.IDCliente.Value)
                Else
                    plan.Idcliente = Nothing
                End If

                If espejoEmpresaPlan.IDProveedor.HasValue Then
                    plan.Idproveedor = espejoEmpresa.ObtenerProveedorNuevoDesdeNuevo(espejoEmpresaPlan.IDProveedor.Value)
                Else
                    plan.Idproveedor = Nothing
                End If

                plan.ConceptoPlan = espejoEmpresaPlan.ConceptoPlan
                plan.NroApuntesPlan = espejoEmpresaPlan.NroApuntesPlan
                plan.FechaInicialPlan = espejoEmpresaPlan.FechaInicialPlan
                plan.FechaUltimoPlan = espejoEmpresaPlan.FechaUltimoPlan
                plan.PeriodicosIndefinidosPlan = espejoEmpresaPlan.PeriodicosIndefinidosPlan
                plan.SaldoDefaultPlan = espejoEmpresaPlan.SaldoDefaultPlan
                plan.FacturaApuntePlan = espejoEmpresaPlan.FacturaApuntePlan
                plan.PorcentajePlan = espejoEmpresaPlan.PorcentajePlan

                ' Nothing and text that is only whitespace are both stored as Nothing; any other
                ' text is kept untrimmed. Example: '   ' becomes Nothing, while ' nota ' is stored
                ' as ' nota '.
                If Not espejoEmpresaPlan.InformacionAdicionalPlan Is Nothing Then
                    If espejoEmpresaPlan.InformacionAdicionalPlan.Trim().Length > 0 Then
                        plan.InformacionAdicionalPlan = espejoEmpresaPlan.InformacionAdicionalPlan
                    Else
                        plan.InformacionAdicionalPlan = Nothing
                    End If
                Else
                    plan.InformacionAdicionalPlan = Nothing
                End If

                plan.NotasPlan = espejoEmpresaPlan.NotasPlan
                plan.EsBorradoPlan = espejoEmpresaPlan.EsBorradoPlan
                GTAccesoCapaDatosSoporte.SoportePlanificaciones.AgregarPlanParaImportacion(plan, trans)

                ' Stored after the insert so LeerApuntes can map each apunte's old plan ID to this
                ' one through the mirror.
                espejoEmpresaPlan.IDPlanNuevo = plan.Idplan
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Lee los apuntes en el archivo. 
    ''' </summary>
    ''' <param name="espejoEmpresa">Espejo de la empresa que se usará para importar</param>
    ''' <param name="empresa">Empresa donde se importará el apunte.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function LeerApuntes(ByVal espejoEmpresa As EspejoEmpresa, _
                                        ByRef empresa As EmpresaEntity, _
                                        ByRef trans As Transaction, _
                                        ByRef strMsjErr As String _
                                        ) As Boolean

        Dim bOk As Boolean = False
        Dim apunte As ApunteEntity = Nothing

        Try

            ' Agregar los apuntes
            For Each espejoEmpresaApunte As EspejoEmpresaApunte In espejoEmpresa.Apunte
                ' The destination entity is always translated. The origin entity, client, supplier
                ' and plan are translated only when the file has a value; otherwise they are left
                ' as Nothing.
                apunte = empresa.GetMultiApunte(False).AddNew

                apunte.IdapunteTipo = espejoEmpresaApunte.IDApunteTipo
                apunte.IdentidadDestino = espejoEmpresa.ObtenerEntidadNuevoDesdeNuevo(espejoEmpresaApunte.IDEntidadDestino)

                If espejoEmpresaApunte.IDEntidadOrigen.HasValue Then
                    apunte.IdentidadOrigen = espejoEmpresa.ObtenerEntidadNuevoDesdeNuevo(espejoEmpresaApunte.IDEntidadOrigen.Value)
                Else
                    apunte.IdentidadOrigen = Nothing
                End If

                ' The status is copied as an ID without translation, like the apunte type above.
                apunte.IdapunteEstatus = espejoEmpresaApunte.IDApunteEstatus

                If espejoEmpresaApunte.IDCliente.HasValue Then
                    apunte.Idcliente = espejoEmpresa.ObtenerClienteNuevoDesdeNuevo(espejoEmpresaApunte.IDCliente.Value)
                Else
                    apunte.Idcliente = Nothing
                End If

                If espejoEmpresaApunte.IDProveedor.HasValue Then
                    apunte.Idproveedor = espejoEmpresa.ObtenerProveedorNuevoDesdeNuevo(espejoEmpresaApunte.IDProveedor.Value)
                Else
                    apunte.Idproveedor = Nothing
                End If

                If espejoEmpresaApunte.IDPlan.HasValue Then
                    ' Plan references rely on IDPlanNuevo having been written for every plan by
                    ' the previous step.
                    apunte.Idplan = espejoEmpresa.ObtenerPlanNuevoDesdeNuevo(espejoEmpresaApunte.IDPlan.Value)
                Else
                    apunte.Idplan = Nothing
                End If

                apunte.ConceptoApunte = espejoEmpresaApunte.ConceptoApunte
                apunte.SaldoApunte = espejoEmpresaApunte.SaldoApunte
                apunte.FacturaApunte = espejoEmpresaApunte.FacturaApunte
                apunte.FechaApunte = espejoEmpresaApunte.FechaApunte
                apunte.NotasApunte = espejoEmpresaApunte.NotasApunte
                apunte.NroVezPlanApunte = espejoEmpresaApunte.NroVezPlanApunte
                apunte.EsCambiarSaldoApunte = espejoEmpresaApunte.EsCambiarSaldoApunte
                ' No new ID is recorded: apuntes are the last records created, and nothing refers
                ' to them later.
                GTAccesoCapaDatosSoporte.SoporteApunte.AgregarApunteParaImportacion(apunte, trans)
            Next

            bOk = True

        Catch ex As Exception
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOk = False
        End Try

        Return bOk

    End Function

    ''' <summary>
    ''' Crea los logs a para la nueva empresa creada como copia. 
    ''' </summary>
    ''' <param name="empresa">Empresa con la cual se realiza la copia.</param>
    ''' <param name="trans">Transacción a usar.</param>
    ''' <param name="strMsjErr">Mensaje de error a devolver en caso de fallo.</param>
    Private Shared Function CrearChangeLogs(ByVal empresa As EmpresaEntity, _
                                            ByRef trans As Transaction, _
                                            ByRef strMsjErr As String _
                                            ) As Boolean

        ' Starts True because the success path has no final assignment; only an exception turns it
        ' False.
        Dim bOK As Boolean = True

        Dim intIDUsuario As Integer = -1
        Dim strIDTransaccion As String = String.Empty

        Dim apunte As ApunteEntity
        Dim entidad As EntidadEntity
        Dim cliente As ClienteEntity
        Dim proveedor As ProveedorEntity
        Dim conceptoGrupo As ConceptoGrupoEntity
        Dim concepto As ConceptoEntity
        Dim DNL As DiaNoLaborableMasterEntity
        Dim plan As PlanEntity
        Dim campoUsuarioCliente As UsuarioCamposClienteMasterEntity
        Dim campoUsuarioEntidadBanco As UsuarioCamposEntidadBancoMasterEntity
        Dim campoUsuarioEntidadCaja As UsuarioCamposEntidadCajaMasterEntity
        Dim campoUsuarioProveedor As UsuarioCamposProveedorMasterEntity

        Try

            ' The connected user and the tag are the same for every entry written below.
            intIDUsuario = UsuarioConectado.Usuario.Idusuario
            ' Replace swaps the single n in the pattern for 42001, giving ##**42001**##. This is
            ' the same tag that LeerCamposUsuarioEmpresaMaster writes for new fields.
            strIDTransaccion = "##**n**##".Replace("n", (42001).ToString())

            ' The company itself is always logged, with its own ID passed both as the company and
            ' as the record.
            GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                     empresa.Idempresa, _
                                                     intIDUsuario, _
                                                     empresa.Idempresa, _
                                                     GTAccesoCapaDatosSoporte.enDBChangeLogArea.Empresa, _
                                                     GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                     strIDTransaccion, _
                                                     trans)

            ' Apuntes
            If (empresa.ParametrizacionEmpresa And parametrosEmpresa.UsaApunte) Then
                ' Areas are gated by bits of ParametrizacionEmpresa, where any nonzero result of
                ' the bitwise And counts as True. Example: if the parameters contain UsaCliente
                ' but not UsaApunte, client and supplier entries are written and apunte entries
                ' are not, even though the apuntes were imported.
                For Each apunte In empresa.GetMultiApunte(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                    empresa.Idempresa, _
                                                    intIDUsuario, _
                                                    apunte.Idapunte, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogArea.Apunte, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                    strIDTransaccion, _
                                                    trans)
                Next
            End If

            ' Entidades
            For Each entidad In empresa.GetMultiEntidad(False)
                ' Entities are logged whatever the parameters are, bank and cash alike.
                GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                empresa.Idempresa, _
                                                intIDUsuario, _
                                                entidad.Identidad, _
                                                GTAccesoCapaDatosSoporte.enDBChangeLogArea.Entidad, _
                                                GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                strIDTransaccion, _
                                                trans)
            Next


            ' Clientes
            If (empresa.ParametrizacionEmpresa And parametrosEmpresa.UsaCliente) Then
                ' UsaCliente gates both clients and suppliers; no separate flag is tested for
                ' suppliers.
                For Each cliente In empresa.GetMultiCliente(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                    empresa.Idempresa, _
                                                    intIDUsuario, _
                                                    cliente.Idcliente, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogArea.Cliente, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                    strIDTransaccion, _
                                                    trans)
                Next
                For Each proveedor In empresa.GetMultiProveedor(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                    empresa.Idempresa, _
                                                    intIDUsuario, _
                                                    proveedor.Idproveedor, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogArea.Proveedor, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                    strIDTransaccion, _
                                                    trans)
                Next
            End If

            ' Grupo de Conceptos y Conceptos
            For Each conceptoGrupo In empresa.GetMultiConceptoGrupo(False)
                ' Only concepts get entries. The concept groups are iterated to reach them but are
                ' not logged themselves.
                For Each concepto In conceptoGrupo.GetMultiConcepto(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                    empresa.Idempresa, _
                                                    intIDUsuario, _
                                                    concepto.Idconcepto, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogArea.Concepto, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                    strIDTransaccion, _
                                                    trans)
                Next
            Next

            ' DNL
            If (empresa.ParametrizacionEmpresa And parametrosEmpresa.UsaDiaNoLaborable) Then
                ' Non-working days are logged under area ConceptoDNL when UsaDiaNoLaborable is
                ' set.
                For Each DNL In empresa.GetMultiDiaNoLaborableMaster(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                    empresa.Idempresa, _
                                                    intIDUsuario, _
                                                    DNL.IddiaNoLaborableMaster, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogArea.ConceptoDNL, _
                                                    GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                    strIDTransaccion, _
                                                    trans)
                Next
            End If


            ' Planificación
            If (empresa.ParametrizacionEmpresa And parametrosEmpresa.UsaPlanificacion) Then
                ' Plans are logged only when UsaPlanificacion is set, whatever the plan's own
                ' deleted flag.
                For Each plan In empresa.GetMultiPlan(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                        empresa.Idempresa, _
                                                        intIDUsuario, _
                                                        plan.Idplan, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogArea.Plan, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                        strIDTransaccion, _
                                                        trans)
                Next
            End If

            ' Campos de Usuario Cliente
            If (empresa.ParametrizacionEmpresa And parametrosEmpresa.UsaClienteCampos) Then
                ' UsaClienteCampos gates all four kinds of master fields created by the import:
                ' client, bank entity, cash entity and supplier. Company-level master fields are
                ' not logged here; LeerCamposUsuarioEmpresaMaster logged each one it created.
                For Each campoUsuarioCliente In empresa.GetMultiUsuarioCamposClienteMaster(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                        empresa.Idempresa, _
                                                        intIDUsuario, _
                                                        campoUsuarioCliente.IdusuarioCamposClienteMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogArea.UsuarioCamposClienteMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                        strIDTransaccion, _
                                                        trans)
                Next
                For Each campoUsuarioEntidadBanco In empresa.GetMultiUsuarioCamposEntidadBancoMaster(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                        empresa.Idempresa, _
                                                        intIDUsuario, _
                                                        campoUsuarioEntidadBanco.IdusuarioCamposEntidadBancoMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogArea.UsuarioCamposEntidadBancoMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                        strIDTransaccion, _
                                                        trans)
                Next
                For Each campoUsuarioEntidadCaja In empresa.GetMultiUsuarioCamposEntidadCajaMaster(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                        empresa.Idempresa, _
                                                        intIDUsuario, _
                                                        campoUsuarioEntidadCaja.IdusuarioCamposEntidadCajaMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogArea.UsuarioCamposEntidadCajaMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                        strIDTransaccion, _
                                                        trans)
                Next
                For Each campoUsuarioProveedor In empresa.GetMultiUsuarioCamposProveedorMaster(False)
                    GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog( _
                                                        empresa.Idempresa, _
                                                        intIDUsuario, _
                                                        campoUsuarioProveedor.IdusuarioCamposProveedorMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogArea.UsuarioCamposProveedorMaster, _
                                                        GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Nuevo, _
                                                        strIDTransaccion, _
                                                        trans)
                Next
            End If

        Catch ex As Exception
            ' A failed changelog insert stops the remaining ones. LeerData then rolls back
            ' everything, including the entries already written.
            strMsjErr = ObtenerUltimoInnerExptionMsj(ex)
            bOK = False
        End Try

        Return bOK

    End Function

#End Region

End Class

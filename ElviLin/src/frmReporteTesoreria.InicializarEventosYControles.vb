' Builds the treasury report form's selectors: the report chooser, the orientation and
' negative-colour combos, and, for each report panel, its date range and its client, supplier,
' entity-type, entity and status check lists. InicializarControles fills the shared combos once
' and picks the first report from the desktop view the form was opened from. Each
' Inicializar<Report> routine loads its own panel's lists and then marks that panel as
' initialized. Related lists hold references to their partner lists and panel in Tag and Tag2.
' LlevarEntidad rebuilds a bank/cash entity list and, when asked, keeps the entities that were
' checked.
#Region " Imports "

Imports RalvoNia
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports GTReporte
Imports DorraVik
Imports MimeNix
Imports TelsaTra
Imports MitaVo
Imports GTAyudaDeIconos
Imports GTExportarImportar
Imports AlroVio

#End Region

Partial Public Class frmReporteTesoreria
  Inherits ElviLin.frmBase

#Region " Inicializar "

  ''' <summary>
  ''' Hooks every report panel's selectors to handlers that are shared by kind: all entity-type
  ''' lists use _cbcEntidadTipoOnItemCheck, all client lists _cbcClientesOnItemCheck and all
  ''' supplier lists _cbcProveedoresOnItemCheck. One handler therefore serves several panels at
  ''' once, and a change to it affects all of them.
  ''' </summary>
  Private Sub InicializarEventosDePantalla()

    AddHandler cboReportesTesoreria.OnSelectedItemChanged, AddressOf _cboReportesTesoreriaOnSelectedItemChanged

    ' The forecast panels wire only their entity-type lists here; their client, supplier and
    ' status lists get no check handler in this routine.
    AddHandler cbcPrevisionCobrosEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck

    AddHandler cbcPrevisionPagosEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck

    AddHandler cbcMovimientosTesoreriaClientes.OnItemCheck, AddressOf _cbcClientesOnItemCheck
    AddHandler cbcMovimientosTesoreriaProveedores.OnItemCheck, AddressOf _cbcProveedoresOnItemCheck
    AddHandler cbcMovimientosTesoreriaEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck

    AddHandler cbcTransferenciaIncrementoDecrementoEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck

    AddHandler cbcApuntesRechazadosClientes.OnItemCheck, AddressOf _cbcClientesOnItemCheck
    AddHandler cbcApuntesRechazadosProveedores.OnItemCheck, AddressOf _cbcProveedoresOnItemCheck
    AddHandler cbcApuntesRechazadosEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck


    AddHandler cbcEntidadesSumarialClientes.OnItemCheck, AddressOf _cbcClientesOnItemCheck
    AddHandler cbcEntidadesSumarialProveedores.OnItemCheck, AddressOf _cbcProveedoresOnItemCheck
    AddHandler cbcEntidadesSumarialEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck
    ' The two entity reports also react to a change of period in their own combos, and each one
    ' has its own handler.
    AddHandler cboEntidadesSumarialPeriodo.OnSelectedItemChanged, AddressOf _cboEntidadesSumarialPeriodoOnSelectedItemChanged

    AddHandler cbcEntidadesDetalladoClientes.OnItemCheck, AddressOf _cbcClientesOnItemCheck
    AddHandler cbcEntidadesDetalladoProveedores.OnItemCheck, AddressOf _cbcProveedoresOnItemCheck
    AddHandler cbcEntidadesDetalladoEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck
    AddHandler cboEntidadesDetalladoPeriodo.OnSelectedItemChanged, AddressOf _cboEntidadesDetalladoPeriodoOnSelectedItemChanged

  End Sub

    ''' <summary>
    ''' Order matters: InicializarVarias must run first because InicializarReportesTesoreria selects
    ''' the combo item whose tag equals _actualReporte.
    ''' </summary>
    Private Sub InicializarControles()

        InicializarVarias()

        InicializarReportesTesoreria()
        InicializarOrientacion()
        InicializarSaldoNegativo()
    End Sub

    ''' <summary>
    ''' Chooses the report shown first from the starting view. TesoreriaDiaria maps to
    ''' MovimientoDeTesoreria, while Meses, Semanales and Diarios map to PrevisionesDeTesoreria. Any
    ''' other view leaves _actualReporte as it was.
    ''' </summary>
    Private Sub InicializarVarias()

        Select Case _inicialEscritorioView

            Case enVistaTipo.TesoreriaDiaria
                _actualReporte = enReporte.MovimientoDeTesoreria
            Case enVistaTipo.Meses, enVistaTipo.Semanales, enVistaTipo.Diarios
                _actualReporte = enReporte.PrevisionesDeTesoreria

        End Select

    End Sub

    Private Sub InicializarReportesTesoreria()

        Dim aSimpleItem As SimpleItem = Nothing
        Dim nItemIDSelect As Int32 = -1
        ' The dictionary is keyed by the translated report title, so the values come out in
        ' alphabetical order for the user's language. If two titles translated to the same text,
        ' Add would throw ArgumentException.
        Dim aDictionary As New SortedDictionary(Of String, SimpleItem)

    ' Each item carries its language text ID, its translated title, 0, and the enReporte value as
    ' the tag that identifies the report.
    aDictionary.Add(SoporteDeIdiomas.TomarTexto(66600), New SimpleItem(66600, SoporteDeIdiomas.TomarTexto(66600), 0, enReporte.PrevisionCobros))
    aDictionary.Add(SoporteDeIdiomas.TomarTexto(66601), New SimpleItem(66601, SoporteDeIdiomas.TomarTexto(66601), 0, enReporte.PrevisionPagos))
    aDictionary.Add(SoporteDeIdiomas.TomarTexto(66602), New SimpleItem(66602, SoporteDeIdiomas.TomarTexto(66602), 0, enReporte.MovimientoDeTesoreria))
    aDictionary.Add(SoporteDeIdiomas.TomarTexto(66603), New SimpleItem(66603, SoporteDeIdiomas.TomarTexto(66603), 0, enReporte.PrevisionesDeTesoreria))

    aDictionary.Add(SoporteDeIdiomas.TomarTexto(66604), New SimpleItem(66604, SoporteDeIdiomas.TomarTexto(66604), 0, enReporte.TransferenciaIncrementoDecremento))
    aDictionary.Add(SoporteDeIdiomas.TomarTexto(66605), New SimpleItem(66605, SoporteDeIdiomas.TomarTexto(66605), 0, enReporte.ApuntesRechazados))


        aDictionary.Add(SoporteDeIdiomas.TomarTexto(66609), New SimpleItem(66609, SoporteDeIdiomas.TomarTexto(66609), 0, enReporte.EntidadesSumarial))
        aDictionary.Add(SoporteDeIdiomas.TomarTexto(66610), New SimpleItem(66610, SoporteDeIdiomas.TomarTexto(66610), 0, enReporte.EntidadesDetallado))

    cboReportesTesoreria.BeginUpdate()
    cboReportesTesoreria.Clear()

    ' Only the item whose tag equals _actualReporte has its AgregarItem result kept. For example,
    ' with _actualReporte = MovimientoDeTesoreria, the value returned for the 66602 item becomes
    ' the selection.
    For Each aSimpleItem In aDictionary.Values
      If CInt(aSimpleItem.ItemTag) = _actualReporte Then
        nItemIDSelect = cboReportesTesoreria.AgregarItem(aSimpleItem)
      Else
        cboReportesTesoreria.AgregarItem(aSimpleItem)
      End If
    Next

    cboReportesTesoreria.EndUpdate()

    ' If no tag matched, nItemIDSelect is still -1 and the chooser is left with no selection.
    cboReportesTesoreria.SelectedIndex = nItemIDSelect

    End Sub

  ''' <summary>
  ''' Fills the orientation combo with two items whose tags are False and True, and selects the
  ''' first one, the False one, by default.
  ''' </summary>
  Private Sub InicializarOrientacion()

    cboOrientacion.BeginUpdate()
    cboOrientacion.Clear()
    cboOrientacion.AgregarItem(New SimpleItem(66606, SoporteDeIdiomas.TomarTexto(66606), 0, False))
    cboOrientacion.AgregarItem(New SimpleItem(66607, SoporteDeIdiomas.TomarTexto(66607), 1, True))
    cboOrientacion.EndUpdate()

    cboOrientacion.SelectedIndex = 0

  End Sub

  ''' <summary>
  ''' Uses the same two-item pattern for the negative-balance colour option: the No item (tag False)
  ''' comes first, Yes (tag True) second, and No is selected.
  ''' </summary>
  Private Sub InicializarSaldoNegativo()

    cboColoresNegativos.BeginUpdate()
    cboColoresNegativos.Clear()
    cboColoresNegativos.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), _
                                                                AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
    cboColoresNegativos.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), _
                                                                AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
    cboColoresNegativos.EndUpdate()

    cboColoresNegativos.SelectedIndex = 0

  End Sub


  ''' <summary>
  ''' Sets up a start/end date pair. Both calendars take the current treasury period's day as their
  ''' value, and both get the same two company dates as their other arguments: the opening-balance
  ''' date and the last possible period day.
  ''' </summary>
  Private Sub InicializarCalendariosInicialUltimoDefaulte(ByVal dtpFechaInicalTarget As GTComboBoxCalendario, _
                                                          ByVal dtpFechaUltimoTarget As GTComboBoxCalendario)
    Dim aEmpresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
    aEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada

     dtpFechaInicalTarget.Initialize(_tesoreriaPeriodo.FechaPeriodoInicialDia, aEmpresaSeleccionada.FechaSaldoInicial, aEmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)
     dtpFechaUltimoTarget.Initialize(_tesoreriaPeriodo.FechaPeriodoUltimoDia, aEmpresaSeleccionada.FechaSaldoInicial, aEmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)

    ' Each calendar gets its role and a reference to the other one, set in both directions, so
    ' each knows its partner.
    dtpFechaInicalTarget.CalendarioTipo = GTComboBoxCalendario.enCalendarioRelacionadoTipo.Inicial
    dtpFechaInicalTarget.CalendarioRelacionado = dtpFechaUltimoTarget

    dtpFechaUltimoTarget.CalendarioTipo = GTComboBoxCalendario.enCalendarioRelacionadoTipo.Ultimo
    dtpFechaUltimoTarget.CalendarioRelacionado = dtpFechaInicalTarget

  End Sub

  ''' <summary>
  ''' Lists every entity type, all checked by default. Each item uses the type's language ID as its
  ''' item ID, its translated name as its text and the type ID as its ItemID.
  ''' </summary>
  Private Sub InicializarEntidadTipo(ByVal cbcTarget As GTComboBoxCheck)

    Dim aEntidadTipoCollection As EntidadTipoCollection = Nothing
    Dim aEntidadTipoEntity As EntidadTipoEntity = Nothing

    aEntidadTipoCollection = SoporteEntidadTipo.ObtenerEntidadTipo

    ' When nothing is checked, the list shows text 17002 in parentheses.
    cbcTarget.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
    cbcTarget.NroItemsMostrar = 8
    cbcTarget.BeginUpdate()
    cbcTarget.Clear()
    cbcTarget.ItemTodosMostrar = True

    For Each aEntidadTipoEntity In aEntidadTipoCollection
      cbcTarget.AgregarItem(New SimpleItemCheckList(aEntidadTipoEntity.IdidiomaEntidadTipo, _
                                                SoporteDeIdiomas.TomarTexto(aEntidadTipoEntity.IdidiomaEntidadTipo), _
                                                aEntidadTipoEntity.IdentidadTipo, True))
    Next

    cbcTarget.EndUpdate()

  End Sub

  ''' <summary>
  ''' Rebuilds an entity list of banks, cash boxes or both. When bMantenerSeleccionada is True, the
  ''' currently checked ItemIDs are saved first and only those entities come back checked; otherwise
  ''' every entity is checked.
  ''' </summary>
  Private Sub LlevarEntidad(ByVal cbcTarget As GTComboBoxCheck, ByVal bPresentarBancos As Boolean, ByVal bPresentarCajas As Boolean, ByVal bMantenerSeleccionada As Boolean)

    Dim aEntidadCollection As EntidadCollection = Nothing
    Dim aArraySeleccionada As List(Of Int32) = Nothing
    Dim sText As String = String.Empty
    Dim aItemSeleccionado As SimpleItemCheckList = Nothing
    Dim aEntidadEntityBanco As EntidadEntity = Nothing
    Dim aEntidadEntityCaja As EntidadEntity = Nothing

    ' The checked IDs are saved before Clear further down empties the list, so they are read from
    ' the old items.
    If bMantenerSeleccionada Then
      aArraySeleccionada = New List(Of Int32)
      For Each aItemSeleccionado In cbcTarget.CheckedItems
        aArraySeleccionada.Add(aItemSeleccionado.ItemID)
      Next aItemSeleccionado
    End If

    sText = String.Empty

    ' If at least one kind is requested, the list is filled, enabled and made required. If neither
    ' is requested, the list is emptied and disabled, and its requirement and error are cleared.
    If bPresentarBancos Or bPresentarCajas Then

      cbcTarget.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
      cbcTarget.NroItemsMostrar = 8
      cbcTarget.BeginUpdate()
      cbcTarget.Clear()
      cbcTarget.ItemTodosMostrar = True

      If bPresentarBancos Then
        ' Banks are added first and cash boxes after them, both for the selected company.
        aEntidadCollection = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Banco, True, True)
        For Each aEntidadEntityBanco In aEntidadCollection
          ' Inactive entities stay in the list, but their names are shown in square brackets; for
          ' example, an inactive entity named "Caja 2" appears as "[Caja 2]".
          If aEntidadEntityBanco.EsActivoEntidad Then
            sText = aEntidadEntityBanco.NombreEntidad
          Else
            sText = "[" & aEntidadEntityBanco.NombreEntidad & "]"
          End If

          If bMantenerSeleccionada Then
            ' No language text (-1), the name is given. The entity ID is the item ID, and the entity
            ' itself goes in the tag.
            cbcTarget.AgregarItem(New SimpleItemCheckList(-1, sText, aEntidadEntityBanco.Identidad, aArraySeleccionada.Contains(aEntidadEntityBanco.Identidad), aEntidadEntityBanco))
          Else
            cbcTarget.AgregarItem(New SimpleItemCheckList(-1, sText, aEntidadEntityBanco.Identidad, True, aEntidadEntityBanco))
          End If

        Next
      End If

      ' For example, a cash box that was checked before the rebuild comes back checked, while one
      ' whose ID was not in the saved list comes back unchecked.
      If bPresentarCajas Then
        aEntidadCollection = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Caja, True, True)
        For Each aEntidadEntityCaja In aEntidadCollection
          If aEntidadEntityCaja.EsActivoEntidad Then
            sText = aEntidadEntityCaja.NombreEntidad
          Else
            sText = "[" & aEntidadEntityCaja.NombreEntidad & "]"
          End If

          If bMantenerSeleccionada Then
            cbcTarget.AgregarItem(New SimpleItemCheckList(-1, sText, aEntidadEntityCaja.Identidad, aArraySeleccionada.Contains(aEntidadEntityCaja.Identidad), aEntidadEntityCaja))
          Else
            cbcTarget.AgregarItem(New SimpleItemCheckList(-1, sText, aEntidadEntityCaja.Identidad, True, aEntidadEntityCaja))
          End If

        Next
      End If

      cbcTarget.EndUpdate()
      cbcTarget.MostrarTextoDinamicamente = True

      cbcTarget.Enabled = True

      CampoValidacionEsRequeridoLlevar(cbcTarget, True)

      ' CType throws InvalidCastException unless the list sits directly on a
      ' DALNENIAPanelDoubleBuffered. The title is switched on together with the requirement above.
      CType(cbcTarget.Parent, DALNENIAPanelDoubleBuffered).PanelBackgroundPaint.LlevarTextoTitulo(cbcTarget, True)

    Else
      ' The disabled list shows text 10028 in brackets, hides the "all" item and shows a single
      ' row.
      cbcTarget.Text = "[" & SoporteDeIdiomas.TomarTexto(10028) & "]"
      cbcTarget.NroItemsMostrar = 1
      cbcTarget.BeginUpdate()
      cbcTarget.Clear()
      cbcTarget.ItemTodosMostrar = False
      cbcTarget.EndUpdate()
      cbcTarget.Enabled = False
      cbcTarget.MostrarTextoDinamicamente = False

      CampoValidacionEsRequeridoLlevar(cbcTarget, False)
      ' Clears any validation error left over from when the list was required.
      CampoValidacionSetError(cbcTarget, String.Empty)

      CType(cbcTarget.Parent, DALNENIAPanelDoubleBuffered).PanelBackgroundPaint.LlevarTextoTitulo(cbcTarget, False)

    End If

    ' Repaints the form so that the panel title change made above is shown.
    Invalidate()

  End Sub

  ''' <summary>
  ''' Fills a Yes/No combo, always with No (tag False) first and Yes (tag True) second; bDefaulte
  ''' decides which one is selected. With bDefaulte = False, the value AgregarItem returns for No
  ''' becomes SelectedIndex.
  ''' </summary>
  Private Sub InicializarBoolean(ByVal cboTarget As GTComboBoxDropDownList, ByVal bDefaulte As Boolean)
    Dim nItemIDSelect As Int32 = -1

    cboTarget.NroItemsMostrar = 8
    cboTarget.BeginUpdate()
    cboTarget.Clear()
    If bDefaulte Then
      cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), _
                                                                  AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
      nItemIDSelect = cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), _
                                                                  AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
    Else
      nItemIDSelect = cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), _
                                                                AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
      cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), _
                                                                  AyudaGeneral.ObtenerBooleanComoString(True), 1, True))

    End If
    cboTarget.EndUpdate()

    cboTarget.SelectedIndex = nItemIDSelect

  End Sub

#Region " PrevisionCobros "

  ''' <summary>
  ''' Loads the collections-forecast panel. The wait cursor is restored in Finally even if a load
  ''' throws. In that case the exception leaves before EsInicializado is set, so the panel stays
  ''' marked as not initialized.
  ''' </summary>
  Private Sub InicializarPrevisionCobros()

    Try
      Cursor = Cursors.WaitCursor

      InicializarCalendariosInicialUltimoDefaulte(dtpPrevisionCobrosFechaInicial, dtpPrevisionCobrosFechaUltimo)

      InicializarPrevisionCobrosClientes()
      InicializarEntidadTipo(cbcPrevisionCobrosEntidadTipo)
      ' Both banks and cash boxes are loaded, all checked, with no earlier selection kept.
      LlevarEntidad(cbcPrevisionCobrosEntidad, True, True, False)
      InicializarPrevisionCobrosEstatus()

      InicializarBoolean(cboPrevisionCobrosIncluyeSumarioEntidades, False)

      ' The entity-type list keeps a reference to its own entity list in Tag; every panel sets up
      ' the same pairing.
      cbcPrevisionCobrosEntidadTipo.Tag = cbcPrevisionCobrosEntidad

    Finally
      Cursor = Cursors.Default
    End Try

    panPrevisionCobros.EsInicializado = True

  End Sub

  ''' <summary>
  ''' Fills the client list. A bracketed first item with text 36600 and ItemID -99 comes first, then
  ''' every client of the selected company, all checked.
  ''' </summary>
  Private Sub InicializarPrevisionCobrosClientes()

    Dim aClienteEntity As ClienteEntity = Nothing
    Dim aClienteCollection As ClienteCollection = Nothing

    aClienteEntity = Nothing
    cbcPrevisionCobrosClientes.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
    cbcPrevisionCobrosClientes.NroItemsMostrar = 8
    cbcPrevisionCobrosClientes.BeginUpdate()
    cbcPrevisionCobrosClientes.Clear()
    cbcPrevisionCobrosClientes.ItemTodosMostrar = True

    aClienteCollection = SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

    cbcPrevisionCobrosClientes.AgregarItem(New SimpleItemCheckList(36600, "[" & SoporteDeIdiomas.TomarTexto(36600) & "]", -99, True))

    For Each aClienteEntity In aClienteCollection
      cbcPrevisionCobrosClientes.AgregarItem(New SimpleItemCheckList(-1, aClienteEntity.NombreCliente, aClienteEntity.Idcliente, True))
    Next
    cbcPrevisionCobrosClientes.EndUpdate()

  End Sub

  ''' <summary>
  ''' Fills the status list with every entry status except ID 2, all checked. The language ID is
  ''' used as the item ID and the status ID as the ItemID.
  ''' </summary>
  Private Sub InicializarPrevisionCobrosEstatus()

    Dim aApunteEstatusEntity As ApunteEstatusEntity = Nothing
    Dim aApunteEstatusCollection As ApunteEstatusCollection = Nothing

    aApunteEstatusEntity = Nothing
    cbcPrevisionCobrosEstatus.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
    cbcPrevisionCobrosEstatus.NroItemsMostrar = 8
    cbcPrevisionCobrosEstatus.BeginUpdate()
    cbcPrevisionCobrosEstatus.Clear()
    cbcPrevisionCobrosEstatus.ItemTodosMostrar = True

    aApunteEstatusCollection = SoporteApunte.ObtenerApunteEstatuses

    For Each aApunteEstatusEntity In aApunteEstatusCollection
      ' Status 2 is never offered in this list, and the payments forecast applies the same rule.
      If aApunteEstatusEntity.IdapunteEstatus <> 2 Then
        cbcPrevisionCobrosEstatus.AgregarItem(New SimpleItemCheckList(aApunteEstatusEntity.IdidiomaApunteEstatus, _
                                           SoporteDeIdiomas.TomarTexto(aApunteEstatusEntity.IdidiomaApunteEstatus), _
                                           aApunteEstatusEntity.IdapunteEstatus, True))
      End If
    Next
    cbcPrevisionCobrosEstatus.EndUpdate()

  End Sub

#End Region

#Region " PrevisionPagos "

  ''' <summary>
  ''' Follows the same sequence as the collections forecast, with suppliers instead of clients.
  ''' EsInicializado is set only when every step finishes without throwing.
  ''' </summary>
  Private Sub InicializarPrevisionPagos()

    Try
      Cursor = Cursors.WaitCursor

      InicializarCalendariosInicialUltimoDefaulte(dtpPrevisionPagosFechaInicial, dtpPrevisionPagosFechaUltimo)
      InicializarPrevisionPagosProveedores()
      InicializarEntidadTipo(cbcPrevisionPagosEntidadTipo)
      LlevarEntidad(cbcPrevisionPagosEntidad, True, True, False)
      InicializarPrevisionPagosEstatus()

      InicializarBoolean(cboPrevisionPagosIncluyeSumarioEntidades, False)

      cbcPrevisionPagosEntidadTipo.Tag = cbcPrevisionPagosEntidad

    Finally
      Cursor = Cursors.Default
    End Try

    panPrevisionPagos.EsInicializado = True

  End Sub

  ''' <summary>
  ''' Fills the supplier list. A bracketed first item with text 62600 and ItemID -99 comes first,
  ''' then every supplier of the selected company, all checked.
  ''' </summary>
  Private Sub InicializarPrevisionPagosProveedores()

    Dim aProveedorCollection As ProveedorCollection = Nothing
    Dim aProveedorEntity As ProveedorEntity = Nothing

    cbcPrevisionPagosProveedores.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
    cbcPrevisionPagosProveedores.NroItemsMostrar = 8
    cbcPrevisionPagosProveedores.BeginUpdate()
    cbcPrevisionPagosProveedores.Clear()
    cbcPrevisionPagosProveedores.ItemTodosMostrar = True

    aProveedorCollection = SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
    cbcPrevisionPagosProveedores.AgregarItem(New SimpleItemCheckList(62600, "[" & SoporteDeIdiomas.TomarTexto(62600) & "]", -99, True))

    For Each aProveedorEntity In aProveedorCollection
      cbcPrevisionPagosProveedores.AgregarItem(New SimpleItemCheckList(-1, aProveedorEntity.NombreProveedor, aProveedorEntity.Idproveedor, True))
    Next
    cbcPrevisionPagosProveedores.EndUpdate()

  End Sub

  ''' <summary>
  ''' Applies the same status filtering as the collections forecast: status 2 is left out and all
  ''' the others are checked.
  ''' </summary>
  Private Sub InicializarPrevisionPagosEstatus()

    Dim aApunteEstatusEntity As ApunteEstatusEntity = Nothing
    Dim aApunteEstatusCollection As ApunteEstatusCollection = Nothing

    aApunteEstatusEntity = Nothing
    cbcPrevisionPagosEstatus.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
    cbcPrevisionPagosEstatus.NroItemsMostrar = 8
    cbcPrevisionPagosEstatus.BeginUpdate()
    cbcPrevisionPagosEstatus.Clear()
    cbcPrevisionPagosEstatus.ItemTodosMostrar = True

    aApunteEstatusCollection = SoporteApunte.ObtenerApunteEstatuses

    For Each aApunteEstatusEntity In aApunteEstatusCollection
      If aApunteEstatusEntity.IdapunteEstatus <> 2 Then
        cbcPrevisionPagosEstatus.AgregarItem(New SimpleItemCheckList(aApunteEstatusEntity.IdidiomaApunteEstatus, _
                                           SoporteDeIdiomas.TomarTexto(aApunteEstatusEntity.IdidiomaApunteEstatus), _
                                           aApunteEstatusEntity.IdapunteEstatus, True))
      End If
    Next
    cbcPrevisionPagosEstatus.EndUpdate()

  End Sub

#End Region

#Region " MovimientoTesoreria "

  ''' <summary>
  ''' Loads the treasury movements panel, which has both a client list and a supplier list alongside
  ''' the entity selectors.
  ''' </summary>
  Private Sub InicializarMovimientosTesoreria()

    Try
      Cursor = Cursors.WaitCursor

      InicializarCalendariosInicialUltimoDefaulte(dtpMovimientosTesoreriaFechaInicial, dtpMovimientosTesoreriaFechaUltimo)
      InicializarMovimientosTesoreriaClientes()
      InicializarMovimientosTesoreriaProveedores()
      InicializarEntidadTipo(cbcMovimientosTesoreriaEntidadTipo)
      LlevarEntidad(cbcMovimientosTesoreriaEntidad, True, True, False)
      InicializarMovimientosTesoreriaEstatus()

      InicializarBoolean(cboMovimientosTesoreriaIncluyeSumarioEntidades, False)

      ' The client and supplier lists point at each other through Tag, and both hold the panel in
      ' Tag2. These two lists use the shared client and supplier check handlers wired in
      ' InicializarEventosDePantalla.
      cbcMovimientosTesoreriaClientes.Tag = cbcMovimientosTesoreriaProveedores
      cbcMovimientosTesoreriaClientes.Tag2 = panMovimientosTesoreria
      cbcMovimientosTesoreriaProveedores.Tag = cbcMovimientosTesoreriaClientes
      cbcMovimientosTesoreriaProveedores.Tag2 = panMovimientosTesoreria


      cbcMovimientosTesoreriaEntidadTipo.Tag = cbcMovimientosTesoreriaEntidad

    Finally
      Cursor = Cursors.Default
    End Try

    panMovimientosTesoreria.EsInicializado = True

  End Sub

  ''' <summary>
  ''' Fills this panel's client list the same way as the collections-forecast client list: the
  ''' bracketed -99 item first, then every client, all checked.
  ''' </summary>
  Private Sub InicializarMovimientosTesoreriaClientes()

    Dim aClienteEntity As ClienteEntity = Nothing
    Dim aClienteCollection As ClienteCollection = Nothing

    aClienteEntity = Nothing
    cbcMovimientosTesoreriaClientes.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
    cbcMovimientosTesoreriaClientes.NroItemsMostrar = 8
    cbcMovimientosTesoreriaClientes.BeginUpdate()
    cbcMovimientosTesoreriaClientes.Clear()
    cbcMovimientosTesoreriaClientes.ItemTodosMostrar = True

    aClienteCollection = SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

    cbcMovimientosTesoreriaClientes.AgregarItem(New SimpleItemCheckList(36600, "[" & SoporteDeIdiomas.TomarTexto(36600) & "]", -99, True))

    For Each aClienteEntity In aClienteCollection
      cbcMovimientosTesoreriaClientes.AgregarItem(New SimpleItemCheckList(-1, aClienteEntity.NombreCliente, aClienteEntity.Idcliente, True))
    Next
    cbcMovimientosTesoreriaClientes.EndUpdate()

  End Sub

#End Region


#End Region


End Class

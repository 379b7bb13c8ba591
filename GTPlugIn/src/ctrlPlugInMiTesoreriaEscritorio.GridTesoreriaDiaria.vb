' Builds and fills a grid that lists the entries (apuntes) of one selected day.
' InicializarGridColumsTesoreriaDiaria creates a new UltraDataSource with nine keyed columns,
' configures matching band columns and registers each one in a fresh column selector.
' ActualizarDataDelGridDiario clears and refills the rows from the day held in
' _dtActualSelecionadaDia, puts the entity in each row Tag and sort keys in cell Tags, then
' restores sorting and the active row. SelecionarApunteGridTesoreriaDiaria uses those row Tags to
' activate the row for a given entry. The initializer must run before the refresh, because the
' refresh casts DataSource to UltraDataSource and looks up columns by their COLTD_ keys, and both
' methods hold IsLoading True while they rebuild.
Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region "TesoreriaDiaria"

#Region " - Grid Columns "

#End Region

#Region " - General "

#End Region

#Region "Soporte Control tareas "
    ''' <summary>
    ''' Inicializa las columnas del grid de Tesoreria Diaria del Dia.
    ''' </summary>
    Private Sub InicializarGridColumsTesoreriaDiaria()
        ' The data source holds the cell values, while the band columns hold the display settings;
        ' both are matched by the same COLTD_ keys, so a key added to one must also be added to
        ' the other.
        Dim oUdsGridTesoreriaDiaria As Infragistics.Win.UltraWinDataSource.UltraDataSource
        Dim oUltraGridColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim oBandaTesoreriaDiaria As Infragistics.Win.UltraWinGrid.UltraGridBand

        ' All settings go to band 0, the only band this grid builds.
        oBandaTesoreriaDiaria = _grdTesoreriaDiaria.DisplayLayout.Bands(0)
        ' IsLoading stays True until the end of the method, marking the grid as being rebuilt.
        IsLoading = True

        'Borra el selector de columnas
        _selectorColumnaTesoreriaDiaria.Clear()
        ' The previous selector is cleared and a new one is bound to the grid, so each call starts
        ' with no registered columns before the nine below are added.
        _selectorColumnaTesoreriaDiaria = New RalvoNia.SelectorColumna(_grdTesoreriaDiaria)

        ' A new source replaces any earlier one, so calling this method again drops all rows
        ' already in the grid.
        oUdsGridTesoreriaDiaria = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        _grdTesoreriaDiaria.DataSource = oUdsGridTesoreriaDiaria

        ' The grid and the source are both placed in init mode while columns are added, and they
        ' are closed in the reverse order at the end.
        _grdTesoreriaDiaria.BeginInit()
        oUdsGridTesoreriaDiaria.BeginInit()

        ' The order of these columns fixes the indexes of objValores in
        ' ActualizarDataDelGridDiario: 0 type, 1 entity, 2 status, 3 concept, 4 client or
        ' supplier, 5 balance, 6 invoice, 7 notes, 8 notification. Saldo is a String column
        ' holding formatted money, so numeric ordering relies on the cell Tag.
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_TipoApunte, GetType(Bitmap))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_Entidad, GetType(Bitmap))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_Estatus, GetType(Bitmap))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_Concepto, GetType(String))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_ClienteProveedor, GetType(String))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_Saldo, GetType(String))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_NroFactura, GetType(String))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_Notas, GetType(String))
        oUdsGridTesoreriaDiaria.Band.Columns.Add(COLTD_Notificacion, GetType(Bitmap))

        ' configura las propiedades necesarias de las columnas
        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_TipoApunte)
        ' Icon columns are centred and opaque and have no header image. Width, MinWidth and
        ' MaxWidth are all 45 with LockedWidth set, so the user cannot resize them.
        oUltraGridColumn.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.Image = Nothing
        oUltraGridColumn.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        oUltraGridColumn.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        ' The VisiblePosition values 0 to 8 follow the same order in which the columns are added
        ' to the source.
        oUltraGridColumn.Header.VisiblePosition = 0
        oUltraGridColumn.LockedWidth = True
        oUltraGridColumn.Width = 45
        oUltraGridColumn.MinWidth = 45
        oUltraGridColumn.MaxWidth = 45
        ' No column starts sorted; a sort the user picks later is reapplied after each refresh in
        ' ActualizarDataDelGridDiario.
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        ' The column is added through a one-element array, so its settings attach to the band
        ' column with this key.
        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        ' Every column, hidden or visible, is registered in the selector with an empty second
        ' argument.
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_Entidad)
        oUltraGridColumn.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.Image = Nothing
        oUltraGridColumn.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        oUltraGridColumn.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        oUltraGridColumn.Header.VisiblePosition = 1
        oUltraGridColumn.LockedWidth = True
        oUltraGridColumn.Width = 45
        oUltraGridColumn.MinWidth = 45
        oUltraGridColumn.MaxWidth = 45
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_Estatus)
        oUltraGridColumn.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.Image = Nothing
        oUltraGridColumn.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        oUltraGridColumn.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        oUltraGridColumn.Header.VisiblePosition = 2
        oUltraGridColumn.LockedWidth = True
        oUltraGridColumn.Width = 45
        oUltraGridColumn.MinWidth = 45
        oUltraGridColumn.MaxWidth = 45
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        ' Text columns are left aligned, and unlike the icon columns they can be resized down to
        ' 20 pixels.
        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_Concepto)
        oUltraGridColumn.Header.VisiblePosition = 3
        oUltraGridColumn.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        oUltraGridColumn.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        oUltraGridColumn.Width = 170
        oUltraGridColumn.MinWidth = 20
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_ClienteProveedor)
        oUltraGridColumn.Header.VisiblePosition = 4
        oUltraGridColumn.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        oUltraGridColumn.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        ' The client or supplier column starts hidden but stays registered in the selector.
        oUltraGridColumn.Hidden = True
        oUltraGridColumn.Width = 190
        oUltraGridColumn.MinWidth = 20
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_Saldo)
        oUltraGridColumn.Header.VisiblePosition = 5
        ' The money column is right aligned in both header and cells.
        oUltraGridColumn.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        oUltraGridColumn.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        oUltraGridColumn.Width = 100
        oUltraGridColumn.MinWidth = 20
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_NroFactura)
        oUltraGridColumn.Header.VisiblePosition = 6
        oUltraGridColumn.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        oUltraGridColumn.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        oUltraGridColumn.Width = 100
        oUltraGridColumn.MinWidth = 20
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_Notas)
        oUltraGridColumn.Header.VisiblePosition = 7
        oUltraGridColumn.Width = 150
        oUltraGridColumn.MinWidth = 20
        ' The notes column also starts hidden, and no alignment is set for it.
        oUltraGridColumn.Hidden = True
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        ' The notification icon column uses the same fixed 45 pixel setup as the first three
        ' columns and is placed last, at position 8.
        oUltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTD_Notificacion)
        oUltraGridColumn.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        oUltraGridColumn.Header.Appearance.Image = Nothing
        oUltraGridColumn.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        oUltraGridColumn.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        oUltraGridColumn.Header.VisiblePosition = 8
        oUltraGridColumn.LockedWidth = True
        oUltraGridColumn.Width = 45
        oUltraGridColumn.MinWidth = 45
        oUltraGridColumn.MaxWidth = 45
        oUltraGridColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        oBandaTesoreriaDiaria.Columns.AddRange(New Infragistics.Win.UltraWinGrid.UltraGridColumn() {oUltraGridColumn})
        _selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(oUltraGridColumn.Key, String.Empty)

        ' agrega el nuevo origen de datos al grid
        oUdsGridTesoreriaDiaria.EndInit()
        ' The source closes init mode before the grid, in the reverse order of the BeginInit calls
        ' above.
        _grdTesoreriaDiaria.EndInit()
        IsLoading = False

    End Sub

    ''' <summary>
    ''' Actualiza la grilla de Tesoreria Diara
    ''' </summary>
    ''' <remarks>
    ''' Hay q actualizar toda la grilla, debido a que el apunte tiene fecha en el dia sombreado
    ''' y trata de preservar la posicion del scroll. Sino diera la impresion de que la grilla ha quedado colgada
    ''' </remarks>
    Private Sub ActualizarDataDelGridDiario(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

        ' objValores(8) declares nine elements, indexes 0 to 8, one per column. The same array is
        ' refilled for every entry before each Rows.Add.
        Dim oApunte As CysaTo.EntityClasses.ApunteEntity = Nothing
        ' dimensiona un array para almacenar los valores de cada fila
        Dim objValores(8) As Object
        Dim oFilaSeleccionada As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
        Dim oEmpresa As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Dim oEmpresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
        Dim oUsuarioConectado As AlroVio.UsuarioConectado = Nothing
        Dim oUsuario As CysaTo.EntityClasses.UsuarioEntity = Nothing
        Dim IconoIDTIpo As AlroVio.enIconIDTipo = AlroVio.enIconIDTipo.NODEFINIDO
        ' This is the sort key for the entity column: 1000 plus the sequence for a bank and 2000
        ' plus the sequence for a cash box. For example, bank 3 gives 1003 and cash 1 gives 2001,
        ' so banks sort ahead of cash boxes while sequences stay below 1000.
        Dim EntidadIDTipo As Integer = -1
        Dim EstatusIDTipo As GTAccesoCapaDatosSoporte.enDBApunteEstatus = GTAccesoCapaDatosSoporte.enDBApunteEstatus.PrevisibleReconocido
        ' The value -1 stands for no client or supplier and is stored as that cell's Tag.
        Dim nClienteProveedorID As Integer = -1
        Dim nValorAMostrar As Integer = -1
        Dim oFilaDeGridASeleccionar As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
        Dim oColumnaOrdenada As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim eSortIndicator As Infragistics.Win.UltraWinGrid.SortIndicator

        IsLoading = True

        'siempre se va a preservar
        If (bEvitarReseleccionarActivo AndAlso _grdTesoreriaDiaria.ActiveRow IsNot Nothing) And iActivoItemID < 0 Then
            iActivoItemID = DirectCast(_grdTesoreriaDiaria.ActiveRow.Tag, CysaTo.EntityClasses.ApunteEntity).Idapunte
        End If

        oEmpresaSeleccionada = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        oEmpresa = AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa
        oUsuarioConectado = AlroVio.SistemaPreferencias.UsuarioConectado
        ' Of these values, only oUsuarioConectado is read again below, to supply the colour for
        ' negative amounts.
        oUsuario = AlroVio.SistemaPreferencias.UsuarioConectado.Usuario

        ' Painting is suspended until EndUpdate while every row is cleared and rebuilt.
        _grdTesoreriaDiaria.BeginUpdate()
        DirectCast(_grdTesoreriaDiaria.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()
        ' The comparers are set again on each refresh and order rows by the cell Tag as an integer
        ' or a double. Without them, bitmaps could not be ordered and the formatted money text
        ' would compare character by character.
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_TipoApunte).SortComparer = New RalvoNia.SortParaIntegerTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Entidad).SortComparer = New RalvoNia.SortParaIntegerTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Estatus).SortComparer = New RalvoNia.SortParaIntegerTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Saldo).SortComparer = New RalvoNia.SortParaDoubleTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Notificacion).SortComparer = New RalvoNia.SortParaIntegerTag

        ' Only the entries of the day in _dtActualSelecionadaDia, within the current period, are
        ' listed.
        For Each oApunte In AlroVio.SistemaPreferencias.ActualPeriodo.Dia(_dtActualSelecionadaDia).Apuntes

            ' The icon type is kept both to pick the bitmap and as the sort Tag of the type cell.
            IconoIDTIpo = GTAyudaDeIconos.IconoParaGrid.ObtenerIconoIDTipoParaApunte(oApunte)

            objValores(0) = GTAyudaDeIconos.IconoParaGrid.ObtenerIconoParaApunteTipo(IconoIDTIpo, AlroVio.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            ' The bitmap size follows the user's row height; the value 2 is passed as it stands.
            objValores(1) = GTAyudaDeIconos.IconoParaGrid.ObtenerIconoParaEntidad(oApunte.EntidadDestino, AlroVio.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)

            Select Case oApunte.EntidadDestino.IdentidadTipo
                Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Banco
                    EntidadIDTipo = 1000 + oApunte.EntidadDestino.SecuenciaEntidad
                Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Caja
                    EntidadIDTipo = 2000 + oApunte.EntidadDestino.SecuenciaEntidad
                Case Else
                    Debug.Assert(False)
            End Select

            ' The status ID is cast to the enum once and then used for both the icon and the Tag.
            EstatusIDTipo = CType(oApunte.IdapunteEstatus, GTAccesoCapaDatosSoporte.enDBApunteEstatus)

            objValores(2) = GTAyudaDeIconos.IconoParaGrid.ObtenerIconoParaApunteEstatus(EstatusIDTipo, AlroVio.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            ' A concept that is empty after Trim is shown as "-".
            If oApunte.ConceptoApunte.Trim.Length = 0 Then
                objValores(3) = "-"
            Else
                objValores(3) = oApunte.ConceptoApunte
            End If

            ' The defaults are "-" and -1. Cobro and Pago show the client or supplier name and ID,
            ' or a localized placeholder between << >> when the field is null. The other three
            ' listed types show fixed localized text, and any unlisted type keeps "-".
            objValores(4) = "-"
            nClienteProveedorID = -1
            Select Case oApunte.IdapunteTipo
                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Cobro
                    ' The null test checks the IdclienteDEPRECATED field index before Cliente and
                    ' Idcliente are read; Pago does the same with the supplier fields.
                    If Not oApunte.TestCurrentFieldValueForNull(CysaTo.ApunteFieldIndex.IdclienteDEPRECATED) Then
                        objValores(4) = oApunte.Cliente.NombreCliente
                        nClienteProveedorID = CInt(oApunte.Idcliente)
                    Else
                        objValores(4) = "<< " & MitaVo.SoporteDeIdiomas.TomarTexto(10044) & " >>"
                    End If

                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Pago
                    If Not oApunte.TestCurrentFieldValueForNull(CysaTo.ApunteFieldIndex.IdproveedorDEPRECATED) Then
                        objValores(4) = oApunte.Proveedor.NombreProveedor
                        nClienteProveedorID = CInt(oApunte.Idproveedor)
                    Else
                        objValores(4) = "<< " & MitaVo.SoporteDeIdiomas.TomarTexto(10045) & " >>"
                    End If

                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.IncrementoCajaOBanco
                    objValores(4) = "<< " & MitaVo.SoporteDeIdiomas.TomarTexto(10046) & " >>"

                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.DecrementoCajaOBanco
                    objValores(4) = "<< " & MitaVo.SoporteDeIdiomas.TomarTexto(10047) & " >>"

                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Transferencia
                    objValores(4) = "<< " & MitaVo.SoporteDeIdiomas.TomarTexto(10048) & " >>"
            End Select

            ' Cobro, Transferencia and IncrementoCajaOBanco show the stored balance, while Pago
            ' and DecrementoCajaOBanco show it negated. For example, a Pago with SaldoApunte 150
            ' displays as -150.
            Select Case oApunte.IdapunteTipo
                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Cobro, GTAccesoCapaDatosSoporte.enDBApunteTipo.Transferencia, GTAccesoCapaDatosSoporte.enDBApunteTipo.IncrementoCajaOBanco
                    objValores(5) = AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(oApunte.SaldoApunte)

                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Pago, GTAccesoCapaDatosSoporte.enDBApunteTipo.DecrementoCajaOBanco
                    objValores(5) = AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(-oApunte.SaldoApunte)

            End Select

            ' The null test runs first, so FacturaApunte is read only when the field has a value;
            ' both null and empty invoices show "-".
            If oApunte.TestCurrentFieldValueForNull(CysaTo.ApunteFieldIndex.Factura) Then
                objValores(6) = "-"
            ElseIf oApunte.FacturaApunte.Length = 0 Then
                objValores(6) = "-"
            Else
                objValores(6) = oApunte.FacturaApunte
            End If

            ' OrElse short-circuits, so NotasApunte.Length is read only when the notes field is
            ' not null.
            If oApunte.TestCurrentFieldValueForNull(CysaTo.ApunteFieldIndex.NotasApunte) OrElse oApunte.NotasApunte.Length = 0 Then
                objValores(7) = "-"
            Else
                objValores(7) = oApunte.NotasApunte
            End If

            ' The notification flag is 0 or 1; it picks the icon and becomes the sort Tag.
            nValorAMostrar = 0
            If RalvoNia.PeriodoInfo.ApunteTieneNotificacion(oApunte) Then nValorAMostrar = 1
            objValores(8) = GTAyudaDeIconos.IconoParaGrid.ObtenerIconoParaNotificacionSimbol(nValorAMostrar, AlroVio.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            ' adiciona una nueva fila al origen de datos del grid
            DirectCast(_grdTesoreriaDiaria.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(objValores)

            ' The last row of the grid is taken as the row just added from objValores.
            oFilaSeleccionada = _grdTesoreriaDiaria.Rows(_grdTesoreriaDiaria.Rows.Count - 1)
            ' The row Tag holds the entity itself, which the active-row lookup above and
            ' SelecionarApunteGridTesoreriaDiaria read back by Idapunte.
            oFilaSeleccionada.Tag = oApunte

            ' These cell Tags are the sort keys read by the comparers set above; the client or
            ' supplier Tag holds its ID, or -1.
            oFilaSeleccionada.Cells(COLTD_TipoApunte).Tag = CObj(IconoIDTIpo)
            oFilaSeleccionada.Cells(COLTD_Entidad).Tag = CObj(EntidadIDTipo)
            oFilaSeleccionada.Cells(COLTD_Estatus).Tag = CObj(EstatusIDTipo)
            oFilaSeleccionada.Cells(COLTD_ClienteProveedor).Tag = CObj(nClienteProveedorID)
            oFilaSeleccionada.Cells(COLTD_Notificacion).Tag = CObj(nValorAMostrar)

            ' The balance Tag carries the same sign as the displayed text. It is black at zero or
            ' above and otherwise takes the user's negative colour, so a Pago of 150 stores -150
            ' and is coloured.
            Select Case oApunte.IdapunteTipo
                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Cobro, GTAccesoCapaDatosSoporte.enDBApunteTipo.Transferencia, GTAccesoCapaDatosSoporte.enDBApunteTipo.IncrementoCajaOBanco
                    oFilaSeleccionada.Cells(COLTD_Saldo).Tag = CObj(oApunte.SaldoApunte)
                    oFilaSeleccionada.Cells(COLTD_Saldo).Appearance.ForeColor = CType(IIf(oApunte.SaldoApunte >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos), System.Drawing.Color)

                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Pago, GTAccesoCapaDatosSoporte.enDBApunteTipo.DecrementoCajaOBanco
                    oFilaSeleccionada.Cells(COLTD_Saldo).Tag = CObj(-oApunte.SaldoApunte)
                    oFilaSeleccionada.Cells(COLTD_Saldo).Appearance.ForeColor = CType(IIf(-oApunte.SaldoApunte >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos), System.Drawing.Color)
            End Select

            ' The entity cell shows an icon only, so the entity name is given as its tooltip.
            oFilaSeleccionada.Cells(COLTD_Entidad).ToolTipText = oApunte.EntidadDestino.NombreEntidad

            ' The row whose entry ID matches iActivoItemID is remembered so it can be activated
            ' after the loop; with the default -1, a match needs an entry whose ID is -1.
            If oApunte.Idapunte = iActivoItemID Then
                oFilaDeGridASeleccionar = oFilaSeleccionada
            End If

        Next

        _grdTesoreriaDiaria.EndUpdate()

        ' ordena la columna por el mismo indicador con que venia
        If _grdTesoreriaDiaria.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            oColumnaOrdenada = _grdTesoreriaDiaria.DisplayLayout.Bands(0).SortedColumns(0)
            eSortIndicator = _grdTesoreriaDiaria.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            oColumnaOrdenada.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
            oColumnaOrdenada.SortIndicator = eSortIndicator
        End If

        ' selecciona la fila activa del grid, manteniendo el scroll
        If oFilaDeGridASeleccionar IsNot Nothing Then
            _grdTesoreriaDiaria.ActiveRow = oFilaDeGridASeleccionar
            ' si no habia apunte seleccionado, seleccionar el primer apunte de la grilla
        ElseIf _grdTesoreriaDiaria.Rows.Count > 0 Then
            _grdTesoreriaDiaria.ActiveRow = _grdTesoreriaDiaria.Rows(0)
        End If
        ' The PeriodoCambiado marker is reset to an empty Integer? after the refresh.
        _LastPerformedAction.PeriodoCambiado = CType(Nothing, Integer?)

        ' The title text, text 36404 plus the long date of the selected day, is updated and the
        ' control repainted only while the daily view is active.
        If _actualVista = enCurrentNotebookView.TesoreriaDiaria Then
            _fondoDeControl.LlevarTexto(TEXTO_GridTitulo, MitaVo.SoporteDeIdiomas.TomarTexto(36404) & " - " & RalvoNia.CalendarioInfo.ObtenerFechaLargo(_dtActualSelecionadaDia))
            Me.Invalidate()
        End If
        ' The grid is refreshed after the new active row is set.
        _grdTesoreriaDiaria.Refresh()
        IsLoading = False
    End Sub


    ''' <summary>
    ''' Walks the grid rows in order and compares each row Tag's Idapunte with the given entry. The
    ''' first match is activated and the grid refreshed, and if nothing matches the active row is
    ''' left unchanged. It relies on every row Tag being an ApunteEntity, as
    ''' ActualizarDataDelGridDiario sets it.
    ''' </summary>
    Private Sub SelecionarApunteGridTesoreriaDiaria(ByVal apunte As CysaTo.EntityClasses.ApunteEntity)

        Dim oFila As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
        Dim oRowEnumerator As Infragistics.Win.UltraWinGrid.RowEnumerator


        oFila = Nothing
        oRowEnumerator = _grdTesoreriaDiaria.Rows.GetEnumerator
        While oRowEnumerator.MoveNext
            oFila = CType(oRowEnumerator.Current, Infragistics.Win.UltraWinGrid.UltraGridRow)
            If DirectCast(oFila.Tag, CysaTo.EntityClasses.ApunteEntity).Idapunte = apunte.Idapunte Then
                _grdTesoreriaDiaria.ActiveRow = oFila
                _grdTesoreriaDiaria.Refresh()
                Exit While
            End If
        End While

    End Sub
#End Region

#End Region

End Class

Imports Infragistics.Win.UltraWinGrid
Imports MimeNix
Imports DorraVik
Imports RalvoNia
Imports AlroVio
Imports CysaTo


Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region " Controles del Formulario "


#Region " Pannel Superior del plug-in "

#End Region


#End Region

#Region " Inicializacion del Plug-in "


#Region " Inicializacion de CDS "


    Private Sub InicializarCDS()

        ' \\ Todos los WinForms que tienen que ver con idiomas deberian subscribirse a este evento. //
        AgregarCDS(enCDS.ActIdioma, AddressOf _CDS_ActIdioma)

        ' \\ Necesario poder viajar en el tiempo cuando se cambia de periodo, empresa o usuario conectado. //
        AgregarCDS(enCDS.ActUsuarioConectado, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos)
        ' User, company and period changes share one handler, so it must behave correctly
        ' whichever of the three fired.
        AgregarCDS(enCDS.ActEmpresaCambiar, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos)
        AgregarCDS(enCDS.ModPeriodos, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos)

        ' \\ Es un CDS para actualizar las cosas que tienen que ver con la empresa que cambio. //
        AgregarCDS(enCDS.ModEmpresaAct, AddressOf _CDS_ModEmpresaAct)

        '\\ Plug-ins se debe subscribir a este CDS para avisarme cuando se abre un WinForm. //
        AgregarCDS(enCDS.ActPlugInPantallaAbierta, AddressOf _CDS_ActPlugInPantallaAbierta)

        ' \\ Me desplazo en el tiempo dia y voy a la pantalla del Escritorio. //
        AgregarCDS(enCDS.VisFechaEnEscritorio, AddressOf _CDS_VisFechaEnEscritorio)

        ' \\ Cuando los apuntes cambian debo actualizar todos los WinForms que muestren cantidades. //
        AgregarCDS(enCDS.ModApuntes, AddressOf _CDS_ModApuntes_ModPresentacionMoneda_ModUsuarioActColorRemanentesNegativos)
        ' Showing a single entry has its own handler, separate from the ModApuntes refresh
        ' above.
        AgregarCDS(enCDS.VisApunte, AddressOf _CDS_VisApunte)

        ' \\ Solo me interesa saber si algun dia no laborable cambio... //
        AgregarCDS(enCDS.ModDiaNoLaborables, AddressOf _CDS_ModDiaNoLaborables)
        AgregarCDS(enCDS.ModUsuarioActPermisos, AddressOf _CDS_ModUsuarioActPermisos)
        AgregarCDS(enCDS.ModUsuarioActColorDiasNoLaborables, AddressOf _CDS_ModUsuarioActColorDiasNoLaborables)

        ' \\ Necesito pintar los movimientos en rojo en caso de personalizacion del usuario. //
        AgregarCDS(enCDS.ModUsuarioActColorRemanentesNegativos, AddressOf _CDS_ModApuntes_ModPresentacionMoneda_ModUsuarioActColorRemanentesNegativos)

        ' \\ Necesito pintar los puntos de color en caso de personalizacion del usuario. //
        AgregarCDS(enCDS.ModUsuarioActPresentacionVisual, AddressOf _CDS_ModUsuarioActPresentacionVisual)

        ' \\ Cuando se realizo un cambio en una AL // 
        AgregarCDS(enCDS.ActAL, AddressOf _CDS_ActAL)

        ' \\ Cuando se crea un nuevo dia hay que actializar las filas de la tesoreria diaria. 
        AgregarCDS(enCDS.ActDiaNuevo, AddressOf _CDS_ActDiaNuevo)

        ' // Se modifico un Concepto de usuario, \\
        AgregarCDS(enCDS.ModConceptoDeUsuarioActivo, AddressOf _CDS_ModApuntes_ModPresentacionMoneda_ModUsuarioActColorRemanentesNegativos)

        ' // Se creo un nuevo concepto \\
        AgregarCDS(enCDS.ModConceptos, AddressOf _CDS_ModEntidades_ModConceptos)
        AgregarCDS(enCDS.ModConceptosDeUsuario, AddressOf _CDS_ModEntidades_ModConceptos)

    End Sub

#End Region

#Region " Inicializacion de Controles "


    ''' <summary>
    ''' Each method called here builds its grid before the selector and helper that wrap it.
    ''' </summary>
    Private Sub InicializarGrids()
        ' \\ Inicializo los grids del objeto en la board. //
        ' // inicializo el grid mensual. \\
        Me.InicializarGridMensual()
        ' // inicializo el grid semanal. \\
        Me.InicializarGridSemanal()
        ' // inicializo el grid diario. \\
        Me.InicializarGridDia()
        ' // inicializo el grid de la tesoreria diaria. \\
        Me.InicializarGridTesoreriaDiaria()
        ' // inicializo el grid de la Tesoreria Diaria Total. \\
        Me.InicializarGridTesoreriaDiariaTotal()
    End Sub


    Private Sub InicializarControles()


        ' \\ Inicializo cada control del Plug-In. //

        '- Inicializo el control Calendario
        Me.InicializarCalendario()

    End Sub


    Private Sub InicializarCalendario()
        ' Opens the day view on the machine's date at the time of initialization. This call
        ' does not move the calendar if the date changes later.
        Me.ctrlCalendario.LlevarActualCalendarioVista(GTCalendarioBox.enActualCalendarioVista.Dias, Date.Today)
    End Sub


#End Region

#Region " Inicializacion de TextosLibres "


    Private Sub InicializarTextoLibres()

        ' The period text starts empty. Only its position (15, 12) is fixed here, with zero
        ' width and height.
        Me._fondoDeControl.LlevarTextoLibre(TEXTO_Periodo, _
            String.Empty, _
            New Drawing.RectangleF(15, 12, 0, 0), _
            DorraVik.SchemaFuente.FuenteScreenInfo, _
             Brushes.Black)

        ' Unlike the period text, this entry is centred and starts from an all-zero rectangle.
        Me._fondoDeControl.LlevarTextoLibre(TEXTO_GridTitulo, _
            String.Empty, _
            New Drawing.RectangleF(0, 0, 0, 0), _
            StringAlignment.Center, _
            DorraVik.SchemaFuente.FuenteGridCabecera, _
            Brushes.Black)

    End Sub


#End Region

#Region " Inicializacion Eventos "


    ''' <summary>
    ''' Every handler below is attached to a grid or scroll helper field that is Nothing until
    ''' InicializarGrids assigns it. This method must therefore run after InicializarGrids, or
    ''' AddHandler throws a NullReferenceException.
    ''' </summary>
    Private Sub InicializarEventosDeControles()

        AddHandler Me.ctrlTopBar.IsMinimizedChanged, AddressOf _ctrlTopBarIsMinimizedChanged
        AddHandler Me.Resize, AddressOf _Resize
        AddHandler Me.btnNotebookViewTesoreriaDiaria.OnButtonClicked, AddressOf _vistaOnButtonClicked
        AddHandler Me.btnNotebookViewDiario.OnButtonClicked, AddressOf _vistaOnButtonClicked
        AddHandler Me.btnNotebookViewSemanal.OnButtonClicked, AddressOf _vistaOnButtonClicked
        AddHandler Me.btnNotebookViewMensual.OnButtonClicked, AddressOf _vistaOnButtonClicked

        AddHandler Me.btnGridDiaPrevio.OnButtonClicked, AddressOf _btnGridDiaPrevioOnButtonClicked
        AddHandler Me.btnGridDiaSiguiente.OnButtonClicked, AddressOf _btnGridDiaSiguienteOnButtonClicked

        ' _gridAfterRowActivate, _gridDoubleClickRow and _gridKeyDown are shared across the
        ' grids, so anything grid-specific inside them has to be decided from the sender.
        AddHandler Me._grdMensual.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler Me._grdMensual.BeforeColPosChanged, AddressOf _grdMensualBeforeColPosChanged
        AddHandler Me._grdMensual.DoubleClickRow, AddressOf _gridDoubleClickRow
        AddHandler Me._grdMensual.KeyDown, AddressOf _gridKeyDown
        AddHandler Me._grdMensual.BeforeRowActivate, AddressOf _gridMensualBeforeRowActivate
        AddHandler Me._grdMensual.MouseDown, AddressOf _gridMensualMouseDown

        AddHandler Me._grdSemanal.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler Me._grdSemanal.BeforeColPosChanged, AddressOf _grdSemanalBeforeColPosChanged
        AddHandler Me._grdSemanal.DoubleClickRow, AddressOf _gridDoubleClickRow
        AddHandler Me._grdSemanal.KeyDown, AddressOf _gridKeyDown
        AddHandler Me._grdSemanal.BeforeRowActivate, AddressOf _gridSemnalBeforeRowActivate
        AddHandler Me._grdSemanal.MouseDown, AddressOf _grdSemanalMouseDown

        AddHandler Me._grdDia.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler Me._grdDia.BeforeColPosChanged, AddressOf _grdDiaBeforeColPosChanged
        AddHandler Me._grdDia.DoubleClickRow, AddressOf _gridDoubleClickRow
        AddHandler Me._grdDia.BeforeRowActivate, AddressOf _gridDiaBeforeRowActivate
        AddHandler Me._grdDia.KeyDown, AddressOf _gridKeyDown
        AddHandler Me._grdDia.MouseDown, AddressOf _grdDiaMouseDown

        ' The total grid receives no row activation, double-click or key events, only mouse
        ' presses.
        AddHandler Me._grdTesoreriaDiariaTotal.MouseDown, AddressOf _grdTesoreriaDiariaTotalMouseDown

        AddHandler Me._grdTesoreriaDiaria.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler Me._grdTesoreriaDiaria.BeforeColPosChanged, AddressOf _grdTesoreriaDiariaBeforeColPosChanged
        AddHandler Me._grdTesoreriaDiaria.DoubleClickRow, AddressOf _gridDoubleClickRow
        AddHandler Me._grdTesoreriaDiaria.KeyDown, AddressOf _gridKeyDown


        AddHandler Me.ctrlCalendario.OnDiaActivoCambiar, AddressOf Me._ctrlCalendarioOnDiaActivoCambiar


        ' The same two overflow handlers serve the day, weekly and monthly helpers, so they
        ' too must tell the helpers apart by sender. The daily-cash helper is not wired to
        ' them here.
        AddHandler Me._grdDiaAyudaGridScrollBar.OnArribaOverflow, AddressOf Me._scrollBarOnArribaOverflow
        AddHandler Me._grdDiaAyudaGridScrollBar.OnAbajoOverflow, AddressOf Me._scrollBarOnAbajoOverflow

        AddHandler Me._grdSemanalAyudaGridScrollBar.OnArribaOverflow, AddressOf Me._scrollBarOnArribaOverflow
        AddHandler Me._grdSemanalAyudaGridScrollBar.OnAbajoOverflow, AddressOf Me._scrollBarOnAbajoOverflow

        AddHandler Me._grdMensualAyudaGridScrollBar.OnArribaOverflow, AddressOf Me._scrollBarOnArribaOverflow
        AddHandler Me._grdMensualAyudaGridScrollBar.OnAbajoOverflow, AddressOf Me._scrollBarOnAbajoOverflow

    End Sub


#End Region

#Region " Inicializacion Grids "


    Private Sub InicializarGridMensual()

        Me._grdMensual = GridSkinCuaderno.GridSkinNormal(Me.Controls, "grdMensual", 0, 117)
        ' The column selector wraps the grid just created, so the grid has to be built first.
        Me._selectorColumnaMensual = New SelectorColumna(Me._grdMensual)

        Me.InicializarGridColumsMensual()

        ' The helper is created after the columns are set up and receives the month-name
        ' column key. Keep that order if the column setup is moved.
        Me._grdMensualAyudaGridScrollBar = New AyudaGridScrollBar(Me.Controls, _grdMensual, COLME_NombreMes, False, False)

    End Sub


    Private Sub InicializarGridSemanal()

        Me._grdSemanal = GridSkinCuaderno.GridSkinNormal(Me.Controls, "grdSemanal", 1, 117)
        Me._selectorColumnaSemanal = New SelectorColumna(Me._grdSemanal)

        ' \\ inicializacion de las columnas // a cargar en el control grid //
        Me.InicializarGridColumsSemanal()

        Me._grdSemanalAyudaGridScrollBar = New AyudaGridScrollBar(Me.Controls, _grdSemanal, COLSE_NroSemana, False, False)

    End Sub


    Private Sub InicializarGridDia()

        Me._grdDia = GridSkinCuaderno.GridSkinNormal(Me.Controls, "grdDia", 2, 117)
        Me._selectorColumnaDia = New SelectorColumna(Me._grdDia)

        Me.InicializarGridColumsDia()

        Me._grdDiaAyudaGridScrollBar = New AyudaGridScrollBar(Me.Controls, _grdDia, COLDI_NombreDia, False, False)

    End Sub


    Private Sub InicializarGridTesoreriaDiaria()

        Me._grdTesoreriaDiaria = GridSkinCuaderno.GridSkinNormal(Me.Controls, "grdTesoreriaDiaria", 3, 117)
        Me._selectorColumnaTesoreriaDiaria = New SelectorColumna(Me._grdTesoreriaDiaria)

        Me.InicializarGridColumsTesoreriaDiaria()

        Me._grdTesoreriaDiariaAyudaGridScrollBar = New AyudaGridScrollBar(Me.Controls, _grdTesoreriaDiaria, COLTD_Concepto, False, False)

    End Sub


    Private Sub InicializarGridTesoreriaDiariaTotal()

        ' \\ dibujo el control grid //
        Me._grdTesoreriaDiariaTotal = GridSkinPlugIn.GridSkinPresentacionAbajo(Me.Controls, Me.Size, "grdTesoreriaDiariaTotal", 4, 53)
        Me._selectorColumnaTesoreriaDiariaTotal = New SelectorColumna(Me._grdTesoreriaDiariaTotal)

        ' \\ inicializacion de las columnas // a cargar en el control grid //
        Me.InicializarGridColumsTesoreriaDiariaTotal()

    End Sub


#End Region


#End Region


End Class

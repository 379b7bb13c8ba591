Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports DorraVik.SchemaFuente
Imports DorraVik

Imports AlroVio
Imports AlroVio.SistemaPreferencias

Imports MimeNix.GTTextBoxMultiline

Imports MitaVo.SoporteDeIdiomas

Imports GTAccesoCapaDatosSoporte.SoporteInfoSistema
Imports GTAccesoCapaDatosSoporte

Imports TelsaTra

Imports RalvoNia.Lccre

Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.FactoryClasses

Public Class frmAbout

#Region " Constants "
    ''' <summary>
    ''' Each of these keys is passed to LlevarTextoLibre with one of the four free-text blocks drawn
    ''' in LlevarControlesPosicion.
    ''' </summary>
    Private Const TEXTO_NombreProducto As String = "NombreProducto"
    Private Const TEXTO_Copyright As String = "Copyright"
    Private Const TEXTO_Advertencia As String = "Advertencia"
    Private Const TEXTO_Derechos As String = "Derechos"
#End Region

#Region " Constructor "
    ''' <summary>
    ''' The order matters: LlevarControlesPosicion reads PantallaBackgroundPaint, which
    ''' InicializarPantalla creates, so swapping those two calls would fail on a null skin.
    ''' EsInitializado is set only after every step has run.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Defines el tipo de Modo en que estas pantallas comenzarán
        '' Este Modo es especialmente diseñado para la pantalla Login
        ModoPantalla = IBackgroundSkinBase.enModoPantalla.Login

        ''Inicializa los componenentes graficos de la pantalla
        InicializarPantalla()

        ''Llevar los controles y sus posiciones
        LlevarControlesPosicion()

        ''Inicializo los eventos que se producen en la Pantalla
        InicializarEventosDePantalla()

        ''Inicializo los controles
        InicializarControles()

        ''Inicializo los titulos de los campos
        InicializarCamposTitulos()

        ''Inicializamos las validaciones
        InicializarValidacion()

        ''Inicializamos la pantalla
        EsInitializado = True

    End Sub

    Private Sub InicializarPantalla()
        '' Define que la pantalla siempre estará en su tamaño minimo
        PermiteCambiarTamano = False

        '' Para esta pantalla se permite que se cierre.
        PermiteCerrar = True

        ''Define el Fondo de la pantalla
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        ' The About logo is set on the skin object, not on the form, so it is painted together
        ' with the free-text blocks.
        PantallaBackgroundPaint.BackgroundImage = My.Resources.DalneniaLogoAbout

        Me.Header = TomarTexto(5000)
        Me.HeaderImage = My.Resources.GestionTesoreria_48x48

        ' The three option buttons map to F1, F2 and F3 and report options 1, 2 and 3 to
        ' OpcionSelected. Option 2 may later be hidden by LlevarControlesPosicion.
        SetButtonOpcion1Visible(True, My.Resources.SimbolPregunta_24x24, Nothing, TomarTexto(77000), Keys.F1)
        SetButtonOpcion2Visible(True, My.Resources.Licencia_24x24, Nothing, TomarTexto(77001), Keys.F2)
        SetButtonOpcion3Visible(True, My.Resources.Contrato_24x24, Nothing, TomarTexto(77002), Keys.F3)

    End Sub
#End Region

#Region " Pantalla "
    ''' <summary>
    ''' Computes every position from a running vertical offset (iCabeceraAreaTextoHeight): each
    ''' block is drawn at the current offset, measured, and the offset is advanced by its height
    ''' plus a gap. The form height is set last from the final offset. The method also runs again
    ''' from ManejarLicencia, so each call must produce the whole layout from scratch.
    ''' </summary>
    Private Sub LlevarControlesPosicion()
        Dim iCabeceraAreaTextoHeight As Integer = -1
        Dim iBordeAncho As Integer = -1

        Dim iMargenHorz As Integer = -1

        Dim CampoCabeceraHeight As Integer = -1
        Dim BOTONEsHeight As Integer = -1

        Dim iPantallaMinimoDelAncho As Integer = -1
        Dim iMargenVert As Integer = -1

        Dim grCanva As Graphics = Nothing

        Dim fuenteCamposTitulos As Font


        '' Comienzo de la Pantalla
        iCabeceraAreaTextoHeight = PantallaBackgroundPaint.CabeceraLineaTope + PantallaBorde
        iBordeAncho = PantallaBorde
        iMargenHorz = PantallaControlesIncrHorz
        CampoCabeceraHeight = CampoIncrementoVerticalConCabecera
        BOTONEsHeight = BotoneHeight
        iMargenVert = PantallaControlesIncrVert
        ' Minimum text width in pixels. With a 10-pixel border the form becomes 4*10+450 = 490
        ' wide and each text rectangle starts at x=20 with width 450.
        iPantallaMinimoDelAncho = 450

        '' Iniciamos el Canva
        Dim bmpCanva As New Bitmap(1, 1)
        ' A 1x1 bitmap exists only to obtain a Graphics for MeasureString. It is disposed at the
        ' end of the method.
        grCanva = Graphics.FromImage(bmpCanva)

        '' Utilizaremos pixel para la dimensiones
        grCanva.PageUnit = GraphicsUnit.Pixel

        '' Buscamos el tipo de licencia
        Dim byTipo As Integer = ObtenerTipoLicencia()
        Dim iAnchoNumero As Integer = -1
        Dim iAnchoTexto As Integer = -1

        Dim iLineItems As Integer = -1


        Dim rctLineaMonto As RectangleF
        Dim strSaldoDelDiaTexto As String = String.Empty

        ' Determina el ancho de la pantalla
        Me.Width = (iBordeAncho * 4) + iPantallaMinimoDelAncho

        ' Llevar texto de la Versión
        strSaldoDelDiaTexto = TomarTexto(10000) & " " & TomarTexto(10017) & " " & SistemaPreferencias.VersionAplicacion

        ' Zero height is passed here; only the width limits the text when it is drawn and
        ' measured.
        rctLineaMonto = New RectangleF(iBordeAncho * 2, iCabeceraAreaTextoHeight, Me.Width - (iBordeAncho * 4), 0)
        fuenteCamposTitulos = New Font(SchemaFuente.FuenteCamposTitulos.Name, SchemaFuente.FuenteCamposTitulos.Size, FontStyle.Italic Or FontStyle.Bold, GraphicsUnit.Point)
        PantallaBackgroundPaint.LlevarTextoLibre(TEXTO_NombreProducto, strSaldoDelDiaTexto, rctLineaMonto, StringAlignment.Center, fuenteCamposTitulos, Brushes.Black, False)
        ' The measured Single height is stored in an Integer, so it is rounded before being added
        ' to the offset.
        iLineItems = grCanva.MeasureString(strSaldoDelDiaTexto, fuenteCamposTitulos, New SizeF(rctLineaMonto.Width, rctLineaMonto.Height)).Height

        'Avanza un espacio
        iCabeceraAreaTextoHeight += (iLineItems + 2)

        '' Muestra el Copyright del Software
        strSaldoDelDiaTexto = My.Application.Info.Copyright

        rctLineaMonto = New RectangleF(iBordeAncho * 2, iCabeceraAreaTextoHeight, Me.Width - (iBordeAncho * 4), 0)
        fuenteCamposTitulos = New Font(SchemaFuente.FuenteCamposContenido.Name, SchemaFuente.FuenteCamposContenido.Size, FontStyle.Italic, GraphicsUnit.Point)
        PantallaBackgroundPaint.LlevarTextoLibre(TEXTO_Copyright, strSaldoDelDiaTexto, rctLineaMonto, StringAlignment.Center, fuenteCamposTitulos, Brushes.Black)
        iLineItems = grCanva.MeasureString(strSaldoDelDiaTexto, fuenteCamposTitulos, New SizeF(rctLineaMonto.Width, rctLineaMonto.Height)).Height

        txtLicense.Font = SchemaFuente.FuenteCamposContenido

        '' Llevar Info de la AL
        Select Case byTipo
            Case 1
                iAnchoNumero = grCanva.MeasureString(TomarTextoConArgs(76400, ObtenerInfoSistema(enDBInfoSistema.RazonSocial)), txtLicense.Font).Width
                iAnchoTexto = grCanva.MeasureString(TomarTextoConArgs(76401, ObtenerInfoSistema(enDBInfoSistema.Distribuidor)), txtLicense.Font).Width

                ' A valid licence (type 1) hides the licence button, so option 2 cannot be chosen.
                SetButtonOpcion2Visible(False, My.Resources.Licencia_24x24, Nothing, TomarTexto(76401), Keys.F2)

            Case 2
                iAnchoNumero = grCanva.MeasureString(TomarTextoConArgs(76400, "[" & TomarTexto(76600) & "]"), txtLicense.Font).Width
                iAnchoTexto = grCanva.MeasureString(TomarTextoConArgs(76401, TomarTexto(76605)), txtLicense.Font).Width

            Case Else
                iAnchoNumero = grCanva.MeasureString(TomarTextoConArgs(76400, "[" & TomarTexto(76600) & "]"), txtLicense.Font).Width
                iAnchoTexto = grCanva.MeasureString(TomarTextoConArgs(76401, TomarTexto(76604)), txtLicense.Font).Width

        End Select

        ' Keeps the wider of the two lines, adds 10 pixels of padding and enforces a 180-pixel
        ' minimum. For example, widths 150 and 120 give 160, which is raised to 180.
        If iAnchoTexto > iAnchoNumero Then iAnchoNumero = iAnchoTexto

        iAnchoNumero += 10
        If iAnchoNumero < 180 Then iAnchoNumero = 180

        Select Case byTipo
            Case 1
                txtLicense.Text = TomarTextoConArgs(76400, ObtenerInfoSistema(enDBInfoSistema.RazonSocial)) & Environment.NewLine & _
                                     TomarTextoConArgs(76401, ObtenerInfoSistema(enDBInfoSistema.Distribuidor))

            Case 2
                txtLicense.Text = TomarTextoConArgs(76400, "[" & TomarTexto(76600) & "]") & Environment.NewLine & _
                                     TomarTextoConArgs(76401, TomarTexto(76605))

            Case Else
                txtLicense.Text = TomarTextoConArgs(76400, "[" & TomarTexto(76600) & "]") & Environment.NewLine & _
                                     TomarTextoConArgs(76401, TomarTexto(76604))

        End Select

        iCabeceraAreaTextoHeight = iCabeceraAreaTextoHeight + (iLineItems + iMargenHorz)

        txtLicense.Top = iCabeceraAreaTextoHeight
        ' Centers the box on the form. With a 490-wide form and a 180-wide box, Left is 245-90 =
        ' 155.
        txtLicense.Left = CInt(Me.Width / 2 - iAnchoNumero / 2)
        txtLicense.Width = iAnchoNumero

        txtLicense.Enabled = False
        txtLicense.AutoSizeHeight = True

        ' AutoSizeHeight is on by this point, so the box's height is read after it fits its two
        ' lines. The warning text then starts below it.
        iCabeceraAreaTextoHeight = txtLicense.Top + txtLicense.Height + iMargenHorz

        '' Avisa Mensaje de advertencia
        strSaldoDelDiaTexto = TomarTexto(76602)

        rctLineaMonto = New RectangleF(iBordeAncho * 2, iCabeceraAreaTextoHeight, Me.Width - (iBordeAncho * 4), 0)
        fuenteCamposTitulos = SchemaFuente.FuenteCamposContenido
        PantallaBackgroundPaint.LlevarTextoLibre(TEXTO_Advertencia, strSaldoDelDiaTexto, rctLineaMonto, StringAlignment.Near, fuenteCamposTitulos, Brushes.Black, True)
        iLineItems = grCanva.MeasureString(strSaldoDelDiaTexto, fuenteCamposTitulos, New SizeF(rctLineaMonto.Width, rctLineaMonto.Height)).Height

        iCabeceraAreaTextoHeight = iCabeceraAreaTextoHeight + (iLineItems + 10)

        '' Muestra los Derechos del Software
        strSaldoDelDiaTexto = TomarTexto(76603)

        rctLineaMonto = New RectangleF(iBordeAncho * 2, iCabeceraAreaTextoHeight, Me.Width - (iBordeAncho * 4), 0)
        fuenteCamposTitulos = New Font(SchemaFuente.FuenteCamposContenido.Name, SchemaFuente.FuenteCamposContenido.Size, FontStyle.Italic, GraphicsUnit.Point)
        PantallaBackgroundPaint.LlevarTextoLibre(TEXTO_Derechos, strSaldoDelDiaTexto, rctLineaMonto, StringAlignment.Near, fuenteCamposTitulos, Brushes.Black)
        iLineItems = grCanva.MeasureString(strSaldoDelDiaTexto, fuenteCamposTitulos, New SizeF(rctLineaMonto.Width, rctLineaMonto.Height)).Height

        '' Finalmente, determina el tamaño de la pantalla
        Me.Height = iCabeceraAreaTextoHeight + iLineItems + BOTONEsHeight + (iBordeAncho * 3)

        grCanva.Dispose()
        bmpCanva.Dispose()

    End Sub

    Private Sub InicializarCamposTitulos()

    End Sub

    Private Sub InicializarValidacion()

    End Sub

#End Region

#Region " Eventos de la Pantalla "

    Private Sub InicializarEventosDePantalla()
    End Sub

#End Region

#Region " Eventos de controles "

#Region " Inicializar controles "

    Private Sub InicializarControles()
        '' Varias 
        InicializarVarias()

    End Sub


    Private Sub InicializarVarias()
    End Sub

#End Region

#End Region

#Region " Propiedades "

    Private _dtFechaInstalacion As Date = Nothing
    Private _bAL As Boolean = False

    ''' <summary>
    ''' Becomes True only after the licence dialog opened from option 2 reports AL. Otherwise it
    ''' stays False.
    ''' </summary>
    Public ReadOnly Property AL() As Boolean
        Get
            Return _bAL
        End Get
    End Property

#End Region

#Region " Opciones "

    ''' -------------------------------------------------------------------------------
    ''' <summary>
    ''' Proceso la Opcion que genero el llamado a este metodo
    ''' </summary>
    ''' <param name="iNroDeOpcion"></param>
    ''' -------------------------------------------------------------------------------
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        ' Option numbers other than 1, 2 and 3 are ignored.
        Select Case iNroDeOpcion
            Case 1
                ManejarVisualizarInformacionDelSistema()

            Case 2
                ManejarLicencia()

            Case 3
                ManejarInformacionLegal()
        End Select
    End Sub

    Private Sub ManejarVisualizarInformacionDelSistema()
        Dim oProcess As Process = Nothing
        Dim strMsjError As String = String.Empty

        oProcess = New Process()
        oProcess.StartInfo.FileName = "Msinfo32.exe"
        oProcess.StartInfo.Arguments = ""
        Try
            ' If the process fails to start, the exception message from the DALNENIAAyudaError
            ' helper is added, after a blank line, into text 77600 and shown modally. The Process
            ' object is disposed on both paths.
            oProcess.Start()
        Catch ex As Exception
            strMsjError = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, TomarTextoConArgs(77600, strMsjError), _
                                                frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
        End Try
        oProcess.Dispose()

    End Sub
    Private Sub ManejarLicencia()
        Dim frmLicenciaOP As frmLCMensajeAL = Nothing

        ' The install date passed here is set only when ObtenerTipoLicenciaDemo parsed both stored
        ' dates. After a valid licence it keeps its default Date value.
        frmLicenciaOP = New frmLCMensajeAL(_dtFechaInstalacion, False)
        frmLicenciaOP.ShowDialog()

        If frmLicenciaOP.AL Then
            _bAL = True
            ' Re-running the layout re-evaluates the licence type, redraws the text blocks, and
            ' rebuilds and resizes the licence box.
            LlevarControlesPosicion()
        End If

    End Sub

    Private Sub ManejarInformacionLegal()
        Dim frmInformacionOP As frmInformacion = Nothing

        frmInformacionOP = New frmInformacion(New Text.StringBuilder(TomarTexto(80000)), TomarTexto(77002), My.Resources.Contrato_48x48)
        frmInformacionOP.ShowDialog(Me)
        frmInformacionOP.Dispose()
        frmInformacionOP = Nothing

    End Sub

#End Region

#Region " Pasos Validaciones y Opcion "

    ''' <summary>
    ''' The constructor sets Login mode, so this returns True unless ModoPantalla is changed
    ''' afterwards. Only then does the first-level field validation decide.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bValido As Boolean = True

        '' Validacion para modo Login
        If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Login Then Return True

        '' Doy Inicio a las Validaciones de Campos
        bValido = CampoValidacionValidarPrimerNivel()

        Return bValido

    End Function

    ''' <summary>
    ''' Accepting has no side effects and always reports success.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean

        Dim Exito As Boolean = True

        Exito = True

        Return Exito

    End Function

#End Region

#Region " Auxiliares "

    ''' <summary>
    ''' Returns 1, 2 or 3. Without a stored serial, or when the generated code differs from it, the
    ''' answer comes from ObtenerTipoLicenciaDemo.
    ''' </summary>
    Private Function ObtenerTipoLicencia() As Integer
        '' Trae el Tipo de la AL
        '' 1 - Licencia Correcta
        '' 2 - Licencia Demo
        '' 3 - Licencia Expirada
        Dim iTipoLicencia As Integer = -1

        Dim strNumeroDeSerie As String = String.Empty
        Dim strNumeroKeyGenerada As String = String.Empty
        Dim strCodigoDeLaKeyGenerada As String = String.Empty
        Dim strFormato As String = String.Empty
        Dim dtServidor As Date = Nothing
        Dim dtFechaNumeroSerie As Date = Nothing

        '' Tomamos la fecha del servidor       
        dtServidor = Now

        '' Busca los datos del serial
        strNumeroDeSerie = ObtenerValorInfoSistema(5)
        ' InfoSistema ids 5 and 4 supply the serial and the key. A missing or duplicated row
        ' yields an empty string.
        strNumeroKeyGenerada = ObtenerValorInfoSistema(4)

        '' Compara los dos numeros de Keys
        If strNumeroDeSerie.Length > 0 Then
            If strNumeroDeSerie.Length = 0 Or strNumeroKeyGenerada.Length = 0 Then
                '' No está Completa
                iTipoLicencia = ObtenerTipoLicenciaDemo(dtServidor)

            Else
                '' Busco el formato
                strFormato = SistemaPreferencias.FX

                '' Ultima instancia instancia
                DcrCV(strNumeroDeSerie, dtFechaNumeroSerie)
                ' DcrCV receives the serial and the date variable. EcrCV receives the key, the
                ' format from SistemaPreferencias.FX and that date, together with the code
                ' variable. The licence counts as valid only if that code then equals the stored
                ' serial exactly.
                EcrCV(strNumeroKeyGenerada, strFormato, dtFechaNumeroSerie, strCodigoDeLaKeyGenerada)

                If strCodigoDeLaKeyGenerada <> strNumeroDeSerie Then
                    iTipoLicencia = ObtenerTipoLicenciaDemo(dtServidor)
                Else
                    '' Licencia Valida
                    iTipoLicencia = 1
                End If
            End If
        Else
            '' No hay Licencia
            iTipoLicencia = ObtenerTipoLicenciaDemo(dtServidor)
        End If
        Return iTipoLicencia
    End Function

    ''' <summary>
    ''' Returns 2 (demo) or 3 (expired or inconsistent), based on the install date from id 2 and the
    ''' last-use value from id 3. Any failed check sets 3, and later checks run only while the
    ''' result is still -1.
    ''' </summary>
    Private Function ObtenerTipoLicenciaDemo(ByVal dtFechaServidor As Date) As Integer

        Dim iTipoLicencia As Integer = -1

        Dim strFechaInstalacion As String = String.Empty
        Dim strUltimoUso As String = String.Empty

        Dim dtUltimoUso As Date = Nothing

        '' Buscamos los parametros importantes
        strFechaInstalacion = ObtenerValorInfoSistema(2)
        strUltimoUso = ObtenerValorInfoSistema(3)

        '' Si no los tiene, está en ERROR
        If strFechaInstalacion.Length = 0 Or strUltimoUso.Length = 0 Then iTipoLicencia = 3

        If iTipoLicencia = -1 Then
            '' Convert Fechas  
            _dtFechaInstalacion = ObtenerTI(strFechaInstalacion)
            dtUltimoUso = ObtenerTUVU(strUltimoUso)

            ' The dates are rejected when the install year is before 1977, the last-use year is
            ' before 1972, or the install date is after the last use.
            If _dtFechaInstalacion.Year < 1977 Or dtUltimoUso.Year < 1972 Or _dtFechaInstalacion > dtUltimoUso Then iTipoLicencia = 3
        End If

        '' Antes de calcular la info, verificamos que la fecha del servidor no sea anterior a la de usuario
        If iTipoLicencia = -1 Then
            ' A last use later than the reference date means the clock is behind the recorded use,
            ' and this also counts as 3.
            If dtUltimoUso > dtFechaServidor Then iTipoLicencia = 3
        End If

        '' Si no hay error, busca el Tipo de licencia
        If iTipoLicencia = -1 Then

            ' DateDiff counts whole days. Installed 10 days ago gives 30-10 = 20, so demo. Day 30
            ' gives 0, still demo. Day 31 gives -1, so expired.
            If (30 - DateDiff(DateInterval.Day, _dtFechaInstalacion, dtFechaServidor)) >= 0 Then
                '' LICENCIA DEMO
                iTipoLicencia = 2

            Else
                '' EXPIRADA
                iTipoLicencia = 3

            End If

        End If

        Return iTipoLicencia

    End Function

    ''' <summary>
    ''' Runs an LLBLGen query for InfoSistema rows whose IdinfoSistema equals the given id. The
    ''' value is returned only when exactly one row matches, so zero or several rows give an empty
    ''' string, which callers treat as missing.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal iIdInfoSistema As Integer) As String

        Dim colInfoSistema As InfoSistemaCollection = Nothing
        Dim Pred As IPredicateExpression = Nothing

        '' Se trae los Datos necesarios
        Pred = New PredicateExpression()
        Pred.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, iIdInfoSistema))
        colInfoSistema = New InfoSistemaCollection
        colInfoSistema.GetMulti(Pred)

        If colInfoSistema.Count = 1 Then
            Return colInfoSistema(0).ValorInfoSistema
        End If

        Return String.Empty

    End Function

#End Region

End Class

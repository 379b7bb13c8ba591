' Form for the first step of importing a delimited text file as either clients or suppliers. The
' user picks a separator character, says whether the first line holds column titles, and chooses a
' file path. The constructor stores the mode and then runs the initializers in a fixed order: they
' style and place the controls, wire the browse button, fill the separator list and register field
' validations. Aceptar reads the whole file, splits each line on the chosen separator, and checks
' that at least one data row exists. It then opens the second-step form modally, and only an OK
' result there copies back its log flag and the first added item exposed by PrimerItemAgregado.
Imports RalvoNia
Imports MitaVo
Imports MitaVo.SoporteDeIdiomas
Imports TelsaTra.ConstantesAIKENET
Imports MimeNix
Imports QuameDor
Imports GTExportarImportar
Imports DorraVik
Imports System.IO
Imports System.Text
Imports CysaTo
Imports CysaTo.EntityClasses
Imports GTAyudaDeIconos
Imports AlroVio


Public Class frmImportarPaso1
    Inherits frmBase

#Region " Variables de la Clase "
    ''' <summary>
    ''' Picks the header text and image here and is passed unchanged to the second step. The
    ''' constructor always overwrites this Clientes value.
    ''' </summary>
    Private _modoImporte As AlroVio.enModoImporte = AlroVio.enModoImporte.Clientes
    ''' <summary>
    ''' Stays Nothing unless the second-step form closes with an OK result.
    ''' </summary>
    Private _objPrimerItemAgregado As Object = Nothing
#End Region


#Region " Construnctura y Linizializadores "
    Public Sub New(ByVal modoImporte As AlroVio.enModoImporte)
        MyBase.New()

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        ' Establece el estado de la pantalla
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.BorrarDatosYEstablecerModoNuevo

        ' Must be set before InicializarPantalla, whose Select Case reads it. A mode other than
        ' the two handled cases leaves Header and HeaderImage unset.
        _modoImporte = modoImporte

        ' Presentation runs before position because the layout uses the heights set there and
        ' measures text with the check editor's font.
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarCamposTitulos()
        Me.InicializarValidacion()

        ' Set only after every initializer above has run.
        Me.EsInitializado = True
    End Sub

    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        Select Case _modoImporte
            Case enModoImporte.Clientes
                Me.Header = TomarTextoConArgs(24208, "1")
                Me.HeaderImage = My.Resources.ClienteImportacion_48x48
            Case enModoImporte.Proveedor
                Me.Header = TomarTextoConArgs(62208, "1")
                Me.HeaderImage = My.Resources.ProveedorImportacion_48x48
        End Select
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As System.Drawing.Font = Nothing
        Dim elementoTamano As Integer = -1
        Dim elementoTextoTamano As Integer = -1
        Dim elementoListaTamano As Integer = -1


        '  Coje el schema para toda la aplicacion
        fuente = SchemaFuente.FuenteCamposContenido
        elementoTamano = SchemaFuente.CampoTamano
        elementoTextoTamano = SchemaFuente.CamposContenidoTextoTamano
        elementoListaTamano = SchemaFuente.CampoTamanoItem


        Me.cboSeperator.Font = fuente
        Me.uceInicialRowTitulos.Font = fuente
        Me.txtFiloDeImportar.Font = fuente
        Me.btnFiloSelecionado.Font = fuente

        Me.cboSeperator.HeightFixed = elementoTamano
        Me.uceInicialRowTitulos.Height = elementoTamano
        Me.txtFiloDeImportar.Height = elementoTamano
        Me.btnFiloSelecionado.Height = elementoTamano

        Me.btnFiloSelecionado.FixedSize = New System.Drawing.Size(elementoTamano + 8, elementoTamano)
        ' The corner radius is half of the height minus 6, rounded by Convert.ToInt32 to the
        ' nearest even integer on a tie. For example, height 25 gives 9.5, which rounds to 10, and
        ' height 27 gives 10.5, which also rounds to 10.
        Me.btnFiloSelecionado.OverrideRadius(Convert.ToInt32(((elementoTamano - 6) / 2)))

        Me.cboSeperator.ItemHeight = elementoListaTamano

    End Sub

    Private Sub InicializarControlesPosicion()
        Dim top As Integer = -1
        Dim borde As Integer = -1
        Dim incrementoHorzontal As Integer = -1
        Dim incrementoVertical As Integer = -1
        Dim botoneTamano As Integer = -1
        Dim esEditable As Boolean = Nothing
        Dim graphicsMeasure As System.Drawing.Graphics = Nothing
        Dim anchoComponente As Integer = 175
        Dim anchoApparienciaNoVisible As Integer = -1


        'Llegar posior fin de titulos de pantalla
        top = PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        borde = SchemaFuente.PantallaBorde
        incrementoHorzontal = SchemaFuente.PantallaControlesIncrHorz
        incrementoVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        botoneTamano = SchemaFuente.BotoneHeight
        esEditable = True


        '  Sali espacio en blanco a la derecha combo para quitar framento de posciones
        Using bmpMeasure As New Bitmap(1, 1)
            graphicsMeasure = Graphics.FromImage(bmpMeasure)
            anchoApparienciaNoVisible = 18 + Convert.ToInt32(graphicsMeasure.MeasureString(TomarTextoConArgs(44401), Me.uceInicialRowTitulos.Font).Width)
            graphicsMeasure.Dispose()
        End Using


        Me.cboSeperator.Top = top
        Me.cboSeperator.Left = borde * 2
        Me.cboSeperator.Enabled = esEditable
        ' The combo and the check editor share the 350-pixel row. If the caption measures 100,
        ' anchoApparienciaNoVisible is 118, the combo is 232 wide and the check editor sits at its
        ' right edge plus one horizontal increment.
        Me.cboSeperator.Width = (anchoComponente * 2) - anchoApparienciaNoVisible

        ' Centers the check editor vertically against the combo, moving it up when it is the
        ' taller of the two.
        Me.uceInicialRowTitulos.Top = top - Convert.ToInt32((Me.uceInicialRowTitulos.Height - Me.cboSeperator.Height) / 2)
        Me.uceInicialRowTitulos.Left = Me.cboSeperator.Left + Me.cboSeperator.Width + incrementoHorzontal
        Me.uceInicialRowTitulos.Width = anchoApparienciaNoVisible
        Me.uceInicialRowTitulos.Enabled = esEditable

        Me.txtFiloDeImportar.Top = top + incrementoVertical
        Me.txtFiloDeImportar.Left = borde * 2
        ' The text box and browse button fill the same 350 pixels. This relies on FixedSize having
        ' already set the button width in InicializarControlesPresentacionVisual.
        Me.txtFiloDeImportar.Width = (anchoComponente * 2) - Me.btnFiloSelecionado.Width
        ' Disabled, so the path can only come from the file dialog.
        Me.txtFiloDeImportar.Enabled = False

        Me.btnFiloSelecionado.Top = top + incrementoVertical
        Me.btnFiloSelecionado.Left = Me.txtFiloDeImportar.Left + Me.txtFiloDeImportar.Width + incrementoHorzontal

        Me.btnFiloSelecionado.Enabled = esEditable


        '  Resultante medidas de presentiaon grafica
        Me.Width = borde * 4 + anchoComponente * 2 + incrementoHorzontal * 1
        Me.Height = Me.txtFiloDeImportar.Top + Me.txtFiloDeImportar.Height + botoneTamano + (borde * 3)
    End Sub

    Private Sub InicializarCamposTitulos()
        Dim usuarioCampoCliente As UsuarioCamposClienteMasterEntity = Nothing
        Dim txbEdit As GTTextBox = Nothing

        PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboSeperator, TomarTexto(12076), True)
        Me.uceInicialRowTitulos.Text = TomarTexto(44401)
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFiloDeImportar, TomarTexto(44402), False)


        'Botones (solo ayuda de tooltips)
        ttBase.SetToolTip(btnFiloSelecionado, TomarTexto(13006))

    End Sub

    Private Sub InicializarValidacion()
        Dim usuarioCampoCliente As UsuarioCamposClienteMasterEntity = Nothing
        Dim txbEdit As GTTextBox = Nothing

        'Validaciones 
        Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboSeperator, 44400, True, True), True)
        Me.CampoValidacionAgregar(New CampoValidacionUltraCheckEditor(Me, Me.errProveedor, Me.uceInicialRowTitulos, 44401), True)
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.SoloTextoContenido, Me.txtFiloDeImportar, 44402, False), True)

        'Se usan solo para Obligar a activar el boton selecionar archivo
        Me.CampoValidacionAgregar(New CampoValidacionBotone(Me, Me.errProveedor, Me.btnFiloSelecionado, 13006), True)

    End Sub

    Private Sub InicializarEventosDePantalla()

        AddHandler Me.btnFiloSelecionado.OnButtonClicked, AddressOf _btnFiloSelecionadoOnButtonClicked

    End Sub


    Private Sub InicializarControles()
        Me.InicializarVarias()
        Me.InicializarSeperator()

    End Sub

    Private Sub InicializarVarias()

        ' Defaults to treating the first non-empty line as a title row.
        Me.uceInicialRowTitulos.Checked = True
        Me.txtFiloDeImportar.Text = String.Empty
    End Sub

    Private Sub InicializarSeperator()

        Me.cboSeperator.BeginUpdate()
        Me.cboSeperator.Clear()
        ' Each item's tag is the separator Char that CollectFileInfo later reads back through
        ' ItemTag. The tab item shows "[TAB]" because the character itself is not visible.
        Me.cboSeperator.AgregarItem(New RalvoNia.SimpleItem(-1, "[TAB]", 1, Convert.ToChar(vbTab)))
        Me.cboSeperator.AgregarItem(New RalvoNia.SimpleItem(-1, ";", 2, Convert.ToChar(";")))
        Me.cboSeperator.AgregarItem(New RalvoNia.SimpleItem(-1, ":", 3, Convert.ToChar(":")))
        Me.cboSeperator.AgregarItem(New RalvoNia.SimpleItem(-1, ",", 4, Convert.ToChar(",")))
        Me.cboSeperator.AgregarItem(New RalvoNia.SimpleItem(-1, ".", 5, Convert.ToChar(".")))

        'Para limpiar el state sucio
        Me.cboSeperator.EndUpdate()
    End Sub

    Private Sub _btnFiloSelecionadoOnButtonClicked(ByVal sender As GTBoton)
        Dim openFileDialog As OpenFileDialog = Nothing

        openFileDialog = New OpenFileDialog

        openFileDialog.Multiselect = False
        openFileDialog.AddExtension = False
        openFileDialog.DereferenceLinks = True
        openFileDialog.ReadOnlyChecked = True
        openFileDialog.ShowReadOnly = False
        openFileDialog.ShowHelp = False
        openFileDialog.SupportMultiDottedExtensions = True
        openFileDialog.ValidateNames = True

        openFileDialog.Filter = TomarTexto(10801) & " (*.csv)|*.csv|" & _
                                TomarTexto(10802) & " (*.txt)|*.txt|" & _
                                TomarTexto(10800) & " (*.*)|*.*"

        openFileDialog.FilterIndex = 0

        ' Pre-fills the dialog with the current path so reopening it starts from the previous
        ' choice.
        openFileDialog.FileName = Me.txtFiloDeImportar.Text.Trim
        ' The dialog accepts names that do not exist. CollectFileInfo checks existence with
        ' File.Exists before reading.
        openFileDialog.CheckFileExists = False
        openFileDialog.CheckPathExists = False

        Try
            If openFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' A blank name from the dialog leaves the earlier path in place.
                If openFileDialog.FileName.Trim.Length > 0 Then
                    Me.txtFiloDeImportar.Text = openFileDialog.FileName.Trim
                End If
            End If
        Catch
            'no hacer nada
        End Try
        openFileDialog.Dispose()
    End Sub
#End Region

    Public ReadOnly Property PrimerItemAgregado() As Object
        Get
            ' Filled only after the second step ends with OK in ImportarPaso2.
            Return _objPrimerItemAgregado
        End Get
    End Property

#Region " Validar "
    Protected Overrides Function Validar() As Boolean
        Dim esValido As Boolean = True

        ' Runs the registered field validations first, then adds a form-level check on top of
        ' them.
        esValido = CampoValidacionValidarPrimerNivel()

        ' The path text box is registered with False, so an empty path can pass its own rule. In
        ' that case the error is placed on the browse button, the control the user must use to
        ' fill the path.
        If Me.CampoValidacionPassedValidacion(Me.txtFiloDeImportar) And Me.txtFiloDeImportar.Text.Trim.Length = 0 Then
            Me.CampoValidacionSetError(Me.btnFiloSelecionado, TomarTexto(45600))
            esValido = False
        End If

        Return esValido
    End Function
#End Region

#Region " Aceptar "
    Protected Overrides Function Aceptar() As Boolean
        Dim esOK As Boolean = True

        ' The result is False when the file is missing or unreadable, has no data rows, or the
        ' second step does not end with OK.
        esOK = Me.ImportarPaso2()

        Return esOK
    End Function

    Private Function ImportarPaso2() As Boolean
        Dim pantallaImportarPaso2 As frmImportarPaso2 = Nothing
        Dim fileInfoRows As List(Of String()) = Nothing
        Dim esOK As Boolean = Nothing


        esOK = True

        ' ValidarFileInfo runs only when the file was read, and the list goes to step two only
        ' after both checks pass.
        If Me.CollectFileInfo(fileInfoRows) Then
            esOK = Me.ValidarFileInfo(fileInfoRows)
        Else
            esOK = False
        End If


        If esOK Then
            ' Hands over the rows with any title line still included, together with the checkbox
            ' flag, so step two receives the same choice that ValidarFileInfo used.
            pantallaImportarPaso2 = New frmImportarPaso2(_modoImporte, fileInfoRows, Me.uceInicialRowTitulos.Checked)
            pantallaImportarPaso2.ShowDialog(Me)

            If pantallaImportarPaso2.ResultadoDePantalla = enResultadoDePantalla.OK Then
                Me.EstaActualizadoLog = pantallaImportarPaso2.EstaActualizadoLog
                ' Copied only on OK, so a cancelled second step leaves the earlier value
                ' untouched.
                _objPrimerItemAgregado = pantallaImportarPaso2.PrimerItemAgregado
            Else
                esOK = False
            End If
        End If

        Return esOK
    End Function

    Private Function CollectFileInfo(ByRef lsFileRow As List(Of String())) As Boolean
        Dim esOK As Boolean = True
        Dim pathFile As String = String.Empty
        Dim fileRow As String = String.Empty
        Dim fileCampos() As String = Nothing
        Dim fileInfoRows() As String = Nothing
        Dim seperatorChar As Char = Nothing
        Dim textoError As String = String.Empty


        ' The caller's list is replaced before any check, so on failure it receives an empty list
        ' rather than Nothing.
        lsFileRow = New List(Of String())

        pathFile = Me.txtFiloDeImportar.Text.Trim
        seperatorChar = CChar(Me.cboSeperator.SelectedItem.ItemTag)

        ' A missing file shows an error naming the path, moves focus to the browse button and
        ' skips reading.
        If Not File.Exists(pathFile) Then
            textoError = TomarTextoConArgs(45601, pathFile)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, textoError, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            Me.btnFiloSelecionado.Focus()
            esOK = False
        End If

        If esOK Then
            Try
                ' Reads the whole file into memory using the system's default encoding, with line
                ' endings removed from each entry.
                fileInfoRows = File.ReadAllLines(pathFile, Encoding.Default)
            Catch ex As Exception
                ' Appends the innermost exception message after two blank lines so the read error
                ' follows the text from message 45602.
                textoError = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(45602, pathFile, textoError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                Me.btnFiloSelecionado.Focus()
                esOK = False
            End Try
        End If

        If esOK Then
            For Each fileRow In fileInfoRows
                ' A plain split with no quote handling. With ';', the line a;"b;c" yields three
                ' fields: a, "b and c". An empty line yields a single empty field.
                fileCampos = fileRow.Split(Convert.ToChar(seperatorChar))
                lsFileRow.Add(fileCampos)
            Next
        End If

        Return esOK
    End Function


    Private Function ValidarFileInfo(ByVal lsFileRow As List(Of String())) As Boolean
        Dim esOK As Boolean = False
        Dim esInicialRowTitulos As Boolean = False


        Dim nRow As Integer = 0
        Dim fieldRows() As String = Nothing
        Dim textoError As String = String.Empty

        ' Local copy, cleared once the first qualifying line has been taken as the title row.
        esInicialRowTitulos = Me.uceInicialRowTitulos.Checked

        For Each fieldRows In lsFileRow

            If Not fieldRows.GetUpperBound(0) < 0 Then
                ' A line with two or more fields always qualifies, even if every field is blank.
                If fieldRows.GetUpperBound(0) > 0 Then

                    If esInicialRowTitulos Then
                        esInicialRowTitulos = False
                    Else
                        nRow = nRow + 1
                    End If
                ElseIf fieldRows.GetUpperBound(0) = 0 And fieldRows(0).Trim.Length > 0 Then
                    If esInicialRowTitulos Then
                        esInicialRowTitulos = False
                    Else
                        nRow = nRow + 1
                    End If
                End If
            End If
        Next

        ' A file holding only a title line, or only blank lines, leaves nRow at 0 and is rejected
        ' with message 45603.
        If nRow = 0 Then
            textoError = TomarTexto(45603)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, textoError, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            Me.btnFiloSelecionado.Focus()
            esOK = False
        Else
            esOK = True
        End If

        Return esOK
    End Function
#End Region


End Class

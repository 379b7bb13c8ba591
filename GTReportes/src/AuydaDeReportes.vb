' Builds a PerpetuumSoft ReportManager for a general report from definition files in a RepDef
' folder under the application startup path. CrearReporteGeneral picks the vertical or horizontal
' layout, loads the shared style sheet into the slot, and only then fills a DataSet, because fonts
' taken from that style sheet are needed to measure text widths in millimetres. The DataSet gets
' one row of fixed texts, one row per report criterion, and one general row carrying the header
' data and the two measured widths. Other helpers join selected item names into one line, and
' EntidadParaReporte with its nested classes holds per-entity, per-period and per-entry amounts
' for reports.
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports PerpetuumSoft.Reporting.Components
Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Framework.Drawing
Imports PerpetuumSoft.Framework.Serialization
Imports PerpetuumSoft.Reporting.Data
Imports System.Data
Imports System.Drawing.Text
Imports System.IO
Imports MitaVo
Imports RalvoNia.CalendarioInfo

Public Class AuydaDeReportes
    ''' <summary>
    ''' Style names looked up in the slot's StyleSheet; they must match names defined in the
    ''' ReportStyle.rss file. The Small variants are used for the vertical layout.
    ''' </summary>
    Private Const RSH_NormalBold As String = "NormalBold"
    Private Const RSH_NormalBoldSmall As String = "NormalBoldSmall"
    Private Const RSH_SubjectTitle As String = "SubjectTitle"
    Private Const RSH_SubjectTitleSmall As String = "SubjectTitleSmall"

    ''' <summary>
    ''' Name under which the DataSet is registered with the ReportManager; the report templates must
    ''' refer to the data by this same name.
    ''' </summary>
    Private Const RGDS_General As String = "dsGeneral"

    ''' <summary>
    ''' Table names defined by the ReporteGeneralModeloDeDatos schema; each Agregar* method writes
    ''' rows into one of these tables.
    ''' </summary>
    Private Const RGT_Texto As String = "Texto"
    Private Const RGT_ReporteGeneral As String = "ReporteGeneral"
    Private Const RGT_CriteriosDeReporte As String = "CriteriosDeReporte"

    ''' <summary>
    ''' Columns of the Texto table, filled with localized fixed labels.
    ''' </summary>
    Private Const RGI_TextoCriteriosDeReporte As String = "TextoCriteriosDeReporte"
    Private Const RGI_TextoNoRegistrosEncontrados As String = "TextoNoRegistrosEncontrados"
    Private Const RGI_TextoPagina As String = "TextoPagina"

    ''' <summary>
    ''' Columns of the ReporteGeneral table; the two Ancho columns carry widths in whole millimetres
    ''' computed by CalcularAnchoTexto.
    ''' </summary>
    Private Const RGI_NombreDeEmpresa As String = "NombreDeEmpresa"
    Private Const RGI_NombreReporte As String = "NombreReporte"
    Private Const RGI_NombreDeAplicacion As String = "NombreDeAplicacion"
    Private Const RGI_FechaYHoraReporteCrear As String = "FechaYHoraReporteCrear"
    Private Const RGI_LogoDeEmpresa As String = "LogoDeEmpresa"
    Private Const RGI_NoRegistrosEncontrados As String = "NoRegistrosEncontrados"
    Private Const RGI_AnchoCriteriosDeReporteTitulo As String = "AnchoCriteriosDeReporteTitulo"
    Private Const RGI_AnchoCriteriosDeReporteNombre As String = "AnchoCriteriosDeReporteNombre"

    ''' <summary>
    ''' Columns of the CriteriosDeReporte table, one row per name/value pair.
    ''' </summary>
    Private Const RGI_CriteriosDeReporteNombre As String = "CriteriosDeReporteNombre"
    Private Const RGI_CriteriosDeReporteValor As String = "CriteriosDeReporteValor"


    ''' <summary>
    ''' Folder holding every report definition, schema and style file, resolved once from the
    ''' startup path when the type is first used.
    ''' </summary>
    Private Shared _strFilePath As String = System.Windows.Forms.Application.StartupPath & "\RepDef"
    ''' <summary>
    ''' Base file names without extension; ".rss" is appended for the style sheet and ".xml" for
    ''' layouts and the schema.
    ''' </summary>
    Private Shared _strReportStyleSheetNombreDeArchivo As String = "ReportStyle"
    Private Shared _strReportGenerelHorizontalNombreDeArchivo As String = "ReporteGeneralHorizontal"
    Private Shared _strReportGenerelVerticalNombreDeArchivo As String = "ReporteGeneralVertical"
    Private Shared _strReportGenerelModeloDeDatosNombreDeArchivo As String = "ReporteGeneralModeloDeDatos"


    ''' <summary>
    ''' Builds the slot first, because the dataset step reads fonts from the slot's style sheet,
    ''' then registers the slot and the filled DataSet with a new ReportManager.
    ''' dicCriteriosDeReporte is iterated, so it must not be Nothing. bEsVertical selects both the
    ''' layout file and the smaller styles used for measuring.
    ''' </summary>
    Public Shared Function CrearReporteGeneral(ByVal strNombreDeReporte As String, ByVal dtFechaDeReporte As DateTime, _
                                         ByVal bNoRegistrosEncontrados As Boolean, _
                                         ByVal dicCriteriosDeReporte As Dictionary(Of String, String), _
                                         ByVal strNombreDeEmpresa As String, ByVal imgEmpresaLogo As Image, _
                                         ByVal bIncluirNombreDeEmpresa As Boolean, ByVal bEsVertical As Boolean) As ReportManager
        Dim mgr As ReportManager = Nothing
        Dim slotGeneral As ReportSlot = Nothing
        Dim dsGeneral As DataSet = Nothing

        dsGeneral = Nothing

        If bEsVertical Then
            ' The same string is used as the file base name and as the slot's report name.
            slotGeneral = CrearReportSlot(_strReportGenerelVerticalNombreDeArchivo, _strReportGenerelVerticalNombreDeArchivo)
        Else
            slotGeneral = CrearReportSlot(_strReportGenerelHorizontalNombreDeArchivo, _strReportGenerelHorizontalNombreDeArchivo)
        End If

        dsGeneral = ManejarReporteGeneralDataset(slotGeneral, strNombreDeReporte, dtFechaDeReporte, bNoRegistrosEncontrados, dicCriteriosDeReporte, strNombreDeEmpresa, imgEmpresaLogo, bIncluirNombreDeEmpresa, bEsVertical)

        mgr = New ReportManager
        mgr.Reports.Add(slotGeneral)
        ' The key must be RGDS_General so the template finds its data.
        mgr.DataSources.Add(RGDS_General, dsGeneral)

        Return mgr
    End Function


    ''' <summary>
    ''' Fills the DataSet in a fixed order: the Texto row, then the criteria rows with the company
    ''' name first when requested, then the single general row. That last row needs the widths,
    ''' which exist only after every criterion name has been measured. The name column width is the
    ''' largest criterion name width measured with the normal font plus 2 mm. Example: names
    ''' measuring 18.4 mm and 22.0 mm give 18+3=21 and 22+2=24, so 24 is stored. With no criteria
    ''' and no company name the width stays 0.
    ''' </summary>
    Private Shared Function ManejarReporteGeneralDataset(ByVal slotGeneral As ReportSlot, ByVal strNombreDeReporte As String, ByVal dtFechaDeReporte As DateTime, ByVal bNoRegistrosEncontrados As Boolean, ByVal dicCriteriosDeReporte As Dictionary(Of String, String), ByVal strNombreDeEmpresa As String, ByVal imgEmpresaLogo As Image, ByVal bIncluirNombreDeEmpresa As Boolean, ByVal bEsVertical As Boolean) As DataSet
        Dim strCriterioDeReporteNombre As String = String.Empty
        Dim dsGeneral As DataSet = Nothing
        Dim fuenteTitulo As System.Drawing.Font = Nothing
        Dim fuenteNormal As System.Drawing.Font = Nothing
        Dim iAnchoPaginaTexto As Integer = 0

        Dim iAnchoMaxEncabezadoTabla As Integer = 0
        Dim iAnchoEncabezadoTabla As Integer = 0

        dsGeneral = New DataSet
        ' The schema creates the Texto, ReporteGeneral and CriteriosDeReporte tables that every
        ' Agregar* method below relies on; without it those table lookups fail.
        dsGeneral.ReadXmlSchema(Path.Combine(_strFilePath, _strReportGenerelModeloDeDatosNombreDeArchivo) & ".xml")

        AgregarReporteTexto(dsGeneral)

        If bEsVertical Then
            ' Vertical layouts measure with the Small styles so widths match the smaller printed
            ' fonts.
            fuenteTitulo = ObtenerFuenteDeLaStylesheet(slotGeneral.StyleSheet.Styles(RSH_SubjectTitleSmall).Font)
            fuenteNormal = ObtenerFuenteDeLaStylesheet(slotGeneral.StyleSheet.Styles(RSH_NormalBoldSmall).Font)
        Else
            fuenteTitulo = ObtenerFuenteDeLaStylesheet(slotGeneral.StyleSheet.Styles(RSH_SubjectTitle).Font)
            fuenteNormal = ObtenerFuenteDeLaStylesheet(slotGeneral.StyleSheet.Styles(RSH_NormalBold).Font)
        End If

        If bIncluirNombreDeEmpresa Then
            ' Added before the dictionary rows, so the company name is the first criteria row; its
            ' label from text 12007 is measured like any other criterion name.
            AgregarCriteriosDeReporte(dsGeneral, SoporteDeIdiomas.TomarTexto(12007), strNombreDeEmpresa)
            iAnchoMaxEncabezadoTabla = CalcularAnchoTexto(SoporteDeIdiomas.TomarTexto(12007), fuenteNormal, 2)

            If iAnchoMaxEncabezadoTabla > iAnchoEncabezadoTabla Then iAnchoEncabezadoTabla = iAnchoMaxEncabezadoTabla
        End If

        ' Rows follow the dictionary's enumeration order; the running maximum keeps only the
        ' widest name.
        For Each strCriterioDeReporteNombre In dicCriteriosDeReporte.Keys
            AgregarCriteriosDeReporte(dsGeneral, strCriterioDeReporteNombre, dicCriteriosDeReporte(strCriterioDeReporteNombre))
            iAnchoMaxEncabezadoTabla = CalcularAnchoTexto(strCriterioDeReporteNombre, fuenteNormal, 2)

            If iAnchoMaxEncabezadoTabla > iAnchoEncabezadoTabla Then iAnchoEncabezadoTabla = iAnchoMaxEncabezadoTabla
        Next

        ' Width of the criteria heading text (text 66402) in the title font, with no extra margin;
        ' it goes to the AnchoCriteriosDeReporteTitulo column.
        iAnchoPaginaTexto = CalcularAnchoTexto(SoporteDeIdiomas.TomarTexto(66402), fuenteTitulo, 0)

        ' Both fonts were created by ObtenerFuenteDeLaStylesheet just for measuring, so they are
        ' released here, after the last measurement.
        fuenteTitulo.Dispose()
        fuenteNormal.Dispose()

        ' iAnchoPaginaTexto fills the title width column and iAnchoEncabezadoTabla fills the name
        ' width column, matching the parameter order of AgregarReporteGeneral.
        AgregarReporteGeneral(dsGeneral, strNombreDeReporte, dtFechaDeReporte, bNoRegistrosEncontrados, _
                              strNombreDeEmpresa, imgEmpresaLogo, iAnchoPaginaTexto, iAnchoEncabezadoTabla)

        Return dsGeneral
    End Function


    ''' <summary>
    ''' Turns a PerpetuumSoft FontDescriptor into a new GDI+ Font: it starts from Regular and ORs in
    ''' Bold, Italic and Underline for each flag set to Yes. If anything in building it throws, it
    ''' returns Arial 9 pt bold so measuring can still go on. The caller owns the returned font and
    ''' must dispose it.
    ''' </summary>
    Private Shared Function ObtenerFuenteDeLaStylesheet(ByVal fuenteStyle As FontDescriptor) As System.Drawing.Font
        Dim efStyle As System.Drawing.FontStyle = Nothing
        Dim fuenteEstilo As System.Drawing.Font = Nothing

        efStyle = FontStyle.Regular

        Try
            If fuenteStyle.Bold = FontStyleMode.Yes Then
                efStyle = efStyle Or FontStyle.Bold
            End If

            If fuenteStyle.Italic = FontStyleMode.Yes Then
                efStyle = efStyle Or FontStyle.Italic
            End If

            If fuenteStyle.Underline = FontStyleMode.Yes Then
                efStyle = efStyle Or FontStyle.Underline
            End If

            ' This Font constructor takes the size in points; the descriptor's size is converted
            ' to Single to fit it.
            fuenteEstilo = New System.Drawing.Font(fuenteStyle.FamilyName, Convert.ToSingle(fuenteStyle.Size), efStyle)

        Catch ex As Exception
            fuenteEstilo = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        End Try

        Return fuenteEstilo
    End Function

    ''' <summary>
    ''' Measures strTexto in millimetres on a throwaway 1x1 bitmap, rounds any fraction up to the
    ''' next whole millimetre, then adds iExtend. Example with iExtend 2: 12.3 mm gives 12+3=15 and
    ''' exactly 12.0 mm gives 14, so the result is the ceiling of the width plus iExtend.
    ''' </summary>
    Private Shared Function CalcularAnchoTexto(ByVal strTexto As String, ByVal fuente As System.Drawing.Font, ByVal iExtend As Integer) As Integer
        Dim iAnchoTexto As Integer = -1
        Dim img As Image = Nothing
        Dim grApunteDeDatos As Graphics = Nothing
        Dim fAnchoTexto As Single = 0

        ' create a bitmap and the graphics object we need to measure the string size
        img = New Bitmap(1, 1)

        grApunteDeDatos = Graphics.FromImage(img)

        fAnchoTexto = 0F
        ' Setting the page unit makes MeasureString report the width in millimetres instead of
        ' pixels.
        grApunteDeDatos.PageUnit = GraphicsUnit.Millimeter

        fAnchoTexto = grApunteDeDatos.MeasureString(strTexto, fuente).Width

        ' The width is already held in fAnchoTexto, so the drawing objects can be released before
        ' rounding.
        grApunteDeDatos.Dispose()
        img.Dispose()

        ' Mod 1 leaves only the fractional part; any fraction means the width is rounded up by
        ' adding one more millimetre.
        If (fAnchoTexto Mod 1) > 0 Then
            iAnchoTexto = Math.Floor(fAnchoTexto) + (iExtend + 1)
        Else
            ' The width is a whole number here, so converting it to Integer loses nothing.
            iAnchoTexto = fAnchoTexto + iExtend
        End If

        Return iAnchoTexto
    End Function

    ''' <summary>
    ''' Adds the single row of localized labels the templates show: the criteria heading, the
    ''' no-records text and the page label.
    ''' </summary>
    Private Shared Sub AgregarReporteTexto(ByRef ds As DataSet)
        Dim NewRow As DataRow = Nothing

        NewRow = ds.Tables(RGT_Texto).NewRow()

        NewRow(RGI_TextoCriteriosDeReporte) = SoporteDeIdiomas.TomarTexto(66402)
        NewRow(RGI_TextoNoRegistrosEncontrados) = SoporteDeIdiomas.TomarTexto(66608)
        NewRow(RGI_TextoPagina) = SoporteDeIdiomas.TomarTexto(66000)

        ds.Tables(RGT_Texto).Rows.Add(NewRow)
    End Sub

    ''' <summary>
    ''' Adds the single ReporteGeneral row: company and report names, the application name from text
    ''' 10000, the creation date formatted as text by ObtenerFechaLargoYTiempo, the logo image, the
    ''' no-records flag and the two measured widths.
    ''' </summary>
    Private Shared Sub AgregarReporteGeneral(ByRef ds As DataSet, ByVal strNombreDeReporte As String, ByVal dtFechaDeReporte As DateTime, _
        ByVal bNoRegistrosEncontrados As Boolean, ByVal strNombreDeEmpresa As String, ByVal imgEmpresaLogo As Image, _
        ByVal iAnchoCriteriosDeReporteTitulo As Integer, ByVal iAnchoCriteriosDeReporteNombre As Integer)
        Dim NewRow As DataRow = Nothing

        NewRow = ds.Tables(RGT_ReporteGeneral).NewRow()

        NewRow(RGI_NombreDeEmpresa) = strNombreDeEmpresa
        NewRow(RGI_NombreReporte) = strNombreDeReporte
        NewRow(RGI_NombreDeAplicacion) = SoporteDeIdiomas.TomarTexto(10000)
        NewRow(RGI_FechaYHoraReporteCrear) = ObtenerFechaLargoYTiempo(dtFechaDeReporte)
        NewRow(RGI_LogoDeEmpresa) = imgEmpresaLogo
        NewRow(RGI_NoRegistrosEncontrados) = bNoRegistrosEncontrados
        NewRow(RGI_AnchoCriteriosDeReporteTitulo) = iAnchoCriteriosDeReporteTitulo
        NewRow(RGI_AnchoCriteriosDeReporteNombre) = iAnchoCriteriosDeReporteNombre

        ds.Tables(RGT_ReporteGeneral).Rows.Add(NewRow)
    End Sub

    ''' <summary>
    ''' Adds one criteria row; it is called once for the optional company name and once per
    ''' dictionary entry.
    ''' </summary>
    Private Shared Sub AgregarCriteriosDeReporte(ByRef ds As DataSet, ByVal strCriteriosDeReporteNombre As String, ByVal strCriteriosDeReporteValor As String)
        Dim NewRow As DataRow = Nothing

        NewRow = ds.Tables(RGT_CriteriosDeReporte).NewRow()

        NewRow(RGI_CriteriosDeReporteNombre) = strCriteriosDeReporteNombre
        NewRow(RGI_CriteriosDeReporteValor) = strCriteriosDeReporteValor

        ds.Tables(RGT_CriteriosDeReporte).Rows.Add(NewRow)
    End Sub


    ''' <summary>
    ''' Creates a file-based slot pointing at RepDef\&lt;name&gt;.xml with the given report name,
    ''' "RepDetalles" by default. Each call reads the style sheet file again, so every slot gets its
    ''' own StyleSheet.
    ''' </summary>
    Public Shared Function CrearReportSlot(ByVal strNombreDeArchivo As String, Optional ByVal strNombreDeReporte As String = "RepDetalles") As ReportSlot
        Dim slot As FileReportSlot = Nothing

        slot = New FileReportSlot()

        slot.FilePath = Path.Combine(_strFilePath, strNombreDeArchivo) & ".xml"
        slot.ReportName = strNombreDeReporte
        slot.StyleSheet = GetStyleSheet()

        Return slot
    End Function

    Private Shared Function GetStyleSheet() As StyleSheet
        Dim style As StyleSheet = Nothing

        ' Deserializes the .rss file; the cast fails if the file does not hold a StyleSheet.
        style = CType(XSerializationManager.Read(Path.Combine(_strFilePath, _strReportStyleSheetNombreDeArchivo & ".rss")), StyleSheet)

        Return style
    End Function

    ''' <summary>
    ''' Joins the names of the given items with ", ". Example: items A, B and C give "A, B, C", and
    ''' an empty list gives an empty string. A Nothing list gives text 17000 in square brackets. A
    ''' leading item with an empty name leaves the result empty, so the next name is written without
    ''' a comma in front.
    ''' </summary>
    Public Shared Function ColeccionarClientesSeleccionados(ByVal lsClientes As List(Of RalvoNia.SimpleItemCheckList)) As String
        Dim strClientesSeleccionados As String = String.Empty
        Dim item As RalvoNia.SimpleItemCheckList = Nothing

        item = Nothing

        If lsClientes Is Nothing Then
            strClientesSeleccionados = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            For Each item In lsClientes
                If strClientesSeleccionados.Length = 0 Then
                    strClientesSeleccionados = item.NombreItem
                Else
                    strClientesSeleccionados &= ", " & item.NombreItem
                End If
            Next
        End If

        Return strClientesSeleccionados
    End Function

    ''' <summary>
    ''' Same joining rule as ColeccionarClientesSeleccionados, applied to the supplier list: ", "
    ''' between names, an empty string for an empty list, and bracketed text 17000 for Nothing.
    ''' </summary>
    Public Shared Function ColeccionarProveedoresSeleccionados(ByVal lsProveedores As List(Of RalvoNia.SimpleItemCheckList)) As String
        Dim strProveedoresSeleccionados As String = String.Empty
        Dim item As RalvoNia.SimpleItemCheckList = Nothing

        item = Nothing

        If lsProveedores Is Nothing Then
            strProveedoresSeleccionados = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            For Each item In lsProveedores
                If strProveedoresSeleccionados.Length = 0 Then
                    strProveedoresSeleccionados = item.NombreItem
                Else
                    strProveedoresSeleccionados &= ", " & item.NombreItem
                End If
            Next
        End If

        Return strProveedoresSeleccionados
    End Function

    ''' <summary>
    ''' Same joining rule as ColeccionarClientesSeleccionados, applied to the entity type list.
    ''' </summary>
    Public Shared Function ColeccionarEntidadTiposSeleccionados(ByVal lsEntidadTipo As List(Of RalvoNia.SimpleItemCheckList)) As String
        Dim strEntidadTiposSeleccionados As String = String.Empty
        Dim item As RalvoNia.SimpleItemCheckList = Nothing

        item = Nothing

        If lsEntidadTipo Is Nothing Then
            strEntidadTiposSeleccionados = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            For Each item In lsEntidadTipo
                If strEntidadTiposSeleccionados.Length = 0 Then
                    strEntidadTiposSeleccionados = item.NombreItem
                Else
                    strEntidadTiposSeleccionados &= ", " & item.NombreItem
                End If
            Next
        End If

        Return strEntidadTiposSeleccionados
    End Function

    ''' <summary>
    ''' Same joining rule as ColeccionarClientesSeleccionados, applied to the entity list.
    ''' </summary>
    Public Shared Function ColeccionarEntidadesSeleccionados(ByVal lsEntidad As List(Of RalvoNia.SimpleItemCheckList)) As String
        Dim strEntidadesSeleccionados As String = String.Empty
        Dim item As RalvoNia.SimpleItemCheckList = Nothing

        item = Nothing

        If lsEntidad Is Nothing Then
            strEntidadesSeleccionados = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            For Each item In lsEntidad
                If strEntidadesSeleccionados.Length = 0 Then
                    strEntidadesSeleccionados = item.NombreItem
                Else
                    strEntidadesSeleccionados &= ", " & item.NombreItem
                End If
            Next
        End If

        Return strEntidadesSeleccionados
    End Function
End Class

''' <summary>
''' Holds one entity's figures for a report. Its identity (ID, number, type, name) is fixed by the
''' constructor, while amounts, balances and counters are set afterwards through properties.
''' Per-period figures live in the EntidadPeriodos list.
''' </summary>
Public Class EntidadParaReporte
    Private _iEntidadID As Integer = -1
    Private _iNro As Integer = -1
    Private _strEntidadTipo As String = String.Empty
    Private _strNombre As String = String.Empty
    Private _dCobros As Double = 0
    Private _dPagos As Double = 0
    Private _dTransferencia As Double = 0
    Private _dAjuste As Double = 0
    Private _dTotal As Double = 0
    Private _dSaldoActual As Double = 0

    ''' <summary>
    ''' New DateTime() is DateTime.MinValue until FechaInicial is assigned.
    ''' </summary>
    Private _dtFechaInicial As New DateTime()
    Private _dSaldoInicial As Double = 0
    ''' <summary>
    ''' Flag kept next to SaldoInicial; only the caller gives it meaning, since nothing in this
    ''' class reads it.
    ''' </summary>
    Private _bSaldoInicialEsInPerido As Boolean = False

    Private _lsEntidadPeriodo As List(Of EntidadPeriodo) = Nothing

    ''' <summary>
    ''' Starts at -1 while NroApuntes starts at 0, so callers can tell whether NroRows was ever
    ''' assigned.
    ''' </summary>
    Private _iNroRows As Integer = -1
    Private _iNroApuntes As Integer = 0

    ''' <summary>
    ''' One named period with a short name and a date range fixed at construction; its amounts
    ''' default to 0 and are filled in later.
    ''' </summary>
    Public Class EntidadPeriodo
        Private _strPeriodoNombre As String = String.Empty
        Private _strPeriodoNombreCorto As String = String.Empty
        Private _dtFechaInicial As New DateTime()
        Private _dtFechaUltimo As New DateTime()
        Private _dCobros As Double = 0
        Private _dPagos As Double = 0
        Private _dTransferencia As Double = 0
        Private _dAjuste As Double = 0
        Private _dTotal As Double = 0
        Private _dRemanente As Double = 0

        Public Sub New(ByVal strPeriodoNombre As String, ByVal strPeriodoNombreCorto As String, ByVal dtFechaInicial As DateTime, ByVal dtFechaUltimo As DateTime)
            _strPeriodoNombre = strPeriodoNombre
            _strPeriodoNombreCorto = strPeriodoNombreCorto
            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
        End Sub

        Public ReadOnly Property PeriodoNombre() As String
            Get
                Return _strPeriodoNombre
            End Get
        End Property

        Public ReadOnly Property PeriodoNombreCorto() As String
            Get
                Return _strPeriodoNombreCorto
            End Get
        End Property

        Public ReadOnly Property FechaInicial() As DateTime
            Get
                Return _dtFechaInicial
            End Get
        End Property

        Public ReadOnly Property FechaUltimo() As DateTime
            Get
                Return _dtFechaUltimo
            End Get
        End Property

        Public Property Pagos() As Double
            Get
                Return _dPagos
            End Get
            Set(ByVal Value As Double)
                _dPagos = Value
            End Set
        End Property

        Public Property Cobros() As Double
            Get
                Return _dCobros
            End Get
            Set(ByVal Value As Double)
                _dCobros = Value
            End Set
        End Property

        Public Property Transferencia() As Double
            Get
                Return _dTransferencia
            End Get
            Set(ByVal Value As Double)
                _dTransferencia = Value
            End Set
        End Property

        Public Property Ajuste() As Double
            Get
                Return _dAjuste
            End Get
            Set(ByVal Value As Double)
                _dAjuste = Value
            End Set
        End Property

        Public Property Total() As Double
            Get
                Return _dTotal
            End Get
            Set(ByVal Value As Double)
                _dTotal = Value
            End Set
        End Property

        Public Property Remanente() As Double
            Get
                Return _dRemanente
            End Get
            Set(ByVal Value As Double)
                _dRemanente = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One entry row whose ID, date text, type, status and concept are fixed at construction.
    ''' ClienteProveedor stays empty until set.
    ''' </summary>
    Public Class EntidadAunte
        Private _iIDApunte As Integer = -1
        Private _strFecha As String = String.Empty
        Private _strTipo As String = String.Empty
        Private _strEstatus As String = String.Empty
        Private _strConcepto As String = String.Empty
        Private _strClienteProveedor As String = String.Empty
        ''' <summary>
        ''' Saldo and Remanente start at -1 rather than 0 until assigned.
        ''' </summary>
        Private _dSaldo As Double = -1
        Private _dRemanente As Double = -1

        Public Sub New(ByVal iIDApunte As Integer, ByVal strFecha As String, ByVal strTipo As String, ByVal strEstatus As String, ByVal strConcepto As String)
            _iIDApunte = iIDApunte
            _strFecha = strFecha
            _strTipo = strTipo
            _strEstatus = strEstatus
            _strConcepto = strConcepto
        End Sub

        Public ReadOnly Property IDApunte() As Integer
            Get
                Return _iIDApunte
            End Get
        End Property

        Public ReadOnly Property Fecha() As String
            Get
                Return _strFecha
            End Get
        End Property

        Public ReadOnly Property Tipo() As String
            Get
                Return _strTipo
            End Get
        End Property

        Public ReadOnly Property Estatus() As String
            Get
                Return _strEstatus
            End Get
        End Property

        Public ReadOnly Property Concepto() As String
            Get
                Return _strConcepto
            End Get
        End Property

        Public Property ClienteProveedor() As String
            Get
                Return _strClienteProveedor
            End Get
            Set(ByVal Value As String)
                _strClienteProveedor = Value
            End Set
        End Property

        Public Property Saldo() As Double
            Get
                Return _dSaldo
            End Get
            Set(ByVal Value As Double)
                _dSaldo = Value
            End Set
        End Property

        Public Property Remanente() As Double
            Get
                Return _dRemanente
            End Get
            Set(ByVal Value As Double)
                _dRemanente = Value
            End Set
        End Property
    End Class

    Public Sub New(ByVal iEntidadID As Integer, ByVal iNro As Integer, ByVal strEntidadTipo As String, ByVal strNombre As String)
        _iEntidadID = iEntidadID
        _iNro = iNro
        _strEntidadTipo = strEntidadTipo
        _strNombre = strNombre

        ' The list is created here, and this is the only constructor, so EntidadPeriodos is never
        ' Nothing.
        _lsEntidadPeriodo = New List(Of EntidadPeriodo)
    End Sub

    Public ReadOnly Property EntidadID() As Integer
        Get
            Return _iEntidadID
        End Get
    End Property

    Public ReadOnly Property Nro() As Integer
        Get
            Return _iNro
        End Get
    End Property

    Public ReadOnly Property EntidadTipo() As String
        Get
            Return _strEntidadTipo
        End Get
    End Property

    Public ReadOnly Property Nombre() As String
        Get
            Return _strNombre
        End Get
    End Property

    Public Property Pagos() As Double
        Get
            Return _dPagos
        End Get
        Set(ByVal Value As Double)
            _dPagos = Value
        End Set
    End Property

    Public Property Cobros() As Double
        Get
            Return _dCobros
        End Get
        Set(ByVal Value As Double)
            _dCobros = Value
        End Set
    End Property

    Public Property Transferencia() As Double
        Get
            Return _dTransferencia
        End Get
        Set(ByVal Value As Double)
            _dTransferencia = Value
        End Set
    End Property

    Public Property Ajuste() As Double
        Get
            Return _dAjuste
        End Get
        Set(ByVal Value As Double)
            _dAjuste = Value
        End Set
    End Property

    Public Property Total() As Double
        Get
            Return _dTotal
        End Get
        Set(ByVal Value As Double)
            _dTotal = Value
        End Set
    End Property

    Public Property SaldoActual() As Double
        Get
            Return _dSaldoActual
        End Get
        Set(ByVal Value As Double)
            _dSaldoActual = Value
        End Set
    End Property

    Public Property FechaInicial() As DateTime
        Get
            Return _dtFechaInicial
        End Get
        Set(ByVal Value As DateTime)
            _dtFechaInicial = Value
        End Set
    End Property

    Public Property SaldoInicial() As Double
        Get
            Return _dSaldoInicial
        End Get
        Set(ByVal Value As Double)
            _dSaldoInicial = Value
        End Set
    End Property

    Public Property SaldoInicialEsInPerido() As Boolean
        Get
            Return _bSaldoInicialEsInPerido
        End Get
        Set(ByVal Value As Boolean)
            _bSaldoInicialEsInPerido = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the entity's own list instance, so periods the caller adds to it become part of this
    ''' entity.
    ''' </summary>
    Public ReadOnly Property EntidadPeriodos() As List(Of EntidadPeriodo)
        Get
            Return _lsEntidadPeriodo
        End Get
    End Property

    Public Property NroRows() As Integer
        Get
            Return _iNroRows
        End Get
        Set(ByVal Value As Integer)
            _iNroRows = Value
        End Set
    End Property

    Public Property NroApuntes() As Integer
        Get
            Return _iNroApuntes
        End Get
        Set(ByVal Value As Integer)
            _iNroApuntes = Value
        End Set
    End Property
End Class

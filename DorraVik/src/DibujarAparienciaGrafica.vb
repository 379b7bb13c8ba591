' Keeps one shared, application-wide set of font and spacing metrics, along with the interfaces
' that screens, tooltips and controls implement to paint their backgrounds and place texts. All
' metrics live in Shared fields of SchemaFuente, and callers read them only through read-only
' Shared properties. LlevarTamanosGrid and ResetearSchema are the only writers. The field
' initialisers, ResetearSchema and the Medium row height with Medium font size all produce the
' same values. Callers must read the properties after calling LlevarTamanosGrid, because any
' layout worked out from earlier values will not update on its own.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Para el control de la fuente a utilizar en todo el sistema
''' </summary>
Public Class SchemaFuente
    ''' <summary>
    ''' Used as the face name by every Font that this class builds. Only ResetearSchema writes it,
    ''' and it sets the name before rebuilding the fonts so that they pick up the new name.
    ''' </summary>
    Private Shared _strFuenteNombre As String = "Arial"
    ''' <summary>
    ''' Grid sizes are kept as Single point sizes, while the grid heights below are whole pixel
    ''' counts set by the row-height choice alone.
    ''' </summary>
    Private Shared _sGridFuenteTamanoCabecera As Single = 9
    Private Shared _sGridFuenteTamanoCampo As Single = 8.25
    Private Shared _iGridAlturaCabecera As Integer = 32
    Private Shared _iGridAlturaCampo As Integer = 26
    ''' <summary>
    ''' These six Font instances are shared by every caller that reads the matching property.
    ''' LlevarTamanosGrid or ResetearSchema replaces them with new instances, so a control that
    ''' stored the old instance keeps the old size.
    ''' </summary>
    Private Shared _fuenteCamposTitulos As Font = New Font(_strFuenteNombre, 9, FontStyle.Regular, GraphicsUnit.Point)
    Private Shared _fuenteCamposContenido As Font = New Font(_strFuenteNombre, 8.25, FontStyle.Regular, GraphicsUnit.Point)
    Private Shared _fuentePantallasCabecera As Font = New Font(_strFuenteNombre, 14.25, FontStyle.Bold, GraphicsUnit.Point)
    Private Shared _fuenteGridCabecera As Font = New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
    Private Shared _fuenteScreenInfo As Font = New Font(_strFuenteNombre, 11.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
    Private Shared _fuenteAreaColapsable As Font = New Font(_strFuenteNombre, 9.75, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
    ''' <summary>
    ''' Base spacing value. Field size, item size, both vertical increments, the vertical control
    ''' step and button height are all derived from it in LlevarTamanosGrid and ResetearSchema.
    ''' </summary>
    Private Shared _iCampoDistanciaATitulo As Integer = 16
    ''' <summary>
    ''' Starts as _iCampoDistanciaATitulo + 5 (16 + 5 = 21), which is the same formula the two
    ''' update methods apply.
    ''' </summary>
    Private Shared _iCampoTamano As Integer = 21
    Private Shared _iCampoTamanoItem As Integer = 16
    Private Shared _iCampoTamanoItemTextBox As Integer = 13
    ''' <summary>
    ''' Initial values match the derived formulas: 21 + 16 + 9 + 2 = 48 with a title, and 21 + 16 +
    ''' 2 = 39 without.
    ''' </summary>
    Private Shared _iCampoIncrementoVerticalConCabecera As Integer = 48
    Private Shared _iCampoIncrementoVerticalSinCabecera As Integer = 39
    Private Shared _iCamposTitulosFuenteTamano As Integer = 9
    Private Shared _iCamposContenidoFuenteTamano As Integer = 8
    Private Shared _iCamposContenidoTextoTamano As Integer = 14
    Private Shared _iPantallaBorde As Integer = 16
    Private Shared _iPantallaControlesIncrHorz As Integer = 17
    ''' <summary>
    ''' Initial value 27 is 16 + 9 + 2, and _iBotoneHeight 27 is 16 + 11, matching the formulas used
    ''' after each update.
    ''' </summary>
    Private Shared _iPantallaControlesIncrVert As Integer = 27
    Private Shared _iBotoneHeight As Integer = 27
    ''' <summary>
    ''' Field size divided by 22, so the header icon scales with field height: 21 / 22 ≈ 0.955 by
    ''' default.
    ''' </summary>
    Private Shared _sCabaceraIconoFactor As Single = 21 / 22

    Public Shared ReadOnly Property FuenteNombre() As String
        Get
            Return _strFuenteNombre
        End Get
    End Property

    Public Shared ReadOnly Property GridFuenteTamanoCabecera() As Single
        Get
            Return _sGridFuenteTamanoCabecera
        End Get
    End Property

    Public Shared ReadOnly Property GridFuenteTamanoCampo() As Single
        Get
            Return _sGridFuenteTamanoCampo
        End Get
    End Property

    Public Shared ReadOnly Property GridAlturaCabecera() As Integer
        Get
            Return _iGridAlturaCabecera
        End Get
    End Property

    Public Shared ReadOnly Property GridAlturaCampo() As Integer
        Get
            Return _iGridAlturaCampo
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared instance itself, so whatever a caller does to this object affects every
    ''' other reader of the property.
    ''' </summary>
    Public Shared ReadOnly Property FuenteCamposTitulos() As Font
        Get
            Return _fuenteCamposTitulos
        End Get
    End Property

    Public Shared ReadOnly Property FuenteCamposContenido() As Font
        Get
            Return _fuenteCamposContenido
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCabecera() As Font
        Get
            Return _fuentePantallasCabecera
        End Get
    End Property

    Public Shared ReadOnly Property FuenteGridCabecera() As Font
        Get
            Return _fuenteGridCabecera
        End Get
    End Property

    Public Shared ReadOnly Property FuenteScreenInfo() As Font
        Get
            Return _fuenteScreenInfo
        End Get
    End Property

    Public Shared ReadOnly Property FuenteAreaColapsable() As Font
        Get
            Return _fuenteAreaColapsable
        End Get
    End Property

    Public Shared ReadOnly Property CampoDistanciaATitulo() As Integer
        Get
            Return _iCampoDistanciaATitulo
        End Get
    End Property

    Public Shared ReadOnly Property CampoTamano() As Integer
        Get
            Return _iCampoTamano
        End Get
    End Property

    Public Shared ReadOnly Property CampoTamanoItem() As Integer
        Get
            Return _iCampoTamanoItem
        End Get
    End Property

    Public Shared ReadOnly Property CampoTamanoItemTextBox() As Integer
        Get
            Return _iCampoTamanoItemTextBox
        End Get
    End Property

    Public Shared ReadOnly Property CampoIncrementoVerticalConCabecera() As Integer
        Get
            Return _iCampoIncrementoVerticalConCabecera
        End Get
    End Property

    Public Shared ReadOnly Property CampoIncrementoVerticalSinCabecera() As Integer
        Get
            Return _iCampoIncrementoVerticalSinCabecera
        End Get
    End Property

    Public Shared ReadOnly Property CamposTitulosFuenteTamano() As Integer
        Get
            Return _iCamposTitulosFuenteTamano
        End Get
    End Property

    Public Shared ReadOnly Property CamposContenidoTextoTamano() As Integer
        Get
            Return _iCamposContenidoTextoTamano
        End Get
    End Property

    Public Shared ReadOnly Property CamposContenidoFuenteTamano() As Integer
        Get
            Return _iCamposContenidoFuenteTamano
        End Get
    End Property

    Public Shared ReadOnly Property CabaceraIconoFactor() As Single
        Get
            Return _sCabaceraIconoFactor
        End Get
    End Property

    Public Shared ReadOnly Property PantallaBorde() As Integer
        Get
            Return _iPantallaBorde
        End Get
    End Property

    Public Shared ReadOnly Property PantallaControlesIncrHorz() As Integer
        Get
            Return _iPantallaControlesIncrHorz
        End Get
    End Property

    Public Shared ReadOnly Property PantallaControlesIncrVert() As Integer
        Get
            Return _iPantallaControlesIncrVert
        End Get
    End Property

    Public Shared ReadOnly Property BotoneHeight() As Integer
        Get
            Return _iBotoneHeight
        End Get
    End Property

    ''' <summary>
    ''' Para llevar los distintos tamaños con tal de que la letra no esté 
    ''' "apretada". Dado que los sistemas operativos no llevan simetría
    ''' en los tamaños relativos de los distintos elementos, hay que setear
    ''' los tamaños a mano.
    ''' </summary>
    Public Shared Sub LlevarTamanosGrid( _
                            ByVal alturaDeLaFila As AlroVio.enAlturaDeLaFila, _
                            ByVal tamanoDeLaFuente As AlroVio.enTamanoDeLaFuente)

        ' The outer choice, row height, sets the grid heights and the horizontal step. The inner
        ' choice, font size, sets the fonts and text metrics. An enum value matched by no Case
        ' leaves these fields unchanged, but the derived values below are still recomputed from
        ' them.
        Select Case alturaDeLaFila
            Case AlroVio.enAlturaDeLaFila.Small
                ' The font tables follow a diagonal pattern: each step of row height shifts them
                ' by one font step. Small/Medium equals Medium/Small, Medium/Large equals
                ' Large/Medium, and Small/Large, Medium/Medium and Large/Small all equal the
                ' defaults.
                Select Case tamanoDeLaFuente
                    Case AlroVio.enTamanoDeLaFuente.Small
                        _sGridFuenteTamanoCabecera = 6.75
                        _sGridFuenteTamanoCampo = 6
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 6.75, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 6, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 11.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 9.75, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 9, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 8.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 13
                        _iCampoTamanoItemTextBox = 10
                        _iCamposTitulosFuenteTamano = 7
                        _iCamposContenidoFuenteTamano = 6
                        _iCamposContenidoTextoTamano = 10
                    Case AlroVio.enTamanoDeLaFuente.Medium
                        _sGridFuenteTamanoCabecera = 8.25
                        _sGridFuenteTamanoCampo = 6.75
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 6.75, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 11.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 9.75, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 9, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 15
                        _iCampoTamanoItemTextBox = 11
                        _iCamposTitulosFuenteTamano = 8
                        _iCamposContenidoFuenteTamano = 7
                        _iCamposContenidoTextoTamano = 12
                    Case AlroVio.enTamanoDeLaFuente.Large
                        _sGridFuenteTamanoCabecera = 9
                        _sGridFuenteTamanoCampo = 8.25
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 9, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 14.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 11.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 9.75, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 16
                        _iCampoTamanoItemTextBox = 13
                        _iCamposTitulosFuenteTamano = 9
                        _iCamposContenidoFuenteTamano = 8
                        _iCamposContenidoTextoTamano = 14
                End Select
                ' Grid header height, row height and horizontal step depend only on row height:
                ' 27/21/16 for Small, 32/26/17 for Medium, 37/31/18 for Large.
                _iGridAlturaCabecera = 27
                _iGridAlturaCampo = 21
                _iPantallaControlesIncrHorz = 16
            Case AlroVio.enAlturaDeLaFila.Medium
                Select Case tamanoDeLaFuente
                    Case AlroVio.enTamanoDeLaFuente.Small
                        _sGridFuenteTamanoCabecera = 8.25
                        _sGridFuenteTamanoCampo = 6.75
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 6.75, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 11.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 9.75, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 9, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 15
                        _iCampoTamanoItemTextBox = 11
                        _iCamposTitulosFuenteTamano = 8
                        _iCamposContenidoFuenteTamano = 7
                        _iCamposContenidoTextoTamano = 12
                    Case AlroVio.enTamanoDeLaFuente.Medium
                        _sGridFuenteTamanoCabecera = 9
                        _sGridFuenteTamanoCampo = 8.25
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 9, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 14.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 11.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 9.75, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 16
                        _iCampoTamanoItemTextBox = 13
                        _iCamposTitulosFuenteTamano = 9
                        _iCamposContenidoFuenteTamano = 8
                        _iCamposContenidoTextoTamano = 14
                    Case AlroVio.enTamanoDeLaFuente.Large
                        _sGridFuenteTamanoCabecera = 9.75
                        _sGridFuenteTamanoCampo = 9
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 9.75, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 9, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 15.75, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 14.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 12, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 11.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 17
                        _iCampoTamanoItemTextBox = 14
                        _iCamposTitulosFuenteTamano = 10
                        _iCamposContenidoFuenteTamano = 9
                        _iCamposContenidoTextoTamano = 15
                End Select
                _iGridAlturaCabecera = 32
                _iGridAlturaCampo = 26
                _iPantallaControlesIncrHorz = 17
            Case AlroVio.enAlturaDeLaFila.Large
                Select Case tamanoDeLaFuente
                    Case AlroVio.enTamanoDeLaFuente.Small
                        _sGridFuenteTamanoCabecera = 9
                        _sGridFuenteTamanoCampo = 8.25
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 9, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 8.25, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 14.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 11.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 9.75, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 16
                        _iCampoTamanoItemTextBox = 13
                        _iCamposTitulosFuenteTamano = 9
                        _iCamposContenidoFuenteTamano = 8
                        _iCamposContenidoTextoTamano = 14
                    Case AlroVio.enTamanoDeLaFuente.Medium
                        _sGridFuenteTamanoCabecera = 9.75
                        _sGridFuenteTamanoCampo = 9
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 9.75, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 9, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 15.75, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 14.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 12, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 11.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 17
                        _iCampoTamanoItemTextBox = 14
                        _iCamposTitulosFuenteTamano = 10
                        _iCamposContenidoFuenteTamano = 9
                        _iCamposContenidoTextoTamano = 15
                    Case AlroVio.enTamanoDeLaFuente.Large
                        _sGridFuenteTamanoCabecera = 11.25
                        _sGridFuenteTamanoCampo = 9.75
                        _fuenteCamposTitulos = New Font(_strFuenteNombre, 11.25, FontStyle.Regular, GraphicsUnit.Point)
                        _fuenteCamposContenido = New Font(_strFuenteNombre, 9.75, FontStyle.Regular, GraphicsUnit.Point)
                        _fuentePantallasCabecera = New Font(_strFuenteNombre, 17.25, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteGridCabecera = New Font(_strFuenteNombre, 15.75, FontStyle.Bold, GraphicsUnit.Point)
                        _fuenteScreenInfo = New Font(_strFuenteNombre, 14.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _fuenteAreaColapsable = New Font(_strFuenteNombre, 12, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                        _iCampoDistanciaATitulo = 18
                        _iCampoTamanoItemTextBox = 15
                        _iCamposTitulosFuenteTamano = 11
                        _iCamposContenidoFuenteTamano = 10
                        _iCamposContenidoTextoTamano = 16
                End Select
                _iGridAlturaCabecera = 37
                _iGridAlturaCampo = 31
                _iPantallaControlesIncrHorz = 18
        End Select
        ' Derived values must come after the Select, because they read the _iCampoDistanciaATitulo
        ' and _iCamposTitulosFuenteTamano just chosen. For Large/Large, distance 18 gives field
        ' size 23 and item size 18.
        _iCampoTamano = _iCampoDistanciaATitulo + 5
        _iCampoTamanoItem = _iCampoDistanciaATitulo
        ' The extra _iCamposTitulosFuenteTamano leaves room for the title text above the field.
        ' Large/Large gives 23 + 18 + 11 + 2 = 54 with a title and 23 + 18 + 2 = 43 without.
        ' Small/Small gives 18 + 13 + 7 + 2 = 40 and 33.
        _iCampoIncrementoVerticalConCabecera = _iCampoTamano + _iCampoDistanciaATitulo + _iCamposTitulosFuenteTamano + 2
        _iCampoIncrementoVerticalSinCabecera = _iCampoTamano + _iCampoDistanciaATitulo + 2
        ' In Visual Basic, / on two integers returns a Double, so the ratio keeps its fraction
        ' before conversion to Single. Small/Small gives 18 / 22 ≈ 0.818, and Large/Large gives 23
        ' / 22 ≈ 1.045.
        _sCabaceraIconoFactor = Convert.ToSingle(_iCampoTamano / 22)
        ' The border stays 16 in every combination.
        _iPantallaBorde = 16
        ' Same sum as the title part of the vertical increment, minus the field size: 13 + 7 + 2 =
        ' 22 for Small/Small and 18 + 11 + 2 = 31 for Large/Large.
        _iPantallaControlesIncrVert = _iCampoDistanciaATitulo + _iCamposTitulosFuenteTamano + 2
        ' Button height follows item size, so 24 for Small/Small and 29 for Large/Large.
        _iBotoneHeight = _iCampoTamanoItem + 11
    End Sub

    ''' <summary>
    ''' Resetea el Schema a los valores por defecto
    ''' </summary>
    Public Shared Sub ResetearSchema()
        ' Restores the face name as well, which LlevarTamanosGrid never changes. It is set first
        ' because the fonts built below read it.
        _strFuenteNombre = "Arial"
        _sGridFuenteTamanoCabecera = 9
        _sGridFuenteTamanoCampo = 8.25
        _iGridAlturaCabecera = 32
        _iGridAlturaCampo = 26

        ' New Font instances are built here, so references that callers already hold keep whatever
        ' size they had before the reset.
        _fuenteCamposTitulos = New Font(_strFuenteNombre, 9, FontStyle.Regular, GraphicsUnit.Point)
        _fuenteCamposContenido = New Font(_strFuenteNombre, 8.25, FontStyle.Regular, GraphicsUnit.Point)
        _fuentePantallasCabecera = New Font(_strFuenteNombre, 14.25, FontStyle.Bold, GraphicsUnit.Point)
        _fuenteGridCabecera = New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
        _fuenteScreenInfo = New Font(_strFuenteNombre, 11.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
        _fuenteAreaColapsable = New Font(_strFuenteNombre, 9.75, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)

        _iCampoDistanciaATitulo = 16
        _iCampoTamanoItemTextBox = 13

        _iCamposTitulosFuenteTamano = 9
        _iCamposContenidoFuenteTamano = 8
        _iCamposContenidoTextoTamano = 14

        ' Derived values are recomputed in the same order as in LlevarTamanosGrid, after the base
        ' values they read. This gives 21, 16, 48, 39, 27 and 27, matching the initial field
        ' values.
        _iCampoTamano = _iCampoDistanciaATitulo + 5
        _iCampoTamanoItem = _iCampoDistanciaATitulo

        _iCampoIncrementoVerticalConCabecera = 2 + _iCampoTamano + _iCampoDistanciaATitulo + _iCamposTitulosFuenteTamano
        _iCampoIncrementoVerticalSinCabecera = _iCampoTamano + _iCampoDistanciaATitulo + 2

        _iPantallaBorde = 16
        _iPantallaControlesIncrHorz = 17
        _iPantallaControlesIncrVert = _iCampoDistanciaATitulo + _iCamposTitulosFuenteTamano + 2

        _iBotoneHeight = _iCampoTamanoItem + 11

        ' 21 / 22 as a Single, the same value the field starts with.
        _sCabaceraIconoFactor = Convert.ToSingle(_iCampoTamano / 22)
    End Sub

End Class

''' <summary>
''' Para permitir que los objetos que lo implementan puedan pintar su background
''' </summary>
Public Interface IControlBackgroundPaint
    ''' <summary>
    ''' Lets a control hand its background painting to an implementer, passing the Graphics to draw
    ''' on and the control's current size.
    ''' </summary>
    Sub OnControlBackgroundPaint(ByVal graphics As Graphics, ByVal controlSize As Size)
End Interface

''' <summary>
''' Shared contract for painted screens and tooltips. It fixes the screen mode names and the calls
''' that set title texts and free-placed texts on a control or drawing surface.
''' </summary>
Public Interface IBackgroundSkinBase

    ''' <summary>
    ''' Only the twelve names from NoDefinido to ValorDatosGuia get distinct values, numbered 0 to
    ''' 11 in order. Every later name is an alias for one of those values, so adding a name without
    ''' an initialiser between them would shift the numbering.
    ''' </summary>
    Enum enModoPantalla
        NoDefinido
        Agregar
        Editar
        Visualizar
        Buscar
        Exportar
        ' Modos que las pantallas nombran por su cuenta y que ningún otro modo cubre.
        Eliminar
        Mantenimiento
        ModoEnBlanco
        CuadroDialogo
        Modal
        ValorDatosGuia
        ' Otros nombres de los mismos modos, como los usan las pantallas. frmBase muestra Aceptar
        ' y Cancelar en Agregar (Nuevo) y Editar (Changes), Buscar y Limpiar en Buscar (Busqueda) y
        ' solo Cerrar en Visualizar (Cerrar).
        Nuevo = Agregar
        ''' <summary>
        ''' Aliases have the same underlying value as their target, so comparisons and Select Case
        ''' cannot tell them apart. Converting such a value to text is not guaranteed to give any
        ''' particular one of its names.
        ''' </summary>
        enModoInsertar = Agregar
        modoAgregarRegistro = Agregar
        AdicionarRegistro = Agregar
        Alta = Agregar
        AltaFormulario = Agregar
        KAgregar = Agregar
        ModoAgregar = Agregar
        InsertFromListado = Agregar
        ValorDatos = Agregar
        BorrarDatosYEstablecerModoNuevo = Agregar
        ImportarDatosModal = Agregar
        Entrar = Agregar
        Normal = Agregar
        PantallaNueva = Agregar
        Tematico = Agregar
        Dialogo = Agregar
        Catalogo = Agregar
        General = Agregar
        AppParams = Agregar
        Changes = Editar
        Modificar = Editar
        Modificacion = Editar
        modoEditarRegistro = Editar
        KEditar = Editar
        ModoEditar = Editar
        enModoEditar = Editar
        Edicion = Editar
        Cambiar = Editar
        Configuracion = Editar
        ''' <summary>
        ''' EditarSoloLectura is an alias of Editar, and Actualizar, Login and Bloqueado are aliases
        ''' of Visualizar. Code that checks the mode treats them exactly like their target, whatever
        ''' their names suggest.
        ''' </summary>
        EditarSoloLectura = Editar
        Expandido = Editar
        Busqueda = Buscar
        consultar = Buscar
        Cerrar = Visualizar
        Consulta = Visualizar
        modoVisualizarRegistro = Visualizar
        KVisualizar = Visualizar
        enModoVisualizar = Visualizar
        Visualizacion = Visualizar
        SoloVisualizacion = Visualizar
        SoloLectura = Visualizar
        ModoOnlyLectura = Visualizar
        VerSoloLectura = Visualizar
        Vista = Visualizar
        Bloqueado = Visualizar
        PREVISUALIZAR = Visualizar
        Informacion = Visualizar
        AbmView = Visualizar
        Actualizar = Visualizar
        Login = Visualizar
        PantallaReportes = Visualizar
        VerAuditoria = Visualizar
    End Enum

    ''' <summary>
    ''' En la pantalla tiene que llevar el texto que se le ha pasado, con el formato 
    '''  del título, y lo pone en el control que se pase. Si las preferencias del usuario
    '''  tienen Enabled el marcar los campos requeridos, añade el requerido.
    ''' </summary>
    Sub LlevarTextoTitulo(ByVal control As Control, _
                        ByVal strTexto As String, _
                        Optional ByVal bEsRequerido As Boolean = False)

    ''' <summary>
    ''' En la pantalla tiene que llevar el texto obtenido de los recursos de traducción (IDIOMA)
    '''  según lo que esté en pantalla, con el formato del título, y lo pone en 
    '''  el control que se pase. Si las preferencias del usuario tienen 
    '''  Enabled el marcar los campos requeridos, añade el requerido.
    ''' </summary>
    Sub LlevarTextoTitulo(ByVal control As Control, _
                            ByVal bEsRequerido As Boolean)

    ''' <summary>
    ''' Es el método que se usa para llevar el tamaño de la fuente del título
    ''' </summary>
    Sub LlevarTextoTituloTamano(ByVal control As Control)

    ''' <summary>
    ''' Three overloads that differ only in how much they specify: the shortest omits the alignment,
    ''' and the longest adds a multiline flag. Each takes a key string, the text, a RectangleF area,
    ''' a Font and a Brush.
    ''' </summary>
    Sub LlevarTextoLibre(ByVal strKey As String, _
                        ByVal strTexto As String, _
                        ByVal baseRectangle As RectangleF, _
                        ByVal textoFuente As Font, _
                        ByVal textoPencil As Brush)

    Sub LlevarTextoLibre(ByVal strKey As String, _
                         ByVal strTexto As String, _
                         ByVal baseRectangle As RectangleF, _
                         ByVal textoAlinear As StringAlignment, _
                         ByVal textoFuente As Font, _
                         ByVal textoPencil As Brush)

    Sub LlevarTextoLibre(ByVal strKey As String, _
                         ByVal strTexto As String, _
                         ByVal baseRectangle As RectangleF, _
                         ByVal textoAlinear As StringAlignment, _
                         ByVal textoFuente As Font, _
                         ByVal textoPencil As Brush, _
                         ByVal bMultiline As Boolean)


    ''' <summary>
    ''' The LlevarTexto overloads each take the same kind of key as LlevarTextoLibre, together with
    ''' only one or two of font, text or rectangle.
    ''' </summary>
    Sub LlevarTexto(ByVal strKey As String, ByVal fuente As Font)

    Sub LlevarTexto(ByVal strKey As String, ByVal strTexto As String)

    Sub LlevarTexto(ByVal strKey As String, ByVal baseRectangle As RectangleF)

    Sub LlevarTexto(ByVal strKey As String, ByVal strTexto As String, ByVal baseRectangle As RectangleF)

    ''' <summary>
    ''' ClearTextos takes no arguments, while ClearTexto takes a single key string.
    ''' </summary>
    Sub ClearTextos()

    Sub ClearTexto(ByVal strKey As String)

End Interface

''' <summary>
''' Interfaz Pantalla. Aplicada en aquellas pantallas y que implementen 
'''                   drawings.
''' </summary>
Public Interface IPantallaBackgroundPaint
    Inherits IBackgroundSkinBase

    ''' <summary>
    ''' Returns an Integer with no arguments, and it is declared apart from the painting overloads.
    ''' </summary>
    Function CabeceraLineaTope() As Integer

    ''' <summary>
    ''' Screen painting receives the Graphics and the client rectangle. The overload below also
    ''' takes a Color for the tint.
    ''' </summary>
    Sub OnPantallaBackgroundPaint(ByVal graphics As Graphics, ByVal clientRectangle As Rectangle)

    Sub OnPantallaBackgroundPaint(ByVal graphics As Graphics, ByVal clientRectangle As Rectangle, ByVal tientColor As Color)

    Property Header() As String

    Property HeaderImage() As Image

    Property BackgroundImage() As Image

    Property PermiteCambiarTamano() As Boolean

    Property PermiteCerrar() As Boolean
    ''' <summary>
    ''' Width and height are read-only here, while PermiteCerrar can be set.
    ''' </summary>
    ReadOnly Property CerrarWidth() As Integer

    ReadOnly Property CerrarHeight() As Integer

End Interface

''' <summary>
''' Mirrors the close-related members of IPantallaBackgroundPaint but has no header, images or
''' resize flag, so a tooltip implementer supplies only painting and closing.
''' </summary>
Public Interface IToolTipBackgroundPaint
    Inherits IBackgroundSkinBase

    ''' <summary>
    ''' Same two-overload shape as OnPantallaBackgroundPaint: client rectangle alone, or client
    ''' rectangle plus a tint Color.
    ''' </summary>
    Sub OnToolTipBackgroundPaint(ByVal graphics As Graphics, ByVal clientRectangle As Rectangle)

    Sub OnToolTipBackgroundPaint(ByVal graphics As Graphics, ByVal clientRectangle As Rectangle, ByVal tientColor As Color)

    Property PermiteCerrar() As Boolean

    ReadOnly Property CerrarWidth() As Integer

    ReadOnly Property CerrarHeight() As Integer

End Interface

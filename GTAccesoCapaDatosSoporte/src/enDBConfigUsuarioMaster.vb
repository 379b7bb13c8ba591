''' <summary>
''' Display preferences use 1 to 9; values from 100 hold state from the last session.
''' </summary>
Public Enum enDBConfigUsuarioMaster
    ''' <summary>
    ''' Display preferences fill 1 to 9 with no gaps, and the session keys start at 100, so the
    ''' numbers 10 to 99 are unused.
    ''' </summary>
    ColorParaRemanentesNegativos = 1
    ColorParaLosDiasNoLaborables = 2
    AlturaDeLasFilasEnLasListas = 3
    SimboloDecimal = 4
    NroDeDecimales = 5
    SimboloMillares = 6
    Mascara = 7
    PresentarSimboloMoneda = 8
    TamanoDeLaFuente = 9
    ''' <summary>
    ''' UltimaEmpresaConectada is 100 and UltimoPeriodoInicialDeEmpresa is 101.
    ''' </summary>
    UltimaEmpresaConectada = 100
    UltimoPeriodoInicialDeEmpresa = 101
    ' Other names the callers use for the same keys.
    AlturaFila = AlturaDeLasFilasEnLasListas
    PresentacionVisual_AlturaDeLasFilas = AlturaDeLasFilasEnLasListas
    HeightListInPreferences = AlturaDeLasFilasEnLasListas
    TamanoLetra = TamanoDeLaFuente
    PresentacionVisual_TamanoDeLaFuente = TamanoDeLaFuente
    FontSizeInPreferences = TamanoDeLaFuente
    ColorRemanentesNegativos = ColorParaRemanentesNegativos
    AspectoGrafico_ColorParaLosRemanentesNegativos = ColorParaRemanentesNegativos
    ColorForNegativeRemanents = ColorParaRemanentesNegativos
    ColorDiasNoLaborables = ColorParaLosDiasNoLaborables
    AspectoGrafico_ColorParaLosDiasNoLaborables = ColorParaLosDiasNoLaborables
    ColorForNonWorkingDay = ColorParaLosDiasNoLaborables
    AspectoGrafico_SimboloDecimal = SimboloDecimal
    DecimalSymbol = SimboloDecimal
    NroDecimales = NroDeDecimales
    AspectoGrafico_NumeroDeDecimales = NroDeDecimales
    NrOfDecimals = NroDeDecimales
    AspectoGrafico_SimboloSeparadorDeMillares = SimboloMillares
    ThousandSymbol = SimboloMillares
    AspectoGrafico_Mascara = Mascara
    NrFormat = Mascara
    PresentarMoneda = PresentarSimboloMoneda
    AspectoGrafico_PresentarMoneda = PresentarSimboloMoneda
    PresentMoneySymbol = PresentarSimboloMoneda
    ''' <summary>
    ''' cu101_FechaUltimaConexion is 101, the same key as UltimoPeriodoInicialDeEmpresa, and
    ''' cu100_Empresa is 100.
    ''' </summary>
    cu100_Empresa = UltimaEmpresaConectada
    cu101_FechaUltimaConexion = UltimoPeriodoInicialDeEmpresa
End Enum

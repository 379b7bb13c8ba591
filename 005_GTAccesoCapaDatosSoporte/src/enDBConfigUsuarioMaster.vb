''' <summary>
''' Display preferences use 1 to 9; values from 100 hold state from the last session.
''' </summary>
Public Enum enDBConfigUsuarioMaster
    ColorParaRemanentesNegativos = 1
    ColorParaLosDiasNoLaborables = 2
    AlturaDeLasFilasEnLasListas = 3
    SimboloDecimal = 4
    NroDeDecimales = 5
    SimboloMillares = 6
    Mascara = 7
    PresentarSimboloMoneda = 8
    TamanoDeLaFuente = 9
    UltimaEmpresaConectada = 100
    UltimoPeriodoInicialDeEmpresa = 101
End Enum

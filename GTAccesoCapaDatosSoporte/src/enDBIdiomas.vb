''' <summary>
''' Language text ids (MitaVo.SoporteDeIdiomas.TomarTexto) of the alarm screen. The values are
''' the ids the other screens use for the same texts: 12xxx field titles, 17xxx list items,
''' 202xx alarm screen headers, 204xx alarm field titles and 216xx alarm messages.
''' </summary>
Public Enum enDBIdiomas
    NotasPoner = 12014
    AlarmasNombre = 12015
    TipoComponente = 12018
    Componentes = 12059
    Todos = 17000
    NingunItemDisponible = 17001
    NingunItemSeleccionado = 17002
    RequerimientoNecesitarSeleccionarItem = 17003
    AlarmasAgregarAlarma = 20200
    AlarmasEditarAlarma = 20201
    AlarmasVisualizarAlarmaPropiedades = 20203
    AlarmasSimbolo = 20400
    AlarmasNivel = 20401
    AlarmasTipo = 20402
    Grupos = 20403
    AlarmasGrupo = 20404
    AlarmasValidacionNombreAdvertencia = 21602
    AlarmasValidacionNivelErrorEsIgual = 21603
    AlarmasErrorInesperadoAlAgregarAlarma = 21606
    AlarmasErrorInesperadoAlEditarDatosAlarma = 21607
End Enum

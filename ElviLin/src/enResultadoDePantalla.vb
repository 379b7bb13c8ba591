''' <summary>
''' Values are fixed from 0 to 7; an unassigned variable holds Nada.
''' </summary>
Public Enum enResultadoDePantalla
    Nada = 0
    Si = 1   'Cuadro de diálogo con resultado en Yes
    SiATodo = 2 'Cuadro de diálogo con resultado en Yes To All
    No = 3   'Cuadro de diálogo con resultado en No
    NoATodo = 4 'Cuadro de diálogo con resultado en No To All
    OK = 5
    Cancel = 6
    OKATodo = 7
    ' Otros nombres con los que los plug-ins leen los mismos resultados: una pantalla aceptada
    ' devuelve OK y una pregunta contestada con Si devuelve Si.
    Aceptar = OK
    Aceptado = OK
    AceptarCerrar = OK
    Agregado = OK
    Cambiado = OK
    Confirmado = OK
    Guardo = OK
    Sucess = OK
    ClickBotonConfirmar = OK
    ClickBotonSi = Si
    Borrar = Si
    UperPantalla = Si
End Enum

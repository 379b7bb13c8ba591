''' <summary>
''' Values are explicit from 1; renumbering a member changes what that key refers to.
''' </summary>
Public Enum enDBInfoSistema
    VersioneDB = 1
    TI = 2
    TUVU = 3
    CL = 4
    CV = 5
    EM = 6
    ' Keys first stored by later versions: licence holder.
    RazonSocial = 9
    Distribuidor = 10
    ' Other names the callers use for the same keys.
    DBVersion = VersioneDB
    DBCreada = TI
    DBCreada_UVU = TUVU
    ' The last use (read with TI as the trial by frmAplicacion) and the licence key.
    TULU = TUVU
    CQN = CL
    CodigoValidacion = CV
    ClaveAutorizacion = CV
    CodigoLlaveLegitimaResultado = CL
    IDEquipoAct = CL
    Email = EM
    EmailAddress = EM
    EmailSoporte = EM
    isTipoDeVisualizacion = RazonSocial
End Enum

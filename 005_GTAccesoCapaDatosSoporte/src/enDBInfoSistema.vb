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
    ' Keys first stored by later versions: last use, licence check, licence holder.
    TULU = 7
    CQN = 8
    RazonSocial = 9
    Distribuidor = 10
    ' Other names the callers use for the same keys.
    DBVersion = VersioneDB
    DBCreada = TI
    DBCreada_UVU = TULU
    CodigoValidacion = CV
    ClaveAutorizacion = CV
    CodigoLlaveLegitimaResultado = CL
    IDEquipoAct = CL
    Email = EM
    EmailAddress = EM
    EmailSoporte = EM
    isTipoDeVisualizacion = RazonSocial
End Enum

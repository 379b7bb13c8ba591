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
End Enum

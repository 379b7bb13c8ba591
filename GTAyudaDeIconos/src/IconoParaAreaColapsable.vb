Imports GTAccesoCapaDatosSoporte
Imports AlroVio

''' <summary>
''' Iconos para la cabecera de las areas colapsables: el icono del tipo de entidad, sin secuencia.
''' </summary>
Public Class IconoParaAreaColapsable

    ''' <summary> Icono del tipo de entidad (Banco o Caja); Nothing para otro tipo </summary>
    Public Shared Function ObtenerIconoParaEntidad(ByVal entidadTipo As enDBEntidadTipo, ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap
        Return IconoParaGrid.ObtenerBaseIconoParaEntidad(entidadTipo, alturaDeLaFile)
    End Function

End Class

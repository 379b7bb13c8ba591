Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio

''' <summary>
''' Agrupamientos cuyo icono lleva el numero del grupo dibujado encima.
''' </summary>
Public Enum enAgrupamientos
    AlarmaGrupo = 1
End Enum

''' <summary>
''' Iconos para los items de los combos: los mismos que los de los grids, al alto de fila que el
''' usuario conectado tiene elegido.
''' </summary>
Public Class IconoParaComboBox

    ''' <summary> Icono de la entidad dada, con su secuencia </summary>
    Public Shared Function ObtenerIconoParaEntidad(ByVal entidad As EntidadEntity, ByVal iMinNroDeDigitos As Integer) As System.Drawing.Bitmap
        Return IconoParaGrid.ObtenerIconoParaEntidad(entidad, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, iMinNroDeDigitos)
    End Function

    ''' <summary> Icono de una entidad activa del tipo y secuencia dados </summary>
    Public Shared Function ObtenerIconoParaEntidad(ByVal entidadTipo As enDBEntidadTipo, ByVal iSecuenciaEntidad As Integer, ByVal iMinNroDeDigitos As Integer) As System.Drawing.Bitmap
        Return IconoParaGrid.ObtenerIconoParaEntidad(entidadTipo, iSecuenciaEntidad, True, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, iMinNroDeDigitos)
    End Function

    ''' <summary> Icono del grupo con su numero, de al menos dos cifras como en el ribbon </summary>
    Public Shared Function ObtenerIconoParaAlarmaGrupo(ByVal iGrupo As Integer, ByVal agrupamiento As enAgrupamientos) As System.Drawing.Bitmap

        ObtenerIconoParaAlarmaGrupo = Nothing

        Select Case agrupamiento
            Case enAgrupamientos.AlarmaGrupo
                ObtenerIconoParaAlarmaGrupo = IconoParaGrid.ObtenerIconoParaAlarmaGrupo(iGrupo, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
        End Select

    End Function

End Class

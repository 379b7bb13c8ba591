Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio

Public Class IconoParaGrid

    ''' <summary>
    ''' One 1x1 bitmap shared by every call that has no notifications to show. All callers receive
    ''' this same instance, so none may draw on it or dispose it.
    ''' </summary>
    Private Shared _iconoBacio As New System.Drawing.Bitmap(1, 1)

    ''' <summary> Icono para cabacera de columna para la entidad </summary>
    Public Shared Function ObtenerIconoParaEntidadCabacera(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ' Header icons are the 18, 21 and 24 variants, one step larger than the 14, 17 and 20 cell
        ' icons for the same row height. An unlisted height returns Nothing.
        ObtenerIconoParaEntidadCabacera = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerIconoParaEntidadCabacera = My.Resources.Entidad_18x18
            Case enAlturaDeLaFila.Media
                ObtenerIconoParaEntidadCabacera = My.Resources.Entidad_21x21
            Case enAlturaDeLaFila.Alto
                ObtenerIconoParaEntidadCabacera = My.Resources.Entidad_24x24

        End Select

    End Function

    ''' <summary> Icono de la entidad dada </summary>
    Public Shared Function ObtenerIconoParaEntidad(ByVal entidad As EntidadEntity, ByVal alturaDeLaFile As enAlturaDeLaFila, ByVal iMinNroDeDigitos As Integer) As System.Drawing.Bitmap

        ' entidad must not be Nothing. IdentidadTipo is cast straight to enDBEntidadTipo, and only
        ' Banco or Caja gives a base icon to draw on.
        Return ObtenerIconoParaEntidad(CType(entidad.IdentidadTipo, enDBEntidadTipo), entidad.SecuenciaEntidad, entidad.EsActivoEntidad, alturaDeLaFile, iMinNroDeDigitos)

    End Function

    ''' <summary> Icono de la entidad dada </summary>
    ''' <remarks>Para Icono del item especificado, es decir, con una SecuenciaEntidad, se visualiza en la parte derecha del bloque, el numero de la secuencia correspondiente al item dado en rojo y en su parte izquierda como una sombra la secuencia anterior en gris</remarks>
    Public Shared Function ObtenerIconoParaEntidad(ByVal entidadTipo As enDBEntidadTipo, ByVal iSecuenciaEntidad As Integer, ByVal bEsActivoEntidad As Boolean, ByVal alturaDeLaFile As enAlturaDeLaFila, ByVal iMinNroDeDigitos As Integer) As System.Drawing.Bitmap

        'iconoFondoParaEntidad
        ObtenerIconoParaEntidad = Nothing
        'iconoSecuenciaParaEntidad
        Dim iconoDigitoParaSecuencia As System.Drawing.Bitmap = Nothing
        'iconoBaseParaManipulacion
        Dim iconoGraphics As System.Drawing.Graphics = Nothing

        Dim sSecuenciatemp As String = String.Empty
        ' iX holds the right edge of the next digit, moving leftwards. Each digit bitmap is placed
        ' by its own width, so its right edge sits at iX and its bottom on the icon's bottom edge.
        ' iX then moves left by the table width from ObtenerIconoDigitoAncho plus a 1-pixel gap.
        ' Example at Baja with a 14-pixel-wide base and "012": iX starts at 13, the 2 (width 5)
        ' moves it to 7, the 1 (width 4) moves it to 2, and the 0 is drawn ending at x = 2.
        Dim iX As Integer = -1
        ' Each character is parsed alone, so iDigitotemp is always 0-9 for a non-negative number.
        ' A negative value would put a lone "-" through Integer.Parse, which throws
        ' FormatException, so the sequence must be zero or positive.
        Dim iDigitotemp As Integer = -1
        Dim iDigitoAnchotemp As Integer = -1

        ' A negative minimum is treated as zero, which means no padding: the number is drawn with
        ' exactly as many digits as it has.
        If iMinNroDeDigitos < 0 Then : iMinNroDeDigitos = 0 : End If

        'Crear un copia del icono para la emtidad ya que cuándo se selecciona la nueva secuencia, se dibuja sobre el icono
        'y si se hace con el que tiene como referencia en el Control de Grid, le deja un halo o lineas en rojo (los bordes), para ello nos servimos de el método Clone que retorna un nuevo objeto de tipo System.Drawing.Bitmap clonado
        'Entonces, para el caso del ObtenerIconoParaEntidad(enDBEntidadTipo,Integer,Boolean,enAlturaDeLaFila,Integer) se clona, en otra caso no es necesario
        Dim iconoGrupo As System.Drawing.Bitmap = ObtenerBaseIconoParaEntidad(entidadTipo, alturaDeLaFile)
        ' Drawing goes onto this clone, never onto the base bitmap from
        ' ObtenerBaseIconoParaEntidad, so that base image keeps no digits from earlier calls. If
        ' the entity type is neither Banco nor Caja, or the row height is not one of the three
        ' listed, the base is Nothing and this Clone throws NullReferenceException.
        ObtenerIconoParaEntidad = DirectCast(iconoGrupo.Clone, System.Drawing.Bitmap)
        ' The digits or the inactive mark are drawn through this Graphics onto the clone, so each
        ' call returns a new bitmap of its own.
        iconoGraphics = System.Drawing.Graphics.FromImage(ObtenerIconoParaEntidad)

        If bEsActivoEntidad Then
            'Si la entidad está activa, se dibujan sobre el, los digitos de la secuencia

            'La posicion de las filas no debe variar, deben ser siempre como puntos absolutos del cuadrante del icono, es decir, se
            'colocan la secuencia desde la esquina superior derecha (ver ahy la variable iX) y desplanzando hacia la izquierda y la
            'fila, se busca desde 0 (cero) por ello la variable iY eespecifica siempre la altura, en la cual, el Control de Grid, cubrirá
            'ese area pero tomando en cuenta que ella está a nivel (verticalmente empieza desde el 0)

            'Digitos a dibujar
            'Posicion X: desde la derecha hacia la izquierda (esta varía en una fila con otra) (ver ahy la variable iX) (desplanzando hacia la izquierda, sombras del anterior)
            'Posicion Y: desde arriba hacia abajo (la misma siempre) (ver ahy la variable iY) (rojo)

            'Iniciar en la esquina superior derecha y descontar para pintar cada digito
            iX = ObtenerIconoParaEntidad.Width - 1

            'Tomar la secuencia como cadena, para facilitar la separacion de sus digitos
            sSecuenciatemp = iSecuenciaEntidad.ToString

            'Dar los ceros a la izquierda, para el minimo de digitos (si fuese necesario)
            Do Until sSecuenciatemp.Length >= iMinNroDeDigitos
                ' Padding only adds leading zeros and never shortens the string, e.g. 7 with a
                ' minimum of 3 becomes "007". Digits that do not fit get a negative X and are cut
                ' off at the icon's left edge.
                sSecuenciatemp = "0" & sSecuenciatemp
            Loop

            'Dibujar cada digito (recorrer la cadena por cada elemento (1 caracter del la cadena ocupara un uno en el arreglo de caracteres)
            For i As Integer = sSecuenciatemp.Length - 1 To 0 Step -1

                'Obtener el digito
                iDigitotemp = Integer.Parse(sSecuenciatemp.Substring(i, 1))

                'Necesitamos saber el ancho maximo de cada número para garantizar un espaciado regular y estético
                iDigitoAnchotemp = ObtenerIconoDigitoAncho(alturaDeLaFile, iDigitotemp)

                'Obtenemos la imagen del digito
                'Clonar la imagen, para obtener una copia y no la del objeto en si (ya que el objeto en si dibuja la imagen nesesita clonarla) y cuando la manipula, queda cambiada para siempre
                Dim iconoDigitoOrigen As System.Drawing.Bitmap = ObtenerIconoDigito(alturaDeLaFile, iDigitotemp)
                iconoDigitoParaSecuencia = DirectCast(iconoDigitoOrigen.Clone, System.Drawing.Bitmap)

                'Asegurarse que el numero se acomode opcionalmente el numero a la derecha de la seception
                iconoGraphics.DrawImage(iconoDigitoParaSecuencia, iX - iconoDigitoParaSecuencia.Width, ObtenerIconoParaEntidad.Height - iconoDigitoParaSecuencia.Height)
                iconoDigitoParaSecuencia.Dispose()
                iconoDigitoOrigen.Dispose()

                'Hacer el nuevo valor de X, a descontar, de tal manera que quede un espacion de 1 de diferencia entre los anchos de los números de la secuencia
                iX = iX - (iDigitoAnchotemp + 1)
            Next

        Else
            'Esta inactivo, si en lugar de la secuencia, se muestra un x

            iconoDigitoParaSecuencia = ObtenerIconoInactivo(alturaDeLaFile)

            ' The inactive mark takes the place of the digits and sits flush with the bottom-right
            ' corner. It has no 1-pixel inset, unlike the digits, which start from Width - 1.
            iconoGraphics.DrawImage(iconoDigitoParaSecuencia, ObtenerIconoParaEntidad.Width - iconoDigitoParaSecuencia.Width, ObtenerIconoParaEntidad.Height - iconoDigitoParaSecuencia.Height)

        End If

        'Grabar los cambios realizados
        iconoGraphics.Save()
        iconoGraphics.Dispose()

        'Y retornar la imagen

    End Function

    ''' <summary>
    ''' Returns the bitmap the digits are drawn on, in the 14, 17 or 20 sizes for Baja, Media and
    ''' Alto. Any entity type other than Banco or Caja, or any other height, returns Nothing.
    ''' </summary>
    Friend Shared Function ObtenerBaseIconoParaEntidad(ByVal entidadTipo As enDBEntidadTipo, ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerBaseIconoParaEntidad = Nothing

        Select Case entidadTipo

            Case enDBEntidadTipo.Banco
                'Actividad tipo Banco
                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerBaseIconoParaEntidad = My.Resources.EntidadTipoBanco_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerBaseIconoParaEntidad = My.Resources.EntidadTipoBanco_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerBaseIconoParaEntidad = My.Resources.EntidadTipoBanco_20x20

                End Select

            Case enDBEntidadTipo.Caja
                'Actividad tipo Caja
                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerBaseIconoParaEntidad = My.Resources.EntidadTipoCaja_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerBaseIconoParaEntidad = My.Resources.EntidadTipoCaja_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerBaseIconoParaEntidad = My.Resources.EntidadTipoCaja_20x20

                End Select

            Case Else

        End Select

    End Function

    Public Shared Function ObtenerIconoParaApunteTipoCabacera(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaApunteTipoCabacera = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerIconoParaApunteTipoCabacera = My.Resources.ApunteTipo_18x18
            Case enAlturaDeLaFila.Media
                ObtenerIconoParaApunteTipoCabacera = My.Resources.ApunteTipo_21x21
            Case enAlturaDeLaFila.Alto
                ObtenerIconoParaApunteTipoCabacera = My.Resources.ApunteTipo_24x24

        End Select

    End Function

    Public Shared Function ObtenerIconoIDTipoParaPlan(ByVal plan As PlanEntity) As enIconIDTipo

        ' Any apunte type other than Ingreso or Egreso falls back to the Cobro icon.
        ObtenerIconoIDTipoParaPlan = enIconIDTipo.ApunteTipoCobro

        Select Case plan.IdapunteTipo 'Tipo de apunte

            Case enDBApunteTipo.Ingreso

                ' Ingreso maps to the Pago icon and Egreso to the Cobro icon.
                ' ObtenerIconoIDTipoParaApunte uses the same pairing, so the two must change
                ' together.
                ObtenerIconoIDTipoParaPlan = enIconIDTipo.ApunteTipoPago

            Case enDBApunteTipo.Egreso

                ObtenerIconoIDTipoParaPlan = enIconIDTipo.ApunteTipoCobro

            Case Else

        End Select

    End Function

    Public Shared Function ObtenerIconoIDTipoParaApunte(ByVal apunte As ApunteEntity) As enIconIDTipo

        ' This default is kept for unlisted types and for a transfer whose origin and destination
        ' types match none of the four pairs below.
        ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoCobro

        'Tipo de apunte    (TAP)
        'Ingreso           (In)
        'Egreso            (Eg)
        'Transferencia     (TR)
        'Variacion         (Va)

        Select Case apunte.IdapunteTipo

            Case enDBApunteTipo.Ingreso

                ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoPago

            Case enDBApunteTipo.Egreso

                ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoCobro

            ' A transfer picks one of four icons from the origin and destination entity types.
            ' EntidadOrigen and EntidadDestino must both be present, since And evaluates both
            ' sides of every test.
            Case enDBApunteTipo.Transferencia

                'Caja/Banco|Origen   Caja/Banco|Destino
                'Conceptualmente un banco como un pseudobanco, no se queda con el efectivo
                If apunte.EntidadOrigen.IdentidadTipo = enDBEntidadTipo.Banco And apunte.EntidadDestino.IdentidadTipo = enDBEntidadTipo.Banco Then

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoTransferenciaBancoABanco

                ElseIf apunte.EntidadOrigen.IdentidadTipo = enDBEntidadTipo.Banco And apunte.EntidadDestino.IdentidadTipo = enDBEntidadTipo.Caja Then

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoTransferenciaBancoACaja

                ElseIf apunte.EntidadOrigen.IdentidadTipo = enDBEntidadTipo.Caja And apunte.EntidadDestino.IdentidadTipo = enDBEntidadTipo.Banco Then

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoTransferenciaCajaABanco

                ElseIf apunte.EntidadOrigen.IdentidadTipo = enDBEntidadTipo.Caja And apunte.EntidadDestino.IdentidadTipo = enDBEntidadTipo.Caja Then

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoTransferenciaCajaACaja

                End If

            ' Only the destination type counts for a variation. Any destination that is not Banco,
            ' including any other type, gets the Caja icon.
            Case enDBApunteTipo.Variacion

                If apunte.EntidadDestino.IdentidadTipo = enDBEntidadTipo.Banco Then

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoIncrementoBanco

                Else

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoIncrementoCaja

                End If

            ' Same destination-only rule as a positive variation, with the decrement icons.
            Case enDBApunteTipo.VariacionANegativo

                If apunte.EntidadDestino.IdentidadTipo = enDBEntidadTipo.Banco Then

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoDecrementoBanco

                Else

                    ObtenerIconoIDTipoParaApunte = enIconIDTipo.ApunteTipoDecrementoCaja

                End If

            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Returns Nothing for an unlisted icon ID or row height. At each row height the cell icons are
    ''' 14, 17 and 20, against 18, 21 and 24 for the header.
    ''' </summary>
    Public Shared Function ObtenerIconoParaApunteTipo(ByVal iconoIDTipo As enIconIDTipo, ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaApunteTipo = Nothing

        'Icono del apunte
        'Tipo de apunte         (TAP)
        'Cobro                  (CO)
        'Pago                   (PA)
        'BancoABanco            (BB)
        'BancoACaja             (BC)
        'CajaABanco             (CB)
        'CajaACaja              (CC)
        'Incremento en un banco (IB)
        'Incremento en Caja     (IC)
        'Decremento                (DB)
        'Decremento                 (DC)

        Select Case iconoIDTipo

            Case enIconIDTipo.ApunteTipoCobro

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoCobro_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoCobro_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoCobro_20x20

                End Select

            Case enIconIDTipo.ApunteTipoPago

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoPago_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoPago_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoPago_20x20

                End Select


            Case enIconIDTipo.ApunteTipoIncrementoBanco

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoIncrementoBanco_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoIncrementoBanco_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoIncrementoBanco_20x20

                End Select

            Case enIconIDTipo.ApunteTipoIncrementoCaja

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoIncrementoCaja_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoIncrementoCaja_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoIncrementoCaja_20x20

                End Select

            Case enIconIDTipo.ApunteTipoTransferenciaBancoABanco

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaBancoABanco_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaBancoABanco_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaBancoABanco_20x20

                End Select

            Case enIconIDTipo.ApunteTipoTransferenciaBancoACaja

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaBancoACaja_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaBancoACaja_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaBancoACaja_20x20

                End Select

            Case enIconIDTipo.ApunteTipoTransferenciaCajaABanco

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaCajaABanco_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaCajaABanco_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaCajaABanco_20x20

                End Select

            Case enIconIDTipo.ApunteTipoTransferenciaCajaACaja

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaCajaACaja_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaCajaACaja_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoTransferenciaCajaACaja_20x20

                End Select

            Case enIconIDTipo.ApunteTipoDecrementoBanco

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoDecrementoBanco_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoDecrementoBanco_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoDecrementoBanco_20x20

                End Select

            Case enIconIDTipo.ApunteTipoDecrementoCaja

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoDecrementoCaja_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoDecrementoCaja_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteTipo = My.Resources.ApunteTipoDecrementoCaja_20x20

                End Select

            Case Else

        End Select

    End Function

    Public Shared Function ObtenerIconoParaApunteEstatusCabacera(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaApunteEstatusCabacera = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerIconoParaApunteEstatusCabacera = My.Resources.ApunteEstatus_18x18
            Case enAlturaDeLaFila.Media
                ObtenerIconoParaApunteEstatusCabacera = My.Resources.ApunteEstatus_21x21
            Case enAlturaDeLaFila.Alto
                ObtenerIconoParaApunteEstatusCabacera = My.Resources.ApunteEstatus_24x24

        End Select

    End Function

    Public Shared Function ObtenerIconoParaApunteEstatus(ByVal apunteEstatus As enDBApunteEstatus, ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaApunteEstatus = Nothing

        'Icono del apunte del plan
        'Estatus del plan         (TAP)
        'Aplicado                 (AP)
        'Pendiente                (PE)
        'Rechazado                (RC)
        'Retrasado                (RT)

        Select Case apunteEstatus

            Case enDBApunteEstatus.ApuntadoAplicado

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusAplicado_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusAplicado_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusAplicado_20x20

                End Select

            Case enDBApunteEstatus.ApuntadoPendiente

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusPendiente_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusPendiente_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusPendiente_20x20

                End Select

            Case enDBApunteEstatus.ApuntadoRechazado

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusRechazado_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusRechazado_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusRechazado_20x20

                End Select

            Case enDBApunteEstatus.ApuntadoRetrasado

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusRetrasado_14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusRetrasado_17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoParaApunteEstatus = My.Resources.ApunteEstatusRetrasado_20x20

                End Select

            Case Else

        End Select

    End Function

    ''' <summary> Icono para cabacera de columna para las notificaciones </summary>
    Public Shared Function ObtenerIconoParaNotificacionSimbolCabacera(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaNotificacionSimbolCabacera = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerIconoParaNotificacionSimbolCabacera = My.Resources.NotificacionSimbol_18x18
            Case enAlturaDeLaFila.Media
                ObtenerIconoParaNotificacionSimbolCabacera = My.Resources.NotificacionSimbol_21x21
            Case enAlturaDeLaFila.Alto
                ObtenerIconoParaNotificacionSimbolCabacera = My.Resources.NotificacionSimbol_24x24

        End Select

    End Function

    Public Shared Function ObtenerIconoParaNotificacionSimbol(ByVal iNroNotificaciones As Integer, ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaNotificacionSimbol = Nothing

        ' The symbol appears only for a positive count, and the count itself is never drawn on it.
        If iNroNotificaciones > 0 Then

            Select Case alturaDeLaFile

                Case enAlturaDeLaFila.Baja
                    ObtenerIconoParaNotificacionSimbol = My.Resources.NotificacionSimbol_14x14
                Case enAlturaDeLaFila.Media
                    ObtenerIconoParaNotificacionSimbol = My.Resources.NotificacionSimbol_17x17
                Case enAlturaDeLaFila.Alto
                    ObtenerIconoParaNotificacionSimbol = My.Resources.NotificacionSimbol_20x20

            End Select

        Else

            ' Zero or a negative count returns the shared 1x1 placeholder instead of Nothing, so
            ' the cell always receives an image.
            ObtenerIconoParaNotificacionSimbol = _iconoBacio

        End If

    End Function

    ''' <summary> Icono para cabacera de columna para la alarma de grupo </summary>
    Public Shared Function ObtenerIconoParaAlarmaGrupoCabacera(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaAlarmaGrupoCabacera = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerIconoParaAlarmaGrupoCabacera = My.Resources.AlarmaGrupo_18x18
            Case enAlturaDeLaFila.Media
                ObtenerIconoParaAlarmaGrupoCabacera = My.Resources.AlarmaGrupo_21x21
            Case enAlturaDeLaFila.Alto
                ObtenerIconoParaAlarmaGrupoCabacera = My.Resources.AlarmaGrupo_24x24

        End Select

    End Function

    ''' <summary> Icono para para valor de la alarma de grupo </summary>
    Public Shared Function ObtenerIconoParaAlarmaGrupo(ByVal iAlarmaGrupo As Integer, ByVal alturaDeLaFile As enAlturaDeLaFila, ByVal iMinNroDeDigitos As Integer) As System.Drawing.Bitmap

        'iconoFondoParaGurpo
        ObtenerIconoParaAlarmaGrupo = Nothing
        'iconoSecuenciaParaGrupo
        Dim iconoDigitoParaSecuencia As System.Drawing.Bitmap = Nothing
        'iconoBaseParaManipulacion
        Dim iconoGraphics As System.Drawing.Graphics = Nothing

        Dim sSecuenciatemp As String = String.Empty
        Dim iX As Integer = -1
        Dim iDigitotemp As Integer = -1
        Dim iDigitoAnchotemp As Integer = -1

        ' Same rules as ObtenerIconoParaEntidad: a negative minimum means no padding, a negative
        ' alarm value throws in Integer.Parse, and digits that do not fit are clipped at the left
        ' edge.
        If iMinNroDeDigitos < 0 Then : iMinNroDeDigitos = 0 : End If

        'Crear un copia del icono para la emtidad ya que cuándo se selecciona la nueva secuencia, se dibuja sobre el icono
        'y si se hace con el que tiene como referencia en el Control de Grid, le deja un halo o lineas en rojo (los bordes), para ello nos servimos de el método Clone que retorna un nuevo objeto de tipo System.Drawing.Bitmap clonado
        'Entonces, para el caso del ObtenerIconoParaAlarmaGrupo(Integer,enAlturaDeLaFila,Integer) se clona, en otra caso no es necesario
        Dim iconoGrupo As System.Drawing.Bitmap = ObtenerBaseIconoParaAlarmaGrupo(alturaDeLaFile)
        ' The clone keeps the digits off the base alarm bitmap. An unlisted row height gives a
        ' Nothing base, and this Clone then throws NullReferenceException. Unlike the entity icon
        ' there is no inactive branch, so the number is always drawn.
        ObtenerIconoParaAlarmaGrupo = DirectCast(iconoGrupo.Clone, System.Drawing.Bitmap)
        iconoGraphics = System.Drawing.Graphics.FromImage(ObtenerIconoParaAlarmaGrupo)

        'La posicion de las filas no debe variar, deben ser siempre como puntos absolutos del cuadrante del icono, es decir, se
        'colocan la secuencia desde la esquina superior derecha (ver ahy la variable iX) y desplanzando hacia la izquierda y la
        'fila, se busca desde 0 (cero) por ello la variable iY eespecifica siempre la altura, en la cual, el Control de Grid, cubrirá
        'ese area pero tomando en cuenta que ella está a nivel (verticalmente empieza desde el 0)

        'Digitos a dibujar
        'Posicion X: desde la derecha hacia la izquierda (esta varía en una fila con otra) (ver ahy la variable iX) (desplanzando hacia la izquierda, sombras del anterior)
        'Posicion Y: desde arriba hacia abajo (la misma siempre) (ver ahy la variable iY) (rojo)

        'Iniciar en la esquina superior derecha y descontar para pintar cada digito
        iX = ObtenerIconoParaAlarmaGrupo.Width - 1

        'Tomar la secuencia como cadena, para facilitar la separacion de sus digitos
        sSecuenciatemp = iAlarmaGrupo.ToString

        'Dar los ceros a la izquierda, para el minimo de digitos (si fuese necesario)
        Do Until sSecuenciatemp.Length >= iMinNroDeDigitos
            ' Example: 5 with a minimum of 2 becomes "05", drawn as 5 and then 0, from the right.
            sSecuenciatemp = "0" & sSecuenciatemp
        Loop

        'Dibujar cada digito (recorrer la cadena por cada elemento (1 caracter del la cadena ocupara un uno en el arreglo de caracteres)
        For i As Integer = sSecuenciatemp.Length - 1 To 0 Step -1

            'Obtener el digito
            iDigitotemp = Integer.Parse(sSecuenciatemp.Substring(i, 1))

            'Necesitamos saber el ancho maximo de cada número para garantizar un espaciado regular y estético
            iDigitoAnchotemp = ObtenerIconoDigitoAncho(alturaDeLaFile, iDigitotemp)

            'Obtenemos la imagen del digito
            'Clonar la imagen, para obtener una copia y no la del objeto en si (ya que el objeto en si dibuja la imagen nesesita clonarla) y cuando la manipula, queda cambiada para siempre
            iconoDigitoParaSecuencia = DirectCast(ObtenerIconoDigito(alturaDeLaFile, iDigitotemp).Clone, System.Drawing.Bitmap)

            'Asegurarse que el numero se acomode opcionalmente el numero a la derecha de la seception
            iconoGraphics.DrawImage(iconoDigitoParaSecuencia, iX - iconoDigitoParaSecuencia.Width, ObtenerIconoParaAlarmaGrupo.Height - iconoDigitoParaSecuencia.Height)
            iconoDigitoParaSecuencia.Dispose()

            'Hacer el nuevo valor de X, a descontar, de tal manera que quede un espacion de 1 de diferencia entre los anchos de los números de la secuencia
            iX = iX - (iDigitoAnchotemp + 1)
        Next

        'Grabar los cambios realizados
        iconoGraphics.Save()
        iconoGraphics.Dispose()

        'Y retornar la imagen

    End Function

    ''' <summary> Icono para para valor de la alarma de grupo </summary>
    Private Shared Function ObtenerBaseIconoParaAlarmaGrupo(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerBaseIconoParaAlarmaGrupo = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerBaseIconoParaAlarmaGrupo = My.Resources.AlarmaGrupo_14x14
            Case enAlturaDeLaFila.Media
                ObtenerBaseIconoParaAlarmaGrupo = My.Resources.AlarmaGrupo_17x17
            Case enAlturaDeLaFila.Alto
                ObtenerBaseIconoParaAlarmaGrupo = My.Resources.AlarmaGrupo_20x20

        End Select

    End Function

    ''' <summary>
    ''' Detail headers use 12, 14 and 16, while detail cells use 10, 12 and 14. So the Baja header
    ''' matches the Media cell size, and the Media header matches the Alto cell size.
    ''' </summary>
    Public Shared Function ObtenerIconoParaVisualizarDetallesCabacera(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoParaVisualizarDetallesCabacera = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerIconoParaVisualizarDetallesCabacera = My.Resources.VisualizarDetalles_12x12
            Case enAlturaDeLaFila.Media
                ObtenerIconoParaVisualizarDetallesCabacera = My.Resources.VisualizarDetalles_14x14
            Case enAlturaDeLaFila.Alto
                ObtenerIconoParaVisualizarDetallesCabacera = My.Resources.VisualizarDetalles_16x16

        End Select

    End Function

    Public Shared Function ObtenerBaseIconoParaVisualizarDetalles(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerBaseIconoParaVisualizarDetalles = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerBaseIconoParaVisualizarDetalles = My.Resources.VisualizarDetalles_10x10
            Case enAlturaDeLaFila.Media
                ObtenerBaseIconoParaVisualizarDetalles = My.Resources.VisualizarDetalles_12x12
            Case enAlturaDeLaFila.Alto
                ObtenerBaseIconoParaVisualizarDetalles = My.Resources.VisualizarDetalles_14x14

        End Select

    End Function

    ''' <summary>
    ''' Only digits 0-9 at the three heights have a bitmap. Anything else returns Nothing, and the
    ''' caller's Clone then throws NullReferenceException.
    ''' </summary>
    Private Shared Function ObtenerIconoDigito(ByVal alturaDeLaFile As enAlturaDeLaFila, ByVal iDigito As Integer) As System.Drawing.Bitmap

        'El alto debe ser Siempre el mismo para cada caso

        ObtenerIconoDigito = Nothing

        Select Case iDigito

            Case 0

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._0_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._0_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._0_Para20x20

                End Select

            Case 1

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._1_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._1_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._1_Para20x20

                End Select

            Case 2

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._2_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._2_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._2_Para20x20

                End Select

            Case 3

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._3_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._3_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._3_Para20x20

                End Select

            Case 4

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._4_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._4_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._4_Para20x20

                End Select

            Case 5

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._5_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._5_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._5_Para20x20

                End Select

            Case 6

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._6_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._6_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._6_Para20x20

                End Select

            Case 7

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._7_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._7_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._7_Para20x20

                End Select

            Case 8

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._8_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._8_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._8_Para20x20

                End Select

            Case 9

                Select Case alturaDeLaFile

                    Case enAlturaDeLaFila.Baja
                        ObtenerIconoDigito = My.Resources._9_Para14x14
                    Case enAlturaDeLaFila.Media
                        ObtenerIconoDigito = My.Resources._9_Para17x17
                    Case enAlturaDeLaFila.Alto
                        ObtenerIconoDigito = My.Resources._9_Para20x20

                End Select


            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Advance widths in pixels, used only to space the digits. They are separate from each digit
    ''' bitmap's own width, which sets where it is drawn. They run 4-6 at Baja, 5-7 at Media and 6-8
    ''' at Alto, with 1 always the narrowest. An unlisted height or digit returns -1, so the next
    ''' step would move iX by 0.
    ''' </summary>
    Private Shared Function ObtenerIconoDigitoAncho(ByVal alturaDeLaFile As enAlturaDeLaFila, ByVal iDigito As Integer) As Integer

        'El alto debe ser Siempre el mismo para cada caso

        ObtenerIconoDigitoAncho = -1

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja

                Select Case iDigito

                    Case 1
                        ObtenerIconoDigitoAncho = 4
                    Case 0, 2, 3, 7, 8, 9
                        ObtenerIconoDigitoAncho = 5
                    Case 4, 5, 6
                        ObtenerIconoDigitoAncho = 6

                End Select

            Case enAlturaDeLaFila.Media

                Select Case iDigito

                    Case 1
                        ObtenerIconoDigitoAncho = 5
                    Case 0, 2, 3, 4, 5, 6, 7, 8, 9
                        ObtenerIconoDigitoAncho = 7

                End Select

            Case enAlturaDeLaFila.Alto

                Select Case iDigito

                    Case 1
                        ObtenerIconoDigitoAncho = 6
                    Case 0, 2, 3, 5, 6, 7, 8, 9
                        ObtenerIconoDigitoAncho = 7
                    Case 4
                        ObtenerIconoDigitoAncho = 8

                End Select

        End Select

    End Function

    ''' <summary>
    ''' This mark is drawn in place of the sequence for an inactive entity. An unlisted height
    ''' returns Nothing.
    ''' </summary>
    Private Shared Function ObtenerIconoInactivo(ByVal alturaDeLaFile As enAlturaDeLaFila) As System.Drawing.Bitmap

        ObtenerIconoInactivo = Nothing

        Select Case alturaDeLaFile

            Case enAlturaDeLaFila.Baja
                ObtenerIconoInactivo = My.Resources.Inactivo_Para14x14
            Case enAlturaDeLaFila.Media
                ObtenerIconoInactivo = My.Resources.Inactivo_Para17x17
            Case enAlturaDeLaFila.Alto
                ObtenerIconoInactivo = My.Resources.Inactivo_Para20x20

        End Select

    End Function


End Class

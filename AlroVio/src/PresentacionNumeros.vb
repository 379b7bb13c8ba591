#Region " Imports "

Imports Microsoft.VisualBasic.Strings

#End Region


#Region " Class PresentacionNumeros "

''' <summary>
''' Most methods here read SistemaPreferencias.UsuarioConectado for symbols and decimals, so
''' results follow the signed-in user's settings and need them loaded.
''' </summary>
Public Class PresentacionNumeros


#Region " Numeros "

    ''' <summary>
    ''' Synopsis: presentar el contenido de un control como número doble
    ''' </summary>
    ''' <param name="strTarget">valor a presnetar como double</param>
    ''' <returns>valor del objeto en double</returns>
    ''' <remarks>>creado 5-3-2008</remarks>
    Public Shared Function GetStringAsDouble(ByVal strTarget As String) As Double

        Dim dNumeroDouble As Double = -1
        Dim strNumero As String = String.Empty
        Dim usuarioConectado As UsuarioConectado = Nothing

        usuarioConectado = SistemaPreferencias.UsuarioConectado
        strNumero = ObtenerStringParaStringRegional(strTarget)

        If EsDouble(strTarget) Then
            dNumeroDouble = Convert.ToDouble(strNumero)
        Else
            dNumeroDouble = 0
        End If

        If usuarioConectado IsNot Nothing Then
            dNumeroDouble = Math.Round(dNumeroDouble, usuarioConectado.NroDecimales)
        End If

        Return dNumeroDouble

    End Function

    ''' <summary>
    ''' Synopsis: presentar un doble en un control
    ''' </summary>
    ''' <param name="dValor">valor double</param>
    ''' <returns>string numérico del valor que se pasa por parámetro</returns>
    ''' <remarks>>creado 5-3-2008</remarks>
    Public Shared Function GetDoubleAsString(ByVal dValor As Double, Optional ByVal bIncluirSimboloMilliares As Boolean = True) As String

        Dim usuarioConectado As UsuarioConectado = Nothing
        Dim strValor As String = String.Empty

        usuarioConectado = SistemaPreferencias.UsuarioConectado

        If bIncluirSimboloMilliares Then
            strValor = GetDoubleAsString(dValor, usuarioConectado.SimboloDecimal, usuarioConectado.NroDecimales, usuarioConectado.SimboloMillares, usuarioConectado.Mascara)
        Else
            ' A mask of 0 turns grouping off in the core overload, so no thousands symbols are
            ' inserted.
            strValor = GetDoubleAsString(dValor, usuarioConectado.SimboloDecimal, usuarioConectado.NroDecimales, usuarioConectado.SimboloMillares, 0)
        End If


        Return strValor

    End Function


    Public Shared Function ObtenerDoubleParaStringSinDecimales(ByVal dValor As Double, Optional ByVal bIncluirSimboloMilliares As Boolean = True) As String

        Dim usuarioConectado As UsuarioConectado = Nothing
        Dim strValor As String = String.Empty

        usuarioConectado = SistemaPreferencias.UsuarioConectado

        If bIncluirSimboloMilliares Then
            ' Zero decimals here. Format rounds the value rather than truncating it.
            strValor = GetDoubleAsString(dValor, usuarioConectado.SimboloDecimal, 0, usuarioConectado.SimboloMillares, usuarioConectado.Mascara)
        Else
            strValor = GetDoubleAsString(dValor, usuarioConectado.SimboloDecimal, 0, usuarioConectado.SimboloMillares, 0)
        End If


        Return strValor

    End Function
    ''' <summary>
    ''' Synopsis: presentar un doble en un control
    ''' </summary>
    ''' <param name="dValor">valor double</param>
    ''' <param name="strSimboloDecimal">simbolo de "detras de la coma"</param>
    ''' <param name="iNroDecimales">numero de decimales</param>
    ''' <param name="strSimboloMascaraDigitos">simbolo entre y cada... lo que defina mascara</param>
    ''' <param name="iMascaraGrupo">mascara - por ej: cuerto en cuarto</param>
    ''' <returns>string representaantel del double</returns>
    ''' <remarks>creado 5-3-2008</remarks>
    Public Shared Function GetDoubleAsString(ByVal dValor As Double, _
                                             ByVal strSimboloDecimal As String, _
                                             ByVal iNroDecimales As Integer, _
                                             ByVal strSimboloMascaraDigitos As String, _
                                             ByVal iMascaraGrupo As Integer) As String

        Dim strValor As String = String.Empty
        Dim strParteEntera As String = String.Empty
        Dim i As Integer = -1


        Dim usuarioConectado As UsuarioConectado = Nothing
        Dim strSimboloComa As String = String.Empty
        usuarioConectado = SistemaPreferencias.UsuarioConectado

        strSimboloComa = ObtenerRegionalCommaSymbol()

        ' Format uses the current culture, so its decimal separator is the one
        ' ObtenerRegionalCommaSymbol reports, and that separator is swapped for the user's
        ' symbol.
        strValor = Format(dValor, "#0." & StrDup(iNroDecimales, "0")).Replace(strSimboloComa, strSimboloDecimal)
        If iMascaraGrupo > 0 Then
            If iNroDecimales > 0 Then
                If dValor >= 0 Then
                    ' The tail is cut by the decimal count plus the symbol length, so a
                    ' decimal symbol longer than one character still splits correctly.
                    strParteEntera = strValor.Substring(0, strValor.Length - (iNroDecimales + strSimboloDecimal.Length))
                    strValor = "#*#" & strValor.Substring(strValor.Length - (iNroDecimales + strSimboloDecimal.Length))
                Else
                    ' For negatives the leading "-" stays outside the placeholder so no
                    ' separator lands between the sign and the digits, e.g. -1234.5 gives
                    ' "-1.234,50".
                    strParteEntera = strValor.Substring(1, strValor.Length - (1 + iNroDecimales + strSimboloDecimal.Length))
                    strValor = strValor.Substring(0, 1) & "#*#" & strValor.Substring(strValor.Length - (iNroDecimales + strSimboloDecimal.Length))
                End If
            Else
                If dValor >= 0 Then
                    strParteEntera = strValor
                    strValor = "#*#"
                Else
                    strParteEntera = strValor.Substring(1)
                    strValor = strValor.Substring(0, 1) & "#*#"
                End If

            End If

            ' Inserting from the right keeps earlier positions valid, and stopping at 1 avoids
            ' a leading separator. "1234567" with group 3 inserts at 4 and then at 1. Integer
            ' parts no longer than the group skip the loop.
            For i = strParteEntera.Length - iMascaraGrupo To 1 Step (0 - iMascaraGrupo)
                strParteEntera = strParteEntera.Insert(i, strSimboloMascaraDigitos)
            Next i

            ' The placeholder "#*#" marks where the grouped integer part goes back in.
            strValor = strValor.Replace("#*#", strParteEntera)
        End If

        Return strValor

    End Function

    ''' <summary>
    ''' Synopsis: presentar un double en un control
    ''' </summary>
    ''' <param name="dValor">valor double</param>
    ''' <returns></returns>
    ''' <remarks>creado 5-3-2008</remarks>
    Public Shared Function GetDoubleAsMoneyString(ByVal dValor As Double) As String

        Dim strCost As String = String.Empty
        Dim usuarioConectado As UsuarioConectado = Nothing
        Dim empresaSeleccionada As EmpresaSeleccionada = Nothing
        usuarioConectado = SistemaPreferencias.UsuarioConectado
        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada

        strCost = GetDoubleAsString(dValor, True)

        ' And evaluates both sides, so the company and its MonedaEmpresa must not be Nothing
        ' even when currency display is off. The currency goes after one space.
        If empresaSeleccionada.Empresa.MonedaEmpresa.Trim.Length > 0 And usuarioConectado.PresentarMoneda Then _
            strCost = strCost + " " & empresaSeleccionada.Empresa.MonedaEmpresa.Trim

        Return strCost

    End Function


    Public Shared Function GetDoubleAsMoneyString(ByVal dValor As Double, _
                                             ByVal strSimboloDecimal As String, _
                                             ByVal iNroDecimales As Integer, _
                                             ByVal strSimboloMillares As String, _
                                             ByVal iMascaraGrupo As Integer, _
                                             ByVal strSimbolMoneda As String, _
                                             ByVal bPresentarSimboloMoneda As Boolean) As String


        Dim strCost As String = String.Empty

        strCost = GetDoubleAsString(dValor, strSimboloDecimal, iNroDecimales, strSimboloMillares, iMascaraGrupo)

        ' Same rule: strSimbolMoneda must not be Nothing, since And evaluates both operands.
        If strSimbolMoneda.Trim.Length > 0 And bPresentarSimboloMoneda Then _
            strCost = strCost + " " & strSimbolMoneda.Trim

        Return strCost
    End Function

    ''' <summary>
    ''' Synopsis: valida que un string es numerico (double)
    ''' </summary>
    ''' <param name="strTarget">string a validar</param>
    ''' <returns>true | false</returns>
    ''' <remarks>>creado 5-3-2008</remarks>
    Public Shared Function EsDouble(ByVal strTarget As String) As Boolean

        Dim dValor As Double = -1

        ' Nothing, empty input, or text the current culture cannot parse all end in the catch
        ' and return False.
        Try
            dValor = Convert.ToDouble(ObtenerStringParaStringRegional(strTarget))
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Synopsis: valida que un string es numerico - entero
    ''' </summary>
    ''' <param name="strText">string a validar</param>
    ''' <returns>true | false</returns>
    ''' <remarks>>creado 5-3-2008</remarks>
    Public Shared Function EsInteger(ByVal strText As String) As Boolean

        Dim iValor As Integer = -1

        ' Text is parsed as is, without mapping the user's symbols, so "1.000" fails and
        ' out-of-range values fail. Nothing converts to 0 and returns True.
        Try
            iValor = Convert.ToInt32(strText)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Shared Function ObtenerStringParaStringRegional(ByVal strTarget As String) As String

        Dim usuarioConectado As UsuarioConectado = Nothing
        Dim strRegionalCommaSymbol As String = String.Empty
        Dim strNumero As String = String.Empty

        usuarioConectado = SistemaPreferencias.UsuarioConectado

        strRegionalCommaSymbol = ObtenerRegionalCommaSymbol()

        ' Thousands are removed before the decimal is mapped. With thousands ".", decimal ","
        ' and system ".", mapping first would turn "," into "." and then delete it. Both user
        ' symbols must be non-empty, because String.Replace throws on an empty search string.
        strNumero = strTarget.Replace(usuarioConectado.SimboloMillares, String.Empty)
        strNumero = strNumero.Replace(usuarioConectado.SimboloDecimal, strRegionalCommaSymbol)

        Return strNumero

    End Function

    Public Shared Function ObtenerRegionalCommaSymbol() As String
        'forzamos a que mire en un double cual es el simbolo que está fijado en las regiuonales del sistema
        'y entonces me aseguro en el parseo de cambiar tod eso por el simbolo decimal que dice el usuario
        Dim strRegionalCommaSymbol As String = String.Empty

        ' 1.1 in the current culture gives, e.g., "1,1". Dropping the first and last character
        ' leaves ",", and this works for separators of any length.
        strRegionalCommaSymbol = Convert.ToString(1.1)
        strRegionalCommaSymbol = strRegionalCommaSymbol.Substring(1, strRegionalCommaSymbol.Length - 2)

        Return strRegionalCommaSymbol
    End Function

#End Region

    
End Class

#End Region

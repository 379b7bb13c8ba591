' Serves numbered UI texts from .resources files in a Resources folder under the application's
' startup path. One shared, file-based ResourceManager is created lazily from CulturaNombreBase
' and never rebuilt, so the base name must be set before the first lookup. LlevarActualInfoCultura
' picks the culture for later lookups. The text lookups format the code as a five-digit key and
' ask that manager for it. TomarIdiomasDisponibles works out the installed languages by parsing
' the resource file names.
#Region "Imports"

Imports System
Imports System.Globalization
Imports System.Resources
Imports System.IO

#End Region

#Region "SoporteDeIdiomas"
Public Class SoporteDeIdiomas

    ''' <summary>
    ''' Shape of a change-log marker: a numeric text code n between the start and end markers, which
    ''' TomarTextoParaChangeLog replaces with that code's text.
    ''' </summary>
    Public Const SDI_SimboloChangeLogIdiomaConNumero As String = "##**n**##"
    Public Const SDI_SimboloChangeLogIdiomaInicial As String = "##**"
    Public Const SDI_SimboloChangeLogIdiomaUltimo As String = "**##"
    ''' <summary>
    ''' Placeholder inside resource strings, replaced left to right by the arguments of
    ''' TomarTextoConArgs.
    ''' </summary>
    Private Const SDI_SimboloDeParametro As String = "#*#"

#Region "Variables Privadas y Publicas"
    '------------------------------------------------------------------------------------------------------
    '                                  Declaración de variables internas
    '------------------------------------------------------------------------------------------------------
    Private Shared _resManager As ResourceManager = Nothing
    ''' <summary>
    ''' Nothing means lookups go through the GetString overload without a culture, which uses the
    ''' current UI culture.
    ''' </summary>
    Private Shared _culInfo As CultureInfo = Nothing
    '---------------------------------------------------------------------------------------------------------------
    Private Shared _strCultureBaseName As String = String.Empty
    ''' <summary>
    ''' Set and cleared together with _culInfo in LlevarActualInfoCultura.
    ''' </summary>
    Private Shared _idiomaInfo As IdiomaInfo = Nothing
    '---------------------------------------------------------------------------------------------------------------
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Used both as the ResourceManager base name and as the required file-name prefix when listing
    ''' languages.
    ''' </summary>
    Public Shared Property CulturaNombreBase() As String
        Get
            Return _strCultureBaseName
        End Get
        Set(ByVal Value As String)
            _strCultureBaseName = Value
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing until LlevarActualInfoCultura succeeds.
    ''' </summary>
    Public Shared ReadOnly Property IdiomaInfo() As IdiomaInfo
        Get
            Return _idiomaInfo
        End Get
    End Property

#End Region

    '---------------------------------------------------------------------------------------------------------------
    '              Llevar Actual la cultura
    '---------------------------------------------------------------------------------------------------------------
    Public Shared Sub LlevarActualInfoCultura(ByVal strKeyIdioma As String)

        ' The display name gets its first letter upper-cased, e.g. "español (España)" becomes
        ' "Español (España)".
        Try
            _culInfo = New CultureInfo(strKeyIdioma)
            _idiomaInfo = New IdiomaInfo(_culInfo.Name, _culInfo.NativeName.Substring(0, 1).ToUpper & _culInfo.NativeName.Substring(1), _culInfo.LCID)
        Catch ex As Exception
            _culInfo = Nothing
            _idiomaInfo = Nothing
            ' Both fields are cleared first, so later lookups fall back to the default culture.
            ' The rethrown exception keeps the message, and its inner exception is the caught
            ' exception's own inner one.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
        ' Created only once, so a base name changed after this point does not reach lookups.
        If _resManager Is Nothing Then
            _resManager = ResourceManager.CreateFileBasedResourceManager(_strCultureBaseName, GetResourcePath, Nothing)
        End If


    End Sub

    ''' <summary>
    ''' Turns each matching resource file in the folder into an IdiomaInfo and returns them ordered
    ''' by key. The key is taken from the file name, not from CultureInfo.Name, so its casing is
    ''' kept as written in the file name.
    ''' </summary>
    Public Shared Function TomarIdiomasDisponibles() As List(Of IdiomaInfo)

        '---------------------------------------------------------------------------------------------------
        '                      Declaraciones varibles internas
        '---------------------------------------------------------------------------------------------------
        Dim lstIdiomaInfo As SortedList(Of String, IdiomaInfo) = Nothing
        Dim lstIdiomaInfoSalida As List(Of IdiomaInfo) = Nothing
        Dim strFileName As String = String.Empty
        Dim strLanguageName As String = String.Empty
        Dim strKey As String = String.Empty
        Dim culInfoIdioma As CultureInfo = Nothing
        Dim idiomaNew As IdiomaInfo = Nothing

        '--------------------------------------------------------------------------------------------------

        '----------------------------------------------
        '          Inicializaciones
        '----------------------------------------------
        lstIdiomaInfoSalida = Nothing
        culInfoIdioma = Nothing
        idiomaNew = Nothing
        lstIdiomaInfo = New SortedList(Of String, IdiomaInfo)

        '---------------------------------------------------
        '              Empezar a procesar los archivos de resu
        '---------------------------------------------------
        For Each strFileName In Directory.GetFiles(GetResourcePath)
            ' A failure on one file skips only that file. This includes Add throwing when two
            ' files give the same key.
            Try
                strFileName = Path.GetFileName(strFileName)
                culInfoIdioma = GetCultureInfoFromFile(strFileName)
                If Not culInfoIdioma Is Nothing Then
                    idiomaNew = New IdiomaInfo(GetLanguageNameFromFile(strFileName), culInfoIdioma.NativeName.Substring(0, 1).ToUpper & culInfoIdioma.NativeName.Substring(1), culInfoIdioma.LCID)
                    lstIdiomaInfo.Add(idiomaNew.KeyIdioma, idiomaNew)
                End If
            Catch
            End Try
        Next

        ' Values come out of the SortedList in key order, and that order is kept in the returned
        ' list.
        lstIdiomaInfoSalida = New List(Of IdiomaInfo)
        For Each idiomaNew In lstIdiomaInfo.Values
            lstIdiomaInfoSalida.Add(idiomaNew)
        Next

        Return lstIdiomaInfoSalida

    End Function

    ''' <summary>
    ''' Returns Nothing for names that are not Base.culture.resources or whose middle part is not a
    ''' known culture, so the caller skips them.
    ''' </summary>
    Private Shared Function GetCultureInfoFromFile(ByVal strFileName As String) As CultureInfo
        Dim strLanguageName As String = Nothing
        Dim culInfoR As CultureInfo = Nothing

        Try
            strLanguageName = GetLanguageNameFromFile(strFileName)
            ' Needed because New CultureInfo("") would give the invariant culture instead of
            ' failing.
            If strLanguageName.Length = 0 Then Return Nothing
            culInfoR = New CultureInfo(strLanguageName)
        Catch
            Return Nothing
        End Try
        Return culInfoR
    End Function

    Private Shared Function GetLanguageNameFromFile(ByVal strFileName As String) As String
        Dim strLanguageName As String = Nothing
        Dim strExtensionEndResourceFile As String = ".resources"
        Dim culInfo As CultureInfo = Nothing

        ' Prefix and extension are compared without regard to case.
        If Not strFileName.ToUpper.StartsWith((_strCultureBaseName & ".").ToUpper) Then Return String.Empty
        If Not strFileName.ToUpper.EndsWith(strExtensionEndResourceFile.ToUpper) Then Return String.Empty

        Try
            ' With base "Textos", "Textos.en-GB.resources" (22 chars) gives Substring(7, 22-17) =
            ' "en-GB". The neutral "Textos.resources" gives length -1, which throws and yields
            ' empty.
            strLanguageName = strFileName.Substring((_strCultureBaseName & ".").Length, strFileName.Length - ((_strCultureBaseName & ".").Length + strExtensionEndResourceFile.Length))
        Catch
            Return String.Empty
        End Try
        Return strLanguageName.Trim
    End Function

    '-------------------------------------------------------------------------------------------------------
    '                      Declaración de Métodos de trabajo
    '-------------------------------------------------------------------------------------------------------
    Public Shared Function TomarTexto(ByVal iCodigoDeTexto As Integer) As String
        ' Gets the text for a code, using the key Format(code, "#00000"), e.g. 42 → "00042".
        Dim strRes As String = String.Empty

        Try
            ' Lazy creation covers callers that never called LlevarActualInfoCultura.
            If _resManager Is Nothing Then
                _resManager = ResourceManager.CreateFileBasedResourceManager(_strCultureBaseName, GetResourcePath, Nothing)
            End If

            If _culInfo Is Nothing Then
                strRes = _resManager.GetString(Format(iCodigoDeTexto, "#00000"))
            Else
                strRes = _resManager.GetString(Format(iCodigoDeTexto, "#00000"), _culInfo)
            End If

            ' A missing key makes GetString return Nothing, which VB's = treats as equal to
            ' String.Empty, giving e.g. "42 Falta Texto".
            If strRes = String.Empty Then
                strRes = iCodigoDeTexto.ToString & " Falta Texto"
            End If
        Catch
            strRes = String.Empty
        End Try
        Return strRes

    End Function

    ''' <summary>
    ''' Replaces each "#*#" in order with the next argument, e.g. "Hola #*#, son #*#" with ("X","3")
    ''' gives "Hola X, son 3". Extra arguments are ignored. Extra placeholders stay in the text.
    ''' </summary>
    Public Shared Function TomarTextoConArgs(ByVal iCodigoDeTexto As Integer, _
                                            ByVal ParamArray strArgs() As String) As String
        Dim strRes As String = String.Empty
        Dim strParam As String = Nothing
        Dim iContParametro As Integer = -1
        Dim iPosicionParam As Integer = -1

        Try
            If _resManager Is Nothing Then
                _resManager = ResourceManager.CreateFileBasedResourceManager(_strCultureBaseName, GetResourcePath, Nothing)
            End If

            If _culInfo Is Nothing Then
                strRes = _resManager.GetString(Format(iCodigoDeTexto, "#00000"))
            Else
                strRes = _resManager.GetString(Format(iCodigoDeTexto, "#00000"), _culInfo)
            End If

            If strRes = String.Empty Then
                strRes = iCodigoDeTexto.ToString & " Falta Texto"
                ' A missing text is returned without any substitution.
                Exit Try
            End If

            iContParametro = 1
            iPosicionParam = 0
            For Each strParam In strArgs

                ' Searches from the start each time, so "#*#" inside an earlier argument is filled
                ' by the next argument.
                iPosicionParam = strRes.IndexOf(SDI_SimboloDeParametro)

                If iPosicionParam > 0 Then
                    ' Both branches replace only the first occurrence. This one keeps the text
                    ' before it.
                    strRes = strRes.Substring(0, iPosicionParam) & strParam & strRes.Substring(iPosicionParam + SDI_SimboloDeParametro.Length)
                ElseIf iPosicionParam = 0 Then
                    strRes = strParam & strRes.Substring(iPosicionParam + SDI_SimboloDeParametro.Length)
                ElseIf iPosicionParam < 0 Then
                    Exit For
                End If

                iContParametro += 1
            Next

        Catch
            strRes = String.Empty
        End Try
        Return strRes

    End Function

    ''' <summary>
    ''' Replaces every start-code-end marker in the text with TomarTexto(code). If any marker is
    ''' malformed or its code is not numeric, the whole result becomes empty, and so does a Nothing
    ''' input.
    ''' </summary>
    Public Shared Function TomarTextoParaChangeLog(ByVal strChangeLogDetalles As String) As String
        Dim strRes As String = Nothing
        Dim iContParametro As Integer = -1
        Dim iPosicionParamIni As Integer = -1
        Dim iPosicionParamFin As Integer = -1

        Dim strIdiomaTexto As String = Nothing

        Try
            If _resManager Is Nothing Then
                _resManager = ResourceManager.CreateFileBasedResourceManager(_strCultureBaseName, GetResourcePath, Nothing)
            End If

            iContParametro = 1
            iPosicionParamFin = 0
            strRes = strChangeLogDetalles


            While strRes.Contains(SDI_SimboloChangeLogIdiomaInicial)

                iPosicionParamIni = strRes.IndexOf(SDI_SimboloChangeLogIdiomaInicial)
                ' The first end marker in the whole string is used, so an end marker before the
                ' start gives a negative length, which throws.
                iPosicionParamFin = strRes.IndexOf(SDI_SimboloChangeLogIdiomaUltimo)


                If iPosicionParamIni > 0 Then
                    ' For "A ##**7**##": ini=2, the code starts at 6 and fin=7, so the length is 1
                    ' and the code is "7". The result is "A " & TomarTexto(7).
                    strIdiomaTexto = strRes.Substring(iPosicionParamIni + SDI_SimboloChangeLogIdiomaInicial.Length, iPosicionParamFin - (iPosicionParamIni + SDI_SimboloChangeLogIdiomaInicial.Length))
                    ' Substituted text that itself contains a start marker is expanded again on
                    ' the next pass.
                    strRes = strRes.Substring(0, iPosicionParamIni) & TomarTexto(Convert.ToInt32(strIdiomaTexto)) & strRes.Substring(iPosicionParamFin + SDI_SimboloChangeLogIdiomaUltimo.Length)
                ElseIf iPosicionParamIni = 0 Then
                    strIdiomaTexto = strRes.Substring(iPosicionParamIni + SDI_SimboloChangeLogIdiomaInicial.Length, iPosicionParamFin - (iPosicionParamIni + SDI_SimboloChangeLogIdiomaInicial.Length))
                    strRes = TomarTexto(Convert.ToInt32(strIdiomaTexto)) & strRes.Substring(iPosicionParamFin + SDI_SimboloChangeLogIdiomaUltimo.Length)
                ElseIf iPosicionParamIni < 0 Then
                    Exit While
                End If

                iContParametro += 1
            End While

        Catch
            strRes = String.Empty
        End Try
        Return strRes

    End Function

    ''' <summary>
    ''' Appends "Resources" to StartupPath, inserting a backslash only when StartupPath does not
    ''' already end in one.
    ''' </summary>
    Private Shared Function GetResourcePath() As String
        If System.Windows.Forms.Application.StartupPath.EndsWith("\") Then
            Return System.Windows.Forms.Application.StartupPath & "Resources"
        Else
            Return System.Windows.Forms.Application.StartupPath & "\" & "Resources"
        End If
    End Function

    ''' <summary>
    ''' Scans the folder again on every call and compares keys trimmed and case-insensitively.
    ''' Returns an empty string when no key matches.
    ''' </summary>
    Public Shared Function TomarIdiomasNativeParaKey(ByVal strKey As String) As String

        Dim lstIdiomas As List(Of IdiomaInfo) = Nothing
        Dim idiomaTemp As IdiomaInfo = Nothing
        Dim strRes As String = String.Empty

        lstIdiomas = TomarIdiomasDisponibles()
        For Each idiomaTemp In lstIdiomas
            If idiomaTemp.KeyIdioma.Trim.ToUpper = strKey.Trim.ToUpper Then
                strRes = idiomaTemp.NombreNativoDeIdioma
                Exit For
            End If
        Next
        Return strRes

    End Function

End Class
#End Region

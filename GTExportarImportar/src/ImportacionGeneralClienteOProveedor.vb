Imports System.Collections.Generic

Imports CysaTo
Imports CysaTo.EntityClasses

''' <summary>
''' One client or supplier row read from an import file. All values are kept as raw text, and
''' nothing is parsed or converted here.
''' </summary>
Public Class ImportacionGeneralClienteOProveedor

    ''' <summary>
    ''' El tipo del valor C o ningún valore 
    ''' </summary>
    Private _strTipo As String = String.Empty

    ''' <summary>
    ''' El tipo del valor C o ningún valore 
    ''' </summary>
    Public Property Tipo() As String
        Get
            Return _strTipo
        End Get
        Set(value As String)
            _strTipo = value
        End Set
    End Property

    ''' <summary>
    ''' El Codigo del valor COL, 400 o ningún valore 
    ''' </summary>
    Private _strCodigo As String = String.Empty

    ''' <summary>
    ''' El Codigo del valor COL, 400 o ningún valore 
    ''' </summary>
    Public Property Codigo() As String
        Get
            Return _strCodigo
        End Get
        Set(value As String)
            _strCodigo = value
        End Set
    End Property

    ''' <summary>
    ''' El NIF del valor COL, 400 o ningún valore 
    ''' </summary>
    Private _strNIF As String = String.Empty

    ''' <summary>
    ''' El NIF del valor COL, 400 o ningún valore 
    ''' </summary>
    Public Property NIF() As String
        Get
            Return _strNIF
        End Get
        Set(value As String)
            _strNIF = value
        End Set
    End Property

    ''' <summary>
    ''' El Nombre del valor COL, 400 o ningún valore 
    ''' </summary>
    Private _strNombre As String = String.Empty

    ''' <summary>
    ''' El Nombre del valor COL, 400 o ningún valore 
    ''' </summary>
    Public Property Nombre() As String
        Get
            Return _strNombre
        End Get
        Set(value As String)
            _strNombre = value
        End Set
    End Property

    ''' <summary>
    ''' El Cuenta del valor COL, 400 o ningún valore 
    ''' </summary>
    Private _strCuenta As String = String.Empty

    ''' <summary>
    ''' El Cuenta del valor COL, 400 o ningún valore 
    ''' </summary>
    Public Property Cuenta() As String
        Get
            Return _strCuenta
        End Get
        Set(value As String)
            _strCuenta = value
        End Set
    End Property

    ''' <summary>
    ''' El numero de la fila leida del archivo de importar
    ''' </summary>
    Private _iNoFila As Integer = -1

    ''' <summary>
    ''' El numero de la fila leida del archivo de importar
    ''' </summary>
    Public Property NoFila() As Integer
        Get
            ' Set from iFila by the constructor, in whatever numbering the caller uses.
            Return _iNoFila
        End Get
        Set(value As Integer)
            _iNoFila = value
        End Set
    End Property

    ''' <summary>
    ''' Reads one row by position: the nth entry of lsImportacionCampoOrden names the field held
    ''' in the nth cell of lsFila. Names are compared in lower case, so "NIF" and "nif" match.
    ''' lsFila needs at least as many cells as there are configured columns.
    ''' </summary>
    Public Sub New(lsFila As List(Of String), lsImportacionCampoOrden As List(Of ImportacionCampoEntity), iFila As Integer)
        Dim i As Integer = -1

        Dim importacionCampoEntity As ImportacionCampoEntity = Nothing

        Dim strCampo As String = String.Empty

        i = -1

        Dim iEnOrden As Integer = 0

        Me._iNoFila = iFila

        For Each importacionCampoEntity In lsImportacionCampoOrden

            ' One shared index keeps each cell aligned with its configuration entry.
            strCampo = lsFila(iEnOrden)

            ' Unknown names match no case and leave every field unchanged.
            Select Case importacionCampoEntity.NombreImportacionCampo.ToLower()

                Case "tipo"
                    _strTipo = strCampo

                Case "codigo"
                    _strCodigo = strCampo

                Case "nombre"
                    _strNombre = strCampo

                Case "nif"
                    _strNIF = strCampo

                Case "cuenta"
                    _strCuenta = strCampo

            End Select

            ' Advanced for every column, matched or not. For example, the order [codigo, otro,
            ' nombre] with the row ["C1", "x", "N1"] gives Codigo "C1" and Nombre "N1".
            iEnOrden = iEnOrden + 1

        Next

    End Sub

End Class

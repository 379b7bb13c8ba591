' Holds one list item's data: a text ID for language lookup, a display name, a numeric ID, an
' optional icon, two optional tags, a tooltip and an active flag. It notifies listeners through
' OnItemChanged when the name changes. Only the NombreItem setter and LlevarIdiomaIDyNombre raise
' the event; the other setters and all constructors change fields silently. The ID, icon and tags
' can only be given at construction.
Option Strict On
Option Explicit On

Public Class SimpleItem
#Region " Declaraciones "
    ''' <summary>
    ''' Passes the changed item itself, so one handler can serve many items.
    ''' </summary>
    Public Event OnItemChanged(ByVal item As SimpleItem)
#End Region

#Region " Variables privadas"
    ''' <summary>
    ''' Stays -1 only when the constructor with the tooltip argument is used, since every other
    ''' overload takes a text ID.
    ''' </summary>
    Private _iIDIdiomaNombreItem As Integer = -1
    Private _strNombreItem As String = String.Empty
    Private _iItemID As Integer = -1
    Private _imgItemIcono As Image = Nothing
    Private _itemTag As Object = Nothing
    Private _itemTag2 As Object = Nothing
    Private _strToolTip As String = String.Empty
    ''' <summary>
    ''' Items are active unless the tooltip constructor is given False.
    ''' </summary>
    Private _bEsActivo As Boolean = True

    ' '' ' Usada para evitar "regenerar" los eventos
    Private _bEsInitializado As Boolean = False

#End Region

#Region "Contructores"
    ''' <summary>
    ''' Each constructor sets the flag first and clears it last, bracketing its field assignments.
    ''' </summary>
    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._imgItemIcono = Nothing
        Me._itemTag = Nothing
        Me._bEsInitializado = False
    End Sub

    ''' <summary>
    ''' An argument typed as Image binds to this overload, and any other object binds to the tag
    ''' overload that follows.
    ''' </summary>
    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal imgItemIcono As Image)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._imgItemIcono = imgItemIcono
        Me._itemTag = Nothing
        Me._bEsInitializado = False
    End Sub

    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal itemTag As Object)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._imgItemIcono = Nothing
        Me._itemTag = itemTag
        Me._bEsInitializado = False
    End Sub

    ''' <summary>
    ''' Only this overload and the icon-plus-two-tags overload set the second tag; the others leave
    ''' it Nothing.
    ''' </summary>
    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal itemTag As Object, ByVal itemTag2 As Object)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._imgItemIcono = Nothing
        Me._itemTag = itemTag
        Me._itemTag2 = itemTag2
        Me._bEsInitializado = False
    End Sub

    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal imgItemIcono As Image, ByVal itemTag As Object)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._imgItemIcono = imgItemIcono
        Me._itemTag = itemTag
        Me._bEsInitializado = False
    End Sub

    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal imgItemIcono As Image, ByVal itemTag As Object, ByVal itemTag2 As Object)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._imgItemIcono = imgItemIcono
        Me._itemTag = itemTag
        Me._itemTag2 = itemTag2
        Me._bEsInitializado = False
    End Sub

    ''' <summary>
    ''' The only overload that takes no text ID and the only one that sets the tooltip and active
    ''' flag.
    ''' </summary>
    Public Sub New(ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal strToolTip As String, ByVal bEsActivo As Boolean, ByVal imgItemIcono As Image, ByVal itemTag As Object)
        Me._bEsInitializado = True
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._strToolTip = strToolTip
        Me._bEsActivo = bEsActivo
        Me._imgItemIcono = imgItemIcono
        Me._itemTag = itemTag
        Me._bEsInitializado = False
    End Sub
#End Region

#Region " Propiedades "

    Public Property IDIdiomaNombreItem() As Integer
        Get
            Return Me._iIDIdiomaNombreItem
        End Get
        Set(ByVal Value As Integer)
            ' Changing the text ID here raises no event; LlevarIdiomaIDyNombre changes it together
            ' with the name and notifies.
            Me._iIDIdiomaNombreItem = Value
        End Set
    End Property

    Public Property NombreItem() As String
        Get
            Return Me._strNombreItem
        End Get
        Set(ByVal Value As String)
            Me._strNombreItem = Value
            ' Raised even when the new name equals the old one.
            Me.RaiseOnItemChanged()
        End Set
    End Property

    Public ReadOnly Property ItemID() As Integer
        Get
            Return Me._iItemID
        End Get
    End Property

    Public ReadOnly Property ItemIcono() As Image
        Get
            Return Me._imgItemIcono
        End Get
    End Property

    Public ReadOnly Property ItemTag() As Object
        Get
            Return Me._itemTag
        End Get
    End Property

    Public ReadOnly Property ItemTag2() As Object
        Get
            Return Me._itemTag2
        End Get
    End Property

    Public Property ToolTip() As String
        Get
            Return Me._strToolTip
        End Get
        Set(ByVal Value As String)
            ' No event is raised for tooltip or active-flag changes, so listeners must re-read
            ' them on their own.
            Me._strToolTip = Value
        End Set
    End Property

    Public Property EsActivo() As Boolean
        Get
            Return Me._bEsActivo
        End Get
        Set(ByVal Value As Boolean)
            Me._bEsActivo = Value
        End Set
    End Property

#End Region

#Region " API "
    ''' <summary>
    ''' Both values are set before raising, so handlers see a matching ID and name in a single
    ''' notification.
    ''' </summary>
    Public Sub LlevarIdiomaIDyNombre(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String)
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me.RaiseOnItemChanged()
    End Sub

#End Region

#Region " Private Events"
    Private Sub RaiseOnItemChanged()
        ' The event is suppressed only while the initialising flag is True.
        If Not Me._bEsInitializado Then
            RaiseEvent OnItemChanged(Me)
        End If
    End Sub
#End Region

End Class

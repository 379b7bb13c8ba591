' Follows the same pattern for a check-list entry: a text ID, name, numeric ID, checked and
' enabled flags and an optional tag. OnItemChanged is raised by the NombreItem, ItemChecked and
' ItemEnabled setters and by LlevarIdiomaIDyNombre. The text ID is read-only and changes only
' through LlevarIdiomaIDyNombre.
Option Strict On
Option Explicit On

Public Class SimpleItemCheckList
#Region " Declaraciones "
    Public Event OnItemChanged(ByVal item As SimpleItemCheckList)
#End Region

#Region " Variables privadas"
    Private _iIDIdiomaNombreItem As Integer = -1
    Private _strNombreItem As String = String.Empty
    Private _iItemID As Integer = -1
    Private _itemTag As Object = Nothing
    Private _bItemChecked As Boolean = False
    ''' <summary>
    ''' Starts False, but every constructor assigns it; the overloads without an enabled argument
    ''' set it to True.
    ''' </summary>
    Private _bItemEnabled As Boolean = False

    ' '' ' Usada para evitar "regenerar" los eventos
    Private _bEsInitializado As Boolean = False

#End Region

#Region "Contructores"
    ''' <summary>
    ''' Enabled defaults to True here.
    ''' </summary>
    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal bItemChecked As Boolean)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._bItemChecked = bItemChecked
        Me._bItemEnabled = True
        Me._bEsInitializado = False
    End Sub

    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal bItemChecked As Boolean, ByVal bItemEnabled As Boolean)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._bItemChecked = bItemChecked
        Me._bItemEnabled = bItemEnabled
        Me._bEsInitializado = False
    End Sub

    ''' <summary>
    ''' A Boolean fifth argument binds to the enabled overload above, and any other object binds to
    ''' this tag overload.
    ''' </summary>
    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal bItemChecked As Boolean, ByVal itemTag As Object)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._bItemChecked = bItemChecked
        Me._bItemEnabled = True
        Me._itemTag = itemTag
        Me._bEsInitializado = False
    End Sub
    Public Sub New(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String, ByVal iItemID As Integer, ByVal bItemChecked As Boolean, ByVal bItemEnabled As Boolean, ByVal itemTag As Object)
        Me._bEsInitializado = True
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        Me._iItemID = iItemID
        Me._bItemChecked = bItemChecked
        Me._bItemEnabled = bItemEnabled
        Me._itemTag = itemTag
        Me._bEsInitializado = False
    End Sub
#End Region

#Region " Propiedades "

    Public ReadOnly Property IDIdiomaNombreItem() As Integer
        Get
            Return Me._iIDIdiomaNombreItem
        End Get
    End Property

    Public Property NombreItem() As String
        Get
            Return Me._strNombreItem
        End Get
        Set(ByVal Value As String)
            Me._strNombreItem = Value
            Me.RaiseOnItemChanged()
        End Set
    End Property


    Public ReadOnly Property ItemID() As Integer
        Get
            Return Me._iItemID
        End Get
    End Property

    Public Property ItemChecked() As Boolean
        Get
            Return Me._bItemChecked
        End Get
        Set(ByVal Value As Boolean)
            Me._bItemChecked = Value
            ' Raised on every set, even when the value is unchanged, so a handler that writes back
            ' to the item would trigger itself again.
            Me.RaiseOnItemChanged()
        End Set
    End Property
    Public Property ItemEnabled() As Boolean
        Get
            Return Me._bItemEnabled
        End Get
        Set(ByVal Value As Boolean)
            Me._bItemEnabled = Value
            ' Same rule as ItemChecked: every set notifies.
            Me.RaiseOnItemChanged()
        End Set
    End Property

    Public ReadOnly Property ItemTag() As Object
        Get
            Return Me._itemTag
        End Get
    End Property

#End Region

#Region " API "
    Public Sub LlevarIdiomaIDyNombre(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombreItem As String)
        Me._iIDIdiomaNombreItem = iIDIdiomaNombreItem
        Me._strNombreItem = strNombreItem
        ' Both values are set before the single notification.
        Me.RaiseOnItemChanged()
    End Sub

#End Region

#Region " Private Events"
    Private Sub RaiseOnItemChanged()
        ' Silent only while the initialising flag is True.
        If Not Me._bEsInitializado Then
            RaiseEvent OnItemChanged(Me)
        End If
    End Sub
#End Region

End Class

' Stands in for PerpetuumSoft Reporting / PerpetuumSoft Framework: style sheet (DOM.StyleSheet),
' font and fill descriptors (Framework.Drawing) and the reader of .rss files (Framework.Serialization).

Namespace PerpetuumSoft.Framework.Drawing

    Public Enum FontStyleMode
        No = 0
        Yes = 1
    End Enum

    ''' <summary>Font of a style: family, size in points and the style flags.</summary>
    Public Class FontDescriptor
        Public Property FamilyName As String = "Arial"
        Public Property Size As Single = 9.0F
        Public Property Bold As FontStyleMode = FontStyleMode.No
        Public Property Italic As FontStyleMode = FontStyleMode.No
        Public Property Underline As FontStyleMode = FontStyleMode.No
    End Class

    ''' <summary>One-colour fill; the renderer draws a field's text in the colour of its value's TextFill.</summary>
    Public Class SolidFill
        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

        Public Property Color As Color
    End Class

End Namespace

Namespace PerpetuumSoft.Reporting.DOM

    Public Class Style
        Public Property Name As String = String.Empty
        Public Property Font As New PerpetuumSoft.Framework.Drawing.FontDescriptor()
    End Class

    Public Class StyleCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, Style)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal item As Style) As String
            Return item.Name
        End Function
    End Class

    ''' <summary>Named styles a layout refers to by its Style attribute.</summary>
    Public Class StyleSheet
        Public ReadOnly Property Styles As New StyleCollection()

        ''' <summary>Reads &lt;StyleSheet&gt;&lt;Style Name= FontFamily= FontSize= Bold= Italic= Underline= /&gt;...</summary>
        Friend Shared Function FromXml(ByVal root As XmlElement) As StyleSheet
            Dim hoja As New StyleSheet()
            For Each nodo As XmlElement In root.SelectNodes("Style")
                Dim estilo As New Style()
                estilo.Name = nodo.GetAttribute("Name")
                If nodo.HasAttribute("FontFamily") Then estilo.Font.FamilyName = nodo.GetAttribute("FontFamily")
                If nodo.HasAttribute("FontSize") Then estilo.Font.Size = Single.Parse(nodo.GetAttribute("FontSize"), Globalization.CultureInfo.InvariantCulture)
                estilo.Font.Bold = Modo(nodo, "Bold")
                estilo.Font.Italic = Modo(nodo, "Italic")
                estilo.Font.Underline = Modo(nodo, "Underline")
                hoja.Styles.Add(estilo)
            Next
            Return hoja
        End Function

        Private Shared Function Modo(ByVal nodo As XmlElement, ByVal atributo As String) As PerpetuumSoft.Framework.Drawing.FontStyleMode
            If String.Equals(nodo.GetAttribute(atributo), "true", StringComparison.OrdinalIgnoreCase) Then Return PerpetuumSoft.Framework.Drawing.FontStyleMode.Yes
            Return PerpetuumSoft.Framework.Drawing.FontStyleMode.No
        End Function

        ''' <summary>The named style, or Nothing when the sheet has none of that name.</summary>
        Friend Function Buscar(ByVal strNombre As String) As Style
            If String.IsNullOrEmpty(strNombre) OrElse Not Styles.Contains(strNombre) Then Return Nothing
            Return Styles(strNombre)
        End Function
    End Class

End Namespace

Namespace PerpetuumSoft.Framework.Serialization

    ''' <summary>Reads a serialized object from an XML file; the root element names its type.</summary>
    Public NotInheritable Class XSerializationManager
        Private Sub New()
        End Sub

        Public Shared Function Read(ByVal fileName As String) As Object
            Dim xml As New XmlDocument()
            xml.Load(fileName)
            Select Case xml.DocumentElement.LocalName
                Case "StyleSheet"
                    Return PerpetuumSoft.Reporting.DOM.StyleSheet.FromXml(xml.DocumentElement)
                Case Else
                    Throw New InvalidDataException(fileName & ": unknown root element " & xml.DocumentElement.LocalName)
            End Select
        End Function
    End Class

End Namespace

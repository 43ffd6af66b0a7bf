' Converts objects to and from an XDocument with XmlSerializer and finds child elements by name
' without regard to case. Deserialize reads from the document's root element, so that element must
' be what T serializes to.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Linq

Public Module XMLHelper
   Public Function Deserialize(Of T)(ByVal doc As XDocument) As T
      Dim ret As T

      Dim xmlSerializer As New XmlSerializer(GetType(T))
      Using xmlReader As XmlReader = doc.Root.CreateReader
         ret = CType(xmlSerializer.Deserialize(xmlReader), T)
      End Using
      Return ret
   End Function

   Public Function Serialize(Of T)(ByVal value As T) As XDocument
      Dim xmlSerializer As New XmlSerializer(GetType(T))
      Dim doc As New XDocument()
      Dim xmlSerializerNamespaces As New XmlSerializerNamespaces()
      ' The empty prefix mapped to the empty namespace stops the serializer from adding its
      ' default xsi and xsd namespace declarations.
      xmlSerializerNamespaces.Add("", "")
      Using xmlWriter As XmlWriter = doc.CreateWriter
         xmlSerializer.Serialize(xmlWriter, value, xmlSerializerNamespaces)
      End Using

      Return doc
   End Function

   ' Funktioniert auch bei Namespaces
   Public Function ElementsCaseInsensitive(ByVal source As XContainer, name As XName) As IEnumerable(Of XElement)
      ' The namespace must match exactly and only the local name ignores case, so Item matches
      ' ITEM only within the same namespace.
      Return source.Elements().Where(Function(e) e.Name.Namespace = name.Namespace AndAlso e.Name.LocalName.Equals(name.LocalName, StringComparison.OrdinalIgnoreCase))
   End Function
End Module

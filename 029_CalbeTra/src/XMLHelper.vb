' Converts objects to and from XDocument with XmlSerializer, and finds child elements by name
' while ignoring case.
Imports System.Xml.Linq
Imports System.Xml.Serialization

Public Module XMLHelper

    Public Function Deserialize(Of T)(ByVal doc As XDocument) As T

        Dim lSerializer As New XmlSerializer(GetType(T))

        ' Reading starts at the root element, so a document with no root fails here.
        Using reader = doc.Root.CreateReader()
            Return lSerializer.Deserialize(reader)
        End Using

    End Function
    Public Function Serialize(Of T)(ByVal value As T) As XDocument

        Dim lSerializer As New XmlSerializer(GetType(T))
        Dim doc As New XDocument()

        Dim ns As New XmlSerializerNamespaces()
        ' An empty prefix mapped to an empty namespace stops the serializer from adding its
        ' default xsi and xsd declarations to the root.
        ns.Add("", "")

        Using writer = doc.CreateWriter()
            lSerializer.Serialize(writer, value, ns)
        End Using

        Return doc

    End Function
    Public Function ElementsCaseInsensitive(ByVal source As XContainer, ByVal name As XName) As IEnumerable(Of XElement)

        ' Only direct children are searched; the namespace must match exactly while the local name
        ' ignores case, so "Item" matches an ITEM element.
        Return source.Elements().Where(Function(e) _
                                           e.Name.Namespace = name.Namespace _
                                           AndAlso
                                           e.Name.LocalName.Equals(name.LocalName, StringComparison.OrdinalIgnoreCase))

    End Function

End Module

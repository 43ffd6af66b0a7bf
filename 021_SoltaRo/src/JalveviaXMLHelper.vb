Imports System.Xml.Linq
Imports System.Xml.Serialization

Public Module JalveviaXMLHelper

    ''' <summary>
    ''' convert XML to any TypeClass
    ''' </summary>
    Public Function Deserialize(Of T)(ByVal doc As XDocument) As T
        Dim xml As New XmlSerializer(GetType(T))
        ' Only the root is read, so it must be the element XmlSerializer expects for T.
        Using reader As System.Xml.XmlReader = doc.Root.CreateReader
            Return xml.Deserialize(reader)
        End Using
    End Function

    ''' <summary>
    ''' convert class to XML
    ''' </summary>
    Public Function Serialize(Of T)(value As T) As XDocument
        Dim xml As New XmlSerializer(GetType(T))
        Dim xDoc As New XDocument
        Dim xns As New XmlSerializerNamespaces
        ' An empty prefix and namespace stop the xsi and xsd declarations on the root.
        xns.Add("", "")
        ' The writer is disposed before returning so that all written content reaches xDoc.
        Using writer As System.Xml.XmlWriter = xDoc.CreateWriter
            xml.Serialize(writer, value, xns)
        End Using
        Return xDoc
    End Function

    ''' <summary>
    ''' Returns the child elements of this XContainer with the given namespace and LocalName
    ''' ignoring the LocalName case.
    ''' </summary>
    ''' <param name="name">The namespace and LocalName of the elements to match.</param>
    Public Function ElementsCaseInsensitive(ByVal source As XContainer, name As XName) As IEnumerable(Of XElement)
        ' Only direct children match, and the namespace must still be equal exactly.
        Return source.Elements() _
            .Where(Function(e) e.Name.Namespace = name.Namespace AndAlso
                   e.Name.LocalName.Equals(name.LocalName, StringComparison.OrdinalIgnoreCase))
    End Function
End Module

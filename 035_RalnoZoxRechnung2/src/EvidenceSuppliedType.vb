''' <summary>
''' Wraps a single identifier for one piece of supplied evidence, so it can be serialized as a UBL
''' EvidenceSupplied element, either in a capability's evidence list or as a document root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("EvidenceSuppliedType", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("EvidenceSupplied", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class EvidenceSuppliedType

    Private _Id As IdType


    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Only DataAnnotations validation, such as Validator.TryValidateObject, checks this rule and
    ''' reports a missing Id; XmlSerializer ignores it and will read or write an object without one.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property
End Class

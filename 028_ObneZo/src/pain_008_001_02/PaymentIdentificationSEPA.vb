' Carries the two identifiers of a single transaction, the optional InstrId and the required
' EndToEndId, each as an XML element.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("PaymentIdentificationSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class PaymentIdentificationSepa
    Private _InstrId As String

    Private _EndToEndId As String

    ''' <summary>
    ''' RegularExpressionAttribute requires the whole string to match, so the value must be 1 to 35
    ''' characters drawn from letters, digits, space and the listed punctuation. For example,
    ''' "INV-0042/A" passes, while "INV_0042" fails on the underscore and a 36-character value fails
    ''' on length. The attribute skips Nothing and empty strings, so InstrId may stay unset.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("([A-Za-z0-9]|[\+|\?|/|\-|:|\(|\)|\.|,|'| ]){1,35}")>
    <System.Xml.Serialization.XmlElementAttribute("InstrId")>
    Public Property InstrId() As String
        Get
            Return Me._InstrId
        End Get
        Set(ByVal value As String)
            Me._InstrId = value
        End Set
    End Property

    ''' <summary>
    ''' EndToEndId uses the same pattern as InstrId, but Required makes Nothing fail. An empty
    ''' string still passes both attributes, because the regex skips empty values and
    ''' AllowEmptyStrings is True.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("([A-Za-z0-9]|[\+|\?|/|\-|:|\(|\)|\.|,|'| ]){1,35}")>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("EndToEndId")>
    Public Property EndToEndId() As String
        Get
            Return Me._EndToEndId
        End Get
        Set(ByVal value As String)
            Me._EndToEndId = value
        End Set
    End Property
End Class
End Namespace

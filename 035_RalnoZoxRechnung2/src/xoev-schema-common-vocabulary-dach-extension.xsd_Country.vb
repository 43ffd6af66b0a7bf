' Maps the UBL CountryType to a class with two optional child elements, IdentificationCode and
' Name, both in the CommonBasicComponents-2 namespace. The XmlInclude list registers the country
' types named there with XmlSerializer. An instance of one of them can then be written or read
' through a member declared as CountryType, with an xsi:type attribute naming the concrete type.
Imports System.Xml.Serialization


'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CountryType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Country)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DestinationCountry)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportCountry)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FinalDestinationCountry)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(IssuingCountry)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OriginalDepartureCountry)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OriginCountry)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransitCountry))> _
Public Class CountryType

    ''' <summary>
    ''' Backing field with no default. When it is Nothing, XmlSerializer omits the
    ''' IdentificationCode element, and reading a document without that element leaves it Nothing.
    ''' </summary>
    Private _IdentificationCode As IdentificationCodeType

    ''' <summary>
    ''' Independent of IdentificationCode. Either, both or neither may be set, and each one that is
    ''' Nothing is left out of the output.
    ''' </summary>
    Private _Name As NameType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("IdentificationCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IdentificationCode() As IdentificationCodeType
        Get
            Return Me._IdentificationCode
        End Get
        Set(ByVal value As IdentificationCodeType)
            ' Stores the reference as given, with no validation, so the caller keeps sharing that
            ' object with this instance.
            Me._IdentificationCode = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
        Get
            Return Me._Name
        End Get
        Set(ByVal value As NameType)
            Me._Name = value
        End Set
    End Property

End Class

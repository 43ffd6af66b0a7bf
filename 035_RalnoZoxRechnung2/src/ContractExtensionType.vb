' Models the UBL contract extension block for XmlSerializer: option descriptions, minimum and
' maximum number values, an option validity period and renewals. Single-valued properties are
' plain get/set and are left out of the XML when Nothing. The two collections are created by the
' constructor, exposed with private setters, and paired with read-only ...Specified flags that
' suppress elements for empty lists. The three basic components use the CommonBasicComponents
' namespace, while OptionValidityPeriod and Renewal take the class's aggregate namespace.
Imports System
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ContractExtensionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ContractExtension", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class ContractExtensionType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _optionsDescription As Collection(Of OptionsDescriptionType)
    Private _MinimumNumberNumeric As MinimumNumberNumericType
    Private _MaximumNumberNumeric As MaximumNumberNumericType
    ''' <summary>
    ''' The XmlElement attribute for this aggregate gives no namespace, so its element falls back to
    ''' this class's CommonAggregateComponents namespace; Renewal follows the same rule.
    ''' </summary>
    Private _OptionValidityPeriod As PeriodType
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _renewal As Collection(Of RenewalType)
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OptionsDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property OptionsDescription() As Collection(Of OptionsDescriptionType)
        Get
            Return Me._optionsDescription
        End Get
        Private Set(value As Collection(Of OptionsDescriptionType))
            Me._optionsDescription = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property OptionsDescriptionSpecified() As Boolean
        Get
            ' A count of zero yields False, so an extension with no option descriptions serializes
            ' without any OptionsDescription element; one or more descriptions each produce an
            ' element.
            Return Me.OptionsDescription.Count <> 0
        End Get
    End Property
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' Both collections must exist before any ...Specified property is read, since those
        ' getters call Count without a null check.
        Me._optionsDescription = New Collection(Of OptionsDescriptionType)
        Me._renewal = New Collection(Of RenewalType)
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("MinimumNumberNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property MinimumNumberNumeric() As MinimumNumberNumericType
        Get
            Return Me._MinimumNumberNumeric
        End Get
        Set
            Me._MinimumNumberNumeric = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("MaximumNumberNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property MaximumNumberNumeric() As MaximumNumberNumericType
        Get
            Return Me._MaximumNumberNumeric
        End Get
        Set
            Me._MaximumNumberNumeric = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OptionValidityPeriod")>  _
    Public Property OptionValidityPeriod() As PeriodType
        Get
            Return Me._OptionValidityPeriod
        End Get
        Set
            Me._OptionValidityPeriod = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Renewal")>  _
    Public Property Renewal() As Collection(Of RenewalType)
        Get
            Return Me._renewal
        End Get
        Private Set(value As Collection(Of RenewalType))
            Me._renewal = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property RenewalSpecified() As Boolean
        Get
            ' This follows the same emptiness rule as OptionsDescriptionSpecified: two renewals
            ' give True and two Renewal elements, while none gives False and no element.
            Return Me.Renewal.Count <> 0
        End Get
    End Property
End Class

' Models the UBL TelecommunicationsSupply aggregate for XmlSerializer: a supply type and type
' code, a privacy code, descriptions, a total amount and a list of supply lines, each line being a
' TelecommunicationsSupplyLineType. Scalar children are plain fields that may be Nothing. The
' constructor creates both lists, and their private setters keep those instances in place, so
' items are added rather than assigned. Only Description has a Specified flag; the supply-line
' list is written item by item.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

'''<remarks/>
<Serializable>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlType("TelecommunicationsSupplyType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRoot("TelecommunicationsSupply", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
Public Class TelecommunicationsSupplyType

    Private _TelecommunicationsSupplyTypeProperty As TelecommunicationsSupplyTypeType
    Private _TelecommunicationsSupplyTypeCode As TelecommunicationsSupplyTypeCodeType
    Private _PrivacyCode As PrivacyCodeType
    <XmlIgnore()>
    Private _description As Collection(Of DescriptionType)
    Private _TotalAmount As TotalAmountType
    <XmlIgnore()>
    Private _telecommunicationsSupplyLine As Collection(Of TelecommunicationsSupplyLineType)

    '''<remarks/>
    <XmlElement("TelecommunicationsSupplyType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TelecommunicationsSupplyTypeProperty() As TelecommunicationsSupplyTypeType
        Get
            ' The property carries a Property suffix in code, but the XmlElement name maps it back
            ' to the TelecommunicationsSupplyType element in the CommonBasicComponents namespace.
            Return Me._TelecommunicationsSupplyTypeProperty
        End Get
        Set(ByVal value As TelecommunicationsSupplyTypeType)
            Me._TelecommunicationsSupplyTypeProperty = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("TelecommunicationsSupplyTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TelecommunicationsSupplyTypeCode() As TelecommunicationsSupplyTypeCodeType
        Get
            Return Me._TelecommunicationsSupplyTypeCode
        End Get
        Set(ByVal value As TelecommunicationsSupplyTypeCodeType)
            Me._TelecommunicationsSupplyTypeCode = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("PrivacyCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property PrivacyCode() As PrivacyCodeType
        Get
            ' Required is enforced only by DataAnnotations validation, which treats a Nothing
            ' PrivacyCode as missing.
            Return Me._PrivacyCode
        End Get
        Set(ByVal value As PrivacyCodeType)
            Me._PrivacyCode = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            ' An empty Description list returns False and no Description element is written; two
            ' items return True and write two elements.
            Return Me.Description.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <XmlElement("TotalAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalAmount() As TotalAmountType
        Get
            Return Me._TotalAmount
        End Get
        Set(ByVal value As TotalAmountType)
            Me._TotalAmount = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("TelecommunicationsSupplyLine")>
    <Required(AllowEmptyStrings:=True)>
    Public Property TelecommunicationsSupplyLine() As Collection(Of TelecommunicationsSupplyLineType)
        Get
            ' The element name has no namespace, so supply lines are written in this type's
            ' CommonAggregateComponents namespace; each item becomes one
            ' TelecommunicationsSupplyLine element and an empty list writes none.
            Return Me._telecommunicationsSupplyLine
        End Get
        Private Set(ByVal value As Collection(Of TelecommunicationsSupplyLineType))
            Me._telecommunicationsSupplyLine = value
        End Set
    End Property

    ''' <summary>
    ''' Both lists are created here because their setters are private and DescriptionSpecified calls
    ''' Count on the Description collection.
    ''' </summary>
    Public Sub New()
        Me._description = New Collection(Of DescriptionType)
        Me._telecommunicationsSupplyLine = New Collection(Of TelecommunicationsSupplyLineType)
    End Sub
End Class

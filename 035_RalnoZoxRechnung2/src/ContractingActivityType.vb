' Maps a UBL contracting activity for XmlSerializer as a pair of optional basic components, an
' activity type code and an activity type, both written in the CommonBasicComponents namespace.
' The constructor sets neither value, so a new instance serializes as an empty ContractingActivity
' element until one is assigned. A property left as Nothing produces no child element.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ContractingActivityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ContractingActivity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class ContractingActivityType
    
    Private _ActivityTypeCode As ActivityTypeCodeType
    Private _ActivityType As ActivityTypeType
    
    '''<remarks/>
    Public Sub New()
        ' The constructor only chains to Object's constructor; unlike the other types here, this
        ' one has no collections to prepare.
        MyBase.New
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ActivityTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property ActivityTypeCode() As ActivityTypeCodeType
        Get
            Return Me._ActivityTypeCode
        End Get
        Set
            Me._ActivityTypeCode = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ActivityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property ActivityType() As ActivityTypeType
        Get
            Return Me._ActivityType
        End Get
        Set
            Me._ActivityType = value
        End Set
    End Property
End Class

' Maps the UBL Renewal element, an amount plus a period, onto a class for XmlSerializer. All
' mapping is done by the attributes, and each property just stores and returns its backing field.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RenewalType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("Renewal", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class RenewalType
    
    ''' <summary>
    ''' Both members are optional, and one left as Nothing is omitted. Amount goes in the
    ''' CommonBasicComponents-2 namespace, Period in this type's CommonAggregateComponents-2
    ''' namespace.
    ''' </summary>
    Private _Amount As AmountType
    Private _Period As PeriodType
    
    '''<remarks/>
    Public Sub New()
        ' XmlSerializer uses this parameterless constructor when it reads a Renewal element.
        MyBase.New
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Amount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Amount() As AmountType
        Get
            Return Me._Amount
        End Get
        Set
            ' The value is stored as given, with no check.
            Me._Amount = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Period")>  _
    Public Property Period() As PeriodType
        Get
            ' This attribute has no Namespace argument, so XmlSerializer places Period in the
            ' namespace of the containing type.
            Return Me._Period
        End Get
        Set
            Me._Period = value
        End Set
    End Property
End Class

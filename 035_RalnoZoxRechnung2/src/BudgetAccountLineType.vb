''' <summary>
''' Describes one budget account line for UBL XML: an identifier, a total amount, and any number of
''' budget accounts. Id and TotalAmount are plain properties. The constructor creates the
''' BudgetAccount list, and its private setter means the serializer and callers append to that same
''' instance; BudgetAccountSpecified suppresses the element while the list is empty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("BudgetAccountLineType", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("BudgetAccountLine", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class BudgetAccountLineType

    Private _Id As IdType

    Private _TotalAmount As TotalAmountType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _budgetAccount As Global.System.Collections.ObjectModel.Collection(Of BudgetAccountType)

    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TotalAmount", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalAmount() As TotalAmountType
        Get
            Return Me._TotalAmount
        End Get
        Set(value As TotalAmountType)
            Me._TotalAmount = value
        End Set
    End Property

    ''' <summary>
    ''' No namespace is given, so BudgetAccount elements take the class's
    ''' CommonAggregateComponents-2 namespace rather than the basic-components one used by ID and
    ''' TotalAmount.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BudgetAccount")>
    Public Property BudgetAccount() As Global.System.Collections.ObjectModel.Collection(Of BudgetAccountType)
        Get
            Return Me._budgetAccount
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of BudgetAccountType))
            Me._budgetAccount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property BudgetAccountSpecified() As Boolean
        Get
            ' Relies on the list being non-null, which the constructor guarantees; a new line
            ' therefore writes zero BudgetAccount elements until one is added.
            Return Me.BudgetAccount.Count <> 0
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me._budgetAccount = New Global.System.Collections.ObjectModel.Collection(Of BudgetAccountType)()
    End Sub
End Class

''' <summary>
''' Holds a single UBL budget account for XML serialization: its identifier, a budget year and a
''' required classification scheme. It has only single-value properties, so there are no collections
''' or Specified flags, and the constructor only chains to the base constructor. XmlSerializer uses
''' that public parameterless constructor when it builds instances during reading, and the XmlRoot
''' attribute allows the class to be a document element on its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("BudgetAccountType", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("BudgetAccount", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class BudgetAccountType

    Private _Id As IdType

    Private _BudgetYearNumeric As BudgetYearNumericType

    Private _RequiredClassificationScheme As ClassificationSchemeType


    Public Sub New()
        MyBase.New()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("BudgetYearNumeric", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BudgetYearNumeric() As BudgetYearNumericType
        Get
            Return Me._BudgetYearNumeric
        End Get
        Set(value As BudgetYearNumericType)
            Me._BudgetYearNumeric = value
        End Set
    End Property

    ''' <summary>
    ''' The one aggregate child here: with no namespace argument it is written in
    ''' CommonAggregateComponents-2, unlike ID and BudgetYearNumeric, which use the basic-components
    ''' namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RequiredClassificationScheme")>
    Public Property RequiredClassificationScheme() As ClassificationSchemeType
        Get
            Return Me._RequiredClassificationScheme
        End Get
        Set(value As ClassificationSchemeType)
            Me._RequiredClassificationScheme = value
        End Set
    End Property
End Class

''' <summary>
''' Represents a UBL classification category that can contain further categories, forming a tree
''' that XmlSerializer writes as nested elements. Name and CodeValue are single values. Description
''' and CategorizesClassificationCategory are lists the constructor creates, with private setters
''' and Count-based Specified flags that drop empty lists from the output. The XmlInclude list lets
''' the serializer handle CategorizesClassificationCategory and ClassificationCategory objects where
''' this type is expected.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("ClassificationCategoryType", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CategorizesClassificationCategory)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ClassificationCategory))>
Public Class ClassificationCategoryType
    Private _Name As NameType
    Private _CodeValue As CodeValueType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Global.System.Collections.ObjectModel.Collection(Of DescriptionType)
    ''' <summary>
    ''' Child categories of the same type, which the serializer walks recursively; the structure
    ''' must stay a tree, because a category reachable from itself makes XmlSerializer fail with a
    ''' circular reference error.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _categorizesClassificationCategory As Global.System.Collections.ObjectModel.Collection(Of ClassificationCategoryType)

    <System.Xml.Serialization.XmlElementAttribute("Name", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
        Get
            Return Me._Name
        End Get
        Set(value As NameType)
            Me._Name = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CodeValue", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CodeValue() As CodeValueType
        Get
            Return Me._CodeValue
        End Get
        Set(value As CodeValueType)
            Me._CodeValue = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace] := "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Global.System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both lists are created here, so every node, including each child the deserializer builds
    ''' through this constructor, starts with empty non-null lists.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._description = New Global.System.Collections.ObjectModel.Collection(Of DescriptionType)()
        Me._categorizesClassificationCategory = New Global.System.Collections.ObjectModel.Collection(Of ClassificationCategoryType)()
    End Sub

    ''' <summary>
    ''' Example: a category with two children, each of which has one child, is written as two nested
    ''' CategorizesClassificationCategory elements that each hold one more; leaf nodes write none
    ''' because their Specified flag is False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CategorizesClassificationCategory")>
    Public Property CategorizesClassificationCategory() As Global.System.Collections.ObjectModel.Collection(Of ClassificationCategoryType)
        Get
            Return Me._categorizesClassificationCategory
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of ClassificationCategoryType))
            Me._categorizesClassificationCategory = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CategorizesClassificationCategorySpecified() As Boolean
        Get
            ' This Count check keeps leaves free of empty child elements; it stays valid only
            ' while the list is never replaced with Nothing.
            Return Me.CategorizesClassificationCategory.Count <> 0
        End Get
    End Property
End Class

' Maps the UBL aggregate AddressLine element to a class, so XmlSerializer reads and writes it as a
' root or nested element in the CommonAggregateComponents-2 namespace. Its single child, Line, is
' bound to the CommonBasicComponents-2 namespace.
Imports System.Xml.Serialization

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("AddressLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("AddressLine", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class AddressLineType

    ''' <summary>
    ''' Stays Nothing until set. The Required attribute is checked only by DataAnnotations
    ''' validation, not by XmlSerializer, so a Nothing value still serializes, with the Line element
    ''' left out.
    ''' </summary>
    Private _Line As LineType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Line", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
     System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)> _
    Public Property Line() As LineType
        Get
            Return Me._Line
        End Get
        Set(ByVal value As LineType)
            Me._Line = value
        End Set
    End Property

End Class

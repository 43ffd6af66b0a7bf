' Pairs the referred-document type choice with an optional issuer, in the same shape as
' CreditorReferenceType2 but over ReferredDocumentType1Choice and without an XmlInclude
' registration. Neither member holds logic, and null members are left out of the serialized
' element.
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("ReferredDocumentType2", Namespace:= _
     "ISO:pain.001.001.03:APC:STUZZA:payments:003")> Public Class ReferredDocumentType2

        Private _CdOrPrtry As ReferredDocumentType1Choice

        Private _Issr As String

        ''' <summary>
        ''' Required only flags a null CdOrPrtry during validation. It does not stop the object from
        ''' being serialized without one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CdOrPrtry"), _
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)> _
        Public Property CdOrPrtry() As ReferredDocumentType1Choice
            Get
                Return Me._CdOrPrtry
            End Get
            Set(ByVal value As ReferredDocumentType1Choice)
                Me._CdOrPrtry = value
            End Set
        End Property

        ''' <summary>
        ''' The 1 to 35 character length applies only when a validator runs.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Issr"), _
         System.ComponentModel.DataAnnotations.MinLengthAttribute(1), _
         System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
        Public Property Issr() As String
            Get
                Return Me._Issr
            End Get
            Set(ByVal value As String)
                Me._Issr = value
            End Set
        End Property

    End Class

End Namespace

' Combines the reference-type choice CdOrPrtry with an optional issuer string Issr, and serves as
' the Tp part of CreditorReferenceInformation2. Both are plain stored properties, so the
' serializer leaves either one out while it is null.
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute("CreditorReferenceType2", Namespace:= _
     "ISO:pain.001.001.03:APC:STUZZA:payments:003"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCreditorReferenceType2))> _
    Public Class CreditorReferenceType2

        Private _CdOrPrtry As CreditorReferenceType1Choice

        Private _Issr As String

        ''' <summary>
        ''' During DataAnnotations validation, Required rejects only a null CdOrPrtry.
        ''' AllowEmptyStrings has no effect here because the value is an object, not a string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CdOrPrtry"), _
         System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)> _
        Public Property CdOrPrtry() As CreditorReferenceType1Choice
            Get
                Return Me._CdOrPrtry
            End Get
            Set(ByVal value As CreditorReferenceType1Choice)
                Me._CdOrPrtry = value
            End Set
        End Property

        ''' <summary>
        ''' The 1 to 35 character length of Issr is enforced only by a validator run, not on
        ''' assignment.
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

' Declares sixteen empty subclasses of payment-message types, each mapped by XmlTypeAttribute to
' its own "AT_" type name in the ":003" namespace string. Their base types sit in the ":004"
' namespace. None adds a member, so XmlSerializer reads and writes exactly the inherited elements
' and attributes. Only the XML type name and namespace change. The serializer can accept one of
' these in place of its base only if that base lists it with XmlInclude, or the serializer is
' given it as an extra type. The base classes in the 004 files do this for their own "At"
' subclasses.
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports ObneZo.pain_001_001_03_004

Namespace pain_001_001_03_003

    ''' <summary>
    ''' The five AtPartyIdentification32 classes starting here share one base and differ only in the
    ''' suffix of their XML type name. A party object can therefore carry one of five distinct type
    ''' names while holding the same fields. Nothing in these classes limits which inherited fields
    ''' may be filled.
    ''' </summary>
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PartyIdentification32_Cdtr", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPartyIdentification32Cdtr
        Inherits PartyIdentification32

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PartyIdentification32_Dbtr", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPartyIdentification32Dbtr
        Inherits PartyIdentification32

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PartyIdentification32_InitgPty", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPartyIdentification32InitgPty
        Inherits PartyIdentification32

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PartyIdentification32_UltmtCrdt", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPartyIdentification32UltmtCrdt
        Inherits PartyIdentification32

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PartyIdentification32_UltmtDbtr", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPartyIdentification32UltmtDbtr
        Inherits PartyIdentification32

    End Class

    ''' <summary>
    ''' These classes are empty, so a property added to a base class also appears in each derived
    ''' type's XML with no change here. A member added here would be written after the inherited
    ''' ones, and only for this type.
    ''' </summary>
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PaymentIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPaymentIdentification1
        Inherits PaymentIdentification1

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PaymentInstructionInformation3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPaymentInstructionInformation3
        Inherits PaymentInstructionInformation3

    End Class

    ''' <summary>
    ''' The Batch and Single variants both derive from PaymentTypeInformation19 and are
    ''' interchangeable in code. Only the type name written to or read from XML tells them apart, so
    ''' code that must know which one it holds has to test the runtime type.
    ''' </summary>
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PaymentTypeInformation19_Batch", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPaymentTypeInformation19Batch
        Inherits PaymentTypeInformation19

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PaymentTypeInformation19_Single", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPaymentTypeInformation19Single
        Inherits PaymentTypeInformation19

    End Class

    ''' <summary>
    ''' Serializable is written without parentheses here, which Visual Basic treats the same as the
    ''' empty argument list used on the other classes.
    ''' </summary>
    <Serializable, GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PersonIdentification5", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPersonIdentification5
        Inherits PersonIdentification5

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), XmlTypeAttribute("AT_PersonIdentificationSchemeName1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPersonIdentificationSchemeName1Choice
        Inherits PersonIdentificationSchemeName1Choice

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_PostalAddress6", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPostalAddress6
        Inherits PostalAddress6

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_Purpose2Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtPurpose2Choice
        Inherits Purpose2Choice

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_RemittanceInformation5", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtRemittanceInformation5
        Inherits RemittanceInformation5

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_ServiceLevel8Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtServiceLevel8Choice
        Inherits ServiceLevel8Choice

    End Class

    ''' <summary>
    ''' Every class in this file carries the same attribute set. DebuggerStepThrough makes the
    ''' debugger step over their members, and DesignerCategory("code") makes designers open them as
    ''' code.
    ''' </summary>
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AT_StructuredRemittanceInformation7", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AtStructuredRemittanceInformation7
        Inherits StructuredRemittanceInformation7

    End Class

End Namespace

' Adds no members; it reuses ActiveOrHistoricCurrencyAndAmount unchanged and only gives it a
' separate XML type name in the payments namespace.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' XmlType sets the type name and namespace the XmlSerializer uses for this subclass.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("AT_ActiveOrHistoricCurrencyAndAmount", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    Public Class AtActiveOrHistoricCurrencyAndAmount
        Inherits ActiveOrHistoricCurrencyAndAmount

    End Class

End Namespace

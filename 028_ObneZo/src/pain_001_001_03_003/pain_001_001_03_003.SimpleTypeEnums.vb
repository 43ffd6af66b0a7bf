' Defines the fixed code lists that the XML serializer accepts for name prefixes, payment method,
' priority, regulatory reporting party, remittance delivery channel, tax period and service level,
' all under the schema namespace ending in :003. Each member carries an XmlEnum attribute, so
' XmlSerializer writes and reads the code string, not the member's integer value. When reading,
' any text that no member names makes deserialization fail, and the match is case-sensitive. The
' XmlType attribute ties each enum to its schema type name and namespace, which keeps these types
' distinct from same-named types under other namespaces. Members get implicit integer values from
' zero in declaration order, so the first member is what an unassigned field holds.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

#Region "Simple Types Enumerations"


	''' <summary>
	''' Specifies the terms used to formally address a person.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="NamePrefix1Code")>
	Public Enum NamePrefix1Code
		''' <summary>
		''' Doct is value 0, so a NamePrefix1Code field that was never assigned still serializes as
		''' DOCT. Lowercase text such as doct does not match on read.
		''' </summary>
		<XmlEnum("DOCT")>
		Doct
		<XmlEnum("MIST")>
		Mist
		<XmlEnum("MISS")>
		Miss
		<XmlEnum("MADM")>
		Madm
	End Enum

	''' <summary>
	''' Specifies the means of payment that will be used to move the amount of money.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="PaymentMethod3Code")>
	Public Enum PaymentMethod3Code
		''' <summary>
		''' Positions give Chk 0, Trf 1 and Tra 2. The XML carries only the codes, so reordering
		''' these members changes stored integers but not the message text.
		''' </summary>
		<XmlEnum("CHK")>
		Chk
		<XmlEnum("TRF")>
		Trf
		<XmlEnum("TRA")>
		Tra
	End Enum

	''' <summary>
	''' Specifies the priority of the transaction.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="Priority2Code")>
	Public Enum Priority2Code
		''' <summary>
		''' Only these two priorities exist, so any other string bound to this type fails
		''' deserialization.
		''' </summary>
		<XmlEnum("HIGH")>
		High
		<XmlEnum("NORM")>
		Norm
	End Enum

	''' <summary>
	''' Specifies which party the regulatory reporting information applies to.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="RegulatoryReportingType1Code")>
	Public Enum RegulatoryReportingType1Code
		''' <summary>
		''' Here Cred is 0 and Debt is 1, an order that matters when values are stored or converted
		''' as integers.
		''' </summary>
		<XmlEnum("CRED")>
		Cred
		<XmlEnum("DEBT")>
		Debt
		''' <summary>
		''' Both is 2 and is its own value, not a combination of the other two. The enum has no
		''' Flags attribute, and Cred Or Debt is 0 Or 1, which gives 1, that is Debt.
		''' </summary>
		<XmlEnum("BOTH")>
		Both
	End Enum

	''' <summary>
	''' Specifies the format used to send remittance information to the creditor agent or the creditor.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="RemittanceLocationMethod2Code")>
	Public Enum RemittanceLocationMethod2Code
		''' <summary>
		''' The six channels are exclusive single values, and Faxi, as value 0, is the default.
		''' </summary>
		<XmlEnum("FAXI")>
		Faxi
		<XmlEnum("EDIC")>
		Edic
		<XmlEnum("URID")>
		Urid
		<XmlEnum("EMAL")>
		Emal
		<XmlEnum("POST")>
		Post
		<XmlEnum("SMSM")>
		Smsm
	End Enum

	''' <summary>
	''' Specifies the Type of period the tax is applied for.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="TaxRecordPeriod1Code")>
	Public Enum TaxRecordPeriod1Code
		''' <summary>
		''' Integers follow position, not period number. Mm01 is 0 and Mm12 is 11, Qtr1 is 12 and
		''' Hlf2 is 17, so arithmetic on the integer does not yield a month or quarter.
		''' </summary>
		<XmlEnum("MM01")>
		Mm01
		<XmlEnum("MM02")>
		Mm02
		<XmlEnum("MM03")>
		Mm03
		<XmlEnum("MM04")>
		Mm04
		<XmlEnum("MM05")>
		Mm05
		<XmlEnum("MM06")>
		Mm06
		<XmlEnum("MM07")>
		Mm07
		<XmlEnum("MM08")>
		Mm08
		<XmlEnum("MM09")>
		Mm09
		<XmlEnum("MM10")>
		Mm10
		<XmlEnum("MM11")>
		Mm11
		<XmlEnum("MM12")>
		Mm12
		<XmlEnum("QTR1")>
		Qtr1
		<XmlEnum("QTR2")>
		Qtr2
		<XmlEnum("QTR3")>
		Qtr3
		<XmlEnum("QTR4")>
		Qtr4
		<XmlEnum("HLF1")>
		Hlf1
		<XmlEnum("HLF2")>
		Hlf2
	End Enum

	''' <summary>
	''' Specifies the service level to be used in order to process the payment instruction.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003", TypeName:="ISO_ExternalServiceLevel1Code")>
	Public Enum IsoExternalServiceLevel1Code
		''' <summary>
		''' The Description text is metadata that is reachable only through reflection, for example
		''' TypeDescriptor or GetCustomAttribute. XmlSerializer ignores it and writes just the
		''' XmlEnum code.
		''' </summary>
		<Description("<Info title=""Name"">Book Transaction</Info> <Info title=""Definition"">Payment through internal book transfer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("BKTR")>
		Bktr
		<Description("<Info title=""Name"">Non-urgent Priority Payment</Info> <Info title=""Definition"">Payment must be executed as a non-urgent transaction with priority settlement.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("NUGP")>
		Nugp
		<Description("<Info title=""Name"">Non-urgent Payment</Info> <Info title=""Definition"">Payment must be executed as a non-urgent transaction, which is typically identified as an ACH or low value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("NURG")>
		Nurg
		<Description("<Info title=""Name"">EBAPriorityService</Info> <Info title=""Definition"">Transaction must be processed according to the EBA Priority Service.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("PRPT")>
		Prpt
		<Description("<Info title=""Name"">SameDayValue</Info> <Info title=""Definition"">Payment must be executed with same day value to the creditor.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("SDVA")>
		Sdva
		''' <summary>
		''' Sepa is 5, in a range from Bktr at 0 to Urns at 7. The VB enum name drops the underscore
		''' of ISO_ExternalServiceLevel1Code, and XmlType restores that name for serialization.
		''' </summary>
		<Description("<Info title=""Name"">SingleEuroPaymentsArea</Info> <Info title=""Definition"">Payment must be executed following the Single Euro Payments Area scheme.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("SEPA")>
		Sepa
		<Description("<Info title=""Name"">Urgent Payment</Info> <Info title=""Definition"">Payment must be executed as an urgent transaction cleared through a real-time gross settlement system, which is typically identified as a wire or high value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("URGP")>
		Urgp
		<Description("<Info title=""Name"">Urgent Payment Net Settlement</Info> <Info title=""Definition"">Payment must be executed as an urgent transaction cleared through a real-time net settlement system, which is typically identified as a wire or high value transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("URNS")>
		Urns
	End Enum

#End Region

#Region "Message Root"

#End Region


End Namespace

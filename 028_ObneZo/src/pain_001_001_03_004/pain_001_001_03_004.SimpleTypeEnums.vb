' Declares the code lists for address type, currency, charge bearer, remittance document type,
' account identification scheme and category purpose, all under the schema namespace ending in
' :004. XmlSerializer maps each member to the string in its XmlEnum attribute in both directions
' and rejects XML text that no member names. XmlType binds each enum to its schema type name,
' which for the AT_ types keeps the underscore the VB names drop, so AtChargeBearerType1Code
' serializes as AT_ChargeBearerType1Code. Members have implicit integer values counted from zero
' in declaration order, so the first member is the default of every unassigned field. Description
' attributes carry HTML-like Info text for reflection and play no part in serialization.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_004

#Region "Simple Types Enumerations"

	''' <summary>
	''' Code specifying the nature, or use, of the address.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004", TypeName:="AddressType2Code")>
	Public Enum AddressType2Code
		''' <summary>
		''' Postal address.
		''' </summary>
		<XmlEnum("ADDR")>
		Addr
		''' <summary>
		''' Post office box.
		''' </summary>
		<XmlEnum("PBOX")>
		Pbox
		''' <summary>
		''' Residential address.
		''' </summary>
		<XmlEnum("HOME")>
		Home
		''' <summary>
		''' Business address.
		''' </summary>
		<XmlEnum("BIZZ")>
		Bizz
		''' <summary>
		''' Mail to address.
		''' </summary>
		<XmlEnum("MLTO")>
		Mlto
		''' <summary>
		''' Delivery to address.
		''' </summary>
		<XmlEnum("DLVY")>
		Dlvy
	End Enum

	''' <summary>
	''' SEPA just enables EUR transfers
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004", TypeName:="AT_ActiveOrHistoricCurrencyCode")>
	Public Enum AtActiveOrHistoricCurrencyCode
		''' <summary>
		''' Eur is the only member and therefore value 0, so every field of this type serializes as
		''' EUR whether or not it was assigned. A message with any other currency code fails to
		''' deserialize into this type instead of being converted.
		''' </summary>
		<Description("SEPA just enables EUR transfers")>
		<XmlEnum("EUR")>
		Eur
	End Enum

	''' <summary>
	''' Specifies which party bears the charges.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004", TypeName:="AT_ChargeBearerType1Code")>
	Public Enum AtChargeBearerType1Code
		''' <summary>
		''' Here Debt is 0 and Cred is 1, the reverse of RegulatoryReportingType1Code in the :003
		''' namespace, where Cred is 0. A cast from one enum to the other through Integer therefore
		''' turns DEBT into CRED, so conversion between them has to go by name or XML code.
		''' </summary>
		<XmlEnum("DEBT")>
		Debt
		<XmlEnum("CRED")>
		Cred
		''' <summary>
		''' Shar is 2, and the four bearer options are exclusive single values, not combinable
		''' flags.
		''' </summary>
		<XmlEnum("SHAR")>
		Shar
		''' <summary>
		''' Slev is 3 and the last value. Any XML text other than DEBT, CRED, SHAR or SLEV makes
		''' deserialization of this type fail.
		''' </summary>
		<XmlEnum("SLEV")>
		Slev
	End Enum

	''' <summary>
	''' Specifies a coded document type of the structured remittance information.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004", TypeName:="AT_DocumentType3Code")>
	Public Enum AtDocumentType3Code
		''' <summary>
		''' Radm is value 0 and so the default document type. The XmlEnum strings must match
		''' exactly, so a lowercase code is rejected on read.
		''' </summary>
		<XmlEnum("RADM")>
		Radm
		<XmlEnum("RPIN")>
		Rpin
		<XmlEnum("FXDR")>
		Fxdr
		<XmlEnum("DISP")>
		Disp
		<XmlEnum("PUOR")>
		Puor
		''' <summary>
		''' Scor is 5, the last of six document codes, so structured remittance data of this type
		''' can name only one of these six kinds.
		''' </summary>
		<XmlEnum("SCOR")>
		Scor
	End Enum

	''' <summary>
	''' Specifies the external identification scheme.
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004", TypeName:="AT_ExternalAccountIdentification1Code")>
	Public Enum AtExternalAccountIdentification1Code
		''' <summary>
		''' Bban is 0 and so the default identification scheme. Like every Description in this enum,
		''' its text is Info markup that only reflection reads.
		''' </summary>
		<Description("<Info title=""Name"">BBANIdentifier</Info> <Info title=""Definition"">Basic Bank Account Number (BBAN) - identifier used nationally by financial institutions, ie, in individual countries, generally as part of a National Account Numbering Scheme(s), to uniquely identify the account of a customer.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("BBAN")>
		Bban
		''' <summary>
		''' Cuid is 1 and Upic is 2. The long Description strings add nothing to the serialized
		''' output, because only the four-letter XmlEnum code is written.
		''' </summary>
		<Description("<Info title=""Name"">CHIPSUniversalIdentifier</Info> <Info title=""Definition"">(United States) Clearing House Interbank Payments System (CHIPS) Universal Identification (UID) - identifies entities that own accounts at CHIPS participating financial institutions, through which CHIPS payments are effected. The CHIPS UID is assigned by the New York Clearing House.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("CUID")>
		Cuid
		<Description("<Info title=""Name"">UPICIdentifier</Info> <Info title=""Definition"">Universal Payment Identification Code (UPIC) - identifier used by the New York Clearing House to mask confidential data, such as bank accounts and bank routing numbers. UPIC numbers remain with business customers, regardless of banking relationship changes.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("UPIC")>
		Upic
	End Enum


	''' <summary>
	''' [USE TO INCLUDE EXTERNAL CODES FOR CATEGORY PURPOSE]
	''' </summary>
	<Serializable()>
	<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
	<XmlTypeAttribute(Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004", TypeName:="AT_ExternalCategoryPurpose1Code")>
	Public Enum AtExternalCategoryPurpose1Code
		''' <summary>
		''' The members follow the alphabetical order of their codes, so each integer is that code's
		''' position, from Bonu at 0 to Whld at 26. An unassigned category purpose therefore
		''' serializes as BONU, not OTHR.
		''' </summary>
		<Description("<Info title=""Name"">BonusPayment</Info> <Info title=""Definition"">Transaction is the payment of a bonus.</Info> <Info title=""Origin/Requester"">CR0156/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
		<XmlEnum("BONU")>
		Bonu
		<Description("<Info title=""Name"">CashManagementTransfer</Info> <Info title=""Definition"">Transaction is a general cash management instruction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("CASH")>
		Cash
		''' <summary>
		''' Cblk is 2. Adding a new code before it, for example between CASH and CBLK, would shift
		''' every later integer by one, so stored integers would then read back as different codes.
		''' </summary>
		<Description("<Info title=""Name"">Card Bulk Clearing</Info> <Info title=""Definition""> A Service that is settling money for a bulk of card transactions, while referring to a specific transaction file or other information like terminal ID, card acceptor ID or other transaction details.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
		<XmlEnum("CBLK")>
		Cblk
		<Description("<Info title=""Name"">Credit Card Payment</Info> <Info title=""Definition"">Transaction is related to a payment of credit card.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("CCRD")>
		Ccrd
		<Description("<Info title=""Name"">TradeSettlementPayment</Info> <Info title=""Definition"">Transaction is related to settlement of a trade, eg a foreign exchange deal or a securities transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("CORT")>
		Cort
		<Description("<Info title=""Name"">Debit Card Payment</Info> <Info title=""Definition"">Transaction is related to a payment of debit card.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("DCRD")>
		Dcrd
		<Description("<Info title=""Name"">Dividend</Info> <Info title=""Definition"">Transaction is the payment of dividends.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("DIVI")>
		Divi
		<Description("<Info title=""Name"">Epayment</Info> <Info title=""Definition"">Transaction is related to ePayment via Online-Banking</Info> <Info title=""Origin/Requester"">CR0063/Stuzza</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">23 May 2011</Info> <Info title=""Introduced Date"">23 May 2011</Info>")>
		<XmlEnum("EPAY")>
		Epay
		''' <summary>
		''' Fcol is 8 and Epay at the line before it is 7. These values hold only while no member is
		''' inserted or removed above them.
		''' </summary>
		<Description("<Info title=""Name"">Fee Collection</Info> <Info title=""Definition"">A Service that is settling card transaction related fees between two parties.</Info> <Info title=""Origin/Requester"">CodeEval 3Q2012 CR0251-Berlin Group.</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">08 Oct 2012</Info> <Info title=""Introduced Date"">08 Oct 2012</Info>")>
		<XmlEnum("FCOL")>
		Fcol
		<Description("<Info title=""Name"">GovernmentPayment</Info> <Info title=""Definition"">Transaction is a payment to or from a government department.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("GOVT")>
		Govt
		<Description("<Info title=""Name"">Hedging</Info> <Info title=""Definition"">Transaction is related to the payment of a hedging operation.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("HEDG")>
		Hedg
		<Description("<Info title=""Name"">Irrevocable Credit Card Payment</Info> <Info title=""Definition"">Transaction is reimbursement of credit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("ICCP")>
		Iccp
		<Description("<Info title=""Name"">Irrevocable Debit Card Payment</Info> <Info title=""Definition"">Transaction is reimbursement of debit card payment.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("IDCP")>
		Idcp
		''' <summary>
		''' Intc is 13 and Inte is 14, and their codes differ by one letter. A mistyped INTC or INTE
		''' in the XML is accepted as the other purpose rather than rejected.
		''' </summary>
		<Description("<Info title=""Name"">IntraCompanyPayment</Info> <Info title=""Definition"">Transaction is an intra-company payment, ie, a payment between two companies belonging to the same group.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("INTC")>
		Intc
		<Description("<Info title=""Name"">Interest</Info> <Info title=""Definition"">Transaction is the payment of interest.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("INTE")>
		Inte
		<Description("<Info title=""Name"">Loan</Info> <Info title=""Definition"">Transaction is related to the transfer of a loan to a borrower.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("LOAN")>
		Loan
		''' <summary>
		''' Othr, value 16, is the general catch-all code, and it must be set explicitly because the
		''' default value 0 is Bonu.
		''' </summary>
		<Description("<Info title=""Name"">OtherPayment</Info> <Info title=""Definition"">Other payment purpose.</Info> <Info title=""Origin/Requester"">CR0156/CGI Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
		<XmlEnum("OTHR")>
		Othr
		<Description("<Info title=""Name"">PensionPayment</Info> <Info title=""Definition"">Transaction is the payment of pension.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("PENS")>
		Pens
		<Description("<Info title=""Name"">SalaryPayment</Info> <Info title=""Definition"">Transaction is the payment of salaries.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("SALA")>
		Sala
		<Description("<Info title=""Name"">Securities</Info> <Info title=""Definition"">Transaction is the payment of securities.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("SECU")>
		Secu
		<Description("<Info title=""Name"">SocialSecurityBenefit</Info> <Info title=""Definition"">Transaction is a social security benefit, ie payment made by a government to support individuals.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("SSBE")>
		Ssbe
		<Description("<Info title=""Name"">SupplierPayment</Info> <Info title=""Definition"">Transaction is related to a payment to a supplier.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("SUPP")>
		Supp
		''' <summary>
		''' Taxs is 22, Vatx is 25 and Whld is 26. These are three separate single codes, so
		''' choosing one does not imply any of the others.
		''' </summary>
		<Description("<Info title=""Name"">TaxPayment</Info> <Info title=""Definition"">Transaction is the payment of taxes.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("TAXS")>
		Taxs
		<Description("<Info title=""Name"">Trade</Info> <Info title=""Definition"">Transaction is related to the payment of a trade finance transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("TRAD")>
		Trad
		<Description("<Info title=""Name"">TreasuryPayment</Info> <Info title=""Definition"">Transaction is related to treasury operations. E.g. financial contract settlement.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("TREA")>
		Trea
		<Description("<Info title=""Name"">ValueAddedTaxPayment</Info> <Info title=""Definition"">Transaction is the payment of value added tax.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("VATX")>
		Vatx
		''' <summary>
		''' Whld is 26, the last of the 27 members. An integer above 26 cast into this type has no
		''' XmlEnum code, so XmlSerializer throws when it tries to write that value.
		''' </summary>
		<Description("<Info title=""Name"">WithHolding</Info> <Info title=""Definition"">Transaction is the payment of withholding tax.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
		<XmlEnum("WHLD")>
		Whld
	End Enum

#End Region

#Region "Message Root"


#End Region


End Namespace

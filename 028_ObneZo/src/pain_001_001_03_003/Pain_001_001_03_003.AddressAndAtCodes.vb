' Declares enumerations that XmlSerializer maps between .NET values and fixed code strings in XML
' documents of one payment-initiation schema namespace. The enums are independent of each other:
' no type refers to another, and nothing here holds state or runs code. On write, a member becomes
' the string in its XmlEnum attribute. On read, that string is matched back to the member, and the
' XmlType name and namespace place each enum in the schema. Integer values come only from
' declaration order, starting at 0, so the first member of each enum is what an unassigned field
' holds. The longer enums also carry Description metadata that reflection can read but
' serialization ignores.
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace pain_001_001_03_003

    ''' <summary>
    ''' XmlType ties this enum to a schema type name and namespace. XmlSerializer uses both when it
    ''' writes and reads payment files, so neither string can change unless the schema changes too.
    ''' </summary>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <SerializableAttribute()>
    <XmlTypeAttribute("AddressType2Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AddressType2Code
        ''' <summary>
        ''' Only the XmlEnum string appears in the XML, never the member name. Renaming Addr changes
        ''' nothing in the file, but changing "ADDR" does. Text that matches no listed string makes
        ''' XmlSerializer throw on read.
        ''' </summary>
        <XmlEnumAttribute("ADDR")>
        Addr
        ''' <summary>
        ''' Members have no explicit numbers, so Addr is 0 and Dlvy is 5. Inserting a member shifts
        ''' every later value, and any integer stored elsewhere would then map to a different code.
        ''' </summary>
        <XmlEnumAttribute("PBOX")>
        Pbox
        ''' <summary>
        ''' Home is 2, after Addr at 0 and Pbox at 1, so CType(2, AddressType2Code) gives Home and
        ''' serializes as HOME. Any integer stored outside the XML depends on this position.
        ''' </summary>
        <XmlEnumAttribute("HOME")>
        Home
        ''' <summary>
        ''' Bizz is 3. The member name and the XML string differ in case, so Enum.Parse given "BIZZ"
        ''' without the ignoreCase flag fails, even though the file holds exactly that text.
        ''' </summary>
        <XmlEnumAttribute("BIZZ")>
        Bizz
        ''' <summary>
        ''' Mlto is 4. ToString on this member returns Mlto, not MLTO, so code that needs the file
        ''' text must read the XmlEnum attribute rather than the member name.
        ''' </summary>
        <XmlEnumAttribute("MLTO")>
        Mlto
        ''' <summary>
        ''' A new code appended after this last member takes the next number, 6, and leaves every
        ''' existing value unchanged, unlike an insertion higher up.
        ''' </summary>
        <XmlEnumAttribute("DLVY")>
        Dlvy
    End Enum

    ''' <summary>
    ''' Only one currency is listed, so an amount typed with this enum can only ever be written as
    ''' EUR.
    ''' </summary>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <SerializableAttribute()>
    <XmlTypeAttribute("AT_ActiveOrHistoricCurrencyCode", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AtActiveOrHistoricCurrencyCode
        ''' <summary>
        ''' Eur is the only member and also the value 0, so an unassigned field of this type already
        ''' holds Eur.
        ''' </summary>
        <XmlEnumAttribute("EUR")>
        Eur
    End Enum

    ''' <summary>
    ''' Debt is first and therefore the default 0. A field that is never set still carries Debt and
    ''' is written as DEBT wherever it is serialized.
    ''' </summary>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <SerializableAttribute()>
    <XmlTypeAttribute("AT_ChargeBearerType1Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AtChargeBearerType1Code
        ''' <summary>
        ''' Matching on read compares the text exactly, so a lower-case debt in an incoming file
        ''' does not map to this member and the read fails.
        ''' </summary>
        <XmlEnumAttribute("DEBT")>
        Debt
        ''' <summary>
        ''' Cred is 1. An integer outside 0 to 3 cast into this type has no XmlEnum string, so
        ''' XmlSerializer has no text to write for it and throws.
        ''' </summary>
        <XmlEnumAttribute("CRED")>
        Cred
        ''' <summary>
        ''' Shar is 2. Select Case blocks and comparisons written against member names keep working
        ''' after a reorder, but integers saved elsewhere do not.
        ''' </summary>
        <XmlEnumAttribute("SHAR")>
        Shar
        ''' <summary>
        ''' Slev is 3, the highest value of the four members.
        ''' </summary>
        <XmlEnumAttribute("SLEV")>
        Slev
    End Enum

    ''' <summary>
    ''' The same rules apply here. Member order gives the numbers, Radm 0 through Scor 5, while only
    ''' the XmlEnum strings reach the file.
    ''' </summary>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <SerializableAttribute()>
    <XmlTypeAttribute("AT_DocumentType3Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AtDocumentType3Code
        <XmlEnumAttribute("RADM")>
        Radm
        ''' <summary>
        ''' Rpin is 1. The schema name comes from XmlType and not from the enum name, so renaming
        ''' this enum in code leaves AT_DocumentType3Code unchanged in the XML.
        ''' </summary>
        <XmlEnumAttribute("RPIN")>
        Rpin
        ''' <summary>
        ''' Fxdr is 2.
        ''' </summary>
        <XmlEnumAttribute("FXDR")>
        Fxdr
        ''' <summary>
        ''' Disp is 3.
        ''' </summary>
        <XmlEnumAttribute("DISP")>
        Disp
        ''' <summary>
        ''' Puor is 4, one below Scor, the last member.
        ''' </summary>
        <XmlEnumAttribute("PUOR")>
        Puor
        <XmlEnumAttribute("SCOR")>
        Scor
    End Enum

    ''' <summary>
    ''' The Description values in this file are Info-tagged markup, not plain text. Reading
    ''' DescriptionAttribute.Description returns the whole tagged string, including every tag.
    ''' </summary>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <SerializableAttribute()>
    <XmlTypeAttribute("AT_ExternalAccountIdentification1Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AtExternalAccountIdentification1Code
        ''' <summary>
        ''' The text is split with "&amp; _" continuations that Visual Basic joins into one constant
        ''' string. A break can fall inside a word without changing the text.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">BBANIdentifier</Info> <Info title=""Definition"">Basic Ba"& _
            "nk Account Number (BBAN) - identifier used nationally by financial institutions,"& _
            " ie, in individual countries, generally as part of a National Account Numbering "& _
            "Scheme(s), to uniquely identify the account of a customer.</Info> <Info title=""Or"& _
            "igin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info"& _
            " title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009"& _
            "</Info>")>
        <XmlEnumAttribute("BBAN")>
        Bban
        ''' <summary>
        ''' Cuid is 1. XmlSerializer ignores DescriptionAttribute, so editing this text never
        ''' changes what is written. The text can only be reached through reflection, for example
        ''' GetField("Cuid") on the enum type followed by GetCustomAttributes for
        ''' DescriptionAttribute.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">CHIPSUniversalIdentifier</Info> <Info title=""Defini"& _
            "tion"">(United States) Clearing House Interbank Payments System (CHIPS) Universa"& _
            "l Identification (UID) - identifies entities that own accounts at CHIPS particip"& _
            "ating financial institutions, through which CHIPS payments are effected. The CHI"& _
            "PS UID is assigned by the New York Clearing House.</Info> <Info title=""Origin/Reque"& _
            "ster"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Statu"& _
            "s Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("CUID")>
        Cuid
        ''' <summary>
        ''' Upic is 2, the last of three. The continuation segment that begins with three quote
        ''' marks opens a new literal and adds one quote character, so the joined text reads
        ''' title="Introduced Date" with ordinary attribute quoting.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">UPICIdentifier</Info> <Info title=""Definition"">Univers"& _
            "al Payment Identification Code (UPIC) - identifier used by the New York Clearing"& _
            " House to mask confidential data, such as bank accounts and bank routing numbers"& _
            ". UPIC numbers remain with business customers, regardless of banking relationship"& _
            " changes.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info ti"& _
            "tle=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title="& _
            """Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("UPIC")>
        Upic
    End Enum

    ''' <summary>
    ''' These twenty-five codes are in alphabetical order of their XmlEnum strings, from Bonu as 0
    ''' to Whld as 24. A member inserted in alphabetical order renumbers everything after it.
    ''' </summary>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <SerializableAttribute()>
    <XmlTypeAttribute("AT_ExternalCategoryPurpose1Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    Public Enum AtExternalCategoryPurpose1Code
        ''' <summary>
        ''' Bonu is the default 0, so an unset purpose field holds the bonus code rather than Othr.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">BonusPayment</Info> <Info title=""Definition"">Transac"& _
            "tion is the payment of a bonus.</Info> <Info title=""Origin/Requester"">CR0156/CG"& _
            "I Group</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">9 Februa"& _
            "ry 2012</Info> <Info title=""Introduced Date"">9 February 2012</Info>")>
        <XmlEnumAttribute("BONU")>
        Bonu
        ''' <summary>
        ''' Cash is 1. Inside each literal a doubled quote stands for one quote character, so the
        ''' stored Description holds title="Definition" and similar attribute syntax that an XML
        ''' parser could read once the fragments are wrapped in a single root.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">CashManagementTransfer</Info> <Info title=""Definitio"& _
            "n"">Transaction is a general cash management instruction.</Info> <Info title=""Or"& _
            "igin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info "& _
            "title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009"& _
            "</Info>")>
        <XmlEnumAttribute("CASH")>
        Cash
        ''' <summary>
        ''' Ccrd is 2. Its Name entry contains spaces, unlike the camel-case names around it, so
        ''' code that extracts the Name tag cannot assume a single word.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Credit Card Payment</Info> <Info title=""Definition"">"& _
            "Transaction is related to a payment of credit card.</Info> <Info title=""Origin/R"& _
            "equester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title="& _
            """Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("CCRD")>
        Ccrd
        ''' <summary>
        ''' Cort is 3. Its Definition contains commas, so splitting the Description on commas would
        ''' cut through a definition instead of separating the tags.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">TradeSettlementPayment</Info> <Info title=""Definition"& _
            """>Transaction is related to settlement of a trade, eg a foreign exchange deal or"& _
            " a securities transaction.</Info> <Info title=""Origin/Requester"">Maintenance SR2"& _
            "009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009<"& _
            "/Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("CORT")>
        Cort
        ''' <summary>
        ''' Dcrd is 4. Like Ccrd, its Name entry is several words separated by spaces.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Debit Card Payment</Info> <Info title=""Definition"">T"& _
            "ransaction is related to a payment of debit card.</Info> <Info title=""Origin/Req"& _
            "uester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""St"& _
            "atus Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("DCRD")>
        Dcrd
        ''' <summary>
        ''' Divi is 5.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Dividend</Info> <Info title=""Definition"">Transaction "& _
            "is the payment of dividends.</Info> <Info title=""Origin/Requester"">Maintenance S"& _
            "R2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009"& _
            "</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("DIVI")>
        Divi
        ''' <summary>
        ''' Epay is 6. Its requester and date entries differ from most of its neighbours, but it
        ''' uses the same Info titles, so a parser keyed on titles handles it the same way.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Epayment</Info> <Info title=""Definition"">Transaction i"& _
            "s related to ePayment via Online-Banking</Info> <Info title=""Origin/Requester"">"& _
            "CR0063/Stuzza</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">2"& _
            "3 May 2011</Info> <Info title=""Introduced Date"">23 May 2011</Info>")>
        <XmlEnumAttribute("EPAY")>
        Epay
        ''' <summary>
        ''' Govt is 7. The final break in this literal falls inside the closing tag and splits
        ''' &lt;/Info&gt; across two segments, yet the joined constant still holds the complete tag.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">GovernmentPayment</Info> <Info title=""Definition"">Tran"& _
            "saction is a payment to or from a government department.</Info> <Info title=""Ori"& _
            "gin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info t"& _
            "itle=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Inf"& _
            "o>")>
        <XmlEnumAttribute("GOVT")>
        Govt
        ''' <summary>
        ''' Hedg is 8.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Hedging</Info> <Info title=""Definition"">Transaction i"& _
            "s related to the payment of a hedging operation.</Info> <Info title=""Origin/Requ"& _
            "ester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""St"& _
            "atus Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("HEDG")>
        Hedg
        ''' <summary>
        ''' Iccp is 9 and Ccrd is 2. They are separate members with separate XML strings, so neither
        ''' value is ever read or written as the other.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Irrevocable Credit Card Payment</Info> <Info title=""D"& _
            "efinition"">Transaction is reimbursement of credit card payment.</Info> <Info tit"& _
            "le=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> "& _
            "<Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April "& _
            "2009</Info>")>
        <XmlEnumAttribute("ICCP")>
        Iccp
        ''' <summary>
        ''' Idcp is 10 and Dcrd is 4. These two are likewise distinct members and never stand in for
        ''' each other.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Irrevocable Debit Card Payment</Info> <Info title=""De"& _
            "finition"">Transaction is reimbursement of debit card payment.</Info> <Info titl"& _
            "e=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <"& _
            "Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2"& _
            "009</Info>")>
        <XmlEnumAttribute("IDCP")>
        Idcp
        ''' <summary>
        ''' Intc is 11 and Inte is 12. Their XML strings differ only in the last letter, and the
        ''' exact match on read keeps them apart.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">IntraCompanyPayment</Info> <Info title=""Definition"">T"& _
            "ransaction is an intra-company payment, ie, a payment between two companies belo"& _
            "nging to the same group.</Info> <Info title=""Origin/Requester"">Maintenance SR20"& _
            "09</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</In"& _
            "fo> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("INTC")>
        Intc
        ''' <summary>
        ''' Inte is 12. The alphabetical layout puts it next to Intc in both the source and the
        ''' numbering.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Interest</Info> <Info title=""Definition"">Transaction "& _
            "is the payment of interest.</Info> <Info title=""Origin/Requester"">Maintenance S"& _
            "R2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009"& _
            "</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("INTE")>
        Inte
        ''' <summary>
        ''' Loan is 13, the last member before Othr at 14.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Loan</Info> <Info title=""Definition"">Transaction is re"& _
            "lated to the transfer of a loan to a borrower.</Info> <Info title=""Origin/Reques"& _
            "ter"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Statu"& _
            "s Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("LOAN")>
        Loan
        ''' <summary>
        ''' Othr, described as other payment purpose, is value 14. It is never the default and has
        ''' to be assigned explicitly.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">OtherPayment</Info> <Info title=""Definition"">Other p"& _
            "ayment purpose.</Info> <Info title=""Origin/Requester"">CR0156/CGI Group</Info> <"& _
            "Info title=""Status"">New</Info> <Info title=""Status Date"">9 February 2012</Info> <"& _
            "Info title=""Introduced Date"">9 February 2012</Info>")>
        <XmlEnumAttribute("OTHR")>
        Othr
        ''' <summary>
        ''' Pens is 15.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">PensionPayment</Info> <Info title=""Definition"">Transac"& _
            "tion is the payment of pension.</Info> <Info title=""Origin/Requester"">Maintenanc"& _
            "e SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2"& _
            "009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("PENS")>
        Pens
        ''' <summary>
        ''' Sala is 16.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">SalaryPayment</Info> <Info title=""Definition"">Transac"& _
            "tion is the payment of salaries.</Info> <Info title=""Origin/Requester"">Maintenan"& _
            "ce SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2"& _
            "009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("SALA")>
        Sala
        ''' <summary>
        ''' Secu is 17.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Securities</Info> <Info title=""Definition"">Transaction"& _
            " is the payment of securities.</Info> <Info title=""Origin/Requester"">Maintenanc"& _
            "e SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2"& _
            "009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("SECU")>
        Secu
        ''' <summary>
        ''' Ssbe is 18. The first segment ends in three quote marks, which add one quote and then
        ''' close the literal, so the joined text reads title="Definition"&gt; followed by the
        ''' definition.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">SocialSecurityBenefit</Info> <Info title=""Definition"""& _
            ">Transaction is a social security benefit, ie payment made by a government to sup"& _
            "port individuals.</Info> <Info title=""Origin/Requester"">Maintenance SR2009</Info>"& _
            " <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info"& _
            " title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("SSBE")>
        Ssbe
        ''' <summary>
        ''' Supp is 19.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">SupplierPayment</Info> <Info title=""Definition"">Tran"& _
            "saction is related to a payment to a supplier.</Info> <Info title=""Origin/Reques"& _
            "ter"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Stat"& _
            "us Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("SUPP")>
        Supp
        ''' <summary>
        ''' Taxs is 20.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">TaxPayment</Info> <Info title=""Definition"">Transaction"& _
            " is the payment of taxes.</Info> <Info title=""Origin/Requester"">Maintenance SR2"& _
            "009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">April 2009<"& _
            "/Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("TAXS")>
        Taxs
        ''' <summary>
        ''' Trad is 21.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">Trade</Info> <Info title=""Definition"">Transaction is r"& _
            "elated to the payment of a trade finance transaction.</Info> <Info title=""Origin"& _
            "/Requester"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info titl"& _
            "e=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("TRAD")>
        Trad
        ''' <summary>
        ''' Trea is 22.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">TreasuryPayment</Info> <Info title=""Definition"">Trans"& _
            "action is related to treasury operations. E.g. financial contract settlement.</I"& _
            "nfo> <Info title=""Origin/Requester"">Maintenance SR2009</Info> <Info title=""Statu"& _
            "s"">New</Info> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduce"& _
            "d Date"">April 2009</Info>")>
        <XmlEnumAttribute("TREA")>
        Trea
        ''' <summary>
        ''' Vatx is 23.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">ValueAddedTaxPayment</Info> <Info title=""Definition"">"& _
            "Transaction is the payment of value added tax.</Info> <Info title=""Origin/Reque"& _
            "ster"">Maintenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Stat"& _
            "us Date"">April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("VATX")>
        Vatx
        ''' <summary>
        ''' Whld is 24 and sorts last. A new code that sorts after WHLD can be appended as 25
        ''' without renumbering anything, while one that sorts earlier and is inserted in order
        ''' shifts every value after it.
        ''' </summary>
        <DescriptionAttribute("<Info title=""Name"">WithHolding</Info> <Info title=""Definition"">Transactio"& _
            "n is the payment of withholding tax.</Info> <Info title=""Origin/Requester"">Main"& _
            "tenance SR2009</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">"& _
            "April 2009</Info> <Info title=""Introduced Date"">April 2009</Info>")>
        <XmlEnumAttribute("WHLD")>
        Whld
    End Enum

End Namespace

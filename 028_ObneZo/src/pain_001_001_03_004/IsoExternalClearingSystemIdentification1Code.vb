Option Strict On
Option Explicit On
Imports System.Xml.Serialization

Namespace pain_001_001_03_004

    ''' <summary>
    ''' <b>Element scope : </b>limited to the schema: <b><i>pain.001.001.03.APC.STUZZA.payments</i></b><br/>
    ''' <b>Base type    : </b><i>ISO:ISO:20022:EnumExternalClearingSystemIdentification1Code</i><br/>
    ''' <br/>Identifier of a generally accepted local instrument, as published through an <i>ExternalCode</i> in a list managed by an official body, for example:<br/>
    ''' ATBLZ: Austrian Bankleitzahl.<br/>
    ''' AUBSB: Australian Bank State Branch code (BSB).<br/>
    ''' CACPA: Canadian Payment Association payment routing number.<br/>
    ''' CHBCC: Swiss Clearing code.<br/>
    ''' CNAPS: Chinese Code for the identification of a bank branch as adopted by CNAPS system.<br/>
    ''' DEBLZ: German Bankleitzahl.<br/>
    ''' ESNCC: Spanish National Clearing code.<br/>
    ''' GBDSC: UK Domestic Sort Code.<br/>
    ''' GRBIC: Helenic Bank Identification Code - Greece.<br/>
    ''' HKNCC: Hong Kong National Clearing Code.<br/>
    ''' IENCC: Irish National Clearing Code.<br/>
    ''' INFSC: Indian Financial System Code.<br/>
    ''' ITNCC: Italian National Clearing Code.<br/>
    ''' JPZGN: Japan Zengin Clearing Code.<br/>
    ''' NZNCC: New Zealand National Clearing Code.<br/>
    ''' PLKNR: Polish National Clearing Code.<br/>
    ''' PTNCC: Portuguese National Clearing Code.<br/>
    ''' RUCBC: Russian Central Bank identification code.<br/>
    ''' SESBA: 2004 Swedish Bankgiro Clearing Codes.<br/>
    ''' SGIBG: Singapore IBG Sort Code.<br/>
    ''' TWNCC: Taiwanese Financial Institution Code (FIC).<br/>
    ''' USABA: ABA (American Bank Association) 9-digit routing transit number.<br/>
    ''' USPID: CHIPS Participant Identifier.<br/>
    ''' ZANCC: South African National Clearing Code.
    ''' </summary>
    <Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), System.Xml.Serialization.XmlTypeAttribute("ISO_ExternalClearingSystemIdentification1Code", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
    Public Enum IsoExternalClearingSystemIdentification1Code
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Austrian Bankleitzahl
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Austria
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Austria
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{5,5}
        '''</br>
        '''<b>Example : </b>  ATBLZ12345
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Austrian Bankleitzahl</Info> <Info title=""Definition"">Bank Branch code u" & _
            "sed in Austria</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 External" & _
            " Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">September 200" & _
            "7</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country"">Austri" & _
            "a</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{5,5}</Info> <Info tit" & _
            "le=""Example"">ATBLZ12345</Info>")> _
        <XmlEnum("ATBLZ")> Atblz
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Australian Bank State Branch Code (BSB)
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Australia
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Australia
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{6,6}
        '''</br>
        '''<b>Example : </b>  AUBSB123456
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Australian Bank State Branch Code (BSB)</Info> <Info title=""Definition"">B" & _
            "ank Branch code used in Australia</Info> <Info title=""Origin/Requester"">Payments Harmon" & _
            "isation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status" & _
            " Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info ti" & _
            "tle=""Country"">Australia</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]" & _
            "{6,6}</Info> <Info title=""Example"">AUBSB123456</Info>")> _
        <XmlEnum("AUBSB")> Aubsb
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Canadian Payments Association Payment Routing Number
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Canada
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Canada
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{9,9}
        '''</br>
        '''<b>Example : </b>  CACPA123456789
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Canadian Payments Association Payment Routing Number</Info> <Info titl" & _
            "e=""Definition"">Bank Branch code used in Canada</Info> <Info title=""Origin/Requester"">Pay" & _
            "ments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info " & _
            "title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</" & _
            "Info> <Info title=""Country"">Canada</Info> <Info title=""Bank Identifier [CharacterType]{Le" & _
            "ngth}"">[0-9]{9,9}</Info> <Info title=""Example"">CACPA123456789</Info>")> _
        <XmlEnum("CACPA")> Cacpa
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Swiss Clearing Code (BC Code)
        '''</br>
        '''<b>Definition : </b>  Bank Clearing number used in Switzerland
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Switzerland
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{3,5}
        '''</br>
        '''<b>Example : </b>  CHBCC12345
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Swiss Clearing Code (BC Code)</Info> <Info title=""Definition"">Bank Clear" & _
            "ing number used in Switzerland</Info> <Info title=""Origin/Requester"">Payments Harmonis" & _
            "ation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status" & _
            " Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info t" & _
            "itle=""Country"">Switzerland</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[" & _
            "0-9]{3,5}</Info> <Info title=""Example"">CHBCC12345</Info>")> _
        <XmlEnum("CHBCC")> Chbcc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Swiss Clearing Code (SIC Code)
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in clearing with Swiss Francs
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Switzerland
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{6,6}
        '''</br>
        '''<b>Example : </b>  CHSIC123456
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Swiss Clearing Code (SIC Code)</Info> <Info title=""Definition"">Bank B" & _
            "ranch code used in clearing with Swiss Francs</Info> <Info title=""Origin/Requester"">P" & _
            "ayments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <" & _
            "Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September " & _
            "2007</Info> <Info title=""Country"">Switzerland</Info> <Info title=""Bank Identifier [Char" & _
            "acterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">CHSIC123456</Info>")> _
        <XmlEnum("CHSIC")> Chsic
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> CNAPS Identifier
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in China
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  China
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{12,12}
        '''</br>
        '''<b>Example : </b>  CNAPS123456789012
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">CNAPS Identifier</Info> <Info title=""Definition"">Bank Branch code us" & _
            "ed in China</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 Extern" & _
            "al Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">Septembe" & _
            "r 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""Country" & _
            """>China</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{12,12}</Info" & _
            "> <Info title=""Example"">CNAPS123456789012</Info>")> _
        <XmlEnum("CNAPS")> Cnaps
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> German Bankleitzahl
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Germany
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Germany
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{8,8}
        '''</br>
        '''<b>Example : </b>  DEBLZ12345678
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">German Bankleitzahl</Info> <Info title=""Definition"">Bank Branch cod" & _
            "e used in Germany</Info> <Info title=""Origin/Requester"">Payments Harmonisation 2006 " & _
            "External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status Date"">Se" & _
            "ptember 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info title=""C" & _
            "ountry"">Germany</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8" & _
            "}</Info> <Info title=""Example"">DEBLZ12345678</Info>")> _
        <XmlEnum("DEBLZ")> Deblz
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Spanish Domestic Interbanking Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Spain
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Spain
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{8,9}
        '''</br>
        '''<b>Example : </b>  ESNCC12345678
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Spanish Domestic Interbanking Code</Info> <Info title=""Definition"">" & _
            "Bank Branch code used in Spain</Info> <Info title=""Origin/Requester"">Payments Harmo" & _
            "nisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""" & _
            "Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info" & _
            "> <Info title=""Country"">Spain</Info> <Info title=""Bank Identifier [CharacterType]{Leng" & _
            "th}"">[0-9]{8,9}</Info> <Info title=""Example"">ESNCC12345678</Info>")> _
        <XmlEnum("ESNCC")> Esncc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> UK Domestic Sort Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in the UK
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  UK
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{6,6}
        '''</br>
        '''<b>Example : </b>  GBDSC123456
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">UK Domestic Sort Code</Info> <Info title=""Definition"">Bank Branch " & _
            "code used in the UK</Info> <Info title=""Origin/Requester"">Payments Harmonisation" & _
            " 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""Status " & _
            "Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Info> <Info" & _
            " title=""Country"">UK</Info> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9" & _
            "]{6,6}</Info> <Info title=""Example"">GBDSC123456</Info>")> _
        <XmlEnum("GBDSC")> Gbdsc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Helenic Bank Identification Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Greece
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  Example corrected
        '''</br>
        '''<b>Status Date : </b>  May 2011
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Greece
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{7,7}
        '''</br>
        '''<b>Example : </b>  GRBIC1234567
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Helenic Bank Identification Code</Info> <Info title=""Definition" & _
            """>Bank Branch code used in Greece</Info> <Info title=""Origin/Requester"">Payments " & _
            "Harmonisation 2006 External Code List</Info> <Info title=""Status"">Example correcte" & _
            "d</Info> <Info title=""Status Date"">May 2011</Info> <Info title=""Introduced Date"">Sep" & _
            "tember 2007</Info> <Info title=""Country"">Greece</Info> <Info title=""Bank Identifier " & _
            "[CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">GRBIC1234567</Info>" & _
            "")> _
        <XmlEnum("GRBIC")> Grbic
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Hong Kong Bank Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Hong Kong
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Hong Kong
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{3,3}
        '''</br>
        '''<b>Example : </b>  HKNCC123
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Hong Kong Bank Code</Info> <Info title=""Definition"">Bank Branc" & _
            "h code used in Hong Kong</Info> <Info title=""Origin/Requester"">Payments Harmoni" & _
            "sation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info title=""" & _
            "Status Date"">September 2007</Info> <Info title=""Introduced Date"">September 2007</Inf" & _
            "o> <Info title=""Country"">Hong Kong</Info> <Info title=""Bank Identifier [Character" & _
            "Type]{Length}"">[0-9]{3,3}</Info> <Info title=""Example"">HKNCC123</Info>")> _
        <XmlEnum("HKNCC")> Hkncc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Irish National Clearing Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Ireland
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Ireland
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{6,6}
        '''</br>
        '''<b>Example : </b>  IENCC123456
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Irish National Clearing Code</Info> <Info title=""Definition"">B" & _
            "ank Branch code used in Ireland</Info> <Info title=""Origin/Requester"">Payment" & _
            "s Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <" & _
            "Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">Sep" & _
            "tember 2007</Info> <Info title=""Country"">Ireland</Info> <Info title=""Bank Identif" & _
            "ier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title=""Example"">IENCC123456<" & _
            "/Info>")> _
        <XmlEnum("IENCC")> Iencc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Indian Financial System Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in India
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  India
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [a-zA-Z0-9]{11,11}
        '''</br>
        '''<b>Example : </b>  INFSC123AZ456789
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Indian Financial System Code</Info> <Info title=""Definition"">B" & _
            "ank Branch code used in India</Info> <Info title=""Origin/Requester"">Payments H" & _
            "armonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Inf" & _
            "o title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">Septem" & _
            "ber 2007</Info> <Info title=""Country"">India</Info> <Info title=""Bank Identifier " & _
            "[CharacterType]{Length}"">[a-zA-Z0-9]{11,11}</Info> <Info title=""Example"">INFSC123" & _
            "AZ456789</Info>")> _
        <XmlEnum("INFSC")> Infsc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Italian Domestic Identification Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Italy
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Italy
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{10,10}
        '''</br>
        '''<b>Example : </b>  ITNCC1234567890
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Italian Domestic Identification Code</Info> <Info title=""Defin" & _
            "ition"">Bank Branch code used in Italy</Info> <Info title=""Origin/Requester"">Pa" & _
            "yments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</In" & _
            "fo> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Dat" & _
            "e"">September 2007</Info> <Info title=""Country"">Italy</Info> <Info title=""Bank " & _
            "Identifier [CharacterType]{Length}"">[0-9]{10,10}</Info> <Info title=""Example"">IT" & _
            "NCC1234567890</Info>")> _
        <XmlEnum("ITNCC")> Itncc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Japan Zengin Clearing Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Japan
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Japan
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{7,7}
        '''</br>
        '''<b>Example : </b>  JPZGN1234567
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Japan Zengin Clearing Code</Info> <Info title=""Definition""" & _
            ">Bank Branch code used in Japan</Info> <Info title=""Origin/Requester"">Paymen" & _
            "ts Harmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info>" & _
            " <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced Date""" & _
            ">September 2007</Info> <Info title=""Country"">Japan</Info> <Info title=""Bank Ide" & _
            "ntifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Example"">JPZGN12" & _
            "34567</Info>")> _
        <XmlEnum("JPZGN")> Jpzgn
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> New Zealand National Clearing Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in New Zealand
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  New Zealand
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{6,6}
        '''</br>
        '''<b>Example : </b>  NZNCC123456
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">New Zealand National Clearing Code</Info> <Info title=""D" & _
            "efinition"">Bank Branch code used in New Zealand</Info> <Info title=""Origin/Reque" & _
            "ster"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status" & _
            """>New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Intr" & _
            "oduced Date"">September 2007</Info> <Info title=""Country"">New Zealand</Info> <In" & _
            "fo title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info title" & _
            "=""Example"">NZNCC123456</Info>")> _
        <XmlEnum("NZNCC")> Nzncc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Polish National Clearing Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Poland
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Poland
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{8,8}
        '''</br>
        '''<b>Example : </b>  PLKNR12345678
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Polish National Clearing Code</Info> <Info title=""Defin" & _
            "ition"">Bank Branch code used in Poland</Info> <Info title=""Origin/Requester"">P" & _
            "ayments Harmonisation 2006 External Code List</Info> <Info title=""Status"">New<" & _
            "/Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduced" & _
            " Date"">September 2007</Info> <Info title=""Country"">Poland</Info> <Info title=""" & _
            "Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example" & _
            """>PLKNR12345678</Info>")> _
        <XmlEnum("PLKNR")> Plknr
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Portuguese National Clearing Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Portugal
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Portugal
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{8,8}
        '''</br>
        '''<b>Example : </b>  PTNCC12345678
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Portuguese National Clearing Code</Info> <Info title=""" & _
            "Definition"">Bank Branch code used in Portugal</Info> <Info title=""Origin/Requeste" & _
            "r"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">N" & _
            "ew</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introduce" & _
            "d Date"">September 2007</Info> <Info title=""Country"">Portugal</Info> <Info title" & _
            "=""Bank Identifier [CharacterType]{Length}"">[0-9]{8,8}</Info> <Info title=""Example" & _
            """>PTNCC12345678</Info>")> _
        <XmlEnum("PTNCC")> Ptncc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Russian Central Bank Identification Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Russia
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Russia
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{9,9}
        '''</br>
        '''<b>Example : </b>  RUCBC123456789
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Russian Central Bank Identification Code</Info> <Info t" & _
            "itle=""Definition"">Bank Branch code used in Russia</Info> <Info title=""Origin/R" & _
            "equester"">Payments Harmonisation 2006 External Code List</Info> <Info title=""S" & _
            "tatus"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""" & _
            "Introduced Date"">September 2007</Info> <Info title=""Country"">Russia</Info> <Inf" & _
            "o title=""Bank Identifier [CharacterType]{Length}"">[0-9]{9,9}</Info> <Info title=" & _
            """Example"">RUCBC123456789</Info>")> _
        <XmlEnum("RUCBC")> Rucbc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Sweden Bankgiro Clearing Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Sweden
        '''</br>
        '''<b>Origin/Requester : </b>  Swedish Bankers Association
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  April 2009
        '''</br>
        '''<b>Introduced Date : </b>  April 2009
        '''</br>
        '''<b>Country : </b>  Sweden
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{4,4}
        '''</br>
        '''<b>Example : </b>  SESBA1234
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Sweden Bankgiro Clearing Code</Info> <Info title=""D" & _
            "efinition"">Bank Branch code used in Sweden</Info> <Info title=""Origin/Requester" & _
            """>Swedish Bankers Association/Karin Lund</Info> <Info title=""Status"">New</Inf" & _
            "o> <Info title=""Status Date"">April 2009</Info> <Info title=""Introduced Date"">Ap" & _
            "ril 2009</Info> <Info title=""Country"">Sweden</Info> <Info title=""Bank Identifie" & _
            "r [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title=""Example"">SESBA1234</In" & _
            "fo>")> _
        <XmlEnum("SESBA")> Sesba
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> IBG Sort Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Singapore
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Singapore
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{7,7} or [0-9]{3,4}
        '''</br>
        '''<b>Example : </b>  SGIBG1234567
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">IBG Sort Code</Info> <Info title=""Definition"">Bank " & _
            "Branch code used in Singapore</Info> <Info title=""Origin/Requester"">Payments Ha" & _
            "rmonisation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Inf" & _
            "o title=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">Septe" & _
            "mber 2007</Info> <Info title=""Country"">Singapore</Info> <Info title=""Bank Identi" & _
            "fier [CharacterType]{Length}"">[0-9]{7,7} or [0-9]{3,4}</Info> <Info title=""Exampl" & _
            "e"">SGIBG1234567</Info>")> _
        <XmlEnum("SGIBG")> Sgibg
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> Financial Institution Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in Taiwan
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  Taiwan
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{7,7}
        '''</br>
        '''<b>Example : </b>  TWNCC1234567
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">Financial Institution Code</Info> <Info title=""D" & _
            "efinition"">Bank Branch code used in Taiwan</Info> <Info title=""Origin/Requeste" & _
            "r"">Payments Harmonisation 2006 External Code List</Info> <Info title=""Status"">" & _
            "New</Info> <Info title=""Status Date"">September 2007</Info> <Info title=""Introdu" & _
            "ced Date"">September 2007</Info> <Info title=""Country"">Taiwan</Info> <Info title" & _
            "=""Bank Identifier [CharacterType]{Length}"">[0-9]{7,7}</Info> <Info title=""Examp" & _
            "le"">TWNCC1234567</Info>")> _
        <XmlEnum("TWNCC")> Twncc
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> United States Routing Number (Fedwire, NACHA)
        '''</br>
        '''<b>Definition : </b>  Routing Transit number assigned by the ABA for US financial institutons
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  US
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{9,9}
        '''</br>
        '''<b>Example : </b>  USABA123456789
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">United States Routing Number (Fedwire, NA" & _
            "CHA)</Info> <Info title=""Definition"">Routing Transit number assigned by the ABA f" & _
            "or US financial institutons</Info> <Info title=""Origin/Requester"">Payments Harmon" & _
            "isation 2006 External Code List</Info> <Info title=""Status"">New</Info> <Info tit" & _
            "le=""Status Date"">September 2007</Info> <Info title=""Introduced Date"">September " & _
            "2007</Info> <Info title=""Country"">US</Info> <Info title=""Bank Identifier [Charac" & _
            "terType]{Length}"">[0-9]{9,9}</Info> <Info title=""Example"">USABA123456789</Info>")> _
        <XmlEnum("USABA")> Usaba
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> CHIPS Participant Identifier
        '''</br>
        '''<b>Definition : </b>  Bank identifier used by CHIPs in the US
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  US
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{4,4}
        '''</br>
        '''<b>Example : </b>  USPID1234
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">CHIPS Participant Identifier</Info> <In" & _
            "fo title=""Definition"">Bank identifier used by CHIPs in the US</Info> <Info title=""" & _
            "Origin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info ti" & _
            "tle=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info ti" & _
            "tle=""Introduced Date"">September 2007</Info> <Info title=""Country"">US</Info> <In" & _
            "fo title=""Bank Identifier [CharacterType]{Length}"">[0-9]{4,4}</Info> <Info title" & _
            "=""Example"">USPID1234</Info>")> _
        <XmlEnum("USPID")> Uspid
        '''<summary>
        '''<b>Info </b><br/>
        '''<b>Name :</b> South African National Clearing Code
        '''</br>
        '''<b>Definition : </b>  Bank Branch code used in South Africa
        '''</br>
        '''<b>Origin/Requester : </b>  Payments Harmonisation 2006 External Code List
        '''</br>
        '''<b>Status : </b>  New
        '''</br>
        '''<b>Status Date : </b>  September 2007
        '''</br>
        '''<b>Introduced Date : </b>  September 2007
        '''</br>
        '''<b>Country : </b>  South Africa
        '''</br>
        '''<b>Bank Identifier (CharacterType)(Length) : </b>  [0-9]{6,6}
        '''</br>
        '''<b>Example : </b>  ZANCC123456
        '''</br>
        ''' </summary>
        <System.ComponentModel.Description("<Info title=""Name"">South African National Clearing Code</Info> <Info t" & _
            "itle=""Definition"">Bank Branch code used in South Africa</Info> <Info title=""Ori" & _
            "gin/Requester"">Payments Harmonisation 2006 External Code List</Info> <Info title" & _
            "=""Status"">New</Info> <Info title=""Status Date"">September 2007</Info> <Info titl" & _
            "e=""Introduced Date"">September 2007</Info> <Info title=""Country"">South Africa</In" & _
            "fo> <Info title=""Bank Identifier [CharacterType]{Length}"">[0-9]{6,6}</Info> <Info" & _
            " title=""Example"">ZANCC123456</Info>")> _
        <XmlEnum("ZANCC")> Zancc
    End Enum

End Namespace

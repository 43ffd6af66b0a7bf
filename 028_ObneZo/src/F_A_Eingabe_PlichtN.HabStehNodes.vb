' Fills the DevExpress TreeList tlEingabe with nested nodes, each holding a caption in its single
' data column and a string key in its Tag. AddHabNodes hangs three fixed sections and one
' data-driven section under the node it receives, and AddStehNodes hangs two fixed sections under
' its node. Fixed captions come from ColString with numeric-string keys. The data-driven section
' takes its captions and tags from a T_ERFASSUNGSART query and from c_hab.Eingabe_Feld. Both
' methods only append and never clear or search existing nodes, so a second call on the same
' parent adds a second copy of the subtree, and several tags repeat across sections.
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class F_A_Eingabe_PlichtN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Builds four section nodes under pHabNode in the order Kopfdaten, Losdaten, Polterdaten,
    ''' Realisationsdaten. The first three have fixed leaf lists. The last has one category node per
    ''' allowed T_ERFASSUNGSART row, and each category carries the same set of field leaves.
    ''' pHabNode is only used as the parent argument to AppendNode and is never reassigned, so the
    ''' ByRef passing leaves the caller's variable unchanged.
    ''' </summary>
    Private Sub AddHabNodes(ByRef pHabNode As TreeListNode)
        ' Reused for each section root in turn; a leaf block attaches to whichever section this
        ' currently points to, so each block must stay after its own section's assignment.
        Dim MyRootNode As TreeListNode
        ' Scratch reference to the most recently appended leaf, kept only long enough to set its
        ' flags and Tag.
        Dim tn As TreeListNode


        'Kopfdaten
        MyRootNode = Me.tlEingabe.AppendNode(New Object() {ColString("578")}, pHabNode)
        ' The section root gets HasChildren False before its leaves are appended; the leaves below
        ' still become its children because AppendNode receives it as the parent.
        MyRootNode.HasChildren = False
        ' Section roots carry xtp-prefixed tags. AddStehNodes and the Realisationsdaten root use
        ' the same prefix, which keeps section tags apart from the leaf tags.
        MyRootNode.Tag = "xtpKopfdaten"

        ' Kopfdaten gets 18 named leaves followed by five numbered groups of five (RelTable,
        ' FreiDatum, FreiText, FreiNum, FreiBit), 43 leaves in all, in this append order.
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("432")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctName"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("433")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdDU"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("434")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdHab"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("3157")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchACL"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("331")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchFWJ"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("435")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucrBemerkungIntern"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("519")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchWaldbesitzer"
        ' Caption key 2255 differs from the 2256 used by the matching Los remark leaf, while most
        ' other Kopf and Los leaves share their caption keys.
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2255")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucrBemerkung"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("447")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchZugangsart"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("451")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchLieferartVk"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("455")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchLieferartEk"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("459")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchEinschlagsart"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("463")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRueckeart"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("467")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchAbfuhr"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("521")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctLagerort"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("471")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchProjekt"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("475")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchObjekt"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2181")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctAbfOrtName"
        ' The numbered groups in Kopfdaten and Losdaten use the same caption keys, 522 to 541 plus
        ' the same FreiBit keys, so only the Los tag suffix tells the two sets apart.
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("522")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable1"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("523")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable2"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("524")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable3"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("525")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable4"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("526")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable5"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("527")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum1"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("528")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum2"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("529")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum3"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("530")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum4"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("531")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum5"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("532")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText1"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("533")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText2"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("534")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText3"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("535")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText4"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("536")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText5"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("537")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum1"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("538")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum2"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("539")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum3"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("540")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum4"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("541")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum5"

        ' The FreiBit keys are not a contiguous run: the first is 2966 and the next four are 2957
        ' to 2960.
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2966")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit1"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2957")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit2"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2958")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit3"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2959")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit4"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2960")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit5"


        'Losdaten
        MyRootNode = Me.tlEingabe.AppendNode(New Object() {ColString("580")}, pHabNode)
        ' Losdaten repeats Kopfdaten from the Waldbesitzer leaf onward, with a Los suffix on every
        ' tag. The Kopf-only Name, DU, Hab, ACL, FWJ and BemerkungIntern leaves are replaced by a
        ' single ucdLos leaf, which gives 43 - 6 + 1 = 38 leaves.
        MyRootNode.HasChildren = False
        MyRootNode.Tag = "xtpLosdaten"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("1373")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdLos"
        ' Caption key 519 is also used by the Kopf Waldbesitzer leaf, so both show the same
        ' caption and only the Tag distinguishes them.
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("519")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchWaldbesitzerLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2256")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucrBemerkungLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("447")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchZugangsartLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("451")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchLieferartVkLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("455")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchLieferartEkLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("459")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchEinschlagsartLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("463")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRueckeartLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("467")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchAbfuhrLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("521")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctLagerortLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("471")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchProjektLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("475")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchObjektLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2181")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctAbfOrtNameLos"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("522")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable1Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("523")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable2Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("524")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable3Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("525")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable4Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("526")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable5Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("527")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum1Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("528")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum2Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("529")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum3Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("530")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum4Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("531")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum5Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("532")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText1Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("533")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText2Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("534")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText3Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("535")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText4Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("536")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText5Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("537")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum1Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("538")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum2Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("539")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum3Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("540")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum4Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("541")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum5Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2966")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit1Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2957")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit2Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2958")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit3Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2959")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit4Los"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2960")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiBit5Los"


        'Polterdaten
        MyRootNode = Me.tlEingabe.AppendNode(New Object() {ColString("581")}, pHabNode)
        ' Polterdaten has its own caption keys. It gets nine named leaves, ten RelTable leaves,
        ' then five each of FreiText, FreiNum, FreiDatum and FreiCheck, 39 leaves in all.
        MyRootNode.HasChildren = False
        MyRootNode.Tag = "xtpPolterdaten"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("563")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctNummerPol"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("1375")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucrLagerPlatz"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("564")}, MyRootNode)
        tn.HasChildren = False
        ' These geo tags appear again under Stammdaten in AddStehNodes, so they are not unique
        ' across the whole tree.
        tn.Tag = "uctGeoPositionLat"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("565")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctGeoPositionLong"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("479")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchAbfuhrstatus"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("924")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchGemeinde"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2077")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchWegeZustand"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2102")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccHolzschutz"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2258")}, MyRootNode)
        tn.HasChildren = False
        ' This remark tag uses a ucRTF prefix, unlike the ucr prefix on the remark leaves in Kopf
        ' and Los.
        tn.Tag = "ucRTFBemerkungPol"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2818")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable1Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2819")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable2Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2820")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable3Polter"
        ' RelTable4 to RelTable10 take keys 4381 to 4387, after 2818 to 2820 for the first three.
        ' The free fields below follow the same split: their first three keys fall in 2821 to 2832
        ' and their fourth and fifth in 4388 to 4395.
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4381")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable4Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4382")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable5Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4383")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable6Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4384")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable7Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4385")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable8Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4386")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable9Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4387")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uchRelTable10Polter"

        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2824")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText1Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2825")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText2Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2826")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText3Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4388")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText4Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4389")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uctFreiText5Polter"

        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2827")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum1Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2828")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum2Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2829")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum3Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4390")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum4Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4391")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucnFreiNum5Polter"

        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2821")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum1Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2822")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum2Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2823")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum3Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4392")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum4Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4393")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "ucdFreiDatum5Polter"

        ' These leaves are tagged FreiCheck, not FreiBit as in Kopf and Los, so a match on the
        ' FreiBit tag names does not cover them.
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2830")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiCheck1Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2831")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiCheck2Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("2832")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiCheck3Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4394")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiCheck4Polter"
        tn = Me.tlEingabe.AppendNode(New Object() {ColString("4395")}, MyRootNode)
        tn.HasChildren = False
        tn.Tag = "uccFreiCheck5Polter"


        'Realisationsdaten
        MyRootNode = Me.tlEingabe.AppendNode(New Object() {ColString("582")}, pHabNode)
        ' This root gets its children from data: one category per allowed T_ERFASSUNGSART row, and
        ' under each category the full field list. With R rows and F fields it receives R
        ' categories and R × F leaves; for example, 4 rows and 12 fields give 4 categories and 48
        ' leaves.
        MyRootNode.HasChildren = False
        MyRootNode.Tag = "xtpHabdaten"


        ' Read once, so every category takes its children from the same list object. Each item is
        ' indexed late-bound, item(0) for the caption and item(1) for the Tag, which needs Option
        ' Strict Off and items with at least two indexable entries. With zero query rows al.Count
        ' is never evaluated, so a Nothing list only fails once a category exists.
        Dim al As ArrayList = c_hab.Eingabe_Feld

        ' ISNULL(UNZULASSIG,0)=0 keeps rows where the column is NULL or 0 and drops every other
        ' value. ORDER BY LDNR sets the order of the category nodes, because they are appended in
        ' row order.
        Dim tabDocLang = DorlaVex.C_Data.Table("SELECT T_ERFASSUNGSART.ID, T_ERFASSUNGSART.KURZ," &
                                                 "T_ERFASSUNGSART.LANG " &
                                                 "FROM T_ERFASSUNGSART " &
                                                 "WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 " &
                                                 "ORDER BY T_ERFASSUNGSART.LDNR")

        ' With zero rows the loop runs 0 To -1, so it never executes and the Realisationsdaten
        ' root stays childless.
        For ti As Integer = 0 To tabDocLang.Rows.Count - 1

            ' The category caption is the row's LANG text taken straight from the table, not a
            ' ColString key.
            tn = Me.tlEingabe.AppendNode(New Object() {tabDocLang.Rows(ti)("LANG").ToString}, MyRootNode)
            ' Set to True because the field leaves are appended to this category in the inner loop
            ' just below.
            tn.HasChildren = True
            ' The Tag is the row's ID converted to text, so category tags are data values rather
            ' than the fixed names used everywhere else in the tree.
            tn.Tag = tabDocLang.Rows(ti)("ID").ToString


            ' Holds only the last appended field node; earlier field nodes remain reachable
            ' through the tree.
            Dim tn_child As TreeListNode
            ' Every category receives the same entries in the same order, so each item(1) tag
            ' appears once per category. A field node is identified only by its tag together with
            ' its parent category's ID tag.
            For i As Integer = 0 To al.Count - 1
                tn_child = Me.tlEingabe.AppendNode(New Object() {al(i)(0)}, tn)
                tn_child.HasChildren = False
                ' Assigns the raw item(1) object, with no ToString as on the category tag, so the
                ' Tag keeps whatever type the list entry holds.
                tn_child.Tag = al(i)(1)
            Next
        Next ti

        ' Drops the local reference to the query result; nothing after this line reads it.
        tabDocLang = Nothing

    End Sub

    ''' <summary>
    ''' Builds two sections under pStehNode: Stehendeprotokoll with 26 leaves and Stammdaten with 6.
    ''' It has no data-driven part, so the subtree's shape is always the same. Both section roots
    ''' get HasChildren True, unlike the first three Hab section roots. pStehNode is passed ByRef
    ''' but never reassigned.
    ''' </summary>
    Private Sub AddStehNodes(ByRef pStehNode As TreeListNode)
        Dim MyRootNode As TreeListNode
        ' Scratch reference to the last appended leaf, the same role tn has in AddHabNodes.
        Dim MyChildNode As TreeListNode

        'Stehendeprotokoll
        MyRootNode = Me.tlEingabe.AppendNode(New Object() {ColString("1325")}, pStehNode)
        MyRootNode.HasChildren = True
        MyRootNode.Tag = "xtpStehProtokollKopf"

        ' Several tags here (uchFWJ, uchWaldbesitzer, ucrBemerkungIntern, uchRelTable1 to
        ' uchRelTable5, uchProjekt) equal Kopfdaten tags from AddHabNodes. Some of them use other
        ' caption keys, for example 1377 here against 519 there for uchWaldbesitzer.
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("331")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchFWJ"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1329")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uctZusatzText"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1557")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchAuftragKopf"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1377")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchWaldbesitzer"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("950")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchQuasator"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("328")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchGemarkung"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1330")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "ucrBemerkungIntern"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("3193")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "ucrBemerkungExtern"
        ' The sixteen RelTable leaves use keys 1302 to 1306 for the first five and 1309 to 1319
        ' for the other eleven, skipping 1307 and 1308.
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1302")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable1"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1303")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable2"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1304")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable3"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1305")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable4"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1306")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable5"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1309")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable6"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1310")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable7"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1311")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable8"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1312")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable9"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1313")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable10"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1314")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable11"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1315")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable12"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1316")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable13"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1317")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable14"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1318")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable15"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1319")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchRelTable16"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1550")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchProjekt"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1546")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchBetriebsNr"

        'Stammdaten
        MyRootNode = Me.tlEingabe.AppendNode(New Object() {ColString("1326")}, pStehNode)
        ' Stammdaten comes after Stehendeprotokoll under the same pStehNode, so it is that node's
        ' second child.
        MyRootNode.HasChildren = True
        MyRootNode.Tag = "xtpStamm"

        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("576")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "ucnKubatur"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("340")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchNA"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("949")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uchKalamitat"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("1323")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uctParzelle"
        ' These geo tags use caption keys 2149 and 2150, while the leaves with the same tags under
        ' Polterdaten use 564 and 565.
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("2149")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uctGeoPositionLat"
        MyChildNode = Me.tlEingabe.AppendNode(New Object() {ColString("2150")}, MyRootNode)
        MyChildNode.HasChildren = False
        MyChildNode.Tag = "uctGeoPositionLong"


    End Sub

End Class

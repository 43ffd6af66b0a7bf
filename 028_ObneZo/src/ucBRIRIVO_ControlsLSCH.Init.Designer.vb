Partial Class ucBRIRIVO_ControlsLSCH
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents gcControls1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFHPTA As ObraBex.ucText
    Friend WithEvents uctJALVEVIABereitsmeldungNr As ObraBex.ucText
    Friend WithEvents uchTA As ObraBex.ucHelp
    Friend WithEvents uctTLFSNrExt As ObraBex.ucText
    Friend WithEvents ucdErstelldatum As ObraBex.ucDate
    Friend WithEvents uctDCN As ObraBex.ucText
    Friend WithEvents uctAN As ObraBex.ucText
    Friend WithEvents uchBereitsmeldungNr As ObraBex.ucHelp
    Friend WithEvents uctTLFSNr As ObraBex.ucText
    Friend WithEvents gcControls2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctJALVEVIAAbholadresse As ObraBex.ucText
    Friend WithEvents uchAbholadresse As ObraBex.ucHelp
    Friend WithEvents uctJALVEVIAFrachtZahler As ObraBex.ucText
    Friend WithEvents uctJALVEVIALieferadresse As ObraBex.ucText
    Friend WithEvents uctJALVEVIALogistikansprechpartner As ObraBex.ucText
    Friend WithEvents uctJALVEVIALogistikoordinator As ObraBex.ucText
    Friend WithEvents uctJALVEVIAFahrer As ObraBex.ucText
    Friend WithEvents uctJALVEVIATransporteur As ObraBex.ucText
    Friend WithEvents uctJALVEVIAErsteller As ObraBex.ucText
    Friend WithEvents uctJALVEVIASublieferant As ObraBex.ucText
    Friend WithEvents uctJALVEVIALieferant As ObraBex.ucText
    Friend WithEvents uctJALVEVIAEinkaufer As ObraBex.ucText
    Friend WithEvents gcWarenGrid As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucLogistikWaren As ucBRIRIVO_GridWaren
    Friend WithEvents uctJALVEVIAKunde As ObraBex.ucText
    Friend WithEvents uchAdrErsteller As ObraBex.ucHelp
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents uchME As ObraBex.ucHelp
    Friend WithEvents uctRevier As ObraBex.ucText
    Friend WithEvents uchSublieferant As ObraBex.ucHelp
    Friend WithEvents uchTransporteur As ObraBex.ucHelp
    Friend WithEvents uchAbfOrt As ObraBex.ucHelp
    Friend WithEvents uctTransportVNr As ObraBex.ucText
    Friend WithEvents uctTransportBNr As ObraBex.ucText
    Friend WithEvents uctLieferantVNr As ObraBex.ucText
    Friend WithEvents uchVerrechnungsmenge As ObraBex.ucHelp
    Friend WithEvents uchRestMengeEinheit As ObraBex.ucHelp
    Friend WithEvents ucnRestmenge As ObraBex.ucNumber
    Friend WithEvents uctBeladepunkte As ObraBex.ucText
    Friend WithEvents uctHerkunft As ObraBex.ucText
    Friend WithEvents uchFrachtZahler As ObraBex.ucHelp
    Friend WithEvents uchFahrer As ObraBex.ucHelp
    Friend WithEvents uchLogistikoordinator As ObraBex.ucHelp
    Friend WithEvents uccVorfracht As ObraBex.ucCheckbox
    Friend WithEvents uccSchneeketten As ObraBex.ucCheckbox
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText

End Class

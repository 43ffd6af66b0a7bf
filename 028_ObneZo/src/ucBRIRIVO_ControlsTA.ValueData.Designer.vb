Partial Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents gcControls1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctJALVEVIAAnlieferung As ObraBex.ucText
    Friend WithEvents uctJALVEVIABereitsmeldungNr As ObraBex.ucText
    Friend WithEvents uchAnlieferung As ObraBex.ucHelp
    Friend WithEvents uchBereitsmeldungNr As ObraBex.ucHelp
    Friend WithEvents uchIncoterm As ObraBex.ucHelp
    Friend WithEvents uchVertragKV As ObraBex.ucHelp
    Friend WithEvents uctTANrExt As ObraBex.ucText
    Friend WithEvents uctTANr As ObraBex.ucText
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
    Friend WithEvents uctJALVEVIAKunde As ObraBex.ucText
    Friend WithEvents uchFahrer As ObraBex.ucHelp
    Friend WithEvents uchAdrErsteller As ObraBex.ucHelp
    Friend WithEvents uchFrachtZahler As ObraBex.ucHelp
    Friend WithEvents ucnDistanceKM As ObraBex.ucNumber
    Friend WithEvents uctGeoZiel As ObraBex.ucText
    Friend WithEvents uctGeoStart As ObraBex.ucText
    Friend WithEvents uchAbfOrt As ObraBex.ucHelp
    Friend WithEvents uchGKL As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents uchLogistikoordinator As ObraBex.ucHelp
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents uccVorfracht As ObraBex.ucCheckbox
    Friend WithEvents uchHolzart As ObraBex.ucHelp
    Friend WithEvents uchME As ObraBex.ucHelp
    Friend WithEvents uctTransportmittelNr As ObraBex.ucText
    Friend WithEvents uccImmerBefahrbar As ObraBex.ucCheckbox
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents ucdAbfuhrBis As ObraBex.ucDate
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents ucdAbfuhrVon As ObraBex.ucDate
End Class

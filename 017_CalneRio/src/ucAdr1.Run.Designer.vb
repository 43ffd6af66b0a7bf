Partial Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Friend WithEvents gcAdresse1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchUnzulassigGrund As ObraBex.ucHelp
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents uchGemeinde As ObraBex.ucHelp
    Friend WithEvents uctEmailRech As ObraBex.ucText
    Friend WithEvents uctJALVEVIAPassword As ObraBex.ucText
    Friend WithEvents uccIstAnlieferung As ObraBex.ucCheckbox
    Friend WithEvents uccIstLogistikKoord As ObraBex.ucCheckbox
    Friend WithEvents uctEmailTech As ObraBex.ucText
    Friend WithEvents uctNamenszusatz As ObraBex.ucText
    Friend WithEvents uctAkademischerTitel As ObraBex.ucText
    Friend WithEvents uctTelefonPrivat As ObraBex.ucText
    Friend WithEvents uctTelefonGesch As ObraBex.ucText
    Friend WithEvents uctMobilGesch As ObraBex.ucText
    Friend WithEvents uctMobilPrivat As ObraBex.ucText
    Friend WithEvents uctOrtteil As ObraBex.ucText
    Friend WithEvents peLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents uchACLOrg As ObraBex.ucHelp
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents uchLandkreis As ObraBex.ucHelp
    Friend WithEvents uchBundesland As ObraBex.ucHelp
    Friend WithEvents ucrFirma As ObraBex.ucRTF
    Friend WithEvents uctMatchCode As ObraBex.ucText
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents uctEmail As ObraBex.ucText
    Friend WithEvents uctMobil As ObraBex.ucText
    Friend WithEvents uctTelefax As ObraBex.ucText
    Friend WithEvents uctTelefon As ObraBex.ucText
    Friend WithEvents uchNationen As ObraBex.ucHelp
    Friend WithEvents uctORT As ObraBex.ucText
    Friend WithEvents uctPLZ As ObraBex.ucText
    Friend WithEvents uctStrasse As ObraBex.ucText
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uctVorName As ObraBex.ucText
    Friend WithEvents uctAnrede As ObraBex.ucText
    Friend WithEvents uctKurzbezeichnung As ObraBex.ucText
    Friend WithEvents ucnNummer As ObraBex.ucNumber
    Friend WithEvents uctLeitwegID As ObraBex.ucText
    Friend WithEvents uccXRechnungErhalten As ObraBex.ucCheckbox
    Friend WithEvents uctPostfach As ObraBex.ucText
    Friend WithEvents uctEmailBM As ObraBex.ucText
    Friend WithEvents peErrorEmail As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peErrorEmailBM As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peErrorEmailRech As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents peErrorEmailTech As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uccBMErhalten As ObraBex.ucCheckbox
    Friend WithEvents uccBelegErhalten As ObraBex.ucCheckbox

    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
End Class

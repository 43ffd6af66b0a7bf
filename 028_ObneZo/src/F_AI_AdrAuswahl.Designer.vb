Imports DevExpress.XtraEditors

Partial Class F_AI_AdrAuswahl
    Inherits XtraForm

    Private ReadOnly lbTreffer As ListBoxControl
    Private ReadOnly btnUebernehmen As SimpleButton
End Class

' Prepares this transport-order control and switches it between viewing and editing. Init takes
' the order ID and template flag, loads the captions, passes both values to the notes/document
' control and sets the length field's precision. EnableButtons sets the edit flag that the two
' link buttons read.
Imports ObraBex
Imports MidetorLocCore
Imports LanreTo
Imports LanreTo.C_Comm
Imports DevExpress.XtraEditors
Imports JalviVia
Imports ObneZo.SoltaRo
Imports SoltaRo

Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    ' The kind of text the caption list below is read as (the short texts, as in the sibling controls).
    Private Const iLanguage As Integer = C_LocColString.Kurz

    Public Sub Init(ByVal _ID_TransAuft As Integer, ByVal _IsVorlage As Boolean)

        ID_TransAuft = _ID_TransAuft
        IsVorlage = _IsVorlage

        ColString = C_Loc.LoadColString(iLanguage, "2864,344,823,824,951,1419,1668,1684,1695,1699,1700,2249,2250,192,601,2191,2228,2229,2230,2194,2195,2231,2234,2233,2235,511,487,495,2211,2198,2247,2232,2204,2203,2202,2201,2200,2142,2208,2209,2214")

        C_Loc.LoadFormStrings(Me, MyBase.GetType.Name)

        ' For a template, the order-number field shows caption 2864 instead of its usual caption.
        If IsVorlage = True Then uctTANr.ValueCaption = ColString("2864")

        ucBemDoc.Init(ID_TransAuft, JalveviaType.Transport.Table, IsVorlage)

        ' With the default setting of 6, ValueSize becomes 8 and ValueDecimal becomes 6.
        ucnLange.ValueSize = 2 + C_AppSettings.GetAppSettings("LAENGE_DEC", 6)
        ucnLange.ValueDecimal = ucnLange.ValueSize - 2

    End Sub

    Public Sub EnableButtons(Value As Boolean)

        Me.bolEditMode = Not Value

        C_Layout.EnabledGroupBoxDX(Not Value, gcControls1)
        C_Layout.EnabledGroupBoxDX(Not Value, gcControls2)

        Me.ucBemDoc.EnableButtons(Value)
        ' Each link button is enabled only outside edit mode and only when its linked order has a
        ' non-empty ID.
        Me.sbTA_Orig.Enabled = Not Me.bolEditMode And Me.uchTA_Orig.ValueID <> ""
        Me.sbTA_Sub.Enabled = Not Me.bolEditMode And Me.uchTA_Sub.ValueID <> ""

    End Sub


End Class

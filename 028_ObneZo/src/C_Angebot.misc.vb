Partial Public Class C_Angebot

    ''' <summary>
    ''' Written for the build from its caller (F_A_Eingabe_PlichtN, the required-field tree of the offers), no part held
    ''' it: caption and control name of the offer header's fields (ucAngebotKopf_edit, page xtpKopfdaten), in the order
    ''' and with the captions of the invoice header's list (C_Rech.Eingabe_Feld), whose fields the offer header shares.
    ''' </summary>
    Public Shared Function Eingabe_Feld() As ArrayList
        Dim felder As String() = {"700", "uchRechnungsart", "701", "ucdDatumNetto", "702", "ucdDatumLiefer", "122", "ucnNettoTage",
                                  "705", "uctFrembBelegNR", "706", "ucrBemerkungExtern", "707", "ucrBemerkungIntern",
                                  "118", "ucnSkontoTage1", "119", "ucnSkonto1", "120", "ucnSkontoTage2", "121", "ucnSkonto2",
                                  "842", "uchKatPreise", "843", "ucdLeistBring",
                                  "845", "ucdFreiDatum1", "846", "ucdFreiDatum2", "847", "ucdFreiDatum3",
                                  "848", "uctFreiText1", "849", "uctFreiText2", "850", "uctFreiText3",
                                  "851", "ucnFreiNum1", "852", "ucnFreiNum2", "853", "ucnFreiNum3",
                                  "854", "uchRelTable1", "855", "uchRelTable2", "856", "uchRelTable3", "857", "uchLieferart"}
        Dim strKeys As String = ""
        For i As Integer = 0 To felder.Length - 1 Step 2
            strKeys = strKeys & If(strKeys = "", "", ",") & felder(i)
        Next
        Dim colTextNum As Collection = MidetorLocCore.C_Loc.LoadColString(0, strKeys, "")
        Eingabe_Feld = New ArrayList
        For i As Integer = 0 To felder.Length - 1 Step 2
            Eingabe_Feld.Add(New Object() {colTextNum(felder(i)), felder(i + 1)})
        Next
    End Function

End Class

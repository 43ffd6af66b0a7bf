' Groups shared helpers for master data. Each Eingabe_Feld_ function loads localized labels by
' numeric text key through C_Loc.LoadColString and returns an ArrayList of two-element Object
' arrays, with the label first and the control name second. UpdateStandard clears the STANDART
' flag on the other rows of a table. SaveGeoData_ImpFile copies an import file into an archive
' folder, and ParseCSV reads a semicolon-separated file into T_ZERT_ART_HOLZ_ELD. The class holds
' no fields, so the methods share no state and can be called in any order.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class C_Stammdaten

    ''' <summary>
    ''' The private constructor prevents instances; every member is Shared.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Texte is a VB Collection keyed by the text number as a string, so a key that is not
    ''' contained in it makes Texte.Item throw. The entries come back in the order of the Add calls,
    ''' not in the order of the key string.
    ''' </summary>
    Public Shared Function Eingabe_Feld_Maschinenbuch() As ArrayList
        Dim Texte As Collection = C_Loc.LoadColString(0, "1639,1646,1641,1637,1642,1643,1644,1635,1634,1636,1645,1638,1640,165,735,3822,4677,4678,4679,4680,4681,4682,4683,4684,4685,4686,4687,4688", "")
        Dim oKomp As New ArrayList
        oKomp.Add(New Object() {Texte.Item("1639"), "ucnAnschaffJahr"})
        oKomp.Add(New Object() {Texte.Item("3822"), "uchAdr"})
        oKomp.Add(New Object() {Texte.Item("1646"), "ucrBemerkung"})
        oKomp.Add(New Object() {Texte.Item("1641"), "uchME"})
        oKomp.Add(New Object() {Texte.Item("1637"), "uctFahrgestNum"})
        oKomp.Add(New Object() {Texte.Item("1643"), "uctGeoPositionLat"})
        oKomp.Add(New Object() {Texte.Item("1644"), "uctGeoPositionLong"})
        oKomp.Add(New Object() {Texte.Item("1636"), "ucnNutzungsdauer"})
        oKomp.Add(New Object() {Texte.Item("1638"), "uctPolizKennz"})
        oKomp.Add(New Object() {Texte.Item("1640"), "ucnSatz"})
        oKomp.Add(New Object() {Texte.Item("735"), "uchWarenkatalog"})
        oKomp.Add(New Object() {Texte.Item("165"), "uccUnzulassig"})
        oKomp.Add(New Object() {Texte.Item("4680"), "uctFreitext1"})
        oKomp.Add(New Object() {Texte.Item("4681"), "uctFreitext2"})
        oKomp.Add(New Object() {Texte.Item("4682"), "uctFreitext3"})
        oKomp.Add(New Object() {Texte.Item("4683"), "uccFreiBit1"})
        oKomp.Add(New Object() {Texte.Item("4684"), "uccFreiBit2"})
        oKomp.Add(New Object() {Texte.Item("4685"), "uccFreiBit3"})
        oKomp.Add(New Object() {Texte.Item("4686"), "uchRelTable1"})
        oKomp.Add(New Object() {Texte.Item("4687"), "uchRelTable2"})
        oKomp.Add(New Object() {Texte.Item("4688"), "uchRelTable3"})
        oKomp.Add(New Object() {Texte.Item("4677"), "ucdFreiDatum1"})
        oKomp.Add(New Object() {Texte.Item("4678"), "ucdFreiDatum2"})
        oKomp.Add(New Object() {Texte.Item("4679"), "ucdFreiDatum3"})
        Return oKomp
    End Function

    ''' <summary>
    ''' Uses the same pairing for Warenkatalog. Adding a field means adding its text key to the
    ''' LoadColString string and adding one call with the label key and the control name.
    ''' </summary>
    Public Shared Function Eingabe_Feld_Warenkatalog() As ArrayList
        Dim Texte As Collection = C_Loc.LoadColString(0, "681,682,683,684,726,686,687,688,689,690,691,692,693,694,695,1073,1081,1817,1818,1819,1820,2536,2540,91,759,760,2682,2683,2684,1525,1527,1977,1528,344,165,950,3536,1530,3801,3718", "")
        Dim oKomp As New ArrayList
        oKomp.Add(New Object() {Texte.Item("681"), "uchWarenGr"})
        oKomp.Add(New Object() {Texte.Item("682"), "uctLang"})
        oKomp.Add(New Object() {Texte.Item("683"), "uctBezeichnung"})
        oKomp.Add(New Object() {Texte.Item("684"), "ucrBemerkung"})
        oKomp.Add(New Object() {Texte.Item("726"), "uchMwst"})
        oKomp.Add(New Object() {Texte.Item("686"), "uctFreitext1"})
        oKomp.Add(New Object() {Texte.Item("687"), "uctFreitext2"})
        oKomp.Add(New Object() {Texte.Item("688"), "uctFreitext3"})
        oKomp.Add(New Object() {Texte.Item("689"), "uctFreitext4"})
        oKomp.Add(New Object() {Texte.Item("690"), "uctFreitext5"})
        oKomp.Add(New Object() {Texte.Item("691"), "ucnFreinummer1"})
        oKomp.Add(New Object() {Texte.Item("692"), "ucnFreinummer2"})
        oKomp.Add(New Object() {Texte.Item("693"), "uccFaktura"})
        oKomp.Add(New Object() {Texte.Item("695"), "uctKurz"})
        oKomp.Add(New Object() {Texte.Item("1073"), "uchLieferant"})
        oKomp.Add(New Object() {Texte.Item("1817"), "uccFreiBit1"})
        oKomp.Add(New Object() {Texte.Item("1818"), "uccFreiBit2"})
        oKomp.Add(New Object() {Texte.Item("1819"), "uccFreiBit3"})
        oKomp.Add(New Object() {Texte.Item("1820"), "uccFreiBit4"})
        oKomp.Add(New Object() {Texte.Item("2536"), "uchKontoErlos"})
        oKomp.Add(New Object() {Texte.Item("2540"), "uchKontoAufwand"})
        oKomp.Add(New Object() {Texte.Item("91"), "uchACLOrg"})
        oKomp.Add(New Object() {Texte.Item("759"), "ucdFreiDatum1"})
        oKomp.Add(New Object() {Texte.Item("760"), "ucdFreiDatum2"})
        oKomp.Add(New Object() {Texte.Item("2682"), "ucGewicht_Brutto"})
        oKomp.Add(New Object() {Texte.Item("2683"), "ucGewicht_Tara"})
        oKomp.Add(New Object() {Texte.Item("2684"), "ucGewicht_Netto"})
        oKomp.Add(New Object() {Texte.Item("1525"), "uchErlosArt"})
        oKomp.Add(New Object() {Texte.Item("1527"), "uchKostenArt"})
        oKomp.Add(New Object() {Texte.Item("1977"), "uccAbschlagszahlung"})
        oKomp.Add(New Object() {Texte.Item("1528"), "uchKostenTraeger"})
        oKomp.Add(New Object() {Texte.Item("344"), "uchEinheit"})
        oKomp.Add(New Object() {Texte.Item("165"), "uccUnzulassig"})
        oKomp.Add(New Object() {Texte.Item("3718"), "uchAdrKat"})
        oKomp.Add(New Object() {Texte.Item("950"), "uchQuasator"})
        oKomp.Add(New Object() {Texte.Item("3536"), "uchKunde"})
        oKomp.Add(New Object() {Texte.Item("1530"), "uchTaetigKeit"})
        oKomp.Add(New Object() {Texte.Item("3801"), "ucrBeschreibung"})
        Return oKomp
    End Function

    ''' <summary>
    ''' Text 619 labels uctGemeinde and text 924 labels uctGemeindeSchls.
    ''' </summary>
    Public Shared Function Eingabe_Feld_Germarkung() As ArrayList
        ' Every key read below appears in this key string; a key used in an entry but missing here
        ' makes Texte.Item throw.
        Dim Texte As Collection = C_Loc.LoadColString(0, "265,325,71,165,924,329,619,324,618,616,617,366,922,923,3177", "")
        Dim oKomp As New ArrayList
        oKomp.Add(New Object() {Texte.Item("265"), "ucnLDNR"})
        oKomp.Add(New Object() {Texte.Item("325"), "ucnHektar"})
        oKomp.Add(New Object() {Texte.Item("71"), "uccStandart"})
        oKomp.Add(New Object() {Texte.Item("165"), "uccUnzulassig"})
        oKomp.Add(New Object() {Texte.Item("329"), "uctFlurstuck"})
        oKomp.Add(New Object() {Texte.Item("619"), "uctGemeinde"})
        oKomp.Add(New Object() {Texte.Item("324"), "uctOrtsname"})
        oKomp.Add(New Object() {Texte.Item("618"), "uchNationen"})
        oKomp.Add(New Object() {Texte.Item("616"), "uchBundesland"})
        oKomp.Add(New Object() {Texte.Item("617"), "uchLandkreis"})
        oKomp.Add(New Object() {Texte.Item("924"), "uctGemeindeSchls"})
        oKomp.Add(New Object() {Texte.Item("366"), "uctGemarkungKnzhl"})
        oKomp.Add(New Object() {Texte.Item("922"), "ucnZaehler"})
        oKomp.Add(New Object() {Texte.Item("923"), "ucnNenner"})
        oKomp.Add(New Object() {Texte.Item("3177"), "ucnFlur"})
        Return oKomp
    End Function

    ''' <summary>
    ''' After the fixed fields come five each of free text (3472-3476), number (3477-3481), date
    ''' (3467-3471) and flag (3482-3486) fields.
    ''' </summary>
    Public Shared Function Eingabe_Feld_Quasator() As ArrayList
        Dim Texte As Collection = C_Loc.LoadColString(0, "318,319,320,321,322,324,323,325,265,71,165,611,1825,1826,1827,3408,3409,3472,3473,3474,3475,3476,3477,3478,3479,3480,3481,3467,3468,3469,3470,3471,3482,3483,3484,3485,3486", "")
        Dim oKomp As New ArrayList
        oKomp.Add(New Object() {Texte.Item("318"), "uctWO2"})
        oKomp.Add(New Object() {Texte.Item("319"), "uctWO3"})
        oKomp.Add(New Object() {Texte.Item("320"), "uctWO4"})
        oKomp.Add(New Object() {Texte.Item("321"), "uctWO5"})
        oKomp.Add(New Object() {Texte.Item("322"), "uctWO6"})
        oKomp.Add(New Object() {Texte.Item("324"), "uctOrtsname"})
        oKomp.Add(New Object() {Texte.Item("323"), "uctLang"})
        oKomp.Add(New Object() {Texte.Item("325"), "ucnHektar"})
        oKomp.Add(New Object() {Texte.Item("265"), "ucnLDNR"})
        oKomp.Add(New Object() {Texte.Item("71"), "uccStandart"})
        oKomp.Add(New Object() {Texte.Item("165"), "uccUnzulassig"})
        oKomp.Add(New Object() {Texte.Item("1825"), "uctWO1LangName"})
        oKomp.Add(New Object() {Texte.Item("1826"), "uctWO2LangName"})
        oKomp.Add(New Object() {Texte.Item("1827"), "uctWO3LangName"})
        oKomp.Add(New Object() {Texte.Item("3408"), "uccNichtholzboden"})
        oKomp.Add(New Object() {Texte.Item("3409"), "uccUnproduktiv"})

        oKomp.Add(New Object() {Texte.Item("3472"), "uctFreiText1"})
        oKomp.Add(New Object() {Texte.Item("3473"), "uctFreiText2"})
        oKomp.Add(New Object() {Texte.Item("3474"), "uctFreiText3"})
        oKomp.Add(New Object() {Texte.Item("3475"), "uctFreiText4"})
        oKomp.Add(New Object() {Texte.Item("3476"), "uctFreiText5"})
        oKomp.Add(New Object() {Texte.Item("3477"), "ucnFreiNum1"})
        oKomp.Add(New Object() {Texte.Item("3478"), "ucnFreiNum2"})
        oKomp.Add(New Object() {Texte.Item("3479"), "ucnFreiNum3"})
        oKomp.Add(New Object() {Texte.Item("3480"), "ucnFreiNum4"})
        oKomp.Add(New Object() {Texte.Item("3481"), "ucnFreiNum5"})
        oKomp.Add(New Object() {Texte.Item("3467"), "ucdFreiDatum1"})
        oKomp.Add(New Object() {Texte.Item("3468"), "ucdFreiDatum2"})
        oKomp.Add(New Object() {Texte.Item("3469"), "ucdFreiDatum3"})
        oKomp.Add(New Object() {Texte.Item("3470"), "ucdFreiDatum4"})
        oKomp.Add(New Object() {Texte.Item("3471"), "ucdFreiDatum5"})
        oKomp.Add(New Object() {Texte.Item("3482"), "uccFreiBit1"})
        oKomp.Add(New Object() {Texte.Item("3483"), "uccFreiBit2"})
        oKomp.Add(New Object() {Texte.Item("3484"), "uccFreiBit3"})
        oKomp.Add(New Object() {Texte.Item("3485"), "uccFreiBit4"})
        oKomp.Add(New Object() {Texte.Item("3486"), "uccFreiBit5"})
        Return oKomp
    End Function

    ''' <summary>
    ''' Holds five entries; keys 71, 165 and 265 and their control names are the same as in the
    ''' Germarkung and Quasator lists.
    ''' </summary>
    Public Shared Function Eingabe_Feld_Projekt() As ArrayList
        Dim Texte As Collection = C_Loc.LoadColString(0, "71,165,91,265,263", "")
        Dim oKomp As New ArrayList
        oKomp.Add(New Object() {Texte.Item("71"), "uccStandart"})
        oKomp.Add(New Object() {Texte.Item("165"), "uccUnzulassig"})
        oKomp.Add(New Object() {Texte.Item("91"), "uchACL"})
        oKomp.Add(New Object() {Texte.Item("265"), "ucnLDNR"})
        oKomp.Add(New Object() {Texte.Item("263"), "uctKurz"})
        Return oKomp

    End Function

    ''' <summary>
    ''' An ID of 0 does nothing. Otherwise the ID is appended straight after the literal 0, so ID 5
    ''' gives WHERE ID &lt;&gt;05, which SQL reads as ID &lt;&gt; 5. Every row except row 5 then
    ''' gets STANDART = 0. strTable is placed into the statement text unchanged.
    ''' </summary>
    Public Shared Sub UpdateStandard(ByVal strTable As String, ByVal ID As Integer)
        If Not ID = 0 Then
            C_Data.ExecuteSQL(" UPDATE " & strTable & " SET STANDART =0 WHERE ID <>0" & ID)
        End If
    End Sub

    '//00-60-8257 7.7.25
    Public Shared Sub SaveGeoData_ImpFile(ByVal strFilePath As String)
        ' Copies the file into the folder given by option PFAD_GIS_IMP_FILE after passing it
        ' through PathEnviroVariables. If the file or that folder does not exist, nothing happens
        ' and no message is shown.
        Dim objFileInfo As New IO.FileInfo(strFilePath)
        If objFileInfo.Exists Then
            Dim strTargetDir As String = CalbeTra.c_format.PathEnviroVariables(C_Optionen.GetText("PFAD_GIS_IMP_FILE"))
            If IO.Directory.Exists(strTargetDir) Then
                ' The archive name is the current local time as yyyyMMdd_HHmmss, an underscore,
                ' then the original file name. Imports of the same file are therefore kept apart
                ' when they fall in different seconds.
                Dim strAchiveFile As String = IO.Path.Combine(strTargetDir, DateTime.Now.ToString("yyyyMMdd_HHmmss") & "_" & objFileInfo.Name)
                Try
                    FileCopy(strFilePath, strAchiveFile)
                Catch ex As Exception
                    ' Copy errors are shown in the error box and not rethrown, so the caller
                    ' continues after a failed archive step.
                    C_MssgBox.Meldung("FE-G1-14{SaveGeoData_ImpFile " & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the file with TextFieldParser split at semicolons. Each line with at least two fields
    ''' is inserted into T_ZERT_ART_HOLZ_ELD, with the first field as KURZ and the second as LANG.
    ''' When containCaption is True, the first line is read but its fields are discarded.
    ''' </summary>
    Public Shared Sub ParseCSV(ByVal path As String, ByVal containCaption As Boolean)

        Dim resultList As New List(Of String)
        Dim linelist As New List(Of String)

        Using parser As New TextFieldParser(path)

            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(";")

            Dim line As String()
            ' index counts successfully read lines and becomes the row ID. It is raised before the
            ' insert, so IDs start at 1, or at 2 when a caption line was read first.
            Dim index = 0
            While Not parser.EndOfData
                Try


                    ' Cleared at the start of each line so that linelist holds only the current
                    ' line's fields.
                    linelist.Clear()
                    line = parser.ReadFields()
                    If Not containCaption OrElse index <> 0 Then
                        For Each field As String In line
                            linelist.Add(field)
                        Next
                    End If
                    ' A skipped caption line still adds an empty entry to resultList.
                    resultList.Add(Join(linelist.ToArray(), ","))
                    index += 1
                    ' Lines with fewer than two fields are not inserted but still use up an ID
                    ' number.
                    If linelist.Count > 1 Then
                        ' Single quotes in both values are doubled for the SQL string literals, so
                        ' a field a'b is written as 'a''b'.
                        C_Data.ExecuteSQL($"INSERT INTO T_ZERT_ART_HOLZ_ELD (ID,KURZ,LANG) VALUES ({index},'{Replace(linelist(0), "'", "''")}','{Replace(linelist(1), "'", "''")}');")
                    End If


                Catch ex As MalformedLineException
                    ' A line that ReadFields cannot parse throws MalformedLineException before
                    ' index is raised. That line is reported, skipped and takes no ID.
                    MsgBox("Line " & ex.Message &
                            "is not valid and will be skipped.")
                End Try
            End While
        End Using

        ' result joins resultList with line breaks; each entry holds one line's fields joined with
        ' commas.
        Dim result As String = Join(resultList.ToArray(), vbNewLine)

        For i As Integer = 0 To resultList.Count - 1
        Next


    End Sub

End Class

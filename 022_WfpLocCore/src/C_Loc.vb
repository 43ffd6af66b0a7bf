' Holds the process-wide UI language and turns it into resource table names, thread cultures,
' localized message texts and string lists. The language is kept in shared state, set through the
' Language property or SetLanguage, and both also pick a string table group via StringTable.
' MeldungText and LoadColDictionaryString read texts from the database for the current language or
' an explicit one, with MeldungText caching each result per language. The remaining helpers walk
' WinForms control trees, build DevExpress super tooltips and open hyperlinks clicked in tooltips.
Imports System.Resources
Imports System.Threading
Imports DevExpress.Utils
Imports DorlaVex
Imports DorlaVex.C_Data

Partial Public Class C_Loc
    ''' <summary>
    ''' Current language code shared by every caller, for example "DE"; it also forms the first part
    ''' of each message cache key.
    ''' </summary>
    Private Shared _Language As String
    ''' <summary>
    ''' Name of the string table group ("STRINGS", "STRINGS_I" or "STRINGS_II"), only ever set
    ''' through the StringTable property.
    ''' </summary>
    Private Shared _StringTable As String
    ''' <summary>
    ''' Cache of message texts keyed by language plus message number, for example "DEFE-GL-10", so
    ''' that switching the language never returns a text from another language.
    ''' </summary>
    Private Shared ReadOnly colMeldung As New Collection

    ' ------------------------------------------------------------------------------------------------------------------------------------------
    ' Property Language
    ' Setzt / liest die Sprache ohne das Thread kultur geändert wird
    ' ------------------------------------------------------------------------------------------------------------------------------------------
    Public Shared Property Language As String
        Get
            Return _Language
        End Get
        Set(pLanguage As String)
            ' Only the listed codes are kept as given; anything else, including "MK", empty or
            ' lower case, becomes "DE". The thread culture is left unchanged here.
            Select Case pLanguage
                Case "DE", "FR", "GB", "BG", "SI", "HR", "RS", "BA", "NL", "IT", "PL", "CZ", "SK"
                    _Language = pLanguage
                    ' The StringTable setter takes a language code, not a table name, and maps it
                    ' to its group.
                    StringTable = _Language
                Case Else
                    _Language = "DE"
                    StringTable = _Language
            End Select
        End Set
    End Property
    ' ------------------------------------------------------------------------------------------------------------------------------------------
    ' Setzt die Sprache / Kultur 
    ' ------------------------------------------------------------------------------------------------------------------------------------------
    Public Shared Sub SetLanguage(ByVal pLanguageSpecific As String)
        ' An empty culture makes the other overload derive the culture from the language code.
        SetLanguage(pLanguageSpecific, "")
    End Sub

    Public Shared Sub SetLanguage(ByVal pLanguageSpecific As String, ByVal pCulture As String)

        ' Stored before any check, so a given culture keeps an unlisted language code; for an
        ' unknown code with no culture, the recursive call overwrites it with "DE".
        _Language = pLanguageSpecific
        If pCulture = "" Then
            Select Case pLanguageSpecific
                Case "DE"
                    pCulture = "de-DE"
                Case "GB"
                    pCulture = "en-US"
                Case "FR"
                    pCulture = "fr"
                Case "BG"
                    pCulture = "bg-BG"
                Case "SI"
                    pCulture = "sl-SI"
                Case "HR"
                    pCulture = "hr-HR"
                Case "RS"
                    pCulture = "sr-Cyrl-RS"   ' Language Cyrillic for Serbia
                Case "MK"
                    pCulture = "mk-MK"
                Case "BA"
                    pCulture = "bs-Latn-BA" ' Language Latin for Bosnia and Herzegovina
                Case "NL"
                    pCulture = "nl-NL"
                Case "IT"
                    pCulture = "it-IT"
                Case "PL"
                    pCulture = "pl-PL"
                Case "CZ"
                    pCulture = "cs-CZ"
                Case "SK"
                    pCulture = "sk-SK"
                Case Else
                    ' Restarts with "DE", which resolves to "de-DE"; Exit Sub stops the culture
                    ' lines below from running with an empty culture.
                    SetLanguage("DE")
                    Exit Sub
            End Select
        End If
        StringTable = pLanguageSpecific
        ' Both cultures are set on the calling thread only; other threads keep their own culture.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(pCulture)
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(pCulture)
    End Sub


    Public Shared Property StringTable As String
        Get
            Return _StringTable
        End Get
        Set(pStringTable As String)
            ' Groups languages into three tables: South-east European codes use "STRINGS_I", the
            ' other listed codes use "STRINGS_II", and every other value, including "DE", "GB" and
            ' "FR", uses "STRINGS".
            Select Case pStringTable
                Case "BG", "SI", "HR", "RS", "BA", "MK"
                    _StringTable = "STRINGS_I"
                Case "NL", "IT", "PL", "CZ", "SK"
                    _StringTable = "STRINGS_II"
                Case Else
                    _StringTable = "STRINGS"
            End Select
        End Set
    End Property

    ' ----------------------------------------------------------------------------------------------------------
    ' Diese Funktion liest die Meldungstexte mit allen Variablen und liefert sie als String zurück
    '
    ' Format der pMeldung "MELDUNGSNUMMER{parameter 0}{parameter 1}{...}
    ' pMeldung: z.B.: "FE-GL-10{parameter 0}{parameter 1}{parameter 2}
    '
    ' ----------------------------------------------------------------------------------------------------------
    Public Shared Function MeldungText(pKod As String) As String
        Dim vText As String
        Dim vPar() As String
        Dim vHelp() As String

        ' An empty code falls back to message "FE-GL-10".
        If pKod.ToString = "" Then pKod = "FE-GL-10"

        ' Splitting "FE-GL-10{abc}{12}" on "{" gives "FE-GL-10", "abc}" and "12}"; the first part
        ' is the message number and the rest are parameters that still end in "}".
        vHelp = Split(pKod, "{")
        Try
            ' The Collection indexer throws on a missing key, and that exception is what starts
            ' the database load in the Catch block.
            vText = colMeldung(_Language & vHelp(0))
        Catch ex As Exception
            Dim vData As DataTable

            vData = C_Data.Table("wfp_MELDUNGTEXT_SEL",
                                 {ParBindNVarCh("LANGUAGE", 3, _Language),
                                  ParBindNVarCh("NUMMER", 8, vHelp(0))})
            ' An unknown number yields a placeholder text that is cached like a real one, so the
            ' database is queried once per language and number.
            If vData.Rows.Count = 0 Then
                vText = vHelp(0) & " is NOT DEFINED"
            Else
                vText = vData.Rows(0)(0).ToString
            End If
            colMeldung.Add(vText, _Language & vHelp(0))
            vData = Nothing
        End Try
        For i = 1 To UBound(vHelp)
            ' Each parameter loses its last character, the closing brace, and replaces placeholder
            ' {i-1}; with text "Wert {0} von {1}" and the example above, the result is "Wert abc
            ' von 12".
            vText = Replace(vText, String.Format("{{{0}}}", i - 1), Left(vHelp(i), Len(vHelp(i)) - 1))
        Next
        Return vText
    End Function

    ''' <summary>
    ''' Liefert für die Ids (pIdStrings,...) die Texte in einer Dictionary<string, string> Tabelle
    ''' </summary>
    ''' <param name="pTypString">Group / Kategorie in der Tabelle wfp_STRING</param>
    ''' <param name="pIdStrings">Eine Liste der Id's wfp_STRING.ID_STRING</param>
    ''' <param name="pLanguage">(optional) mit der Vorgabe wird die Page spezifische Sprache gesteuert</param>
    ''' <returns>Dictionary<string, string>.ID_STRING, wfp_STRING.TEXT</returns>


    Public Shared Function LoadColDictionaryString(pTypString As Integer,
                                                   pIdStrings As String,
                                                   Optional pLanguage As String = "") As Dictionary(Of String, String)

        Dim vDicString As New Dictionary(Of String, String)
        Dim vIdStrings() As String
        Dim vIdStringList As List(Of String)

        ' Ids are trimmed, empty entries dropped and duplicates removed, so " 5, 7,,5" becomes the
        ' list 5, 7.
        vIdStrings = pIdStrings.Split(",")
        vIdStringList = vIdStrings.Select(Function(s) s.Trim()).Where(Function(w) Not String.IsNullOrEmpty(w)).ToList()
        Dim vDuplicate As Integer = vIdStringList.Count - vIdStringList.Distinct().Count()

        vIdStringList = vIdStringList.Distinct().ToList
        Dim vListsubId As New List(Of String)

        For v = 0 To vIdStringList.Count - 1
            ' Only numeric ids go to the database; non-numeric ids end up with the placeholder
            ' text further below.
            If IsNumeric(vIdStringList(v)) AndAlso Trim(vIdStringList(v)) <> "" Then vListsubId.Add(Trim(vIdStringList(v)))
            ' Ids are sent in batches of at most 300, and the last index always sends whatever has
            ' gathered, so 650 numeric ids give queries with 300, 300 and 50 ids.
            If vListsubId.Count = 300 Or v = vIdStringList.Count - 1 Then
                Dim vSubStrings As String = Join(vListsubId.ToArray, ",")
                Dim vData As DataTable

                vData = C_Data.Table("wfp_LOAD_COL_STRING_SEL",
                                     {ParBindNVarCh("LANGUAGE", 3, If(pLanguage = "", _Language, pLanguage)),
                                      ParBindInt32("TYP", pTypString),
                                      ParBindNVarCh("ID_STRINGS", vSubStrings.Length, vSubStrings)})
                For i = 0 To vData.Rows.Count - 1
                    ' The first result column is the id key and the second is the text.
                    vDicString.Add(vData.Rows(i)(0).ToString, vData.Rows(i)(1).ToString)
                Next
                vData = Nothing
                '---
                vListsubId = New List(Of String)
            End If
        Next

        ' A count mismatch means some requested ids got no row, for example non-numeric or
        ' undefined ids; each of those gets "ID=x is NOT DEFINED", so every distinct requested id
        ' has an entry.
        If vDicString.Count <> vIdStringList.Count Then
            For ix = 0 To vIdStringList.Count - 1
                If Not vDicString.Where(Function(w) w.Key = vIdStringList(ix)).Any Then
                    vDicString.Add(vIdStringList(ix), $"ID={vIdStringList(ix)} is NOT DEFINED")
                End If
            Next
        End If

        Return vDicString

    End Function

    ''' <summary>
    ''' Liefert für die Ids (pIdStrings,...) die Texte in einer Collection
    ''' </summary>
    ''' <param name="pTypString">Group / Kategorie in der Tabelle wfp_STRING</param>
    ''' <param name="pIdStrings">Eine Liste der Id's wfp_STRING.ID_STRING</param>
    ''' <param name="pLanguage">(optional) mit der Vorgabe wird die Page spezifische Sprache gesteuert</param>
    ''' <returns>Collection (ID_STRING, TEXT)</returns>


    Public Shared Function LoadColString(pTypString As Integer, pIdStrings As String, Optional pLanguage As String = "") As Collection

        Dim vColStrings As New Collection
        Dim vDicString As Dictionary(Of String, String)

        ' The result is the same as LoadColDictionaryString, copied into a Collection with the id
        ' as key and the text as item.
        vDicString = LoadColDictionaryString(pTypString, pIdStrings, pLanguage)

        For Each Item As KeyValuePair(Of String, String) In vDicString
            vColStrings.Add(Item.Value, Item.Key)
        Next
        Return vColStrings
    End Function

    Private Shared Function ParentTypCtrl(ByRef Ctrl As Object) As Boolean
        ' Walks up the Parent chain and returns True on reaching a control with no parent, or
        ' False first if the current control's type has a grandparent base type named
        ' "XtraUserControl".
        If Ctrl.Parent Is Nothing Then
            Return True
        ElseIf Ctrl.GetType.BaseType.BaseType.Name = "XtraUserControl" Then
            Return False
        Else
            Return ParentTypCtrl(Ctrl.Parent)
        End If
    End Function

    Public Shared Sub LoadFormStrings(ByRef pFormByRef As Object)
        ' Calls the other overload with an empty second argument.
        LoadFormStrings(pFormByRef, "")
    End Sub

    Private Shared Sub SpecialSetStrings(ByVal pCtrlCol As Control.ControlCollection)
        For Each vCtrl In pCtrlCol
            ' Depth-first: children are handled before their container.
            If vCtrl.Controls.count <> 0 Then SpecialSetStrings(vCtrl.Controls)
            ' Matches on the exact runtime type name, so a derived class with another name is
            ' skipped.
            Select Case vCtrl.GetType.Name
                Case "BindingNavigator"
                    ' Navigator tooltips are fixed German texts, whatever the current language is.
                    CType(vCtrl, BindingNavigator).MoveFirstItem.ToolTipText = "Erster Eintrag"
                    CType(vCtrl, BindingNavigator).MoveLastItem.ToolTipText = "Letzter Eintrag"
                    CType(vCtrl, BindingNavigator).MoveNextItem.ToolTipText = "Nächster Eintrag"
                    CType(vCtrl, BindingNavigator).MovePreviousItem.ToolTipText = "Vorheriger Eintrag"
                    CType(vCtrl, BindingNavigator).PositionItem.ToolTipText = "Aktueller Eintrag"
                    CType(vCtrl, BindingNavigator).CountItem.ToolTipText = "Anzahl Eintrage"
                Case "ucHelp"
                    ' Help controls get the shared language code.
                    CType(vCtrl, ObraBex.ucHelp).Language = _Language
                Case Else
                    '--Empty
            End Select
        Next
    End Sub

    Private Shared Function SetToolTip(ByVal pDr As DataRow) As DevExpress.Utils.SuperToolTip
        ' The row must provide HEADER, BODY and FOOTER columns.
        SetToolTip = SetToolTip(pDr("HEADER").ToString, pDr("BODY").ToString, pDr("FOOTER").ToString)
    End Function

    Public Shared Function SetToolTip(ByVal pHeader As String, pBody As String, pFooter As String) As DevExpress.Utils.SuperToolTip

        Dim vToolTip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip

        ' With no header an empty tooltip is returned, so callers always get an object.
        If pHeader = "" Then
            Return vToolTip
        End If
        Dim vToolTipArgs As DevExpress.Utils.SuperToolTipSetupArgs = New DevExpress.Utils.SuperToolTipSetupArgs
        vToolTipArgs.Title.Text = pHeader
        vToolTipArgs.Contents.Text = pBody
        vToolTipArgs.ShowFooterSeparator = True
        vToolTipArgs.Footer.Text = pFooter
        ' The footer icon is added only when there is footer text.
        If pFooter <> "" Then vToolTipArgs.Footer.Image = My.Resources.res_Tooltip.Weitere_Infos24x24
        vToolTip.Setup(vToolTipArgs)
        ' HTML text is enabled after Setup, so the title, body and footer may hold markup such as
        ' links.
        vToolTip.AllowHtmlText = DevExpress.Utils.DefaultBoolean.True
        Return vToolTip
    End Function

    Private Shared Function ToolTipTable() As String
        ' Uses the same language groups as StringTable, giving the matching tooltip table name.
        Select Case _Language
            Case "BG", "SI", "HR", "RS", "BA", "MK"
                Return "CONTROLS_TOOLTIP_I"

            Case "NL", "IT", "PL", "CZ", "SK"
                Return "CONTROLS_TOOLTIP_II"

            Case Else
                Return "CONTROLS_TOOLTIP"
        End Select
    End Function

    Private Shared Sub defaultTooltipController_HyperlinkClick(ByVal sender As Object, ByVal e As DevExpress.Utils.HyperlinkClickEventArgs)
        Dim vProcess As New Process()

        ' The clicked link is opened through the shell with the "open" verb, so the system's
        ' default handler for the link or file is used.
        vProcess.StartInfo.FileName = e.Link
        vProcess.StartInfo.Verb = "open"
        vProcess.StartInfo.UseShellExecute = True
        vProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal

        ' Any failure to start the process is ignored, and the click then does nothing.
        Try
            vProcess.Start()
        Catch
        End Try
    End Sub
End Class

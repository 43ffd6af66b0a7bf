' Builds the HTML fragments that the preview control stitches into one page. htmlContent_Main
' returns the page shell with a literal [CONTENT] marker, and the htmlContent_Add* helpers each
' return one titled block, or an empty string when there is nothing to show, so callers can
' concatenate their results without checks. Cell values pass through formatValue and
' encodeHTMLChars, while captions and text given to the text helpers are inserted as they are.
' Pictures are referred to by name in src attributes, so the phone, mail and RTF helpers register
' their images in the control's image collection before returning markup that names them. The
' address and RTF helpers read from the database through C_Data.Table, and headings take their
' color from gHTML_TableTitleColor.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraRichEdit.Export.Html
Imports System.IO
Imports System.Text.RegularExpressions
Imports LanviVo
Imports LanviVo.c_mssgbox
Imports CalbeTra
Imports DorlaVex
Imports ObneZo.TINYui.TINYui
Imports System.Web
Imports DevExpress.XtraReports.Design.PropertyGridInternal
Imports DevExpress.XtraRichEdit
Imports ObneZo.ucDigiSign
Imports ObneZo.fdgCaptureSignature
Imports ObneZo.fdgQrCode

Partial Public Class ucHtmlPreview
    Inherits XtraUserControl


    ''' <summary>
    ''' Only row 0 is inspected, so the whole table is taken to belong to one group; a null table,
    ''' no rows or no GROUP column all give False rather than an error.
    ''' </summary>
    Private Function checkDT(dt As DataTable, strGroupType As String) As Boolean
        If dt Is Nothing Then Return False
        If dt.Rows.Count = 0 Then Return False
        If Not dt.Columns.Contains("GROUP") Then Return False

        Return dt.Rows(0)("GROUP").ToString = strGroupType
    End Function
    ''' <summary>
    ''' Same guards as checkDT, returning "" instead of False, and the value comes back as text.
    ''' </summary>
    Private Function getGroupValueText(dt As DataTable) As String
        If dt Is Nothing Then Return ""
        If dt.Rows.Count = 0 Then Return ""
        If Not dt.Columns.Contains("GROUP_VALUE") Then Return ""

        Return dt.Rows(0)("GROUP_VALUE").ToString
    End Function
    ''' <summary>
    ''' No return type is declared, so this and the overload below return Object; this one reads row
    ''' 0.
    ''' </summary>
    Private Function getGroupValue(dt As DataTable)
        Return getGroupValue(dt, 0)
    End Function

    ''' <summary>
    ''' Returns the raw cell, not its text, so a DBNull or typed value comes back unchanged, while
    ''' every guard returns "". With 3 rows, rowIndex 3 fails the bound check and gives "".
    ''' </summary>
    Private Function getGroupValue(dt As DataTable, rowIndex As Integer)
        If dt Is Nothing Then Return ""
        If dt.Rows.Count = 0 Then Return ""
        If rowIndex > dt.Rows.Count - 1 Then Return ""
        If Not dt.Columns.Contains("GROUP_VALUE") Then Return ""

        Return dt.Rows(rowIndex)("GROUP_VALUE")
    End Function
    ''' <summary>
    ''' Caption of the group from row 0, with the same empty-string guards.
    ''' </summary>
    Private Function getGroupCaption(dt As DataTable) As String
        If dt Is Nothing Then Return ""
        If dt.Rows.Count = 0 Then Return ""
        If Not dt.Columns.Contains("GROUP_CAPTION") Then Return ""

        Return dt.Rows(0)("GROUP_CAPTION").ToString
    End Function
    ''' <summary>
    ''' Names the bookkeeping columns that are kept out of rendered output; only these four exact
    ''' names match.
    ''' </summary>
    Private Function IgnoreColumn(strColName As String) As Boolean
        Select Case strColName
            Case "ID", "GROUP", "GROUP_VALUE", "GROUP_CAPTION"
                Return True
            Case Else
                Return False
        End Select

    End Function
    ''' <summary>
    ''' The ID is appended after a literal 0, so 15 becomes "=015", which SQL still reads as 15. The
    ''' result is an HTML address block of up to five &lt;br&gt;-separated lines; typ 2 adds phone,
    ''' mobile and mail lines after it.
    ''' </summary>
    Private Function getAdrInfo(AdrID As Integer, Optional typ As Integer = 1)
        Dim dt As DataTable = C_Data.Table("SELECT  ADR.FIRMA,ADR.NUMMER, ADR.KURZBEZEICHNUNG,ADR.ANREDE,ADR.VORNAME,ADR.NAME , ADR.STRASSE , ADR.ORTTEIL ,ADR.PLZ,ADR.ORT, T_NATIONEN.LANG AS T_NATIONEN_LANG  , ADR.MOBIL, ADR.EMAIL , ADR.TELEFON  FROM ADR  LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  ADR.ID_T_NATIONEN  WHERE ADR.ID =0" & AdrID)
        If dt.Rows.Count = 0 Then
            Return ""
        End If

        Dim grValues As New List(Of String)

        ' Empty parts are filtered before joining, so an empty NUMMER leaves just the short name
        ' with no leading space.
        grValues.Add("<b>" & String.Join(" ", {dt.Rows(0)("NUMMER").ToString, dt.Rows(0)("KURZBEZEICHNUNG").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s))) & "</b>")
        grValues.Add(String.Join(" ", {dt.Rows(0)("ANREDE").ToString, dt.Rows(0)("VORNAME").ToString, dt.Rows(0)("NAME").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s))))
        grValues.Add(dt.Rows(0)("STRASSE").ToString)
        grValues.Add(String.Join(" ", {dt.Rows(0)("PLZ").ToString, dt.Rows(0)("ORT").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s))))
        grValues.Add(dt.Rows(0)("T_NATIONEN_LANG").ToString)
        ' Lines that came out empty are dropped, so a missing street leaves no blank line.
        Dim grAddr = String.Join("<br>", grValues.Where(Function(s) Not String.IsNullOrEmpty(s)))
        ' The list is reused for the contact lines, and only non-empty contact fields get a line.
        If typ = 2 Then

            grValues.Clear()
            If dt.Rows(0)("TELEFON").ToString() <> "" Then
                grValues.Add("Tel: " & dt.Rows(0)("TELEFON").ToString())
            End If
            If dt.Rows(0)("MOBIL").ToString() <> "" Then
                grValues.Add("Mobil: " & dt.Rows(0)("MOBIL").ToString())
            End If
            If dt.Rows(0)("EMAIL").ToString() <> "" Then
                grValues.Add("Mail: " & dt.Rows(0)("EMAIL").ToString())
            End If
            ' With at least one contact, a <br> separates the address from the contacts and two
            ' "<br>" entries pad the end. With only a phone, the tail is "<br>Tel:
            ' x<br><br><br><br>". With no contacts the join of the empty list adds nothing.
            If grValues.Count > 0 Then
                grAddr = grAddr & "<br>"
                grValues.Add("<br>")
                grValues.Add("<br>")
            End If
            grAddr = grAddr + String.Join("<br>", grValues.Where(Function(s) Not String.IsNullOrEmpty(s)))
        End If
        Return grAddr
    End Function
    ''' <summary>
    ''' The returned attribute starts with a space so it can follow "&lt;th" or "&lt;td" directly;
    ''' the listed number, date and boolean types are right-aligned and every other type gets no
    ''' attribute.
    ''' </summary>
    Private Function formatValueColumnCSS(dtColumn As DataColumn) As String
        Dim strHTML As String
        strHTML = " style='text-align:right'"

        Select Case dtColumn.DataType
            Case GetType(Decimal)
                Return strHTML
            Case GetType(Integer)
                Return strHTML
            Case GetType(Double)
                Return strHTML
            Case GetType(Single)
                Return strHTML
            Case GetType(DateTime)
                Return strHTML
            Case GetType(Date)
                Return strHTML
            Case GetType(Boolean)
                Return strHTML
            Case Else
                Return ""
        End Select

    End Function
    ''' <summary>
    ''' Nothing and DBNull give "". Numbers are returned as numeric values and turned into text by
    ''' the String return type under the current culture, so they skip HTML encoding. Booleans
    ''' become Ja/Nein and dates use the dd.MM.yyyy pattern, which drops any time part. Everything
    ''' else is encoded.
    ''' </summary>
    Private Function formatValue(pObject As Object) As String
        If pObject Is Nothing Then
            Return ""
        End If
        If IsDBNull(pObject) Then
            Return ""
        End If

        If TypeOf pObject Is Integer Then
            Return pObject
        End If

        If TypeOf pObject Is Decimal Then
            Return Convert.ToDecimal(pObject)
        End If

        If TypeOf pObject Is Long Then
            Return Convert.ToDecimal(pObject)
        End If

        If TypeOf pObject Is Double Then
            Return Convert.ToDouble(pObject)
        End If

        If TypeOf pObject Is Single Then
            Return Convert.ToDecimal(pObject)
        End If


        If TypeOf pObject Is DateTime Then
            Return c_format.to_string(pObject, "dd.MM.yyyy")
        End If

        If TypeOf pObject Is Boolean Then
            Return If(Convert.ToBoolean(pObject) = True, "Ja", "Nein")
        End If

        Return encodeHTMLChars(pObject.ToString())
    End Function
    ''' <summary>
    ''' Everything is encoded first, and then only the five listed tags are restored. For example,
    ''' "a&lt;b&gt;x&lt;/b&gt; &amp; y" becomes "a&lt;b&gt;x&lt;/b&gt; &amp;amp; y". Forms such as
    ''' "&lt;br/&gt;" or "&lt;B&gt;" are not in the list and stay encoded.
    ''' </summary>
    Private Function encodeHTMLChars(pValue As String) As String


        Dim strHTMLElements As New List(Of String) From {"<br>", "<b>", "</b>", "<i>", "</i>"}

        Dim result = HttpUtility.HtmlEncode(pValue)
        For Each item In strHTMLElements
            result = result.Replace(HttpUtility.HtmlEncode(item), item)
        Next
        Return result
    End Function
    ''' <summary>
    ''' The caption is inserted without encoding. The img src values are image names, not files, and
    ''' the onclick values are handler names. The settings button appears only when
    ''' AllowEditPreview() is true.
    ''' </summary>
    Private Function htmlContent_Main(mainCaption As String) As String
        Return $"
                <link rel=""stylesheet"" href=""https://fonts.googleapis.com/css2?family=Material+Symbols+Outlined:opsz,wght,FILL,GRAD@24,400,0,0"" />
                <div class=""container"">
                    <div class=""main-header"">
                        <h1>{mainCaption}</h1>
                    </div>
                    <div class=""btn-export"" onclick=""OnExportHTMLClick"" ><img src=""exporttohtml"" class=""export-icon"" /></div>
                    {If(AllowEditPreview(),"<div class=""btn-settings"" onclick=""OnSettingsClick"" ><img src=""settings"" class=""export-icon"" /></div>","")}
                    {htmlContent_AddSeparator()}
                   [CONTENT]
                </div>"
    End Function
    ''' <summary>
    ''' Each non-empty column becomes its own field-column div, so passing only contentCol1 yields a
    ''' single column; an empty title adds no heading.
    ''' </summary>
    Private Function htmlContent_AddFieldArea(title As String, contentCol1 As String, Optional contentCol2 As String = "", Optional contentCol3 As String = "") As String
        Return htmlContent_AddTitle(title, grTypFIELD) & "<div class=""field-area"">" & vbNewLine &
      If(contentCol1 = "", "", "<div class=""field-column"">" & contentCol1 & "</div>" & vbNewLine) &
      If(contentCol2 = "", "", "<div class=""field-column"">" & contentCol2 & "</div>" & vbNewLine) &
      If(contentCol3 = "", "", "<div class=""field-column"">" & contentCol3 & "</div>" & vbNewLine) &
      "</div>"
    End Function
    ''' <summary>
    ''' Any type outside the five listed keeps the icon name "TAG". An empty title returns "" so the
    ''' block has no heading at all, and the color style is added only when gHTML_TableTitleColor is
    ''' set.
    ''' </summary>
    Private Function htmlContent_AddTitle(title As String, titeltype As String) As String
        Dim strTitelTyp As String = "TAG"
        Select Case titeltype
            Case grTypFIELD, grTypTEXT, grTypCARD, grTypTABLE, grTypLIST
                strTitelTyp = titeltype
        End Select

        If title <> "" Then
            Return $"<h2 class=""field-title""{If(gHTML_TableTitleColor <> "", $" style=""color:{gHTML_TableTitleColor}""", "")}><img src=""{strTitelTyp}"" class=""title-icon"" />{title}</h2>" & vbNewLine
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Cards are paired into rows of two. With 3 items: i=0 opens a row with a card, i=1 adds a
    ''' card and closes it, and i=2 opens a new row whose closing tag is written because it is the
    ''' last item. An empty list leaves only the title and an empty grid.
    ''' </summary>
    Private Function htmlContent_AddFieldArea(title As String, contentCol As List(Of String)) As String
        Dim strHTML As String = ""
        For i = 0 To contentCol.Count - 1
            If i Mod 2 = 0 Then
                strHTML = strHTML & "<div class=""row"">" & vbNewLine
                strHTML = strHTML & "<div class=""card"">" & contentCol(i) & "</div>" & vbNewLine
                If i = contentCol.Count - 1 Then
                    strHTML = strHTML & "</div>"
                End If
            Else
                strHTML = strHTML & "<div class=""card"">" & contentCol(i) & "</div>" & vbNewLine
                strHTML = strHTML & "</div>" & vbNewLine
            End If
        Next


        Return htmlContent_AddTitle(title, grTypFIELD) & "<div class=""field-area-grid"">" & vbNewLine & strHTML & "</div>"
    End Function
    ''' <summary>
    ''' With bolCheckValue, a value that formats to blank or whitespace drops the whole field; a
    ''' false Boolean still shows as "Nein". The caption is not encoded.
    ''' </summary>
    Private Function htmlContent_AddField(caption As String, value As Object, Optional bolCheckValue As Boolean = True) As String
        Dim strValue = formatValue(value)

        If bolCheckValue Then
            If Trim(strValue) = "" Then
                Return ""
            End If
        End If

        Return $"<div class=""field-item"">
                    <div class=""field-caption"">{caption}</div>
                    <div class=""field-value"">{strValue}</div>
                </div>"


    End Function
    ''' <summary>
    ''' The phone image must be registered before the markup naming it is returned. The value is
    ''' placed unencoded both in the tel: link and as its text.
    ''' </summary>
    Private Function htmlContent_AddFieldPhone(caption As String, value As String, Optional bolCheckValue As Boolean = True) As String

        If bolCheckValue Then
            If Trim(value) = "" Then
                Return ""
            End If
        End If
        ImageAddByName("phone", "DevAV/Contacts/Phone_16x16.png")
        Return $"<div class=""field-item"">
                    <div class=""field-caption"">{caption}</div>
                    <div class=""field-item-value_box"">
                        <img src=""phone"" class=""field-item-icon"" width=""16"" height=""16"">
                        <a class=""field-value"" href=""tel:{value}"">{value}</a>
                    </div>
                </div>"


    End Function
    ''' <summary>
    ''' Mirrors the phone field: it registers the mail image and puts the value unencoded into a
    ''' mailto: link.
    ''' </summary>
    Private Function htmlContent_AddFieldMail(caption As String, value As String, Optional bolCheckValue As Boolean = True) As String
        If bolCheckValue Then
            If Trim(value) = "" Then
                Return ""
            End If
        End If

        ImageAddByName("mail", "DevAV/Contacts/Mail_16x16.png")
        Return $"<div class=""field-item"">
                    <div class=""field-caption"">{caption}</div>
                    <div class=""field-item-value_box"">
                        <img src=""mail"" class=""field-item-icon"" width=""16"" height=""16"">
                        <a class=""field-value"" href=""mailto:{value}"">{value}</a>
                    </div>
                </div>"


    End Function
    ''' <summary>
    ''' The Boolean is written into the value attribute as its text, True or False.
    ''' </summary>
    Private Function htmlContent_AddFieldCheckbox(caption As String, value As Boolean, Optional bolCheckValue As Boolean = True) As String

        If bolCheckValue Then
            If Trim(value) = "" Then
                Return ""
            End If
        End If

        Return $"<div class=""field-item"">
                    <div class=""field-caption"">{caption}</div>
                    <input class='check-box' name='checkEdit' value='{value}' />

                </div>"


    End Function
    ''' <summary>
    ''' Returns "" when no address row exists; otherwise the getAdrInfo block is wrapped in a titled
    ''' text container.
    ''' </summary>
    Private Function htmlContent_AddAdressInfo(caption As String, AdrID As Integer, Optional typ As Integer = 1) As String

        Dim dt As DataTable = C_Data.Table("SELECT  ADR.FIRMA,ADR.NUMMER, ADR.KURZBEZEICHNUNG,ADR.ANREDE,ADR.VORNAME,ADR.NAME , ADR.STRASSE , ADR.ORTTEIL ,ADR.PLZ,ADR.ORT, T_NATIONEN.LANG AS T_NATIONEN_LANG  , ADR.MOBIL, ADR.EMAIL , ADR.TELEFON  FROM ADR  LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  ADR.ID_T_NATIONEN  WHERE ADR.ID =0" & AdrID)
        If dt.Rows.Count = 0 Then Return ""

        Dim strValue = getAdrInfo(AdrID, typ)

        If strValue = "" Then
            Return strValue
        End If


        Return htmlContent_AddTitle(caption, grTypFIELD) &
            $"<div class=""text-container text-justify"">
                               {strValue}
                            </div>"


    End Function
    ''' <summary>
    ''' Caption-less form: the block gets no heading.
    ''' </summary>
    Private Function htmlContent_AddText(value As String, Optional bolCheckValue As Boolean = True) As String

        Return htmlContent_AddText("", value, bolCheckValue)
    End Function
    ''' <summary>
    ''' The value goes in raw, so HTML supplied by the caller is rendered, not escaped.
    ''' </summary>
    Private Function htmlContent_AddText(caption As String, value As String, Optional bolCheckValue As Boolean = True) As String

        If bolCheckValue Then
            If Trim(value) = "" Then
                Return ""
            End If
        End If

        Return htmlContent_AddTitle(caption, grTypTEXT) &
            $"<div class=""text-container text-justify"">
                               {value}
                            </div>"


    End Function
    ''' <summary>
    ''' Same blank check as htmlContent_AddText, but it uses its own container class and the
    ''' grTypHTML title type.
    ''' </summary>
    Private Function htmlContent_AddFreeHTML(caption As String, value As String, Optional bolCheckValue As Boolean = True) As String

        If bolCheckValue Then
            If Trim(value) = "" Then
                Return ""
            End If
        End If

        Return htmlContent_AddTitle(caption, grTypHTML) &
            $"<div class=""htmlFreetext-container"">
                               {value}
                            </div>"


    End Function


    ''' <summary>
    ''' Turns stored rich text into an HTML fragment. A byte array is loaded as RTF and has its text
    ''' blocks expanded, and a string is taken as RTF markup. Only the body content is kept, and
    ''' embedded base64 pictures are moved into the image collection.
    ''' </summary>
    Private Function htmlContent_AddRTF(IdItem As Integer, caption As String, value As Object, Optional bolCheckValue As Boolean = True) As String

        If value Is Nothing Then Return ""
        If IsDBNull(value) Then Return ""

        Dim doc As New RichEditDocumentServer()

        '******************* festlegen, wie die Export-Fonts angezeigt wird

        doc.Text = value.ToString()
        ' Inline CSS keeps the formatting inside the elements once the body is cut out below, and
        ' exporting from the body tag gives the regex a body element to match.
        doc.Options.Export.Html.CssPropertiesExportType = DevExpress.XtraRichEdit.Export.Html.CssPropertiesExportType.Inline
        doc.Options.Export.Html.ExportRootTag = DevExpress.XtraRichEdit.Export.Html.ExportRootTag.Body


        Dim strHtmlText As String
        ' Only the byte-array path expands text blocks; the string path below does not.
        If TypeOf value Is Byte() Then
            If Not Convert.IsDBNull(value) Then
                Dim stream As New MemoryStream(DirectCast(value, Byte()))
                doc.Document.LoadDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            End If


            ' Every row of T_TEXTBAUSTEIN is checked. Each occurrence of a KURZ token is replaced
            ' by LANG when PACKAGE_AUFRUF is empty, or otherwise by the result of calling the
            ' named database function.
            If doc.Text <> "" Then
                Dim dtTextBaustein As DataTable = C_Data.Table("SELECT KURZ, LANG, PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN")
                For i = 0 To dtTextBaustein.Rows.Count - 1
                    Dim ranges = doc.Document.FindAll(dtTextBaustein.Rows(i)("KURZ").ToString, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
                    If ranges.Length > 0 Then
                        Dim strPackage = dtTextBaustein.Rows(i)("PACKAGE_AUFRUF").ToString.Trim

                        If strPackage <> "" Then
                            Dim strPackageFunk = ""

                            ' "dbo.fn('x',ID)" splits into the name "dbo.fn" and the argument text
                            ' "'x',ID". Without parentheses, the name stays "" and the existence
                            ' check below finds nothing.
                            If InStr(strPackage, "(") <> 0 And Strings.Right(strPackage, 1) = ")" Then
                                strPackageFunk = Mid(strPackage, 1, InStr(strPackage, "(") - 1)
                                strPackage = Mid(strPackage, InStr(strPackage, "(") + 1)
                                strPackage = Mid(strPackage, 1, strPackage.Length - 1)
                            End If

                            ' The call goes ahead only when sysobjects holds an object of that
                            ' name that is not a procedure; otherwise the placeholder text is
                            ' used.
                            If CInt(C_Data.Table(" Select  COUNT(name)  FROM dbo.sysobjects  WHERE   id = OBJECT_ID(N'" & strPackageFunk.Replace("'", "''") & "')  AND OBJECTPROPERTY(id, N'IsProcedure') = 0 ").Rows(0)(0)) > 0 Then
                                ' Arguments are split at commas. A quoted argument stays a SQL
                                ' string literal with its quotes doubled, and any unquoted one is
                                ' replaced by IdItem, so "'x',ID" with IdItem 42 becomes "'x',42".
                                Dim strValues = strPackage.Split(",")
                                Dim strParam = ""

                                For strItemCount = 0 To strValues.Length - 1
                                    strPackage = strValues(strItemCount).ToString.Trim

                                    If Strings.Left(strPackage, 1) = "'" And Strings.Right(strPackage, 1) = "'" Then
                                        strPackage = Mid(strPackage, 2, strPackage.Length - 2)
                                        strParam = strParam & If(strParam = "", "", ",") & "'" & strPackage.Replace("'", "''") & "'"
                                    Else
                                        strParam = strParam & If(strParam = "", "", ",") & IdItem
                                    End If

                                Next

                                ' If the call fails for any reason, the marker text Fehler!!! is
                                ' substituted rather than stopping the preview.
                                Try
                                    strPackage = C_Data.Table(" SELECT " & strPackageFunk & "(" & strParam & ")").Rows(0)(0).ToString
                                Catch ex As Exception
                                    strPackage = "Fehler!!!"
                                End Try

                            Else
                                strPackage = "[Ergebnis ist nicht definiert$]"
                            End If


                        Else
                            strPackage = dtTextBaustein.Rows(i)("LANG").ToString
                        End If
                        ' Every occurrence of the token is replaced, not only the first.
                        doc.Document.ReplaceAll(dtTextBaustein.Rows(i)("KURZ").ToString, strPackage, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
                    End If

                Next

                dtTextBaustein = Nothing
            End If

        ElseIf TypeOf value Is String Then
            ' A string value is taken as RTF markup.
            doc.RtfText = value
        End If
        ' HtmlText is read before the server is disposed, so the document is no longer needed
        ' after this.
        strHtmlText = doc.HtmlText
        doc.Dispose()

        '*****************************************************
        If strHtmlText <> "" Then
            ' Only the inner body is kept. When HTML was produced but has no body element, the
            ' block is dropped; empty HTML skips this step.
            Dim DocumentContentPattern As String = "<body[^>]*?>(.*?)</body>"
            Dim DocumentMatch As Match = Regex.Match(strHtmlText, DocumentContentPattern, RegexOptions.Singleline)
            If DocumentMatch.Success Then
                strHtmlText = DocumentMatch.Groups(1).Value
            Else
                Return ""
            End If
        End If

        ' Optionale Funktion zum Verarbeiten der Attributwerte
        Dim replaceAttributeValue As Func(Of String, String, String, String) =
        Function(strHTMLTag As String, strAtribut As String, strNewAtributvalue As String) As String

            Dim regexInner As New Regex(strAtribut & "\s*=\s*""[^""]*""")
            Return regexInner.Replace(strHTMLTag, strNewAtributvalue)
        End Function

        ' Regex, um alle Attribute mit dem Bild zu durchsuchen
        Dim DocumentContentPattern_image As String = "<img[^>]*?src=""data:image/[^;]+;base64,([^""]+)""[^>]*>"

        Dim images As System.Text.RegularExpressions.MatchCollection = System.Text.RegularExpressions.Regex.Matches(strHtmlText, DocumentContentPattern_image, RegexOptions.IgnoreCase)
        Try

            ' Each base64 picture goes through replaceImage. If decoding fails, the message is
            ' shown and the HTML keeps its data URIs because the assignment is skipped, though
            ' pictures added before the failure stay in the collection.
            strHtmlText = Regex.Replace(strHtmlText, DocumentContentPattern_image, AddressOf replaceImage, RegexOptions.IgnoreCase)

        Catch ex As Exception
            ucMssgBox("Error parse img from ZUSTEXT !!!", ucMssgBoxTyp.Information, "", "")
        End Try
        '*****************************************************

        Return htmlContent_AddTitle(caption, grTypRTF) &
                $"<div class=""rtftext-container text-justify"">
                               {strHtmlText}
                            </div>"

    End Function
    ''' <summary>
    ''' Written from its caller above: the HTML control shows images by name from imgCollection, so an
    ''' embedded base64 picture is added there under a name of its own and the tag's src names it.
    ''' </summary>
    Private Function replaceImage(m As Match) As String
        ' The key comes from the current image count, so a collection holding 3 images gives
        ' "rtfimage3".
        Dim imageKey As String = "rtfimage" & imgCollection.Images.Count
        ' The base64 text from the match's first group is decoded and read as an image, then
        ' copied into a Bitmap before the stream is closed.
        Using ms As New MemoryStream(Convert.FromBase64String(m.Groups(1).Value))
            ImageAdd(imageKey, New System.Drawing.Bitmap(System.Drawing.Image.FromStream(ms)))
        End Using
        ' Only the src attribute is rewritten; the other attributes of the tag are kept.
        Return Regex.Replace(m.Value, "src\s*=\s*""[^""]*""", "src=""" & imageKey & """")
    End Function

    ''' <summary>
    ''' dtTable must not be Nothing. A table with no rows suppresses the block, including its title.
    ''' </summary>
    Private Function htmlContent_AddCard(caption As String, dtTable As DataTable) As String
        If dtTable.Rows.Count = 0 Then Return ""


        Dim strContent = Function()


                             Return ""
                         End Function

        Return htmlContent_AddTitle(caption, grTypCARD) &
                $"
                <div class=""card-area"">
                        {strContent()}
                </div>"



    End Function
    ''' <summary>
    ''' Same precondition and empty-table rule as htmlContent_AddCard.
    ''' </summary>
    Private Function htmlContent_AddList(caption As String, dtTable As DataTable) As String
        If dtTable.Rows.Count = 0 Then Return ""
        Dim strContent = Function()
                             Return ""
                         End Function
        Return htmlContent_AddTitle(caption, grTypLIST) &
            $"<div class=""list-area"">
                    <ul class=""list-items"" >
                        {strContent()}
                    </ul>
                </div>"

    End Function
    ''' <summary>
    ''' Each entry becomes one field-column inside a single field area, inserted raw. An empty list
    ''' gives "".
    ''' </summary>
    Private Function htmlContent_AddTextArray(caption As String, array As List(Of String)) As String
        If array.Count = 0 Then Return ""
        Dim strContent = Function()
                             Dim strValues As String = ""
                             For Each row In array
                                 strValues = strValues & $"<div class=""field-column"">{row}</div>"
                             Next

                             Return strValues
                         End Function

        Return htmlContent_AddTitle(caption, grTypFIELD) &
                $"
                <div class=""field-area"">
                        {strContent()}
                </div>"

    End Function

    Private Function htmlContent_AddSeparator() As String
        Return "<div class=""separator""></div>"
    End Function
    ''' <summary>
    ''' Builds one string per row, each holding a field for every column. Cells are passed as text,
    ''' so formatValue encodes them as strings instead of applying Ja/Nein or the date pattern, and
    ''' empty cells are dropped. The list suits the card-grid overload of htmlContent_AddFieldArea.
    ''' </summary>
    Private Function htmlContent_AddGridCards(dt As DataTable) As List(Of String)

        Dim strHTMLCardList As New List(Of String)
        Dim strHTMLCard = ""
        For iRow = 0 To dt.Rows.Count - 1
            strHTMLCard = ""
            For iCol = 0 To dt.Columns.Count - 1
                strHTMLCard = strHTMLCard & htmlContent_AddField(dt.Columns(iCol).Caption, dt.Rows(iRow)(iCol).ToString, True)
            Next
            strHTMLCardList.Add(strHTMLCard)
        Next
        Return strHTMLCardList
    End Function

#Region "Objekte für WebAnzeige aufbereiten"

    ''' <summary>
    ''' dtTable must not be Nothing, and zero rows return "". Header and cells use the same
    ''' per-column alignment, so numbers stay lined up under their headers. Cells get raw values, so
    ''' booleans and dates are formatted here, unlike in the grid cards. Captions are not encoded.
    ''' </summary>
    Private Function htmlContent_AddTable(caption As String, dtTable As DataTable) As String
        If dtTable.Rows.Count = 0 Then Return ""

        Dim strHTMLHeader = Function()
                                Dim strValues = ""
                                For Each col As DataColumn In dtTable.Columns
                                    strValues = strValues & $"<th{formatValueColumnCSS(col)}>{col.Caption}</th>{vbNewLine}"
                                Next
                                Return strValues
                            End Function

        Dim strHTMLCardContent = Function()
                                     Dim strValues = ""
                                     For iRow = 0 To dtTable.Rows.Count - 1

                                         ' One table row per data row, with one cell per column in
                                         ' column order.
                                         strValues = strValues & "<tr >"

                                         For iCol = 0 To dtTable.Columns.Count - 1
                                             strValues = strValues & $"<td{formatValueColumnCSS(dtTable.Columns(iCol))}>{formatValue(dtTable.Rows(iRow)(iCol))}</td>{vbNewLine}"
                                         Next
                                         strValues = strValues & "</tr >"

                                     Next
                                     Return strValues
                                 End Function

        Return htmlContent_AddTitle(caption, grTypTABLE) &
                $"
                <div class=""table-area"">
                    <table>
                        <thead>
                            <tr>
                                {strHTMLHeader()}
                            </tr>
                        </thead>
                        <tbody>
                                {strHTMLCardContent()}
                        </tbody>
                    </table>
                </div>"

    End Function

#End Region

End Class

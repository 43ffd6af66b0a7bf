' Builds and runs INSERT or UPDATE statements from a two-column array of column names and values,
' turning each value (one of the application's input controls or a plain .NET value) into a SQL
' literal before joining them. It also scales images and the form caption font by the shared zoom
' setting, and checks required input controls inside a group container. The required check walks
' nested control collections recursively, picks the empty required control with the lowest tab
' index in one collection, shows an error with its caption and focuses it, and stops all further
' searching through a shared by-reference flag. The skin routines write and read a "FontDelta"
' property on the form caption skin element, and the resize percentage is derived from that value.
Imports System.Windows.Forms
Imports MidetorControlLib
Imports MelriToGl
Imports MidetorDAL

Public Class C_Layout
    Public Shared tag As String


#Region "Formate-Routinen"
    ''' <summary>
    ''' Column 0 of pFields holds the column name and column 1 the value, and rows with an empty
    ''' name are skipped in both passes. The array is overwritten in place with literal strings, so
    ''' the caller's array no longer holds controls afterwards. pIdItemByRef "0" selects INSERT. Any
    ''' other value is placed inside an IN list, so a comma-separated id list updates several rows
    ''' at once.
    ''' </summary>
    Public Shared Sub ExecuteFormatSQL(ByVal pTableName As String, _
                                       ByVal pIdName As String, _
                                       ByRef pIdItemByRef As String, _
                                       ByRef pFields(,) As Object)
        Dim sql As String = ""

        '
        'die Felder formatieren
        '                
        For i = 0 To UBound(pFields)
            If pFields(i, 0) <> "" Then
                Dim v As String = ""
                ' The dispatch uses the runtime type name, so a control derived from one of these
                ' types does not match its base case and falls to Case Else.
                Select Case pFields(i, 1).GetType.Name
                    Case "ucText"
                        ' Single quotes are doubled and the text is wrapped as an N'...' Unicode
                        ' literal, e.g. O'Neil becomes N'O''Neil'. Empty text becomes NULL.
                        v = CType(pFields(i, 1), ucText).Value.Replace("'", "''")
                        pFields(i, 1) = IIf(v = "", "NULL", String.Format("N'{0}'", v))
                    Case "ucNumber"
                        ' Commas become dots and the value stays unquoted, so "12,5" is written as
                        ' the number 12.5.
                        v = CType(pFields(i, 1), ucNumber).Value.Replace(",", ".")
                        pFields(i, 1) = IIf(v = "", "NULL", v)
                    Case "ucDate"
                        Dim uc_D As ucDate = CType(pFields(i, 1), ucDate)
                        If uc_D.Value = "" Then
                            pFields(i, 1) = "NULL"
                        Else
                            ' The date goes through the dd.MM.yyyy text form before conversion, so
                            ' any time part of ValueDate is dropped.
                            pFields(i, 1) = c_format.TransDate_toSQL(c_format.to_string(uc_D.ValueDate, "dd.MM.yyyy"))
                        End If
                        uc_D = Nothing
                    Case "ucHelp"
                        ' The lookup id is written unquoted, as a number.
                        v = CType(pFields(i, 1), ucHelp).ValueID
                        pFields(i, 1) = IIf(v = "", "NULL", v)
                    Case "ucRTF"
                        v = CType(pFields(i, 1), ucRTF).Value.Replace("'", "''")
                        pFields(i, 1) = IIf(v = "", "NULL", String.Format("N'{0}'", v))
                    Case "ucCheckbox"
                        pFields(i, 1) = IIf(CType(pFields(i, 1), ucCheckbox).ValueChecked, 1, 0)
                    Case "String"
                        '
                        'ergänzt am 10.03.2011 bewusst leicht versteckt
                        '
                        If pFields(i, 1).ToString.ToUpper = "GETDATE()" Or _
                           Mid(pFields(i, 1).ToString.ToUpper, 1, 8) = "(SELECT " Or _
                           Mid(pFields(i, 1).ToString.ToUpper, 1, 8) = "CONVERT(" Then

                            pFields(i, 1) = pFields(i, 1).ToString
                        Else
                            v = pFields(i, 1).ToString.Replace("'", "''")
                            pFields(i, 1) = IIf(v = "", "NULL", String.Format("N'{0}'", v))
                        End If
                    Case "DateTime"
                        '
                        '00:00:00 : Cast to datetime Null
                        If pFields(i, 1).day = 1 And pFields(i, 1).month = 1 And pFields(i, 1).year = 1 Then
                            pFields(i, 1) = "NULL"
                        Else
                            pFields(i, 1) = c_format.TransDate_toSQL(c_format.to_string(pFields(i, 1), "dd.MM.yyyy"))
                        End If
                    Case "Int32", "Int64"
                        ' A whole number never converts to an empty string, so this path always
                        ' writes the digits and never NULL.
                        v = pFields(i, 1)
                        pFields(i, 1) = IIf(v = "", "NULL", v)
                    Case "Decimal", "Double"
                        v = pFields(i, 1)
                        ' The number is converted with the current culture, so a comma decimal
                        ' separator is turned into a dot, e.g. 3,75 becomes 3.75.
                        pFields(i, 1) = IIf(v = "", "NULL", v.Replace(",", "."))
                    Case "DBNull"
                        pFields(i, 1) = "NULL"
                    Case "Boolean"
                        pFields(i, 1) = If(pFields(i, 1), "1", "0")
                    Case Else
                        ' An unknown type is reported to the user and then written unquoted from
                        ' its ToString text.
                        MsgBox("Internall app Error - not defined field in 'UPDATE' statement. [MelriTo.C_Layout.ExecuteFormatSQL Sub]")
                        v = pFields(i, 1).ToString
                        pFields(i, 1) = IIf(v = "", "NULL", v)
                End Select
            End If
        Next

        ' Only the exact string "0" means a new row. Values such as "00" or "" take the UPDATE
        ' path.
        Dim isNew As Boolean = pIdItemByRef = "0"
        Dim fields As String = ""
        Dim values As String = ""
        For i = 0 To UBound(pFields)
            If pFields(i, 0) <> "" Then
                ' INSERT builds two parallel lists in the same row order. UPDATE builds "column =
                ' value" pairs in fields only.
                If isNew Then
                    fields = fields & IIf(fields = "", "", ", ") & pFields(i, 0)
                    values = values & IIf(values = "", "", ", ") & pFields(i, 1)
                Else
                    fields = String.Format("{0}{1}{2} = {3}", fields, IIf(fields = "", "", ", "), pFields(i, 0), pFields(i, 1))
                End If
            End If
        Next
        '
        'das statement vorbereiten
        '		
        If fields <> "" Then
            If isNew Then
                ' SCOPE_IDENTITY in the same batch returns the new row's identity. The "0" prefix
                ' keeps the result non-empty: an identity of 42 gives "042", and a NULL identity
                ' gives "0".
                sql = String.Format("INSERT INTO {0} ({1}) VALUES ({2}) SELECT SCOPE_IDENTITY()", pTableName, fields, values)
                pIdItemByRef = "0" & C_Data.Table(sql).Rows(0).Item(0).ToString
            Else
                sql = "UPDATE " & pTableName & " SET " & fields & " WHERE " & pIdName & " IN (" & pIdItemByRef & ")"
                C_Data.ExecuteSQL(sql)
            End If
        End If
    End Sub

    '
    'die Image-Grösse anpassen
    '
    Public Shared Function ResizeImage(ByVal pImage As System.Drawing.Image) As System.Drawing.Image
        ' Uses the shared zoom percentage as the zoom factor.
        Return ResizeImage(pImage, C_SharedData.Zoom)
    End Function
    Public Shared Function ResizeImage(ByVal pImage As System.Drawing.Image, pZoomFaktor As Integer) As Drawing.Image
        ' The scale is 20/225 at zoom 100, so a 900-pixel side becomes 80 pixels. Each 10 points
        ' above 100 adds 25% of that base, so zoom 140 doubles it. The zoom must stay above 60, or
        ' the factor is zero or negative and no valid bitmap size results.
        Dim factor As Single = 20 * (1 + 2.5 * (pZoomFaktor - 100) / 100) / 225
        Dim bitmapOrig As New Drawing.Bitmap(pImage)
        Dim bitmapNew As New Drawing.Bitmap(CInt(bitmapOrig.Width * factor), CInt(bitmapOrig.Height * factor))
        Dim graphic As Drawing.Graphics = Drawing.Graphics.FromImage(bitmapNew)

        With graphic
            ' The image is drawn 4 pixels narrower and shorter than the target, leaving an
            ' unpainted strip along the right and bottom edges.
            .DrawImage(bitmapOrig, 0, 0, bitmapNew.Width - 4, bitmapNew.Height - 4)
        End With
        ' Only the working copy is disposed. pImage stays with the caller, and the caller owns the
        ' returned bitmap.
        graphic.Dispose()
        bitmapOrig.Dispose()

        Return bitmapNew
    End Function

#End Region

#Region "Required Checks"
    ''' <summary>
    ''' The WinForms GroupBox variant never checks invisible controls and has no tab page to switch
    ''' to.
    ''' </summary>
    Public Shared Function RequiredCheck(ByVal pErrCode As String, _
                                         ByVal pGB As GroupBox) As Boolean

        Dim requiredCheckOK As Boolean = True
        RequiredCheckRecursive(requiredCheckOK, pErrCode, pGB.Controls, False, Nothing)
        Return requiredCheckOK
    End Function
    Public Shared Function RequiredCheckDX(ByVal pErrCode As String, _
                                           ByVal pGroupControl As DevExpress.XtraEditors.GroupControl) As Boolean


        Return RequiredCheckDX(pErrCode, pGroupControl, False, Nothing)
    End Function
    ''' <summary>
    ''' pTabPageByRef is used only when invisible fields are checked and the reported control is
    ''' hidden. Its parent must then be an XtraTabControl.
    ''' </summary>
    Public Shared Function RequiredCheckDX(ByVal pErrCode As String, _
                                           ByVal pGroupControl As DevExpress.XtraEditors.GroupControl, _
                                           ByVal pCheckInvisibleFields As Boolean, _
                                           ByRef pTabPageByRef As DevExpress.XtraTab.XtraTabPage) As Boolean

        Dim requiredCheckOK As Boolean = True
        If pCheckInvisibleFields Then
            RequiredCheckRecursive(requiredCheckOK, pErrCode, _
                                       pGroupControl.Controls, True, pTabPageByRef)
        Else
            RequiredCheckRecursive(requiredCheckOK, pErrCode, _
                                       pGroupControl.Controls, False, pTabPageByRef)
        End If
        Return requiredCheckOK
    End Function

    ''' <summary>
    ''' The flag is shared by every recursion level. Once one level sets it to False, each level
    ''' returns without further checks, so only one message is shown.
    ''' </summary>
    Private Shared Sub RequiredCheckRecursive(ByRef pRequiredCheckByRef As Boolean, _
                                              ByVal pErrCode As String, _
                                              ByVal pCtrlCol As Control.ControlCollection, _
                                              ByVal pCheckInvisibleFields As Boolean, _
                                              ByRef pTabPageByRef As DevExpress.XtraTab.XtraTabPage)

        If pRequiredCheckByRef Then
            Dim caption As String = ""
            Dim ctrl As Object = Nothing
            ' tabInd starts at the maximum so the first qualifying control always wins. The strict
            ' ">" keeps the earlier control on a tie, e.g. empty controls with tab indexes 5 and 3
            ' report the one at 3.
            Dim tabInd As Integer = Integer.MaxValue
            For Each ctrlObj In pCtrlCol
                'GroupBox oder Panel
                If ctrlObj.Controls.count <> 0 Then
                    RequiredCheckRecursive(pRequiredCheckByRef, pErrCode, _
                                           ctrlObj.Controls(), pCheckInvisibleFields, pTabPageByRef)
                    If Not pRequiredCheckByRef Then Exit Sub
                End If


                Select Case ctrlObj.GetType.Name
                    Case "ucDate"
                        Dim uc_D As ucDate = CType(ctrlObj, ucDate)
                        ' A control qualifies if it is required, not locked and empty, and also
                        ' visible unless invisible fields are being checked.
                        If uc_D.ValueRequired And Not uc_D.ValueLock AndAlso _
                           uc_D.Value = "" AndAlso _
                           IIf(pCheckInvisibleFields, True, uc_D.Visible) Then
                            If tabInd > uc_D.TabIndex Then
                                tabInd = uc_D.TabIndex
                                caption = uc_D.ValueCaption
                                ctrl = ctrlObj
                            End If
                        End If
                        uc_D = Nothing
                    Case "ucHelp"
                        Dim uc_h As ucHelp = CType(ctrlObj, ucHelp)
                        ' A help control in manual mode is tested on its typed Value, otherwise on
                        ' its selected ValueID.
                        If uc_h.ValueRequired And Not uc_h.ValueLock AndAlso _
                           IIf(uc_h.ValueManual, uc_h.Value, uc_h.ValueID) = "" AndAlso _
                           IIf(pCheckInvisibleFields, True, uc_h.Visible) Then

                            If tabInd > uc_h.TabIndex Then
                                tabInd = uc_h.TabIndex
                                caption = uc_h.ValueCaption
                                ctrl = ctrlObj
                            End If
                        End If
                        uc_h = Nothing
                    Case "ucNumber"
                        Dim uc_N As ucNumber = CType(ctrlObj, ucNumber)
                        If uc_N.ValueRequired And Not uc_N.ValueLock AndAlso _
                           uc_N.Value = "" AndAlso _
                           IIf(pCheckInvisibleFields, True, uc_N.Visible) Then
                            If tabInd > uc_N.TabIndex Then
                                tabInd = uc_N.TabIndex
                                caption = uc_N.ValueCaption
                                ctrl = ctrlObj
                            End If
                        End If
                        uc_N = Nothing
                    Case "ucText"
                        Dim uc_T As ucText = CType(ctrlObj, ucText)
                        If uc_T.ValueRequired And Not uc_T.ValueLock AndAlso _
                           uc_T.Value = "" AndAlso _
                           IIf(pCheckInvisibleFields, True, uc_T.Visible) Then
                            If tabInd > uc_T.TabIndex Then
                                tabInd = uc_T.TabIndex
                                caption = uc_T.ValueCaption
                                ctrl = ctrlObj
                            End If
                        End If
                        uc_T = Nothing
                    Case "ucRTF"
                        Dim uc_T As ucRTF = CType(ctrlObj, ucRTF)
                        If uc_T.ValueRequired And Not uc_T.ValueLock AndAlso _
                           uc_T.Value = "" AndAlso _
                           IIf(pCheckInvisibleFields, True, uc_T.Visible) Then
                            If tabInd > uc_T.TabIndex Then
                                tabInd = uc_T.TabIndex
                                caption = uc_T.ValueCaption
                                ctrl = ctrlObj
                            End If
                        End If
                        uc_T = Nothing
                    Case "ucPathChooser"
                        Dim uc_PC As ucPathChooser = CType(ctrlObj, ucPathChooser)
                        ' A path chooser also has to be enabled to count as missing.
                        If uc_PC.ValueRequired And uc_PC.ValueEnabled And Not uc_PC.ValueLock AndAlso _
                           uc_PC.Value = "" AndAlso _
                           IIf(pCheckInvisibleFields, True, uc_PC.Visible) Then
                            If tabInd > uc_PC.TabIndex Then
                                tabInd = uc_PC.TabIndex
                                caption = uc_PC.ValueCaption
                                ctrl = ctrlObj
                            End If
                        End If
                        uc_PC = Nothing
                End Select
            Next
            If Not IsNothing(ctrl) Then
                ' A hidden control is only reported when invisible fields are checked. The given
                ' tab page is brought to front first so the focus target can be shown.
                If ctrl.visible = False And pCheckInvisibleFields Then
                    CType(pTabPageByRef.Parent, DevExpress.XtraTab.XtraTabControl).SelectedTabPage = pTabPageByRef
                End If
                ' The error message carries the caption of the control with the lowest tab index.
                C_MssgBox.Meldung("FE-GL-49{" & caption & "}", ucMssgBoxTyp.Fehler, "", "")

                ctrl.Focus()

                ' Clearing the flag makes the public check return False and stops the outer
                ' recursion.
                pRequiredCheckByRef = False
            End If

        End If
    End Sub
#End Region

#Region "Skin Routinen"
    Public Shared Sub SetHeightOfHeaderForm(ByRef pProviderByRef As DevExpress.Skins.ISkinProvider)
        ' The value equals 8.25 × zoom / 100 rounded, e.g. zoom 100 gives 8 and zoom 120 gives 10.
        ' The forced look-and-feel change makes skinned forms apply it.
        DevExpress.Skins.FormSkins.GetSkin(pProviderByRef)(DevExpress.Skins.FormSkins.SkinFormCaption).Properties("FontDelta") = CInt(8.25 * (1 + (C_SharedData.Zoom - 100) / 100))
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub
    Public Shared Function GetFontSizeDeltaIndex(ByRef pProviderByRef As DevExpress.Skins.ISkinProvider) As Integer
        ' The default is 1 when the skin element has no FontDelta property.
        Dim result As Integer = 1
        Dim el As DevExpress.Skins.SkinElement = DevExpress.Skins.FormSkins.GetSkin(pProviderByRef)(DevExpress.Skins.FormSkins.SkinFormCaption)

        If el.Properties.ContainsProperty("FontDelta") Then
            result = el.Properties("FontDelta")

        End If
        Return result
    End Function

    Public Shared Function GetResisePercentage(ByRef pProviderByRef As DevExpress.Skins.ISkinProvider) As Decimal
        Dim fontDelta As Integer = GetFontSizeDeltaIndex(pProviderByRef)
        'Metro Theme: Delta 2 = 10%?
        fontDelta = fontDelta / 2
        Dim result As Double = (1 + fontDelta / 10) + 0.05

        Return result
    End Function


#End Region
End Class

' Turns a two-column array of column names and values (editor controls, plain .NET values or raw
' SQL fragments) into SQL literal text, then runs either an INSERT that returns the new identity
' or an UPDATE over a list of IDs. It also scales images and the form caption font by the shared
' zoom percentage. Finally, it walks control trees to find an empty required field, shows message
' FE-GL-49 with that field's caption and focuses it. ExecuteFormatSQL rewrites the caller's array
' in place before building the statement, so afterwards the array holds SQL text rather than
' controls.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms
Imports System.Drawing
Imports ObraBex
Imports LanviVo.CommExtensions
Imports CalbeTra
Imports DorlaVex
Imports DevExpress.Skins


Public Class C_Layout
    ''' <summary>
    ''' Column i of fields is (name, value), and rows whose name is empty are skipped in both
    ''' passes. ID_Item "0" selects INSERT, and on return it holds "0" followed by the new identity,
    ''' e.g. identity 42 gives "042". Because "042" differs from "0", a later call with the same
    ''' variable updates that row instead of inserting again.
    ''' </summary>
    Public Shared Sub ExecuteFormatSQL(TableName As String, IDname As String, ByRef ID_Item As String, ByRef fields(,) As Object)
        Dim myTBL As String = ""
        Dim isInsert As Boolean
        Dim SpName As String
        Dim SpValue As String

        ' First pass, which replaces every value with its SQL text. The converted values are
        ' Strings, so feeding the same array through again would quote them a second time, e.g.
        ' N'abc' would become N'N''abc'''.
        For i As Integer = 0 To UBound(fields)
            'Formatierung, so dass in SQL-TABLE geschrieben wird kann
            If fields(i, 0) <> "" Then
                Dim midetorValue As String = ""
                ' Nothing becomes the bare keyword NULL, not the quoted string 'NULL'.
                If fields(i, 1) Is Nothing Then
                    fields(i, 1) = "NULL"
                ElseIf TypeOf (fields(i, 1)) Is IMidetorControls Then
                    Dim midetorCtrl As IMidetorControls = fields(i, 1)
                    ' Nothing, DBNull and an empty string all count as empty here. Any other value
                    ' is rendered by the control's own ToSQL.
                    If midetorCtrl.ValueEdit Is Nothing OrElse IsDBNull(midetorCtrl.ValueEdit) OrElse midetorCtrl.ValueEdit.ToString = "" Then
                        fields(i, 1) = "NULL"
                    Else
                        If TypeOf (fields(i, 1)) Is MidetorCheckEdit Then
                            fields(i, 1) = CType(fields(i, 1), MidetorCheckEdit).ToSQL
                        ElseIf TypeOf (fields(i, 1)) Is MidetorHelpEdit Then
                            fields(i, 1) = CType(fields(i, 1), MidetorHelpEdit).ToSQL
                        ElseIf TypeOf (fields(i, 1)) Is MidetorNumberEdit Then
                            fields(i, 1) = CType(fields(i, 1), MidetorNumberEdit).ToSQL
                        ElseIf TypeOf (fields(i, 1)) Is MidetorTextEdit Then
                            fields(i, 1) = CType(fields(i, 1), MidetorTextEdit).ToSQL
                        ElseIf TypeOf (fields(i, 1)) Is MidetorRtfEdit Then
                            fields(i, 1) = CType(fields(i, 1), MidetorRtfEdit).ToSQL
                        ElseIf TypeOf (fields(i, 1)) Is MidetorDateEdit Then
                            fields(i, 1) = CType(fields(i, 1), MidetorDateEdit).ToSQL
                        Else
                            ' For an unlisted control type the user sees the message, and the
                            ' value's ToString is still written unquoted.
                            MsgBox("Internall app Error - not defined field in 'UPDATE' statement. [MidetorComm.C_Layout.ExecuteFormatSQL Sub]")
                            midetorValue = fields(i, 1).ToString
                            fields(i, 1) = IIf(midetorValue = "", "NULL", midetorValue)
                        End If
                    End If
                    midetorCtrl = Nothing
                Else
                    ' Dispatch is on the runtime type's short name, so a subclass with a different
                    ' name falls through to Case Else.
                    Dim typeName As String = fields(i, 1).GetType.Name
                    Select Case typeName
                        Case "ucText"
                            ' Single quotes are doubled and the text is wrapped as a Unicode
                            ' literal, e.g. O'Neil becomes N'O''Neil'. Empty text becomes NULL.
                            midetorValue = DirectCast(fields(i, 1), ucText).Value.Replace("'", "''")
                            fields(i, 1) = IIf(midetorValue = "", "NULL", String.Format("N'{0}'", midetorValue))
                        Case "ucNumber"
                            ' A decimal comma is turned into the SQL decimal point, e.g. "3,5"
                            ' becomes 3.5, and the result is left unquoted.
                            midetorValue = DirectCast(fields(i, 1), ucNumber).Value.Replace(",", ".")
                            fields(i, 1) = IIf(midetorValue = "", "NULL", midetorValue)
                        Case "ucDate"
                            Dim fld As ucDate = fields(i, 1)
                            If fld.Value = "" Then
                                fields(i, 1) = "NULL"
                            Else
                                ' The date is first formatted as dd.MM.yyyy text and then handed
                                ' to c_format.TransDate_toSQL for the SQL form.
                                fields(i, 1) = c_format.TransDate_toSQL(c_format.to_string(fld.ValueDate, "dd.MM.yyyy"))
                            End If
                            fld = Nothing
                        Case "ucHelp"
                            ' The selected ID is written unquoted rather than the displayed text.
                            midetorValue = DirectCast(fields(i, 1), ucHelp).ValueID
                            fields(i, 1) = IIf(midetorValue = "", "NULL", midetorValue)
                        Case "ucRTF"
                            midetorValue = DirectCast(fields(i, 1), ucRTF).Value.Replace("'", "''")
                            fields(i, 1) = IIf(midetorValue = "", "NULL", String.Format("N'{0}'", midetorValue))
                        Case "ucCheckbox"
                            fields(i, 1) = IIf(DirectCast(fields(i, 1), ucCheckbox).ValueChecked, 1, 0)
                        ' GETDATE(), and any text whose first 8 characters are "(SELECT " or
                        ' "CONVERT(" ignoring case, passes through as a raw SQL expression.
                        ' Everything else is quoted, so "(select max(x) from t)" stays raw while
                        ' "select 1" becomes N'select 1'.
                        Case "String"
                            'Muss ersetzt werden können (', D.H. z.b. 'wahr
                            'sonst ist zu viel
                            If fields(i, 1).ToString().Equals("GETDATE()", StringComparison.CurrentCultureIgnoreCase) _
                                Or Mid(fields(i, 1).ToString().ToUpper(), 1, 8) = "(SELECT " _
                                Or Mid(fields(i, 1).ToString().ToUpper(), 1, 8) = "CONVERT(" Then
                                fields(i, 1) = fields(i, 1).ToString()
                            Else
                                midetorValue = fields(i, 1).ToString.Replace("'", "''")
                                fields(i, 1) = IIf(midetorValue = "", "NULL", String.Format("N'{0}'", midetorValue))
                            End If
                        Case "DateTime"
                            ' Day, month and year all equal to 1 (the DateTime default) is treated
                            ' as no date and becomes NULL. The time part is not looked at.
                            If fields(i, 1).day = 1 And fields(i, 1).month = 1 And fields(i, 1).year = 1 Then
                                fields(i, 1) = "NULL"
                            Else
                                fields(i, 1) = c_format.TransDate_toSQL(c_format.to_string(fields(i, 1), "dd.MM.yyyy"))
                            End If
                        Case "Int32", "Int64"
                            midetorValue = fields(i, 1)
                            fields(i, 1) = IIf(midetorValue = "", "NULL", midetorValue)
                        Case "Decimal", "Double"
                            ' The implicit string conversion uses the current culture, so under a
                            ' comma-decimal culture 2.5 becomes "2,5" and then "2.5".
                            midetorValue = fields(i, 1)
                            fields(i, 1) = IIf(midetorValue = "", "NULL", midetorValue.Replace(",", "."))
                        Case "DBNull"
                            fields(i, 1) = "NULL"
                        Case "Boolean"
                            ' Booleans are stored as 1 or 0.
                            fields(i, 1) = If(CBool(fields(i, 1)), "1", "0")
                        Case "TimeEdit"
                            ' EditValue is reached late-bound. Nothing, or a date in year 1 on 1
                            ' January, becomes NULL; any other value goes through
                            ' TransDateTime_toSQL.
                            If fields(i, 1).Editvalue = Nothing Then
                                fields(i, 1) = "NULL"
                            Else
                                If fields(i, 1).Editvalue.day = 1 And fields(i, 1).Editvalue.month = 1 And fields(i, 1).Editvalue.year = 1 Then
                                    fields(i, 1) = "NULL"
                                Else
                                    fields(i, 1) = c_format.TransDateTime_toSQL(fields(i, 1).Editvalue)
                                End If
                            End If
                        Case Else
                            MsgBox("Internall app Error - not defined field in 'UPDATE' statement. [MidetorComm.C_Layout.ExecuteFormatSQL Sub]")
                            midetorValue = fields(i, 1).ToString
                            fields(i, 1) = IIf(midetorValue = "", "NULL", midetorValue)
                    End Select
                End If
            End If
        Next

        ' INSERT is chosen only when ID_Item is exactly "0". Any other text, including "" or "00",
        ' leads to an UPDATE.
        isInsert = (ID_Item = "0")
        SpName = ""
        SpValue = ""

        For i As Integer = 0 To UBound(fields)
            If fields(i, 0) <> "" Then
                If isInsert Then
                    ' INSERT builds matching comma-separated column and value lists. UPDATE builds
                    ' "col = value" pairs in the same order.
                    SpName = SpName & IIf(SpName = "", "", ", ") & fields(i, 0)
                    SpValue = SpValue & IIf(SpValue = "", "", ", ") & fields(i, 1)
                Else
                    SpName = String.Format("{0}{1}{2} = {3}", SpName, IIf(SpName = "", "", ", "), fields(i, 0), fields(i, 1))
                End If
            End If
        Next

        ' If no row had a column name, no SQL runs and ID_Item is left unchanged.
        If SpName <> "" Then
            If isInsert Then
                ' SELECT SCOPE_IDENTITY() runs in the same batch, so the identity created by this
                ' INSERT comes back as the first cell of the result table.
                myTBL = String.Format("INSERT INTO {0} ({1}) VALUES ({2}) SELECT SCOPE_IDENTITY()", TableName, SpName, SpValue)
                ID_Item = "0" & C_Data.Table(myTBL).Rows(0)(0).ToString
            Else
                ' The ID text goes inside IN (...), so "5,7" updates both rows 5 and 7.
                myTBL = "UPDATE " & TableName & " SET " & SpName & " WHERE " & IDname & " IN (" & ID_Item & ")"
                C_Data.ExecuteSQL(myTBL)
            End If
        End If
    End Sub


    Public Shared Function ResizeImage(image As Image) As Image
        ' Uses the application-wide zoom percentage.
        Return ResizeImage(image, C_SharedData.Zoom)
    End Function

    Public Shared Function ResizeImage(image As Image, ZoomFaktor As Integer) As Image

        ' At zoom 100 the factor is 20/225, so a 225 px wide image becomes 20 px. At zoom 140 it
        ' is 40/225. The factor is positive only for zoom above 60, and at 60 the target size is
        ' 0.
        Dim Faktor As Single = 20.0 * (1.0 + 2.5 * (ZoomFaktor - 100) / 100) / 225
        ' Drawing goes through a copy, which is disposed afterwards, so the source image is never
        ' changed. The caller owns the returned bitmap.
        Dim bmp As Bitmap = New Bitmap(image)
        Dim bmpDest As Bitmap = New Bitmap(CInt(bmp.Width * Faktor), CInt(bmp.Height * Faktor))

        Dim grD As Graphics = Graphics.FromImage(bmpDest)
        ' Drawing into a rectangle 4 px smaller leaves a strip along the right and bottom edges
        ' unpainted, e.g. a 20×20 result carries a 16×16 picture.
        grD.DrawImage(bmp, 0, 0, bmpDest.Width - 4, bmpDest.Height - 4)
        grD.Dispose()
        bmp.Dispose()

        Return bmpDest

    End Function

    ''' <summary>
    ''' Fehlermeldung mit Parameter CtrlName = FE-GL-49
    ''' </summary>
    Public Shared Function RequiredCheck(errCode As String, gb As GroupBox) As Boolean
        ' Stays True unless the recursive walk reports a missing field, in which case the message
        ' has already been shown.
        Dim checkResult As Boolean = True

        ' Hidden fields are ignored here and no tab page is switched.
        RequiredCheckRecursive(checkResult, errCode, gb.Controls, False, Nothing)

        Return checkResult
    End Function
    ''' <summary>
    ''' Fehlermeldung mit Parameter CtrlName = FE-GL-49
    ''' </summary>
    Public Shared Function RequiredCheckDX(Optional errCode As String = Nothing, Optional gc As DevExpress.XtraEditors.GroupControl = Nothing) As Boolean

        ' Checks only visible fields and passes no tab page.
        Return RequiredCheckDX(errCode, gc, False, Nothing)
    End Function
    ''' <summary>
    ''' Fehlermeldung mit Parameter CtrlName = FE-GL-49
    ''' </summary>
    Public Shared Function RequiredCheckDX(errCode As String, gc As DevExpress.XtraEditors.GroupControl, checkInvisibleFields As Boolean, ByRef tabPage As DevExpress.XtraTab.XtraTabPage) As Boolean
        Dim RequiredCheck As Boolean = True

        ' When checkInvisibleFields is True, hidden fields count as well, and tabPage is the page
        ' that is selected if the reported field is hidden.
        If checkInvisibleFields = True Then
            RequiredCheckRecursive(RequiredCheck, errCode, gc.Controls, True, tabPage)
        Else
            RequiredCheckRecursive(RequiredCheck, errCode, gc.Controls, False, tabPage)
        End If
        Return RequiredCheck
    End Function

    ''' <summary>
    ''' Walks one control collection depth-first. A container's children are checked the moment the
    ''' container is reached, and an error found there ends the whole walk at once. So a missing
    ''' field inside a container wins over a lower-TabIndex sibling that comes later in the
    ''' collection. Only siblings at one level are compared by TabIndex.
    ''' </summary>
    Private Shared Sub RequiredCheckRecursive(ByRef pRequiredCheckByRef As Boolean, pErrCode As String, pCtrlCol As Control.ControlCollection, pCheckInvisibleFields As Boolean, ByRef pTabPageByRef As DevExpress.XtraTab.XtraTabPage)

        ' Once a field has been reported, every further call does nothing.
        If pRequiredCheckByRef Then
            Dim ctrlCaption As String = ""
            Dim ctrlWithError As Object = Nothing
            ' Starting at Integer.MaxValue means the first candidate is always taken. The strict
            ' comparison below keeps the earlier control when two TabIndex values are equal.
            Dim tabIndex As Integer = Integer.MaxValue
            For Each itm As Object In pCtrlCol
                If itm.Controls.count <> 0 Then
                    'Nur bei Controlsammlungen Rekursiv aufrufen
                    RequiredCheckRecursive(pRequiredCheckByRef, pErrCode, itm.Controls, pCheckInvisibleFields, pTabPageByRef)
                    If Not pRequiredCheckByRef Then Exit Sub
                End If
                If TypeOf (itm) Is IMidetorControls Then
                    Dim objCtrl As IMidetorControls = itm
                    Dim ctrl As Control = itm
                    ' A Nothing EditValue gives Nothing from ?.ToString, and VB string comparison
                    ' treats Nothing as "", so it counts as empty. Locked fields are never
                    ' reported.
                    If objCtrl.ValueRequired And Not objCtrl.ValueLock And objCtrl.ValueEdit?.ToString = "" And (pCheckInvisibleFields OrElse ctrl.Visible) Then
                        If tabIndex > ctrl.TabIndex Then
                            tabIndex = ctrl.TabIndex
                            ctrlCaption = objCtrl.ValueCaption
                            ctrlWithError = itm
                        End If
                    End If
                    objCtrl = Nothing
                Else
                    ' As in ExecuteFormatSQL, types are matched by name, and unlisted types are
                    ' never reported.
                    Dim typeName As String = itm.GetType.Name
                    Select Case typeName
                        Case "ucDate"
                            Dim fld As ucDate = itm
                            If (fld.ValueRequired And Not fld.ValueLock And fld.Value = "" And (pCheckInvisibleFields OrElse fld.Visible)) Then
                                If tabIndex > fld.TabIndex Then
                                    tabIndex = fld.TabIndex
                                    ctrlCaption = fld.ValueCaption
                                    ctrlWithError = itm
                                End If
                            End If
                            fld = Nothing
                        Case "ucHelp"
                            Dim fld As ucHelp = itm
                            ' Manually entered help fields are judged by their typed text, and the
                            ' others by the selected ID.
                            If (fld.ValueRequired And Not fld.ValueLock And IIf(fld.ValueManual, fld.Value, fld.ValueID) = "" And (pCheckInvisibleFields OrElse fld.Visible)) Then
                                If tabIndex > fld.TabIndex Then
                                    tabIndex = fld.TabIndex
                                    ctrlCaption = fld.ValueCaption
                                    ctrlWithError = itm
                                End If
                            End If
                            fld = Nothing
                        Case "ucNumber"
                            Dim fld As ucNumber = itm
                            If (fld.ValueRequired And Not fld.ValueLock And fld.Value = "" And (pCheckInvisibleFields OrElse fld.Visible)) Then
                                If tabIndex > fld.TabIndex Then
                                    tabIndex = fld.TabIndex
                                    ctrlCaption = fld.ValueCaption
                                    ctrlWithError = itm
                                End If
                            End If
                            fld = Nothing
                        Case "ucText"
                            Dim fld As ucText = itm
                            If (fld.ValueRequired And Not fld.ValueLock And fld.Value = "" And (pCheckInvisibleFields OrElse fld.Visible)) Then
                                If tabIndex > fld.TabIndex Then
                                    tabIndex = fld.TabIndex
                                    ctrlCaption = fld.ValueCaption
                                    ctrlWithError = itm
                                End If
                            End If
                            fld = Nothing
                        Case "ucRTF"
                            Dim fld As ucRTF = itm
                            If (fld.ValueRequired And Not fld.ValueLock And fld.Value = "" And (pCheckInvisibleFields OrElse fld.Visible)) Then
                                If tabIndex > fld.TabIndex Then
                                    tabIndex = fld.TabIndex
                                    ctrlCaption = fld.ValueCaption
                                    ctrlWithError = itm
                                End If
                            End If
                            fld = Nothing
                        Case "ucPathChooser"
                            Dim fld As ucPathChooser = itm
                            ' A path chooser is reported only while it is enabled.
                            If (fld.ValueRequired And fld.ValueEnabled And Not fld.ValueLock And fld.Value = "" And (pCheckInvisibleFields OrElse fld.Visible)) Then
                                If tabIndex > fld.TabIndex Then
                                    tabIndex = fld.TabIndex
                                    ctrlCaption = fld.ValueCaption
                                    ctrlWithError = itm
                                End If
                            End If
                            fld = Nothing
                    End Select
                End If
            Next
            ' The lowest-TabIndex empty required field at this level is reported, and only one
            ' message is shown per check.
            If Not IsNothing(ctrlWithError) Then
                ' Needs a non-null page whose parent is an XtraTabControl. The page passed in is
                ' selected, not one looked up from the field.
                If ctrlWithError.visible = False And pCheckInvisibleFields = True Then
                    'It is the field of a different TabPage --> jump to this page
                    CType(pTabPageByRef.Parent, DevExpress.XtraTab.XtraTabControl).SelectedTabPage = pTabPageByRef
                End If
                ' The caption goes in braces after the code as the message parameter, e.g.
                ' FE-GL-49{Name}.
                C_MssgBox.Meldung("FE-GL-49{" & ctrlCaption & "}", ucMssgBoxTyp.Fehler, "", "")
                ctrlWithError.Focus()
                ' Clearing the flag makes every outer level leave through the Exit Sub after its
                ' recursive call.
                pRequiredCheckByRef = False
            End If
        End If

    End Sub

    Public Shared Sub SetHeightOfHeaderForm(ByRef provider As ISkinProvider)
        Dim element As SkinElement = FormSkins.GetSkin(provider)(FormSkins.SkinFormCaption)
        ' Zoom 100 gives CInt(8.25) = 8, and zoom 120 gives CInt(9.9) = 10.
        element.Properties("FontDelta") = CInt(8.25 * (1 + (C_SharedData.Zoom - 100) / 100))
        ' Tells DevExpress that the look and feel changed, so the new skin property takes effect.
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub
    Public Shared Function GetFontSizeDeltaIndex(ByRef provider As ISkinProvider) As Integer
        ' Returns 1 when the caption skin element has no FontDelta property.
        GetFontSizeDeltaIndex = 1
        Dim element As SkinElement = FormSkins.GetSkin(provider)(FormSkins.SkinFormCaption)
        If element.Properties.ContainsProperty("FontDelta") Then
            GetFontSizeDeltaIndex = element.Properties("FontDelta")
        End If
        Return GetFontSizeDeltaIndex
    End Function
    Public Shared Function GetResisePercentage(ByRef provider As ISkinProvider) As Decimal
        Dim fontSizeDeltaIndex As Integer = GetFontSizeDeltaIndex(provider)
        ' CInt rounds halves to even, so a delta of 5 gives 2 and a delta of 8 gives 4.
        fontSizeDeltaIndex = CInt(fontSizeDeltaIndex / 2)
        ' Delta 8 gives 1 + 0.4 + 0.05 = 1.45, and the default delta of 1 gives 1.05. The Double
        ' is converted to Decimal on return.
        Dim resisePercentage As Double = 1 + fontSizeDeltaIndex / 10 + 0.05
        Return resisePercentage
    End Function
End Class

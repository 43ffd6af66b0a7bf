' Loads every T_OBRINO_SCHUTZOBJEKT row into gcData, ordered by ID, with its control measure's
' short and long text from a LEFT JOIN, so rows without a measure stay with empty measure columns.
' Column captions come from the matching editors, and any other field is hidden. The row whose ID
' equals pSelID is then focused, and the ID editor is left locked.
Imports DorlaVex

''' <summary>
''' Written for the build: RefreshGrid, which no piece of this form holds, as the sibling F_A_T_OBRINO_* forms have it.
''' </summary>
Partial Public Class F_A_T_OBRINO_SCHUTZOBJEKT

    ''' <summary>
    ''' A pSelID of 0 focuses no row, because Nothing for an Integer is 0.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim KeyValue As Integer
        Dim sSQL As String = " SELECT T_OBRINO_SCHUTZOBJEKT.ID  ,T_OBRINO_SCHUTZOBJEKT.NUMMER  ,T_OBRINO_SCHUTZOBJEKT.KURZ  ,T_OBRINO_SCHUTZOBJEKT.LANG  ,T_OBRINO_SCHUTZOBJEKT.ID_T_OBRINO_MASSNAHMEN, T_OBRINO_MASSNAHMEN.KURZ T_OBRINO_MASSNAHMEN_KURZ, T_OBRINO_MASSNAHMEN.LANG T_OBRINO_MASSNAHMEN_LANG  ,T_OBRINO_SCHUTZOBJEKT.LDNR  ,T_OBRINO_SCHUTZOBJEKT.STANDART  ,T_OBRINO_SCHUTZOBJEKT.UNZULASSIG  FROM T_OBRINO_SCHUTZOBJEKT   LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = T_OBRINO_SCHUTZOBJEKT.ID_T_OBRINO_MASSNAHMEN    ORDER BY T_OBRINO_SCHUTZOBJEKT.ID "
        gcData.DataSource = C_Data.Table(sSQL)
        With gvData
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "T_OBRINO_MASSNAHMEN_KURZ"
                        .Columns(i).Caption = uchMassnahmenart.ValueCaption
                    ' ID_T_OBRINO_MASSNAHMEN and T_OBRINO_MASSNAHMEN_LANG are hidden here but
                    ' remain in the data source.
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next i
        End With
        gvData.ClearGrouping()
        gcData.ForceInitialize()

        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> Nothing Then
            ' KeyValue is still 0, so the search starts at the first row, and pSelID is compared
            ' as display text, so 12 matches an ID cell showing "12". Integer.MinValue means no
            ' row has that ID.
            KeyValue = gvData.LocateByDisplayText(KeyValue, gvData.Columns("ID"), pSelID)
            If KeyValue <> Integer.MinValue Then gvData.FocusedRowHandle = KeyValue
        End If
        ' The ID stays read-only while browsing.
        ucnTabelleID.ValueLock = True
    End Sub

End Class

' Builds one step of a tile-based wizard. The constructor uses the table name and step number to
' choose which choice tiles and which caption the step shows, and AddTile renders each choice as a
' wide colored tile whose Tag carries its return value. Clicking a tile stores that Tag in
' ReturnValue and reports the step as completed. Except for LOSVORGABE, it also remembers the
' choice per user and ACL under a key built from table, node tag and step. When the control is
' added to the wizard, PreloadLastOptions replays the remembered choice by clicking the matching
' tile, which runs the same click path.
Imports MidetorLocCore.C_Loc
Imports LanviVo
Imports LanviVo.C_SharedData

Public Class ucVermAuswahl
    ''' <summary>
    ''' Labels loaded once in the constructor and reused by several steps and by the click handler,
    ''' looked up by their numeric id as a string, e.g. "2624".
    ''' </summary>
    Private ReadOnly ColStringGlobal As Collection

    ''' <summary>
    ''' Settings key under which the last chosen tile Tag is stored and read back; it is fixed at
    ''' construction.
    ''' </summary>
    Private ReadOnly strWizardKeySettings As String
    ''' <summary>
    ''' Table name that drives the tile set, the tile layout and whether choices are remembered;
    ''' "LOSVORGABE" switches to the anchored layout and turns off both saving and preloading.
    ''' </summary>
    Private ReadOnly table As String

    ''' <summary>
    ''' Lade default image
    ''' </summary>
    Private ReadOnly tileIMG As Image

    ''' <summary>
    ''' Typen des Vermessungsangebots
    ''' </summary>
    ''' <param name="pTtable"></param>
    ''' <param name="pNodeTag"></param>
    ''' <param name="pSteps"></param>
    Public Sub New(ByVal pTtable As String, ByVal pNodeTag As String, pSteps As Integer)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        table = pTtable

        ' The designer's first tile only serves as an image template; if the group is empty,
        ' tileIMG stays Nothing and the tiles show no image.
        If tg.Items.Count > 0 Then
            tileIMG = tg.Items(0).Image
        End If
        'Alle vorhanden Items aus entfernen
        tg.Items.Clear()

        'Hier die Kachel füllen
        ColStringGlobal = LoadColString(0, "1930,1931,2622,2624,2628,1124", "")
        ' For example, table "RECH_KOPF", node tag "K1" and step 3 give "WIZARD_RECH_KOPF_K1_3",
        ' so each table, node and step remembers its own choice.
        strWizardKeySettings = "WIZARD_" & table & "_" & pNodeTag & "_" & pSteps

        'Add Wizzard Tiles A&W Kopf X1
        If pSteps = 1 Then
            UcName = "AUSWAHL_TYP"
            Select Case table
                Case "LOSVORGABE"
                    Dim col As Collection = LoadColString(0, "2652,2653,2654", "")
                    Caption = col.Item("2652") & vbCrLf &
                              col.Item("2653") & " / " &
                              col.Item("2654") & vbCrLf &
                              MeldungText("IN-HE-16")
                    ' Tags 100 and 200 are what ReturnValue receives; no LOSVORGABE tile has Tag
                    ' -1, which PreloadLastOptions relies on.
                    AddTile(100, col.Item("2653"), MeldungText("IN-HE-17"), Color.FromArgb(0, 160, 2))
                    AddTile(200, col.Item("2654"), MeldungText("IN-HE-18"), Color.FromArgb(0, 171, 220))
                    Exit Sub
                Case "ANGEBOT_KOPF"
                    Dim col As Collection = LoadColString(0, "1927,1928,2628,1929", "")

                    ' Without this license only tile 1 is offered, so the step shows a single
                    ' choice.
                    Dim rechfaLiz As Boolean = Lizenz("RECHFA_ARTIKEL") > 0

                    AddTile(1, col.Item("1927"), MeldungText("IN-AN-01"), Color.FromArgb(0, 160, 2))
                    If rechfaLiz Then AddTile(2, col.Item("1928"), MeldungText("IN-AN-02"), Color.FromArgb(0, 171, 220))
                    If rechfaLiz Then AddTile(3, col.Item("1929"), MeldungText("IN-AN-03"), Color.FromArgb(91, 177, 191))
                    Caption = MeldungText("IN-G1-08{" & col.Item("2628") & "}")
                    Exit Sub
                Case "RECH_KOPF"
                    Dim col As Collection = LoadColString(0, "1122,1123,1124,1125,1126,1127,1977,2473", "")

                    Dim rechfaLiz As Boolean = Lizenz("RECHFA_ARTIKEL") > 0

                    ' Tiles appear in the order they are added, so tile 5 comes first although its
                    ' Tag is the highest; the Tags, not the positions, identify the choice.
                    AddTile(5, col.Item("1122"), MeldungText("IN-RE-01"), Color.FromArgb(91, 177, 191))
                    AddTile(1, col.Item("1123"), MeldungText("IN-RE-02"), Color.FromArgb(0, 160, 2))
                    If rechfaLiz Then AddTile(2, col.Item("1124"), MeldungText("IN-RE-03"), Color.FromArgb(0, 171, 220))
                    If rechfaLiz Then AddTile(3, col.Item("1125"), MeldungText("IN-RE-04"), Color.FromArgb(91, 177, 191))

                    AddTile(4, col.Item("1977"), MeldungText("IN-RE-05"), Color.FromArgb(91, 177, 191))
                    Caption = MeldungText("IN-G1-08{" & col.Item("2473") & "}")
                    Exit Sub
                Case "COPY_RECH_KOPF"

                    Dim col As Collection = LoadColString(0, "1124,1125,2473", "")
                    ' Without the license this step shows only the caption and no tile, so there
                    ' is nothing to click.
                    If Lizenz("RECHFA_ARTIKEL") > 0 Then
                        AddTile(1, col.Item("1124"), MeldungText("IN-RE-07"), Color.FromArgb(0, 171, 220))
                        AddTile(2, col.Item("1125"), MeldungText("IN-RE-08"), Color.FromArgb(0, 171, 220))
                    End If
                    Caption = MeldungText("IN-G1-08{" & col.Item("2473") & "}")
                    Exit Sub
                Case "COPY_ANGEBOT_KOPF"
                    Dim col As Collection = LoadColString(0, "1927,1928,2628,1929", "")
                    If Lizenz("RECHFA_ARTIKEL") > 0 Then
                        AddTile(2, col.Item("1928"), MeldungText("IN-AN-02"), Color.FromArgb(0, 171, 220))
                        AddTile(3, col.Item("1929"), MeldungText("IN-AN-03"), Color.FromArgb(91, 177, 191))
                    End If
                    Caption = MeldungText("IN-G1-08{" & col.Item("2628") & "}")
                    Exit Sub
            End Select
        End If

        'Add Wizzard Tiles A&W Kopf X2
        If pSteps = 2 Then
            Select Case table
                Case "LOSVORGABE"
                    'Holz oder Artikel
                    UcName = "AUSWAHL_TYP"
                    Dim col As Collection = LoadColString(0, "2655,2656,2657", "")
                    Caption = col.Item("2655") & vbCrLf &
                              col.Item("2656") & " / " &
                              col.Item("2657") & vbCrLf &
                              MeldungText("IN-HE-16")
                    AddTile(100, col.Item("2656"), MeldungText("IN-HE-19"), Color.FromArgb(0, 160, 2))
                    AddTile(200, col.Item("2657"), MeldungText("IN-HE-20"), Color.FromArgb(0, 171, 220))
                ' Every table other than LOSVORGABE gets this generic pair with Tags 1 and 0.
                Case Else
                    'Eigene Auswahl
                    UcName = "AUSWAHL_START"
                    AddTile(1, ColStringGlobal.Item("1930"), MeldungText("IN-G1-09"), Color.FromArgb(0, 171, 220))
                    AddTile(0, ColStringGlobal.Item("1931"), MeldungText("IN-G1-10"), Color.FromArgb(0, 160, 2))
                    Caption = MeldungText("IN-G1-08{" & ColStringGlobal.Item("2628") & "}")
            End Select
        End If
        'Add Wizzard Tiles A&W Kopf X3
        If pSteps = 3 Then
            ' Only LOSVORGABE and RECH_KOPF get tiles in step 3; other tables get neither tiles
            ' nor a caption here.
            Select Case table
                Case "LOSVORGABE"
                    'Holz oder Artikel
                    UcName = "AUSWAHL_TYP"
                    Dim col As Collection = LoadColString(0, "2657,2658,2659", "")
                    Caption = col.Item("2658") & vbCrLf &
                              col.Item("2659") & " / " &
                              col.Item("2657") & vbCrLf &
                              MeldungText("IN-HE-16")
                    AddTile(100, col.Item("2659"), MeldungText("IN-HE-21"), Color.FromArgb(0, 160, 2))
                    AddTile(200, col.Item("2657"), MeldungText("IN-HE-22"), Color.FromArgb(0, 171, 220))
                Case "RECH_KOPF"
                    'Artikel oder Leistung oder beides aus der EK
                    UcName = "AUSWAHL_TYP"
                    Dim col As Collection = LoadColString(0, "735,585,2180", "")
                    ' The caption reuses label 1124 from the shared collection rather than from
                    ' the local col.
                    Caption = MeldungText("IN-G1-08{" & ColStringGlobal.Item("1124") & "}")
                    AddTile(20, col.Item("735"), MeldungText("IN-G1-17"), Color.FromArgb(0, 160, 2))
                    AddTile(21, col.Item("2180"), MeldungText("IN-G1-18"), Color.FromArgb(0, 171, 220))
                    ' Tag 22 is offered only with the license, so unlicensed users see two tiles.
                    If Lizenz("RECHFA_ARTIKEL") > 0 Then AddTile(22, col.Item("585"), MeldungText("IN-G1-24"), Color.FromArgb(91, 177, 191))
            End Select
        End If

        ' Steps 4 and 5 exist only for RECH_KOPF and differ only in the label and info text of
        ' tile 0.
        If pSteps = 4 Then
            Select Case table
                Case "RECH_KOPF"
                    'Starten und Mandant Auswahl
                    UcName = "AUSWAHL_START"
                    Dim col As Collection = LoadColString(0, "5176", "")

                    Caption = MeldungText("IN-G1-08{" & ColStringGlobal.Item("1124") & "}")
                    AddTile(1, ColStringGlobal.Item("1930"), MeldungText("IN-G1-09"), Color.FromArgb(0, 171, 220))
                    AddTile(0, col.Item("5176"), MeldungText("IN-G1-21"), Color.FromArgb(0, 160, 2))
            End Select
        End If

        If pSteps = 5 Then
            Select Case table
                Case "RECH_KOPF"
                    'Starten und Mandant Auswahl
                    UcName = "AUSWAHL_START"
                    Dim col As Collection = LoadColString(0, "5297", "")

                    Caption = MeldungText("IN-G1-08{" & ColStringGlobal.Item("1124") & "}")
                    AddTile(1, ColStringGlobal.Item("1930"), MeldungText("IN-G1-09"), Color.FromArgb(0, 171, 220))
                    AddTile(0, col.Item("5297"), MeldungText("IN-G1-25"), Color.FromArgb(0, 160, 2))
            End Select
        End If
    End Sub


    Private Sub tc_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles tc.ItemClick

        ' Marks the clicked tile as checked so the selection is visible.
        e.Item.Checked = True
        ' Tag is the Integer set in AddTile; the wizard reads it as this step's result.
        ReturnValue = e.Item.Tag

        ' The caption becomes label 2624 followed by the chosen tile's text; LOSVORGABE keeps its
        ' multi-line caption.
        If table <> "LOSVORGABE" Then Caption = ColStringGlobal.Item("2624") & ": " & e.Item.Text
        ' Raised before the choice is saved, so handlers already see the new ReturnValue and
        ' Caption.
        OnWizzardStepCompleted(Me, True)

        ' The Tag is saved as text with a leading "0", e.g. Tag 5 becomes "05", under the per-step
        ' key for the current user and ACL.
        If table <> "LOSVORGABE" Then c_LetzteWerte.setNumberUserAcl(strWizardKeySettings, "0" & e.Item.Tag, ID_User, ID_ACL)
    End Sub

    ''' <summary>
    ''' Builds one wide tile; retValue becomes its Tag and part of its name "ti_&lt;retValue&gt;",
    ''' so two tiles with the same retValue in one step would share a name.
    ''' </summary>
    Private Sub AddTile(retValue As Integer, caption As String, info As String, color As Color)

        ' Batches the layout changes so the control redraws once at EndUpdate.
        tc.BeginUpdate()

        Dim tg1Item2 As DevExpress.XtraEditors.TileItem = New DevExpress.XtraEditors.TileItem()
        tg1Item2.AppearanceItem.Normal.BackColor = color
        tg1Item2.AppearanceItem.Normal.BackColor2 = color
        tg1Item2.AppearanceItem.Normal.Options.UseBackColor = True
        tg1Item2.AppearanceItem.Normal.Font = New System.Drawing.Font("Tahoma", 10.25F)

        ' The LOSVORGABE layout chains elements by anchor: the caption is anchored right of the
        ' image (index 0) and the info below the caption (index 1), so the order of Elements.Add
        ' must match these indexes.
        If table = "LOSVORGABE" Then
            Dim tg1Item2Element1 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
            tg1Item2Element1.ImageOptions.Image = tileIMG
            tg1Item2Element1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
            tg1Item2.Elements.Add(tg1Item2Element1)

            Dim tg1Item2Element0 As DevExpress.XtraEditors.TileItemElement = New DevExpress.Xtraeditors.TileItemElement With {
                .AnchorElementIndex = 0,
                .AnchorAlignment = DevExpress.Utils.AnchorAlignment.Right}
            tg1Item2Element0.Appearance.Normal.Font = New System.Drawing.Font("Tahoma", 10.25F)
            tg1Item2Element0.Appearance.Normal.Options.UseFont = True
            tg1Item2Element0.Text = caption
            tg1Item2.Elements.Add(tg1Item2Element0)

            Dim tg1Item2Element2 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement With {
                .AnchorElementIndex = 1,
                .AnchorAlignment = DevExpress.Utils.AnchorAlignment.Bottom}
            tg1Item2Element2.Appearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25F)
            tg1Item2Element2.Appearance.Normal.Options.UseFont = True
            Dim strText As String = info
            tg1Item2Element2.Text = strText
            tg1Item2.Elements.Add(tg1Item2Element2)
        Else

            ' The default layout puts the image top left and the caption middle right in one
            ' element, with the info bottom left in a second element.
            Dim tg1Item2Element3 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement
            tg1Item2Element3.ImageOptions.Image = tileIMG
            tg1Item2Element3.Text = caption
            tg1Item2Element3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
            tg1Item2Element3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
            tg1Item2.Elements.Add(tg1Item2Element3)

            Dim tg1Item2Element2 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement
            tg1Item2Element2.Appearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25F)
            tg1Item2Element2.Appearance.Normal.Options.UseFont = True
            Dim strText As String = info
            tg1Item2Element2.Text = strText
            tg1Item2Element2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomLeft
            tg1Item2.Elements.Add(tg1Item2Element2)
        End If

        tg1Item2.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        tg1Item2.Name = "ti_" & retValue
        tg1Item2.Tag = retValue
        tg.Items.Add(tg1Item2)
        tc.EndUpdate()
    End Sub

    ''' <summary>
    ''' Runs when the wizard adds this control, after the constructor has set table and the settings
    ''' key.
    ''' </summary>
    Private Sub ucVermAuswahl_OnAddToWizard() Handles Me.OnAddToWizard
        PreloadLastOptions()
    End Sub

    Private Sub PreloadLastOptions()
        ' Reads the last saved Tag for this step's key.
        Dim val As Integer = c_LetzteWerte.getNumberUserAcl(strWizardKeySettings, ID_User, ID_ACL)
        ' -1 matches no tile, so LOSVORGABE steps always start without a preselected choice.
        If table = "LOSVORGABE" Then val = -1
        For i As Integer = 0 To tg.Items.Count - 1
            If tg.Items(i).Tag = val Then
                ' Simulates a click, so the full tc_ItemClick path runs: ReturnValue and caption
                ' are set, the step is reported complete and the value is saved again. Only the
                ' first matching tile is clicked.
                tg.Items(i).PerformItemClick()
                Exit Sub
            End If
        Next
    End Sub

End Class

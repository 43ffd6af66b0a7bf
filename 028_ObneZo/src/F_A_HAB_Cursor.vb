' Modal dialog for choosing a saved model for a relation and deciding which fields it uses. One
' NavBar holds the available fields and the other holds the chosen ones in order, and each field
' item carries a tag string that identifies it. Run takes the type from the relation, fills the
' available list through DefaultNbc and shows the form; the Shown handler then loads the models
' into the combo box. Selecting a model moves the fields named in its semicolon-separated tag into
' the chosen list. The models button sends the chosen tags to F_ModelsDX and reloads the combo,
' and OK closes the dialog only when a real model is selected.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraNavBar.ViewInfo
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports CalbeTra
Imports DorlaVex.C_Data
Imports WfpLocCore
Imports CalneRio

Public Class F_A_HAB_Cursor
    ''' <summary>
    ''' Relation key given to Run; it must contain an underscore, because the text before the first
    ''' one becomes _Typ. It is also passed to the model query and to F_ModelsDX.
    ''' </summary>
    Private _Relation As String
    ''' <summary>
    ''' Value returned by Run; reset to False before the dialog opens and set only in the OK
    ''' handler.
    ''' </summary>
    Private bolOK As Boolean
    ''' <summary>
    ''' Model ID handed to Run, kept until the form is shown so LoadModelle can preselect it in the
    ''' combo box.
    ''' </summary>
    Private _ID_Model As String
    ''' <summary>
    ''' "CURSOR", "FOLGE" or "HAB" select the field set built in DefaultNbc; any other value leaves
    ''' both lists as the designer built them.
    ''' </summary>
    Private _Typ As String
    ''' <summary>
    ''' Keyed text collection from which every caption and title of the form is read through
    ''' ColString.Item.
    ''' </summary>
    Private ReadOnly ColString As Collection

    Public Sub New()
        ' The listed numbers are the keys this form later reads, such as 593 for the FOLGE title
        ' and 578/580 for the HAB group captions. A caption read with a key that is not in the
        ' collection would make Collection.Item throw.
        ColString = C_Loc.LoadColString(0, " 328,447,451,455,459,463,467,471,475,483,487,491,495,499,503,507,511,515,519,520,2255,2256,2257,2258,521,522,523,524,525,526,527,528,529,530,531,532,533,534,535,536,537,538,539,540,541,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562," &
                " 566,567,568,569,570,571,572,573,574,575,576,577,578,580,593,595,596,867,868," &
                " 340,949,950,431,1038,1039,1461,2093,2096,1546,2181,2114,2115,2116,2117,2961,2962,2963,2964,2965,2957,2958,2959,2960,2966,1528,1547", "")

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Entry point: sets up the form, blocks in ShowDialog until the form closes and returns True
    ''' only if the OK handler accepted a selected model. Closing the form any other way returns
    ''' False.
    ''' </summary>
    Public Function Run(Relation As String, ID_Model As String) As Boolean
        _Relation = Relation
        _ID_Model = ID_Model
        ' For "FOLGE_12" this gives "FOLGE". A relation without an underscore makes IndexOf return
        ' -1, and Substring(0, -1) then throws.
        _Typ = Relation.Substring(0, Relation.IndexOf("_"))

        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu
        ' Restores the stored form layout; the FormClosing handler saves it again.
        Call C_Position.LoadFormDX(Me)

        ' CURSOR and any other type keep the title loaded by LoadFormStrings.
        If _Typ = "FOLGE" Then
            Text = ColString.Item("593")
        ElseIf _Typ = "HAB" Then
            Text = "HAB/LOS"
        End If

        nbgGrund.Caption = ColString.Item("595")
        nbgSelected.Caption = ColString.Item("596")

        ' The available list must be built before the form is shown, because the Shown handler
        ' selects a model and LoadCriteria looks up its fields in this list.
        Call DefaultNbc(_Typ)

        bolOK = False
        Call Me.ShowDialog()
        Run = bolOK
    End Function

    ''' <summary>
    ''' Refills the model combo for the current relation and preselects ID_Model. Index 0 is always
    ''' a blank entry with ID 0, so index 0 means no model, which both sbModelle_Click and the OK
    ''' handler rely on. Selecting an entry raises SelectedIndexChanged, which reloads the field
    ''' lists from that model.
    ''' </summary>
    Private Sub LoadModelle(ID_Model As String)
        cbeModelle.Properties.Items.Clear()

        Dim str2Execute = "wfp_MODELS_REL_SEL"
        Dim listPar As SqlParameter() = {
            ParBindInt32("ID_USER", C_SharedData.ID_User),
            ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
            ParBindNVarCh("RELATION", 70, _Relation)
        }
        ' Runs the stored procedure with the current user, the ACL and the relation (as nvarchar
        ' of 70 characters) as parameters.
        Dim dtr = Table(str2Execute, listPar).Rows
        cbeModelle.Properties.Items.Add(New MyList("", 0, ""))
        For i = 0 To dtr.Count - 1
            ' The MODEL column is passed as the third MyList argument; the selection handler later
            ' reads the item's tag and splits it on semicolons.
            cbeModelle.Properties.Items.Add(New MyList(dtr(i)("NAME").ToString, dtr(i)("ID"), dtr(i)("MODEL").ToString))
        Next
        dtr = Nothing

        ' For HAB, the model flagged STANDART = 1 for this relation replaces the ID passed in, and
        ' the first row wins if several are flagged. ID_Model is ByVal, so only the local copy
        ' changes.
        If _Typ = "HAB" Then
            ' Single quotes in the relation are doubled so the value stays inside the SQL string
            ' literal.
            Dim dtt = Table("SELECT MODELS.ID FROM MODELS WHERE MODELS.RELATION = '" & Replace(_Relation, "'", "''") & "' AND MODELS.STANDART = 1")
            If dtt.Rows.Count > 0 Then
                ID_Model = dtt.Rows(0).Item("ID")
            End If
            dtt = Nothing
        End If

        ' IDs are compared as strings, for example ID 7 matches "7". An empty ID_Model or an ID
        ' that is not in the list leaves the combo unselected, so no criteria are loaded.
        If ID_Model <> "" Then
            For i = 0 To cbeModelle.Properties.Items.Count - 1
                If cbeModelle.Properties.Items(i).ID.ToString = ID_Model Then
                    cbeModelle.SelectedIndex = i
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fires for user selection and for the preselection in LoadModelle, so the chosen-field list
    ''' always follows the selected model.
    ''' </summary>
    Private Sub cbeModelle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbeModelle.SelectedIndexChanged
        If cbeModelle.SelectedItem IsNot Nothing Then
            LoadCriteria(cbeModelle.SelectedItem.tag)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the chosen list from a semicolon-separated string of field tags. For
    ''' "uchHolzart;ucnDm", Holzart and then Dm are moved, so the chosen order follows the token
    ''' order. Unknown tokens, a repeated token (already moved) and the empty string match nothing.
    ''' </summary>
    Private Sub LoadCriteria(clause As String)
        Dim aryt As String() = Split(clause, ";")

        ' Resets both lists first, so fields of the previously selected model do not stay in the
        ' chosen list.
        Call DefaultNbc(_Typ)

        For i = 0 To UBound(aryt)
            ' The loop runs backwards because the append click disposes link j and shrinks
            ' ItemLinks. Iterating downwards keeps the indexes still to be visited valid.
            For j = nbcFields_Alle.Groups.Item(0).ItemLinks.Count - 1 To 0 Step -1
                If nbcFields_Alle.Groups(0).ItemLinks(j).Item.Tag = aryt(i) Then
                    nbcFields_Alle.SelectedLink = nbcFields_Alle.Groups(0).ItemLinks(j)
                    ' Reuses the append button logic so a model load moves items exactly as the
                    ' user would.
                    Me.sbAppendSelected.PerformClick()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Saves the layout restored in Run.
    ''' </summary>
    Private Sub F_A_HAB_Cursor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    ''' <summary>
    ''' Moves the selected available field into the chosen list. AddNBI creates a fresh item with
    ''' the same caption, name and tag in the first group, and disposing the old link removes it
    ''' from the available list.
    ''' </summary>
    Private Sub sbAppendSelected_Click(sender As Object, e As EventArgs) Handles sbAppendSelected.Click
        With Me.nbcFields_Alle
            If .SelectedLink IsNot Nothing Then
                AddNBI(Me.nbcField_Sel, .SelectedLink.Item.Caption, .SelectedLink.Item.Name, .SelectedLink.Item.Tag)
                Me.nbcFields_Alle.Groups(0).SelectedLink.Dispose()
                ' Scrolls the chosen list so its selected link is in view.
                Me.nbcField_Sel.GetViewInfo.MakeLinkVisible(Me.nbcField_Sel.Groups(0).SelectedLink)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Double-click is a shortcut for the append button.
    ''' </summary>
    Private Sub nbcFields_Alle_DoubleClick(sender As Object, e As EventArgs) Handles nbcFields_Alle.DoubleClick
        Me.sbAppendSelected.PerformClick()
    End Sub

    ''' <summary>
    ''' Mirror of the append handler: moves the selected chosen field back into the available list.
    ''' </summary>
    Private Sub sbRemoveSelected_Click(sender As Object, e As EventArgs) Handles sbRemoveSelected.Click
        With Me.nbcField_Sel
            If .SelectedLink IsNot Nothing Then
                AddNBI(Me.nbcFields_Alle, .SelectedLink.Item.Caption, .SelectedLink.Item.Name, .SelectedLink.Item.Tag)
                Me.nbcField_Sel.Groups(0).SelectedLink.Dispose()
                Me.nbcFields_Alle.GetViewInfo.MakeLinkVisible(Me.nbcFields_Alle.Groups(0).SelectedLink)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Double-click is a shortcut for the remove button.
    ''' </summary>
    Private Sub nbcField_Sel_DoubleClick(sender As Object, e As EventArgs) Handles nbcField_Sel.DoubleClick
        Me.sbRemoveSelected.PerformClick()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the dragged data does not hold a NavBarItemLink, for example data
    ''' dragged in from outside the control.
    ''' </summary>
    Private Function GetItemLink(data As IDataObject) As NavBarItemLink
        Return TryCast(data.GetData(GetType(NavBarItemLink)), NavBarItemLink)
    End Function

    ''' <summary>
    ''' Drop on the available list. The dragged link may come from either list; a new item with the
    ''' same caption, name and tag is inserted where the drop happened, so this handler also
    ''' reorders items inside the same list.
    ''' </summary>
    Private Sub nbcFields_Alle_NavDragDrop(sender As Object, e As NavBarDragDropEventArgs) Handles nbcFields_Alle.NavDragDrop
        ' Only Copy drops are handled; the form's DragOver handler sets that effect.
        If e.Effect <> DragDropEffects.Copy Then
            Return
        End If
        Dim srcItemLink As NavBarItemLink = GetItemLink(e.Data)
        If srcItemLink Is Nothing Then
            Return
        End If
        Dim newItem As New NavBarItem()
        newItem.Caption = srcItemLink.Item.Caption
        newItem.Name = srcItemLink.Item.Name
        newItem.Tag = srcItemLink.Item.Tag
        Dim destItem As NavBarItem = newItem
        Me.nbcFields_Alle.Items.Add(destItem)
        ' InsertPosition -1 means the drop point was not between links, so the item is appended to
        ' the end.
        If e.InsertPosition = -1 Then
            e.Group.ItemLinks.Add(destItem)
        Else
            e.Group.ItemLinks.Insert(e.InsertPosition, destItem)
        End If
        ' The dragged link is the source. Disposing it completes the move.
        srcItemLink.Dispose()

    End Sub

    ''' <summary>
    ''' Drop on the chosen list, handled exactly like drops on the available list. The position of
    ''' the drop decides the item's place in the tag string that sbModelle_Click builds.
    ''' </summary>
    Private Sub nbcField_Sel_NavDragDrop(sender As Object, e As NavBarDragDropEventArgs) Handles nbcField_Sel.NavDragDrop
        If e.Effect <> DragDropEffects.Copy Then
            Return
        End If
        Dim srcItemLink As NavBarItemLink = GetItemLink(e.Data)
        If srcItemLink Is Nothing Then
            Return
        End If
        Dim newItem As New NavBarItem()
        newItem.Caption = srcItemLink.Item.Caption
        newItem.Name = srcItemLink.Item.Name
        newItem.Tag = srcItemLink.Item.Tag
        Dim destItem As NavBarItem = newItem
        Me.nbcField_Sel.Items.Add(destItem)
        If e.InsertPosition = -1 Then
            e.Group.ItemLinks.Add(destItem)
        Else
            e.Group.ItemLinks.Insert(e.InsertPosition, destItem)
        End If
        ' Same as in the reverse handler: disposing the dragged link completes the move.
        srcItemLink.Dispose()

    End Sub

    ''' <summary>
    ''' Sets Copy for any drag over the form, which is the effect both NavDragDrop handlers require.
    ''' </summary>
    Private Sub F_A_HAB_Cursor_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Builds the set of available fields for a type and empties the chosen list. CURSOR and FOLGE
    ''' keep the existing groups and only replace items, so both controls must already have a first
    ''' group. HAB also rebuilds the groups before adding items.
    ''' </summary>
    Private Sub DefaultNbc(Typ As String)
        Select Case Typ
            Case "CURSOR"
                Me.nbcFields_Alle.Items.Clear()
                AddNBI(Me.nbcFields_Alle, ColString.Item("431"), "nbiHabart", "uchHabart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("566"), "nbiLosKopf", "uctLosKopf")
                AddNBI(Me.nbcFields_Alle, ColString.Item("483"), "nbiErfassungsart", "uchErfassungsart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("1461"), "nbiErfassungsgruppe", "uctErfassungsgruppe")

                AddNBI(Me.nbcFields_Alle, ColString.Item("503"), "nbiKlst", "uchKlst")
                AddNBI(Me.nbcFields_Alle, ColString.Item("507"), "nbiFarbe", "uchFarbe")

                AddNBI(Me.nbcFields_Alle, ColString.Item("568"), "nbiNummerHab", "ucnStammNr")
                AddNBI(Me.nbcFields_Alle, ColString.Item("567"), "nbiPolter", "uctPolter")
                AddNBI(Me.nbcFields_Alle, ColString.Item("487"), "nbiHolzart", "uchHolzart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("491"), "nbiHolzsorte", "uchHolzsorte")
                AddNBI(Me.nbcFields_Alle, ColString.Item("495"), "nbiGkl", "uchGkl")
                AddNBI(Me.nbcFields_Alle, ColString.Item("499"), "nbiStkl", "uchStkl")

                AddNBI(Me.nbcFields_Alle, ColString.Item("571"), "nbiLaenge", "ucnLaenge")
                AddNBI(Me.nbcFields_Alle, ColString.Item("572"), "nbiDm", "ucnDm")
                AddNBI(Me.nbcFields_Alle, ColString.Item("573"), "nbiStk", "ucnStk")
                AddNBI(Me.nbcFields_Alle, ColString.Item("867"), "nbiTrocken", "ucnTrocken")
                AddNBI(Me.nbcFields_Alle, ColString.Item("868"), "nbiZopfdurchmesser", "ucnZopfdurchmesser")
                AddNBI(Me.nbcFields_Alle, ColString.Item("575"), "nbiMenge", "ucnMenge")
                AddNBI(Me.nbcFields_Alle, ColString.Item("511"), "nbiMe", "uchMe")
                AddNBI(Me.nbcFields_Alle, ColString.Item("574"), "nbiUFakt", "ucnUFakt")
                AddNBI(Me.nbcFields_Alle, ColString.Item("576"), "nbiKubatur", "ucnKubatur")

                AddNBI(Me.nbcFields_Alle, ColString.Item("515"), "nbiRindenkennz", "uchRindenkennz")
                AddNBI(Me.nbcFields_Alle, ColString.Item("569"), "nbiRindeWert", "ucnRindeWert")

                AddNBI(Me.nbcFields_Alle, ColString.Item("577"), "nbiKaufNr", "uchKaufNr")

                AddNBI(Me.nbcFields_Alle, ColString.Item("340"), "nbiNA", "uchNA")
                AddNBI(Me.nbcFields_Alle, ColString.Item("949"), "nbiKalamitat", "uchKalamitat")
                AddNBI(Me.nbcFields_Alle, ColString.Item("950"), "nbiQuasator", "uchQuasator")
                AddNBI(Me.nbcFields_Alle, ColString.Item("328"), "nbiGemarkung", "uchGemarkung")
                AddNBI(Me.nbcFields_Alle, ColString.Item("543"), "nbiRelTable1Hab", "uchRelTable1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("544"), "nbiRelTable2Hab", "uchRelTable2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("545"), "nbiRelTable3Hab", "uchRelTable3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("546"), "nbiRelTable4Hab", "uchRelTable4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("547"), "nbiRelTable5Hab", "uchRelTable5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("548"), "nbiFreiDatum1Hab", "ucdFreiDatum1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("549"), "nbiFreiDatum2Hab", "ucdFreiDatum2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("550"), "nbiFreiDatum3Hab", "ucdFreiDatum3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("551"), "nbiFreiDatum4Hab", "ucdFreiDatum4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("552"), "nbiFreiDatum5Hab", "ucdFreiDatum5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("553"), "nbiFreiText1Hab", "uctFreiText1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("554"), "nbiFreiText2Hab", "uctFreiText2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("555"), "nbiFreiText3Hab", "uctFreiText3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("556"), "nbiFreiText4Hab", "uctFreiText4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("557"), "nbiFreiText5Hab", "uctFreiText5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("558"), "nbiFreiNum1Hab", "ucnFreiNum1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("559"), "nbiFreiNum2Hab", "ucnFreiNum2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("560"), "nbiFreiNum3Hab", "ucnFreiNum3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("561"), "nbiFreiNum4Hab", "ucnFreiNum4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("562"), "nbiFreiNum5Hab", "ucnFreiNum5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2961"), "nbiFreiBit1Hab", "uccFreiBit1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2962"), "nbiFreiBit2Hab", "uccFreiBit2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2963"), "nbiFreiBit3Hab", "uccFreiBit3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2964"), "nbiFreiBit4Hab", "uccFreiBit4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2965"), "nbiFreiBit5Hab", "uccFreiBit5Hab")

                AddNBI(Me.nbcFields_Alle, ColString.Item("2114"), "nbiLKW_Brutto", "ucnLKW_Brutto")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2115"), "nbiLKW_Tara", "ucnLKW_Tara")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2116"), "nbiSchale_Brutto", "ucnSchale_Brutto")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2117"), "nbiSchale_Netto", "ucnSchale_Netto")

                ' Clearing the chosen items last ensures no field appears in both lists after a
                ' reset.
                Me.nbcField_Sel.Items.Clear()

            ' FOLGE offers several fields CURSOR lacks (Rinde percent, business number, project,
            ' order, cost carrier, revenue group) and leaves out the capture type field.
            Case "FOLGE"
                Me.nbcFields_Alle.Items.Clear()
                AddNBI(Me.nbcFields_Alle, ColString.Item("431"), "nbiHabart", "uchHabart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("1461"), "nbiErfassungsgruppe", "uctErfassungsgruppe")
                AddNBI(Me.nbcFields_Alle, ColString.Item("566"), "nbiLosKopf", "uctLosKopf")
                AddNBI(Me.nbcFields_Alle, ColString.Item("503"), "nbiKlst", "uchKlst")
                AddNBI(Me.nbcFields_Alle, ColString.Item("507"), "nbiFarbe", "uchFarbe")
                AddNBI(Me.nbcFields_Alle, ColString.Item("567"), "nbiPolter", "uctPolter")
                AddNBI(Me.nbcFields_Alle, ColString.Item("487"), "nbiHolzart", "uchHolzart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("491"), "nbiHolzsorte", "uchHolzsorte")
                AddNBI(Me.nbcFields_Alle, ColString.Item("495"), "nbiGkl", "uchGkl")
                AddNBI(Me.nbcFields_Alle, ColString.Item("499"), "nbiStkl", "uchStkl")

                AddNBI(Me.nbcFields_Alle, ColString.Item("571"), "nbiLaenge", "ucnLaenge")
                AddNBI(Me.nbcFields_Alle, ColString.Item("572"), "nbiDm", "ucnDm")
                ' The number after the last underscore of the relation is an ID in
                ' T_ERFASSUNGSART; for "FOLGE_12" Val gives 12. The piece count field is offered
                ' only when that ID is not of type EINZEL.
                Dim drt = Table("SELECT ID FROM T_ERFASSUNGSART WHERE TYP = 'EINZEL' AND ID = " & Val(Mid(_Relation, InStrRev(_Relation, "_") + 1)))
                If drt.Rows.Count = 0 Then
                    AddNBI(Me.nbcFields_Alle, ColString.Item("573"), "nbiStk", "ucnStk")
                End If
                drt = Nothing
                AddNBI(Me.nbcFields_Alle, ColString.Item("867"), "nbiTrocken", "ucnTrocken")
                AddNBI(Me.nbcFields_Alle, ColString.Item("868"), "nbiZopfdurchmesser", "ucnZopfdurchmesser")
                AddNBI(Me.nbcFields_Alle, ColString.Item("575"), "nbiMenge", "ucnMenge")
                AddNBI(Me.nbcFields_Alle, ColString.Item("511"), "nbiMe", "uchMe")
                AddNBI(Me.nbcFields_Alle, ColString.Item("574"), "nbiUFakt", "ucnUFakt")
                AddNBI(Me.nbcFields_Alle, ColString.Item("576"), "nbiKubatur", "ucnKubatur")
                AddNBI(Me.nbcFields_Alle, ColString.Item("515"), "nbiRindenkennz", "uchRindenkennz")
                AddNBI(Me.nbcFields_Alle, ColString.Item("569"), "nbiRindeWert", "ucnRindeWert")
                AddNBI(Me.nbcFields_Alle, ColString.Item("570"), "nbiRindeProzent", "ucbRindeProzent")
                AddNBI(Me.nbcFields_Alle, ColString.Item("577"), "nbiKaufNr", "uchKaufNr")

                AddNBI(Me.nbcFields_Alle, ColString.Item("340"), "nbiNA", "uchNA")
                AddNBI(Me.nbcFields_Alle, ColString.Item("949"), "nbiKalamitat", "uchKalamitat")
                AddNBI(Me.nbcFields_Alle, ColString.Item("950"), "nbiQuasator", "uchQuasator")
                AddNBI(Me.nbcFields_Alle, ColString.Item("328"), "nbiGemarkung", "uchGemarkung")

                AddNBI(Me.nbcFields_Alle, ColString.Item("1546"), "nbiBetriebsNrHab", "uchBetriebsNrHab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2096"), "nbiProjektHab", "uchProjektHab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2093"), "nbiAuftrag", "uchAuftrag")

                AddNBI(Me.nbcFields_Alle, ColString.Item("543"), "nbiRelTable1Hab", "uchRelTable1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("544"), "nbiRelTable2Hab", "uchRelTable2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("545"), "nbiRelTable3Hab", "uchRelTable3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("546"), "nbiRelTable4Hab", "uchRelTable4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("547"), "nbiRelTable5Hab", "uchRelTable5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("548"), "nbiFreiDatum1Hab", "ucdFreiDatum1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("549"), "nbiFreiDatum2Hab", "ucdFreiDatum2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("550"), "nbiFreiDatum3Hab", "ucdFreiDatum3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("551"), "nbiFreiDatum4Hab", "ucdFreiDatum4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("552"), "nbiFreiDatum5Hab", "ucdFreiDatum5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("553"), "nbiFreiText1Hab", "uctFreiText1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("554"), "nbiFreiText2Hab", "uctFreiText2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("555"), "nbiFreiText3Hab", "uctFreiText3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("556"), "nbiFreiText4Hab", "uctFreiText4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("557"), "nbiFreiText5Hab", "uctFreiText5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("558"), "nbiFreiNum1Hab", "ucnFreiNum1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("559"), "nbiFreiNum2Hab", "ucnFreiNum2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("560"), "nbiFreiNum3Hab", "ucnFreiNum3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("561"), "nbiFreiNum4Hab", "ucnFreiNum4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("562"), "nbiFreiNum5Hab", "ucnFreiNum5Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2961"), "nbiFreiBit1Hab", "uccFreiBit1Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2962"), "nbiFreiBit2Hab", "uccFreiBit2Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2963"), "nbiFreiBit3Hab", "uccFreiBit3Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2964"), "nbiFreiBit4Hab", "uccFreiBit4Hab")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2965"), "nbiFreiBit5Hab", "uccFreiBit5Hab")

                AddNBI(Me.nbcFields_Alle, ColString.Item("2114"), "nbiLKW_Brutto", "ucnLKW_Brutto")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2115"), "nbiLKW_Tara", "ucnLKW_Tara")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2116"), "nbiSchale_Brutto", "ucnSchale_Brutto")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2117"), "nbiSchale_Netto", "ucnSchale_Netto")

                AddNBI(Me.nbcFields_Alle, ColString.Item("1528"), "nbiKostentrager", "uchKostentrager")
                AddNBI(Me.nbcFields_Alle, ColString.Item("1547"), "nbiErlossGruppe", "uchErlossGruppe")
                Me.nbcField_Sel.Items.Clear()

            ' HAB clears groups as well as items and creates one new expanded group in each
            ' control. AddNBI always links into Groups(0), so the groups must exist before any
            ' item is added.
            Case "HAB"
                Dim Setting As New NavBarGroup
                Me.nbcFields_Alle.Groups.Clear()
                Me.nbcField_Sel.Groups.Clear()
                Me.nbcFields_Alle.Items.Clear()
                Me.nbcField_Sel.Items.Clear()
                Me.nbcFields_Alle.Groups.Add(New NavBarGroup(ColString.Item("578"))).Expanded = True
                Me.nbcField_Sel.Groups.Add(New NavBarGroup(ColString.Item("580"))).Expanded = True

                AddNBI(Me.nbcFields_Alle, ColString.Item("1038"), "nbiFreigaben", "bciFreigaben")
                AddNBI(Me.nbcFields_Alle, ColString.Item("1039"), "nbiGesperrt$", "bciGesperrt")

                AddNBI(Me.nbcFields_Alle, ColString.Item("519"), "nbiWaldbesitzer", "uchWaldbesitzer")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2255"), "nbiBemerkung", "ucrBemerkung")

                AddNBI(Me.nbcFields_Alle, ColString.Item("447"), "nbiZugangsart", "uchZugangsart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("451"), "nbiLieferartVk", "uchLieferartVk")
                AddNBI(Me.nbcFields_Alle, ColString.Item("455"), "nbiLieferartEk", "uchLieferartEk")
                AddNBI(Me.nbcFields_Alle, ColString.Item("459"), "nbiEinschlagsart", "uchEinschlagsart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("463"), "nbiRueckeart", "uchRueckeart")
                AddNBI(Me.nbcFields_Alle, ColString.Item("467"), "nbiAbfuhr", "uchAbfuhr")
                AddNBI(Me.nbcFields_Alle, ColString.Item("521"), "nbiLagerort", "uctLagerort")
                AddNBI(Me.nbcFields_Alle, ColString.Item("471"), "nbiProjekt", "uchProjekt")
                AddNBI(Me.nbcFields_Alle, ColString.Item("475"), "nbiObjekt", "uchObjekt")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2181"), "nbiAbfOrtName", "uctAbfOrtName")
                AddNBI(Me.nbcFields_Alle, ColString.Item("522"), "nbiRelTable1", "uchRelTable1")
                AddNBI(Me.nbcFields_Alle, ColString.Item("523"), "nbiRelTable2", "uchRelTable2")
                AddNBI(Me.nbcFields_Alle, ColString.Item("524"), "nbiRelTable3", "uchRelTable3")
                AddNBI(Me.nbcFields_Alle, ColString.Item("525"), "nbiRelTable4", "uchRelTable4")
                AddNBI(Me.nbcFields_Alle, ColString.Item("526"), "nbiRelTable5", "uchRelTable5")
                AddNBI(Me.nbcFields_Alle, ColString.Item("527"), "nbiFreiDatum1", "ucdFreiDatum1")
                AddNBI(Me.nbcFields_Alle, ColString.Item("528"), "nbiFreiDatum2", "ucdFreiDatum2")
                AddNBI(Me.nbcFields_Alle, ColString.Item("529"), "nbiFreiDatum3", "ucdFreiDatum3")
                AddNBI(Me.nbcFields_Alle, ColString.Item("530"), "nbiFreiDatum4", "ucdFreiDatum4")
                AddNBI(Me.nbcFields_Alle, ColString.Item("531"), "nbiFreiDatum5", "ucdFreiDatum5")
                AddNBI(Me.nbcFields_Alle, ColString.Item("532"), "nbiFreiText1", "uctFreiText1")
                AddNBI(Me.nbcFields_Alle, ColString.Item("533"), "nbiFreiText2", "uctFreiText2")
                AddNBI(Me.nbcFields_Alle, ColString.Item("534"), "nbiFreiText3", "uctFreiText3")
                AddNBI(Me.nbcFields_Alle, ColString.Item("535"), "nbiFreiText4", "uctFreiText4")
                AddNBI(Me.nbcFields_Alle, ColString.Item("536"), "nbiFreiText5", "uctFreiText5")
                AddNBI(Me.nbcFields_Alle, ColString.Item("537"), "nbiFreiNum1", "ucnFreiNum1")
                AddNBI(Me.nbcFields_Alle, ColString.Item("538"), "nbiFreiNum2", "ucnFreiNum2")
                AddNBI(Me.nbcFields_Alle, ColString.Item("539"), "nbiFreiNum3", "ucnFreiNum3")
                AddNBI(Me.nbcFields_Alle, ColString.Item("540"), "nbiFreiNum4", "ucnFreiNum4")
                AddNBI(Me.nbcFields_Alle, ColString.Item("541"), "nbiFreiNum5", "ucnFreiNum5")

                ' The names repeat the ...Hab pattern of the other types, but the tags do not
                ' carry the Hab suffix.
                AddNBI(Me.nbcFields_Alle, ColString.Item("2966"), "nbiFreiBit1Hab", "uccFreiBit1")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2957"), "nbiFreiBit2Hab", "uccFreiBit2")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2958"), "nbiFreiBit3Hab", "uccFreiBit3")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2959"), "nbiFreiBit4Hab", "uccFreiBit4")
                AddNBI(Me.nbcFields_Alle, ColString.Item("2960"), "nbiFreiBit5Hab", "uccFreiBit5")

        End Select

    End Sub

    ''' <summary>
    ''' Creates a NavBar item, registers it in the control's Items and links it into the first
    ''' group, which must already exist. The tag is the value compared in LoadCriteria and joined in
    ''' sbModelle_Click.
    ''' </summary>
    Private Sub AddNBI(ByRef nbc As NavBarControl, Caption As String, Name As String, Tag As String)
        Dim nbi As New NavBarItem(Caption)
        nbi.Name = Name
        nbi.Tag = Tag
        nbc.Items.Add(nbi)
        nbc.Groups(0).ItemLinks.Add(nbi)
    End Sub

    ''' <summary>
    ''' Opens the model editor with the current selection and then reloads the combo so new or
    ''' changed models appear.
    ''' </summary>
    Private Sub sbModelle_Click(sender As Object, e As EventArgs) Handles sbModelle.Click
        Dim Criteria As String = ""
        Dim ID_Model As Integer

        ' Joins the tags of the chosen list in display order with semicolons, for example
        ' "uchHabart;ucnDm". An empty chosen list gives an empty string.
        For i = 0 To nbcField_Sel.Groups(0).ItemLinks.Count - 1
            Criteria &= IIf(Criteria = "", "", ";") & nbcField_Sel.Groups(0).ItemLinks(i).Item.Tag
        Next

        ' Index 0 is the blank entry with ID 0, so no selection and the blank entry both leave
        ' ID_Model at 0.
        If cbeModelle.SelectedIndex <> -1 Then
            ID_Model = cbeModelle.Properties.Items.Item(cbeModelle.SelectedIndex).id
        End If

        Call New F_ModelsDX().Run(_Relation, Criteria, ID_Model, Nothing)
        ' Reselects the model that was selected before, and its SelectedIndexChanged reloads its
        ' stored criteria. With ID 0 nothing is selected, and for HAB LoadModelle selects the
        ' standard model instead.
        LoadModelle(If(ID_Model = 0, "", ID_Model))
    End Sub

    ''' <summary>
    ''' Accepts only a real model, that is any index after the blank entry.
    ''' </summary>
    Private Sub bOk_Click(sender As Object, e As EventArgs) Handles sbOk.Click
        bolOK = Me.cbeModelle.SelectedIndex > 0

        If Me.cbeModelle.SelectedIndex <= 0 Then
            Meldung("IN-GL-22", ucMssgBoxTyp.Info, "", "")
            ' Resetting DialogResult to None keeps the modal dialog open after the message, so the
            ' user can still pick a model.
            Me.DialogResult = DialogResult.None
        End If

    End Sub

    ''' <summary>
    ''' Loading models here, after Run has built the field lists and shown the form, lets the
    ''' preselected model's criteria find their items in the available list.
    ''' </summary>
    Private Sub F_A_HAB_Cursor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadModelle(_ID_Model)
    End Sub

End Class

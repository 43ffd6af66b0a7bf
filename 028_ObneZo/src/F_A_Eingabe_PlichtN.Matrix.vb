' Shows a modal tree of input-obligation settings and returns bolChange once the dialog closes.
' Run puts up a wait dialog, localizes the form and column captions, builds the tree, restores the
' saved window position and then shows the form; FormClosing saves the position again.
' Load_EingPlicht loads the base tree, prunes every node whose Tag is not on a keep-list, attaches
' child nodes under the nodes found by tag, and then hands the distinct TREEVIEW values from
' EINST_FELD_EING_PLICHT to EingPlicht.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports CalneRio

Partial Public Class F_A_Eingabe_PlichtN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcA_Eingabe_PlichtDx As DevExpress.XtraBars.BarAndDockingController

    Public Function Run(pParentForm As Form) As Boolean
        ' The wait dialog is closed before ShowDialog, so it covers only the loading work and not
        ' the modal form.
        ValvaLia.WaitFormDialog.ShowForm(pParentForm, CStr(ColString.Item("311")), CStr(ColString.Item("205")))

        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu

        ' Überschriften der Treelist aus den Beschriftungen auslesen
        tlEingabe.Columns(0).Caption = ColString.Item("1464")
        tlEingabe.Columns(1).Caption = ColString.Item("1465")
        tlEingabe.Columns(2).Caption = ColString.Item("1466")
        tlEingabe.Columns(5).Caption = ColString.Item("4808")

        Load_EingPlicht()

        LanviVo.C_Position.LoadFormDX(Me)

        ValvaLia.WaitFormDialog.CloseForm()

        ' ShowDialog blocks until the form closes, so bolChange is read only after the user is
        ' done.
        Me.ShowDialog()
        Return bolChange
    End Function

    ''' <summary>
    ''' Runs on every close path and pairs with LoadFormDX in Run.
    ''' </summary>
    Private Sub F_A_Eingabe_Plicht_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

#Region " Matrix "

    Private Sub Load_EingPlicht()

        Dim tlnStufe1 As TreeListNode

        ' All pruning and additions sit between BeginUpdate and EndUpdate, so the tree redraws
        ' once at the end.
        tlEingabe.BeginUpdate()

        C_Main_TreeView.tv_Load(tlEingabe)

        ' FindNode assigns only on a match and never clears its output, so the variable is reset
        ' before each search; otherwise a missing tag would reuse the previous node.
        tlnStufe1 = Nothing
        ' Pruning runs first, on the tree exactly as tv_Load built it, before any Add… method
        ' inserts nodes.
        UnusedNodes()

        '----------- EingPlicht ------------------------------
        FindNode(tlEingabe.Nodes, tlnStufe1, "HAB")
        If Not tlnStufe1 Is Nothing Then
            AddHabNodes(tlnStufe1)
        End If

        tlnStufe1 = Nothing
        FindNode(tlEingabe.Nodes, tlnStufe1, "STEH")
        If Not tlnStufe1 Is Nothing Then
            AddStehNodes(tlnStufe1)
        End If

        tlnStufe1 = Nothing
        FindNode(tlEingabe.Nodes, tlnStufe1, "ZEITERFASSUNG")
        If Not tlnStufe1 Is Nothing Then
            AddZeiterfassungNodes(tlnStufe1)
        End If

        AddVertragNodes()
        AddAngebotNodes()
        AddRechnungNodes()
        AddBereitstellungNodes()
        AddBelegbuchungNodes()
        AddAuftragNodes()
        AddAdrNodes()
        AddLogistikLieferscheinNodes()
        AddOBRINONodes()
        AddMaschinenbuchNodes()
        AddWarenkatalogNodes()
        AddGemarkungNodes()
        AddQuasatorNodes()
        AddProjektNodes()

        ' Only groups that have a MODULE value are passed on, one row per distinct TREEVIEW.
        EingPlicht(tlEingabe.Nodes, DorlaVex.C_Data.Table("SELECT TREEVIEW" & " FROM EINST_FELD_EING_PLICHT WHERE MODULE Is Not NULL GROUP BY TREEVIEW"), "")

        tlEingabe.EndUpdate()
        tlEingabe.ExpandToLevel(1)
    End Sub

    ''' <summary>
    ''' Searches depth-first without stopping at a match, so the last matching node in traversal
    ''' order wins. A node whose Tag matches is not searched further down.
    ''' </summary>
    Private Sub FindNode(ByRef pTLNbyRef As TreeListNodes, ByRef pTLNoutByRef As TreeListNode, pTag As String)
        For i As Integer = 0 To pTLNbyRef.Count - 1
            If pTLNbyRef.Item(i).Tag = pTag Then
                pTLNoutByRef = pTLNbyRef.Item(i)
            ElseIf pTLNbyRef.Item(i).Nodes.Count <> 0 Then
                FindNode(pTLNbyRef.Item(i).Nodes, pTLNoutByRef, pTag)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the list of tags to keep. Some tags are fixed and others come from T_KAT_ADRESS rows.
    ''' A row with TYP 3 and UNZULASSIG 0 adds "ADR_3". If it also has IST_RECHNUNG 1, it adds
    ''' "HOLZVERTRAGE_3" and "RECHFA_3". If IST_AUSGANGSRECHNUNG is 1 as well, it also adds
    ''' "ANGEBOTFA_3".
    ''' </summary>
    Private Sub UnusedNodes()
        Dim strItem As String

        Dim ar As ArrayList
        ar = New ArrayList

        ar.Add("WFP")
        ar.Add("GR_HAB")
        ar.Add("HAB")
        ar.Add("BM")
        ar.Add("GR_BELEGE")
        ar.Add("BELEGE")
        ar.Add("GR_AUFTRAGS")
        ar.Add("AUFTRAGE")
        ar.Add("GR_STEH")
        ar.Add("STEH")
        ar.Add("GR_LOHN")
        ar.Add("ZEITERFASSUNG")
        ar.Add("GR_VERTRAGE")
        ar.Add("HOLZVERTRAG")

        ' The logistics branch survives only when the LOGISTIK licence value is above zero.
        If LanviVo.C_SharedData.Lizenz("LOGISTIK") > 0 Then
            ar.Add("GR_LOGISTIK")
            ar.Add("LIEFERSCHEIN")
        End If

        With DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS LANG,TYP,  ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG  FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
            For i As Integer = 0 To .Rows.Count - 1
                strItem = .Rows(i).Item("TYP").ToString
                ar.Add("HOLZVERTRAGE_" & strItem)
            Next
        End With

        ar.Add("GR_VERM")
        ar.Add("RECHNUNG")

        With DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG" & " FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
            For i As Integer = 0 To .Rows.Count - 1
                strItem = .Rows(i).Item("TYP").ToString
                ar.Add("RECHFA_" & strItem)
            Next
        End With

        ar.Add("ANGEBOT")

        With DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_ANGEBOT,LANG),KURZ) AS LANG,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 And ISNULL(IST_AUSGANGSRECHNUNG,0) =1 ORDER BY LDNR")

            For i As Integer = 0 To .Rows.Count - 1
                strItem = .Rows(i).Item("TYP").ToString
                ar.Add("ANGEBOTFA_" & strItem)
            Next
        End With

        ar.Add("GR_ADR")
        ar.Add("ADR")
        With DorlaVex.C_Data.Table("SELECT LANG,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
            For i As Integer = 0 To .Rows.Count - 1
                strItem = .Rows(i).Item("TYP").ToString
                ar.Add("ADR_" & strItem)
            Next
        End With

        ar.Add("GR_FREIOBJ_UND_KATALOG")
        ar.Add("KATALOG")
        ar.Add("MASCHINENBUCH")
        ar.Add("WARENKATALOG")
        ar.Add("T_GEMARKUNG")
        ar.Add("T_QUASATOR")
        ar.Add("T_KLR_PROJEKT")
        ar.Add("GR_PLAN_MASSNAHME")
        ar.Add("OBRINO_MASSNAHME")
        ar.Add("OBRINO_HOLZEINSCHLAG")
        ar.Add("OBRINO_PFLEGE")
        ar.Add("OBRINO_PFLANZUNG")
        ar.Add("OBRINO_KAEFER")
        ar.Add("OBRINO_SONSTIGES")

        RemoveNodes(tlEingabe.Nodes, ar)
    End Sub

    ''' <summary>
    ''' Walks backwards so that removing a node does not shift the indexes still to be visited.
    ''' Children are handled first, but removing an unlisted parent drops its whole subtree,
    ''' including any listed descendants. Contains compares each Tag by equality against the listed
    ''' strings.
    ''' </summary>
    Private Sub RemoveNodes(ByRef pTLNbyRef As TreeListNodes, pVisibleNodes As ArrayList)
        For i As Integer = pTLNbyRef.Count - 1 To 0 Step -1
            If pTLNbyRef.Item(i).Nodes.Count <> 0 Then
                RemoveNodes(pTLNbyRef.Item(i).Nodes, pVisibleNodes)
            End If

            If pVisibleNodes.Contains(pTLNbyRef.Item(i).Tag) = False Then
                pTLNbyRef.Item(i).Remove()
            End If
        Next
    End Sub

#End Region
End Class

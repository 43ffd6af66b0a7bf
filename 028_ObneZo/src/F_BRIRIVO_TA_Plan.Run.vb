' Opens the plan form as a modal dialog and sets up the state its data depends on. Run stores the
' caller's mode and read-only flag, loads message texts into dMsgList and fills the transport
' submenu. It then sets both contract dates to now, refreshes, restores the layout and pins bands
' before showing the dialog. The chosen transport is kept on bsiTransportmittel itself (Caption,
' Tag, Name), and bolLoad decides whether a change refreshes at once.
Imports DevExpress.XtraEditors.Repository
Imports MidetorLocCore
Imports CalneRio

Partial Public Class F_BRIRIVO_TA_Plan
   Inherits DevExpress.XtraBars.Ribbon.RibbonForm

   Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

#Region "Member"

#End Region

   Public Function Run(pAssistentFrom As String, pReadOnly As Boolean, pAddCaption As String) As Boolean
      AssistentFrom = pAssistentFrom
      bolReadOnly = pReadOnly

      C_Loc.LoadFormStrings(Me, True)

      With New C_FormAction(Me)
         .InitCustomActionMenu()
      End With

      dMsgList.Add("FE-LG-07", C_Loc.MeldungText("FE-LG-07"))
      dMsgList.Add("FE-LG-08", C_Loc.MeldungText("FE-LG-08"))
      dMsgList.Add("FE-LG-03", C_Loc.MeldungText("FE-LG-03"))
      dMsgList.Add("FE-LG-09", C_Loc.MeldungText("FE-LG-09"))
      dMsgList.Add("FE-LG-15", C_Loc.MeldungText("FE-LG-15{BM}"))

      ValueData_Transportmittel()
      beiVertragDatumVon.EditValue = Date.Now
      beiVertragDatumBis.EditValue = Date.Now
      InitDatum_LieferInterval()
      ' bolLoad is cleared only after the setup above, so from here on each transport selection
      ' calls RefreshData.
      bolLoad = False
      RefreshData()


      LanviVo.C_Position.LoadFormDX(Me, String.Concat(Name, "_", AssistentFrom), New DevExpress.XtraGrid.GridControl() {bgcPlan})

      ' Runs after LoadFormDX, so these pin settings are the ones in place when the dialog opens:
      ' with bciMonat checked, VERTRAG is pinned left and TA right, otherwise both scroll.
      For i As Integer = 0 To bgvPlan.Bands.Count - 1
         If bgvPlan.Bands(i).Name = "VERTRAG" Then
            bgvPlan.Bands(i).Fixed = If(bciMonat.Checked, DevExpress.XtraGrid.Columns.FixedStyle.Left, DevExpress.XtraGrid.Columns.FixedStyle.None)
         ElseIf bgvPlan.Bands(i).Name = "TA" Then
            bgvPlan.Bands(i).Fixed = If(bciMonat.Checked, DevExpress.XtraGrid.Columns.FixedStyle.Right, DevExpress.XtraGrid.Columns.FixedStyle.None)
         End If
      Next

      ' An empty pAddCaption leaves the title unchanged; otherwise the text is appended after two
      ' spaces.
      If Not pAddCaption = "" Then
         Text = String.Concat(Text, "  ", pAddCaption)
      End If


      EnableButtons(True)

      ' The result is whatever bolRun holds when the modal dialog closes, so it is False unless
      ' something during the dialog sets it.
      bolRun = False
      ShowDialog()
      Return bolRun
   End Function

   Private Function GetMeldung(pKOD As String) As String
      Dim strReturn As String = Nothing
      If dMsgList.TryGetValue(pKOD, strReturn) Then
         Return strReturn
      Else
         ' An unknown code falls back to itself, e.g. "FE-LG-99" returns "FE-LG-99".
         Return pKOD
      End If
   End Function
   Private Sub ValueData_Transportmittel()
      Dim bi As DevExpress.XtraBars.BarButtonItem
      Dim dt As DataTable
      Dim intStandard As Integer = 0

      bsiTransportmittel.ItemLinks.Clear()

      bi = New DevExpress.XtraBars.BarButtonItem(rc.Manager, ColString.Item("2009"))
      AddHandler bi.ItemClick, AddressOf Transportmittel_Changed
      ' The first item is a placeholder with an empty Tag and Name 0, so index 0 of ItemLinks
      ' never maps to a table row.
      bi.Tag = ""
      bi.Name = 0
      bsiTransportmittel.AddItem(bi)

      dt = DorlaVex.C_DATA.Table("SELECT T_TRANSPORTMITTEL.ID, " &
                                    "ISNULL(T_TRANSPORTMITTEL.LANG,T_TRANSPORTMITTEL.KURZ) NAME , " &
                                    "ISNULL(T_TRANSPORTMITTEL.STANDART,0) AS STANDART  " &
                                    "FROM T_TRANSPORTMITTEL " &
                                    "WHERE ISNULL(T_TRANSPORTMITTEL.UNZULASSIG,0) = 0 " &
                                    "ORDER BY T_TRANSPORTMITTEL.LDNR,T_TRANSPORTMITTEL.ID ")
      For i As Integer = 0 To dt.Rows.Count - 1
         bi = New DevExpress.XtraBars.BarButtonItem(rc.Manager, dt.Rows(i).Item("NAME").ToString)
         AddHandler bi.ItemClick, AddressOf Transportmittel_Changed
         bi.Tag = dt.Rows(i).Item("NAME").ToString
         bi.Name = dt.Rows(i).Item("ID").ToString
         bsiTransportmittel.AddItem(bi)

         ' Only the first flagged row wins. If rows 0 and 2 are both flagged, intStandard becomes
         ' 1. If none is flagged, it stays 0 and the placeholder is selected.
         If CBool(dt.Rows(i).Item("STANDART")) And intStandard = 0 Then
            intStandard = i + 1 ' da oben "bitte auswählen" hineingeschoben wurde
         End If
      Next

      dt = Nothing

      ' Called directly with Nothing as event args, so the handler reads the caption from the
      ' passed link instead of e.
      Transportmittel_Changed(bsiTransportmittel.ItemLinks.Item(intStandard), Nothing)
   End Sub

   Private Sub Transportmittel_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
      If e Is Nothing Then
         bsiTransportmittel.Caption = ColString.Item("2209") & ": " & sender.Item.Caption
         bsiTransportmittel.Tag = sender.Item.Tag
         ' Name carries the row ID as text and Tag the display name, so later code can read the
         ' selection from bsiTransportmittel.
         bsiTransportmittel.Name = sender.Item.Name
      Else
         bsiTransportmittel.Caption = ColString.Item("2209") & ": " & e.Item.Caption
         bsiTransportmittel.Tag = e.Item.Tag
         bsiTransportmittel.Name = e.Item.Name
      End If

      If Not bolLoad Then RefreshData()
   End Sub

   Private Function GetWhereSQL() As Object
      ' Open, released contracts plus the ACL fragment; the text has no WHERE keyword, so the
      ' caller must embed it.
      Dim s As String = "  VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS  NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " &
                        MidetorNGgen.C_Selection.ACL("VERTRAG_KOPF", LanviVo.C_SharedData.ID_ACL)

      ' Any AssistentFrom other than these two adds no address filter.
      Select Case AssistentFrom
         Case "IST_WB"
            s &= " AND VERTRAG_KOPF.ID_T_KAT_ADRESS IN ( SELECT ID FROM T_KAT_ADRESS WHERE  ISNULL(T_KAT_ADRESS.IST_WALDBESITZER, 0) = 1  )"

         Case "IST_KUNDE"
            s &= " AND VERTRAG_KOPF.ID_T_KAT_ADRESS IN ( SELECT ID FROM T_KAT_ADRESS WHERE  ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG, 0) = 1  )"

      End Select

      Return s

   End Function

End Class

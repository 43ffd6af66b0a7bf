Imports DorlaVex
Imports LanviVo
Imports WfpLocCore

''' <summary>
''' Reminder list of the address journal: the ADR_JOURNAL entries flagged IST_ERINNERUNG of the given
''' addresses. No file of the project holds this form; C_Adr.ShowErinnerung opens it with Run.
''' Written from that caller: a modal grid of the entries, one row per entry.
''' </summary>
Public Class F_AdresseErinnerung
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents gcErinnerung As DevExpress.XtraGrid.GridControl
    Private WithEvents gvErinnerung As DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub New()
        gcErinnerung = New DevExpress.XtraGrid.GridControl()
        gvErinnerung = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcErinnerung.MainView = gvErinnerung
        gcErinnerung.Dock = DockStyle.Fill
        gvErinnerung.OptionsBehavior.Editable = False
        Controls.Add(gcErinnerung)
        Name = "F_AdresseErinnerung"
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(800, 400)
        MinimizeBox = False
    End Sub

    ''' <summary>Shows the reminders of the addresses pIDsAdr (a comma list of ADR.ID); returns True when there were any.</summary>
    Public Function Run(ByVal pIDsAdr As String) As Boolean
        Dim dt As DataTable = C_Data.Table("SELECT ADR_JOURNAL.ID, ADR_JOURNAL.ID_ADR, ADR.NUMMER, ADR.KURZBEZEICHNUNG, " &
                                           "ADR_JOURNAL.TIME_FROM, ADR_JOURNAL.TIME_TO, ADR_JOURNAL.BETREFF " &
                                           " FROM ADR_JOURNAL INNER JOIN ADR ON ADR.ID = ADR_JOURNAL.ID_ADR " &
                                           " WHERE ADR_JOURNAL.IST_ERINNERUNG = 1 AND ADR_JOURNAL.ID_ADR IN (0" & pIDsAdr.Replace("'", "") & ")" &
                                           " ORDER BY ADR_JOURNAL.TIME_FROM")
        If dt.Rows.Count = 0 Then Return False
        Text = "Erinnerung"
        C_Loc.LoadFormStrings(Me, True)
        gcErinnerung.DataSource = dt
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In gvErinnerung.Columns
            col.Visible = Not (col.FieldName = "ID" Or col.FieldName = "ID_ADR")
        Next
        C_Position.LoadFormDX(Me)
        ShowDialog()
        C_Position.SaveFormDX(Me)
        Return True
    End Function
End Class

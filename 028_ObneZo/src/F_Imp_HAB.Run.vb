' Shows a modal grid dialog for one HAB_KOPF record. Run stores the id, loads localized strings
' and the title, and fills the grid through RefreshHab. It then applies a column model and the
' saved layout, and blocks in ShowDialog. RefreshHab loads rows from wfp_HAB_SEL and passes the
' table to c_hab.Add_HabVermarktung and Add_HabRechnung before binding it. On Shown the user's
' skin is applied, and a default column order is set if no layout exists. Closing checks mandatory
' fields, can be cancelled, and otherwise saves the layout.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports LanviVo.C_MssgBox

Partial Public Class F_Imp_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Controller whose LookAndFeel receives the user's skin when the form is shown.
    ''' </summary>
    Private WithEvents badcIZ As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' bolFromRun stays True for the whole setup and is cleared just before ShowDialog, so it marks
    ''' the setup phase.
    ''' </summary>
    Public Sub Run(ByVal pIdHabKopf As Integer)

        IdHabKopf = pIdHabKopf
        bolFromRun = True

        C_Loc.LoadFormStrings(Me, True)

        Dim cl_FormAction As New C_FormAction(Me)

        Call cl_FormAction.InitCustomActionMenu()

        ' Rows(0) assumes a HAB_KOPF row with this id exists; if there is none, the indexer
        ' throws.
        Text = ColString.Item("3637") & "       " & C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & IdHabKopf).Rows(0)(0).ToString

        Call RefreshHab()

        Call InitModelle_Spalten(bsiModel_SpaltenHabdaten, -1, 0)

        Call C_Position.LoadFormDX(Me, {gcHabdaten})

        Dim rows As Integer() = gvHabdaten.GetSelectedRows()

        ' Clears any selection restored by LoadFormDX, so the dialog opens with no row selected.
        If rows.Length > 0 Then
            ' There are selected rows.
            For i As Integer = UBound(rows) To 0 Step -1
                ' Unselects the current row.
                gvHabdaten.UnselectRow(rows(i))
            Next i
        End If

        ' The layout key is "0" followed by the model item's Name, so a Name of "3" gives the key
        ' "03".
        Call loaddx(gcHabdaten, "0" & bsiModel_SpaltenHabdaten.Name)

        bolFromRun = False

        Me.ShowDialog()

    End Sub

    Private Sub RefreshHab()

        Dim INT_HABARTEN As Integer = 0 '0= alle Habarten

        Dim Table As DataTable = C_Data.Table("wfp_HAB_SEL", {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf), C_Data.ParBindInt32("pID_T_HABART", INT_HABARTEN)})

        ' Both helpers get the same table before binding, so whatever they add is present when the
        ' captions are set below.
        Call c_hab.Add_HabVermarktung(IdHabKopf, Table)
        Call c_hab.Add_HabRechnung(IdHabKopf, Table)

        gcHabdaten.DataSource = Table

        With gvHabdaten
            ' Captions are applied after binding because the grid's columns are created from the
            ' bound table.
            For i As Integer = 0 To .Columns.Count - 1
                cl_ColumnCaptionHab.ColumnCaptionHab(.Columns(i))
            Next i
        End With

    End Sub

    Private Sub F_IZ_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An empty result means no mandatory field is missing; otherwise it names the field, and
        ' the user decides whether to close.
        Dim XmpNeeded As String = c_hab.Import_Pflichtfeld_Check(IdHabKopf)

        If XmpNeeded <> "" Then
            If ucMssgBox(XmpNeeded & " ist ein Pflichtfeld." & vbCrLf & "Bitte vervollständigen Sie die Eingaben." & vbCrLf & "Wollen sie wirklich schließen?", ucMssgBoxTyp.YesNo, "", "") = vbNo Then
                ' Answering No keeps the form open, and the layout is not saved.
                e.Cancel = True
                Exit Sub
            End If
        End If

        Call C_Position.SaveFormDX(Me, {gcHabdaten})

    End Sub


    Private Sub F_IZ_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim SkinName As String = ""

        Dim table = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})

        ' If the user has no row, SkinName stays empty and is assigned as it is.
        If table.Rows.Count <> 0 Then
            SkinName = table.Rows(0).Item("SKIN_NAME").ToString
        End If

        table = Nothing

        badcIZ.LookAndFeel.SkinName = SkinName

        ' Applies only to model "0" with a single visible column, meaning no saved layout. The 21
        ' listed fields get positions 1 to 21, every other column is hidden with -1, and the
        ' widths are then fitted.
        If bsiModel_SpaltenHabdaten.Name = "0" AndAlso gvHabdaten.VisibleColumns.Count = 1 Then
            With gvHabdaten
                For i As Integer = 0 To .Columns.Count - 1

                    Select Case .Columns(i).FieldName
                        Case "T_ERFASUNG_KURZ"
                            .Columns(i).VisibleIndex = 1
                        Case "HAB_LK_LOSNR"
                            .Columns(i).VisibleIndex = 2
                        Case "POLTER_NUMMER"
                            .Columns(i).VisibleIndex = 3
                        Case "NUMMER"
                            .Columns(i).VisibleIndex = 4
                        Case "T_KLST_KURZ"
                            .Columns(i).VisibleIndex = 5
                        Case "T_HOLZART_KURZ"
                            .Columns(i).VisibleIndex = 6
                        Case "T_HOLZSORTE_KURZ"
                            .Columns(i).VisibleIndex = 7
                        Case "T_GKL_KURZ"
                            .Columns(i).VisibleIndex = 8
                        Case "T_STKL_KURZ"
                            .Columns(i).VisibleIndex = 9
                        Case "LAENGE"
                            .Columns(i).VisibleIndex = 10
                        Case "DM"
                            .Columns(i).VisibleIndex = 11
                        Case "STK"
                            .Columns(i).VisibleIndex = 12
                        Case "MENGE"
                            .Columns(i).VisibleIndex = 13
                        Case "T_ME_KURZ"
                            .Columns(i).VisibleIndex = 14
                        Case "WO_KURZ"
                            .Columns(i).VisibleIndex = 15
                        Case "T_NA_KURZ"
                            .Columns(i).VisibleIndex = 16
                        Case "T_KALAMITAET_KURZ"
                            .Columns(i).VisibleIndex = 17
                        Case "T_RINDENKENNZ_KURZ"
                            .Columns(i).VisibleIndex = 18
                        Case "RINDE_WERT"
                            .Columns(i).VisibleIndex = 19
                        Case "RINDE_PROZENT_GRID"
                            .Columns(i).VisibleIndex = 20
                        Case "KUBATUR"
                            .Columns(i).VisibleIndex = 21
                        Case Else
                            .Columns(i).VisibleIndex = -1
                    End Select

                Next i

                .BestFitColumns()

            End With
        End If

    End Sub

End Class

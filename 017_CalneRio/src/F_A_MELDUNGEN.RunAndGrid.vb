' Shows message records in a grid as a modal dialog, with a radio group choosing which text column
' appears. Run loads localized strings and menus, fills the radio group and the grid, and sets the
' buttons to browse mode before ShowDialog blocks. EnableButtons switches between browse mode
' (Value True) and edit mode, and RefreshGrid rebinds the data and sets column captions and
' visibility from the radio selection.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex.C02_CT
Imports ObraBex.C03_Misc
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_A_MELDUNGEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMeldungDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' The order matters: gvMem must exist before EnableButtons calls gvMem.SetValue, and
    ''' FillRadioGrup must run before RefreshGrid reads rgCountry.
    ''' </summary>
    Public Sub Run(ByVal _bolReadOnly As Boolean)
        bolReadOnly = _bolReadOnly
        Dim argform As Form = Me
        C_Loc.LoadFormStrings(argform)
        Dim argaction As Form = Me
        Dim Action As New C_FormAction(argaction)
        Action.InitCustomActionMenu()
        gvMem = New C_GridView_Menu(gvMeldungen)
        FillRadioGrup()
        RefreshGrid(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me)

        Me.ShowDialog()
    End Sub

    Private Sub EnableButtons(ByVal Value As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMeldungTyp)

        ' Editing is offered only when the form is not read-only, the form is in browse mode and a
        ' data row is focused, which means a row handle of zero or more.
        bbiBearbeiten.Enabled = (Not bolReadOnly) And Value And (gvMeldungen.FocusedRowHandle >= 0)

        ' Save and cancel are enabled only in edit mode, and close, export and print only in
        ' browse mode.
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        gvMeldungen.OptionsBehavior.Editable = Not Value
        rgCountry.Enabled = Value

        gvMem.SetValue(Value)
        If Value Then
            gvMeldungen.Focus()
        End If

    End Sub
    ''' <summary>
    ''' A SelID of 0 rebinds the grid without moving the focus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        gcMeldungen.DataSource = C_Data.Table("midetor_MELDUNGEN_SEL")

        Dim StrCol As Collection = C_Loc.LoadColString(2, "73,262,380,381,382")

        ' With "ALL", all three text columns get localized captions. Otherwise only TEXT and the
        ' column named from the selected item's Tag are captioned. For example, Tag "FR" keeps
        ' TEXT_FR, captioned "TEXT_FR$".
        If rgCountry.EditValue = "ALL" Then
            With gvMeldungen
                For i As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(i).FieldName
                        Case "ID"
                            .Columns(i).Caption = StrCol("262")
                        Case "NUMMER"
                            .Columns(i).Caption = StrCol("73")
                        Case "TEXT"
                            .Columns(i).Caption = StrCol("380")
                        Case "TEXT_GB"
                            .Columns(i).Caption = StrCol("381")
                        Case "TEXT_FR"
                            .Columns(i).Caption = StrCol("382")
                        Case Else
                            .Columns(i).Visible = False
                    End Select
                Next
            End With
        Else
            With gvMeldungen
                For i As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(i).FieldName
                        Case "ID"
                            .Columns(i).Caption = StrCol("262")
                        Case "NUMMER"
                            .Columns(i).Caption = StrCol("73")
                        Case "TEXT"
                            .Columns(i).Caption = "TEXT"
                        Case "TEXT_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag
                            .Columns(i).Caption = "TEXT_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag & "$"
                        Case Else
                            .Columns(i).Visible = False
                    End Select
                Next
            End With
        End If

        gvMeldungen.ClearGrouping()

        ' ForceInitialize builds the row handles before the lookup below.
        gcMeldungen.ForceInitialize()
        gvMeldungen.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            Dim RowHandle As Integer
            ' RowHandle starts at 0, so the search by the ID's display text begins at the first
            ' row. Int32.MinValue means no match.
            RowHandle = gvMeldungen.LocateByDisplayText(RowHandle, gvMeldungen.Columns("ID"), SelID)
            If RowHandle <> System.Int32.MinValue Then
                gvMeldungen.FocusedRowHandle = RowHandle
            End If
        End If
    End Sub

End Class

' Configuration screen for the OBRINO app settings stored in OBRINO_APP_KONFIG. InitConfiguration
' fills the ribbon submenu bsiConfig with one entry per configuration, each entry's Name holding
' its ID. Configuration_Changed copies the chosen entry's caption and Name onto bsiConfig, so
' bsiConfig.Name is the shared "current ID" that GetConfigurationID and RefreshData read.
' RefreshData loads the header, the user grid and the five category controls for that ID, and
' EnableButtons switches between browse mode (True) and edit mode (False).
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_OBRINO_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcData As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub RunMDI()
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "327,135,136,2922,4293", "")
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim ca As New CalneRio.C_FormAction(Me)
        ca.InitCustomActionMenu()
        bolChange = False
        ucHE.Init("OBRINO_HOLZEINSCHLAG")
        ucPFLEGE.Init("OBRINO_PFLEGE")
        ucPFLANZ.Init("OBRINO_PFLANZUNG")
        ucKAEF.Init("OBRINO_KAEFER")
        ucSONST.Init("OBRINO_SONSTIGES")
        ValueData()
        InitConfiguration(0)
        EnableButtons(True)
        ' The form is not shown yet, so RefreshData skips the wait cursor here.
        RefreshData(Me.GetConfigurationID)
        ' A function rather than a value is passed, so the current ID is read at the moment it is
        ' invoked, after later menu switches.
        ca.CustomRibbonAction("OBRINO_CONFIG", Function() Me.GetConfigurationID)

        ' Position der Grids laden
        If Not LanviVo.C_Position.LoadFormDX(Me, {gcUsers}) Then
            gvUsers.BestFitColumns()
        End If

        Me.Show()
    End Sub

    Public Function GetConfigurationID() As Integer
        ' Prefixing "0" turns an empty Name into 0 before the implicit Integer conversion; Name
        ' "12" gives "012", which is 12.
        Return "0" & bsiConfig.Name
    End Function

    ' ========= Config Management =============================================
    Private Sub InitConfiguration(ID_Config As Integer)
        Dim colText As Collection = MidetorLocCore.C_Loc.LoadColString(0, "214", "")

        bsiConfig.Caption = colText("214")
        ' Entry 0 uses the caption from string 214; it remains the selection when no database row
        ' matches ID_Config.
        bsiConfig.Name = 0

        ' Old entries and their click handler are handed to DisposeItems before the links are
        ' cleared, so repeated rebuilds do not stack entries.
        CalneRio.C_Menu.DisposeItems(bsiConfig.ItemLinks, AddressOf Configuration_Changed)

        bsiConfig.ItemLinks.Clear()
        Dim bb As New BarButtonItem(rcData.Manager, colText("214"))
        AddHandler bb.ItemClick, AddressOf Configuration_Changed
        bb.Name = 0
        Dim rc As BarItemLink = bsiConfig.AddItem(bb)

        Dim tb As DataTable = DorlaVex.C_Data.Table("SELECT ID, NAME FROM OBRINO_APP_KONFIG ORDER BY NAME ")
        For i As Integer = 0 To tb.Rows.Count - 1
            bb = New BarButtonItem(rcData.Manager, tb.Rows(i)("NAME").ToString)
            bb.Name = tb.Rows(i)("ID").ToString
            ' IDs are compared as strings, e.g. "7" = 7.ToString.
            If tb.Rows(i)("ID").ToString = ID_Config.ToString Then
                rc = bsiConfig.AddItem(bb)
            Else
                bsiConfig.AddItem(bb)
            End If
            AddHandler bb.ItemClick, AddressOf Configuration_Changed
        Next
        tb = Nothing

        ' A direct call with a link and e = Nothing selects the matched entry without a click.
        Configuration_Changed(rc, Nothing)
    End Sub
    Private Sub Configuration_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' A direct call passes a BarItemLink as sender, while a menu click supplies the item
        ' through e.
        If e Is Nothing Then
            bsiConfig.Caption = sender.Item.Caption
            bsiConfig.Name = sender.Item.Name
        Else
            bsiConfig.Caption = e.Item.Caption
            bsiConfig.Name = e.Item.Name
        End If
        RefreshData(("0" & bsiConfig.Name))
    End Sub

    ' ========= EnableButtons =================================================
    ''' <summary>
    ''' Button und Eingabefelder läuft, sonst freigeben
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcKopf)
        bbiNeu.Enabled = Value
        bbiBearbeiten.Enabled = Value
        ' Save, save-and-close and cancel are active only in edit mode.
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = bbiBearbeiten.Enabled
        ' This follows bbiSpeichern, so the configuration cannot be switched while an edit is
        ' open.
        bsiConfig.Enabled = Not bbiSpeichern.Enabled
        bbiClose.Enabled = Value
        cpeFarbeHaupt.Enabled = Not Value
        gvUsers.OptionsBehavior.Editable = bbiSpeichern.Enabled
        ucHE.EnableButtons(Value)
        ucPFLEGE.EnableButtons(Value)
        ucPFLANZ.EnableButtons(Value)
        ucKAEF.EnableButtons(Value)
        ucSONST.EnableButtons(Value)
    End Sub

    ' ========= Value_Data ====================================================
    Private Sub ValueData()

    End Sub

    ' ========= RefreshData ===================================================
    ''' <summary>
    ''' Die Daten neu aus der DB holen
    ''' </summary>
    Private Sub RefreshData(ID_Config As Integer)
        If Me.Visible Then
            ValvaLia.WaitCursor.Show(Me)
        End If

        ' The IDs must be set before the controls' RefreshData calls below.
        ucHE.Id_AppKonfig = ID_Config
        ucPFLEGE.Id_AppKonfig = ID_Config
        ucPFLANZ.Id_AppKonfig = ID_Config
        ucKAEF.Id_AppKonfig = ID_Config
        ucSONST.Id_AppKonfig = ID_Config

        ' The leading 0 keeps the SQL valid for any non-negative ID: 12 gives ID=012, which the
        ' database reads as 12.
        Dim tb As DataTable = DorlaVex.C_Data.Table($"SELECT OBRINO_APP_KONFIG.ID
                , OBRINO_APP_KONFIG.NAME
                , OBRINO_APP_KONFIG.FARBE_HAUPT
                FROM OBRINO_APP_KONFIG WHERE ID=0{ID_Config}")
        ' With no row (e.g. ID 0), a blank row lets the reads below run, giving an empty name and
        ' no color.
        If tb.Rows.Count = 0 Then
            Dim r As DataRow = tb.NewRow
            r("ID") = 0
            tb.Rows.Add(r)
        End If

        uctName.Value = tb.Rows(0)("NAME").ToString
        If tb.Rows(0)("FARBE_HAUPT").ToString = "" Then
            cpeFarbeHaupt.EditValue = Nothing
        Else
            cpeFarbeHaupt.EditValue = ColorTranslator.FromHtml(tb.Rows(0)("FARBE_HAUPT").ToString)
        End If

        RefreshUsersGrid(ID_Config)

        ucHE.RefreshData()
        ucPFLEGE.RefreshData()
        ucPFLANZ.RefreshData()
        ucKAEF.RefreshData()
        ucSONST.RefreshData()

        If Me.Visible Then
            ValvaLia.WaitCursor.Close()
        End If
    End Sub

End Class

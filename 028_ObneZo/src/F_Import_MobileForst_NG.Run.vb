' Imports one MobileForst-NG XML export, shows its sections in read-only grids of a modal ribbon
' form, and reports to the caller whether an import took place. Run is the entry point. It checks
' whether the file was imported before, reads the XML into dsXML, loads lookup tables, binds each
' grid to its section and then opens the dialog. Each grid refresh method only needs dsXML to be
' filled first, so Run must read the file before it calls them.
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports LanviVo.C_Position
Imports WfpLocCore.C_Loc

Partial Public Class F_Import_MobileForst_NG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcColDx As DevExpress.XtraBars.BarAndDockingController

#Region "Deklarationen"

#End Region

#Region "Initialisieren"

#End Region

#Region "public method to run form"

    '''<summary>
    ''' Starte die Form
    ''' </summary>
    '''<remarks>Run</remarks>
    Public Function Run(pFileName As String) As Boolean
        Run = False

        FileName = pFileName
        dsXML = New DataSet

        LoadFormStrings(Me, True)

        ' Only the part after the last backslash goes into the caption. For example, "C:\in\a.xml"
        ' shows as "a.xml".
        Text = "MobileForst-NG-Datenimport, Datenergänzung         " + Mid(FileName, InStrRev(FileName, "\") + 1) + " &"

        ' Builds the folder up to and including its last backslash, then "importiert", then "\"
        ' and the file name. For example, "C:\in\a.xml" is checked as "C:\in\importiert\a.xml".
        If System.IO.File.Exists(Strings.Left(FileName, InStrRev(FileName, "\")) + "importiert" + Mid(FileName, InStrRev(FileName, "\"))) Then
            ' The file moves only when Meldung returns MsgBoxResult.No; any other answer continues
            ' with the import.
            If Meldung("SI-FS-01{" + Mid(FileName, InStrRev(FileName, "\") + 1) + "}", ucMssgBoxTyp.OKCancel, "", "") = MsgBoxResult.No Then
                Try
                    ' Copies the file into the sibling folder "abgewiesen" under the same name and
                    ' overwrites an existing copy there. The original is deleted only after the
                    ' copy succeeds.
                    System.IO.File.Copy(FileName, Strings.Left(FileName, InStrRev(FileName, "\")) + "abgewiesen" + Mid(FileName, InStrRev(FileName, "\")), True)
                    System.IO.File.Delete(FileName)
                Catch
                    ' If the copy or the delete fails, the error text is shown and bolImport is
                    ' set, but Run still returns False.
                    Meldung(Err.Description, ucMssgBoxTyp.OKInformation, "", "")
                    bolImport = True
                End Try
                Return False
            End If
        End If

        Try
            ' ReadXml builds one DataTable per repeating XML element. The grid methods later look
            ' these tables up by name, for example KOPFDATEN and LOS.
            dsXML.ReadXml(FileName)
        Catch ex As Exception
            ' Any read or parse error ends the run with message FE-GL-59 and no dialog.
            Meldung("FE-GL-59", ucMssgBoxTyp.OKInformation, "", "")
            Return False
        End Try

        ValueData()

        refreshGridKopfdaten()
        refreshGridLosdaten()
        refreshGridPolterdaten()
        refreshGridQuasatordaten()
        refreshGridHolzdaten()
        refreshGridVorbeldaten()
        refreshGridPreise()
        refreshGridGeoobjekte()

        LoadFormDX(Me)

        ' Blocks until the form is closed, for example by bbiClose, so Run only returns after the
        ' user has left the dialog.
        ShowDialog()

        Return bolImport

    End Function

#End Region

#Region "Daten"

    ''' <summary>
    ''' Loads the code lookup tables for types, tree species, grades, classes, bark codes and units.
    ''' Rows whose UNZULASSIG is NULL or 0 are kept; any other value excludes the row.
    ''' </summary>
    Private Sub ValueData()
        dtHabart = Table("SELECT ID,KURZ,STANDART FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0")
        dtErfart = Table("SELECT ID,KURZ,EINZELSTAMM_CALC FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0")
        dtHA = Table("SELECT ID,KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0")
        dtHS = Table("SELECT ID,KURZ FROM T_HOLZSORTE WHERE ISNULL(UNZULASSIG,0) = 0")
        dtGKL = Table("SELECT ID,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0")
        dtSTKL = Table("SELECT ID,KURZ FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0")
        dtRinde = Table("SELECT ID,KURZ FROM T_RINDENKENNZ WHERE ISNULL(UNZULASSIG,0) = 0")
        dtME = Table("SELECT ID,KURZ,FM FROM T_ME WHERE ISNULL(UNZULASSIG,0) = 0")
    End Sub

#End Region

#Region "DataSource"

    ''' <summary>
    ''' Loads the lots and log piles that belong to one header ID. The integer is joined directly
    ''' into the SQL text, so a value of 5 gives "WHERE ID_HAB_KOPF = 5".
    ''' </summary>
    Private Sub ValueDataSource(ID_Kopf As Integer)
        dtLos = Table("SELECT ID,LOSNR FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & ID_Kopf)
        dtPolter = Table("SELECT ID,NUMMER FROM POLTER WHERE ID_HAB_KOPF = " & ID_Kopf)
    End Sub

#End Region

#Region "Grid anfüllen"

    '''<summary>
    ''' RefreshGrid Kopfdaten
    '''</summary>
    '''<remarks>refreshGridKopfdaten</remarks>
    Private Sub refreshGridKopfdaten()
        ' Tables("KOPFDATEN") returns Nothing when the XML has no such element, which leaves the
        ' grid without a data source.
        gcKopfdaten.DataSource = dsXML.Tables("KOPFDATEN")

        With gvKopfdaten
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                ' Every column is locked and given the skin's disabled colour, so the header data
                ' can be viewed but not edited here. The same pattern is repeated in each refresh
                ' method below.
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

    '''<summary>
    ''' RefreshGrid Losdaten
    '''</summary>
    '''<remarks>refreshGridLosdaten</remarks>
    Private Sub refreshGridLosdaten()
        ' Binds the lot section; its columns are then made read-only in the same way as the header
        ' grid.
        gcLosdaten.DataSource = dsXML.Tables("LOS")

        With gvLosdaten
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

    '''<summary>
    ''' RefreshGrid Polterdaten
    '''</summary>
    '''<remarks>refreshGridPolterdaten</remarks>
    Private Sub refreshGridPolterdaten()
        ' Binds the log pile section from the POLTER table of the file.
        gcPolterdaten.DataSource = dsXML.Tables("POLTER")

        With gvPolterdaten
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

    '''<summary>
    ''' RefreshGrid Quasatordaten
    '''</summary>
    '''<remarks>refreshGridQuasatordaten</remarks>
    Private Sub refreshGridQuasatordaten()
        ' Binds the QUASATOR section of the file.
        gcQuasatordaten.DataSource = dsXML.Tables("QUASATOR")

        With gvQuasatordaten
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

    '''<summary>
    ''' RefreshGrid Holzdaten
    '''</summary>
    '''<remarks>refreshGridHolzdaten</remarks>
    Private Sub refreshGridHolzdaten()
        ' Binds the timber section from the HOLZ table.
        gcHolzdaten.DataSource = dsXML.Tables("HOLZ")

        With gvHolzdaten
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

    '''<summary>
    ''' RefreshGrid Vorbelegungsdaten
    '''</summary>
    '''<remarks>refreshGridVorbeldaten</remarks>
    Private Sub refreshGridVorbeldaten()
        ' Binds the VORBELEGUNG section.
        gcVorbeldaten.DataSource = dsXML.Tables("VORBELEGUNG")

        With gvVorbeldaten
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

    '''<summary>
    ''' RefreshGrid Preisdaten
    '''</summary>
    '''<remarks>refreshGridPreise</remarks>
    Private Sub refreshGridPreise()
        ' Binds the price section from the PREIS table.
        gcPreise.DataSource = dsXML.Tables("PREIS")

        With gvPreise
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

    '''<summary>
    ''' RefreshGrid Geoobjekte
    '''</summary>
    '''<remarks>refreshGridGeoobjekte</remarks>
    Private Sub refreshGridGeoobjekte()
        ' Binds the geo-object section from the GEO_INFO table.
        gcGeoobjekte.DataSource = dsXML.Tables("GEO_INFO")

        With gvGeoobjekte
            For i As Integer = 0 To .Columns.Count - 1
                Dim FieldName As String = .Columns(i).FieldName
                .Columns(i).OptionsColumn.AllowEdit = False
                .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Next
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Closing the form ends ShowDialog in Run, which then returns bolImport.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

End Class

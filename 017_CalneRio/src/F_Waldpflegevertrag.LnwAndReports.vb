' Handles the planning, proof and print parts of the forest care contract form. The Quasator and
' Gemarkung methods add or remove links between woodland objects or districts and a plan or proof,
' then call RefreshPlanung or RefreshNachweis so the grids show the stored state. The print menu
' is rebuilt from template files found in PathPrintTempLates, falling back to one default entry,
' and it is rebuilt again after each print. The three lookup handlers fill related-table pickers
' from the same query, differing only in the configured position.
Imports WfpNGgen
Imports CylaRa
Imports DorlaVex.C_Data
Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_SharedData


Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variablen"



#End Region
#Region "Quasator Verwalten"


    Private Sub QuasatorDeleteFromPlan(ByVal ID_PLAN As Integer)
        If gvWald.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If
        Dim ID_WO As Integer

        ' The grid ID is turned into text and then implicitly into an Integer, so the focused row
        ' must hold a numeric ID.
        ID_WO = gvWald.GetDataRow(gvWald.FocusedRowHandle).Item("ID").ToString
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            Dim myTable As DataTable
            ' The area is read before the delete call so it is still known for the subtraction
            ' offered afterwards. "=0" & ID gives, for example, "=05", which SQL reads as 5.
            myTable = Table("SELECT T_QUASATOR.HEKTAR FROM T_QUASATOR WHERE T_QUASATOR.ID =0" & ID_WO)
            Try
                ' On failure the grid is refreshed and the method stops, so the area question
                ' below is only asked after a successful delete.
                ExecuteSQL("wfp_WPV_PLAN_T_QUASATOR_DEL", ParBindInt32("ID_WO", ID_WO), ParBindInt32("ID_PLAN", ID_PLAN), ParBindInt32("ID_USERS", ID_User))
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Information)
                RefreshPlanung(ID_PLAN)
                Exit Sub
            End Try

            RefreshPlanung(ID_PLAN)

            ' The user is asked about the area only when the removed object had a non-empty HEKTAR
            ' value.
            If myTable.Rows.Count > 0 AndAlso myTable.Rows(0).Item("HEKTAR").ToString <> "" Then
                If C_MssgBox.Meldung("SI-VE-01{" & ColString("326") & "}", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                    If ucnHektar.Value = "" Then
                        ucnHektar.Value = 0
                    Else
                        ' Subtracts the object's area from the plan total and clamps the result at
                        ' zero. For example, 10 minus 2.25 gives 7.75, and 3.5 minus 5 gives 0
                        ' rather than -1.5.
                        ucnHektar.Value = If(CDec(ucnHektar.Value) - CDec(myTable.Rows(0).Item("HEKTAR").ToString) < 0, 0, CDec(ucnHektar.Value) - CDec(myTable.Rows(0).Item("HEKTAR").ToString))

                    End If

                    ' A comma decimal separator is replaced by a point for the SQL literal, so
                    ' "7,75" is written as 7.75. An empty field writes NULL.
                    ExecuteSQL("UPDATE WPV_PLAN SET DATUM_ANDERUNG= GETDATE(), ID_USERS_ANDERUNG=" & ID_User & ",  HEKTAR = " & IIf(ucnHektar.Value = "", "NULL", Replace(ucnHektar.Value, ",", ".")) & "  WHERE ID =0" & ID_PLAN)

                End If

            End If
            myTable = Nothing
        End If
    End Sub

    Private Sub GemarkungAddToLNW(ByVal Id_Nachweis As Integer)
        Dim myFhelp As New F_A_T_GEMARKUNG
        Dim Ids As String
        Ids = "" 'Wichtig drin lassen, da der Returnwert des F-H ID`s enthalten kann.

        ' After RunHelp returns True, a non-empty Ids is converted with CInt as a single ID.
        If myFhelp.RunHelp(Ids, uchWaldbesitzer.ValueID, "WPV") Then
            If Ids <> "" Then
                ' The count check prevents linking the same district twice to one proof. A
                ' duplicate shows FE-AD-12 and nothing is inserted.
                If Table(" SELECT COUNT(ID) FROM WPV_NACHWEIS_T_GEMARKUNG WHERE ID_WPV_NACHWEIS=0" & Id_Nachweis & " AND ID_T_GEMARKUNG=0" & CInt(Ids)).Rows(0).Item(0) = 0 Then
                    ExecuteSQL(" INSERT INTO WPV_NACHWEIS_T_GEMARKUNG (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG,ID_WPV_NACHWEIS,ID_T_GEMARKUNG) VALUES (GETDATE(),GETDATE()," & ID_User & "," & ID_User & "," & Id_Nachweis & " , " & CInt(Ids) & ") ")

                    RefreshNachweis(Id_Nachweis)

                Else
                    C_MssgBox.Meldung("FE-AD-12")
                End If

            End If
        End If
        ' The help form is disposed on every path, including when the dialog was cancelled.
        myFhelp.Dispose()
    End Sub

    Private Sub GemarkungDeleteFromLNW(ByVal Id_Nachweis As Integer)
        If gvGemNachweis.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If
        Dim Id_Gemarkung As Integer

        Id_Gemarkung = gvGemNachweis.GetDataRow(gvGemNachweis.FocusedRowHandle).Item("ID").ToString
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            Try
                ExecuteSQL("wfp_WPV_NACHWEIS_T_GEMARKUNG_DEL", ParBindInt32("ID_GEM", Id_Gemarkung), ParBindInt32("ID_NACHWEIS", Id_Nachweis), ParBindInt32("ID_USERS", ID_User))
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Information)
                RefreshNachweis(Id_Nachweis)
                Exit Sub
            End Try
            RefreshNachweis(Id_Nachweis)

        End If
    End Sub

    Private Sub QuasatorAddtoLNW(ByVal Id_Nachweis As Integer)
        Dim Ids As String
        Dim idAclNachweis As Integer

        Ids = "" 'Wichtig drin lassen, da der Returnwert des F-H ID`s enthalten kann.
        ' The form's ID_ACL is the fallback when the proof has no contract row or its ID_ACL is
        ' empty.
        idAclNachweis = ID_ACL

        ' Looks up the ACL of the contract that owns the proof, so the picker offers objects under
        ' that contract's access rather than the form's.
        Dim ret As DataTable = Table("SELECT WPV_KOPF.ID_ACL FROM WPV_NACHWEIS INNER JOIN WPV_KOPF ON WPV_KOPF.ID = WPV_NACHWEIS.ID_WPV_KOPF WHERE WPV_NACHWEIS.ID = " & Id_Nachweis)
        If ret.Rows.Count <> 0 AndAlso ret.Rows(0).Item("ID_ACL").ToString <> "" Then idAclNachweis = CInt(ret.Rows(0).Item("ID_ACL").ToString)
        ret = Nothing


        Dim myFhelp As New F_A_T_QUASATOR

        If myFhelp.RunHelp(Ids, uchWaldbesitzer.ValueID, idAclNachweis) Then
            If Ids <> "" Then
                ' The duplicate check works the same way as for districts. An object already
                ' linked to this proof shows FE-AD-11.
                If Table(" SELECT COUNT(ID) FROM WPV_NACHWEIS_T_QUASATOR WHERE ID_WPV_NACHWEIS=0" & Id_Nachweis & " AND ID_T_QUASATOR=0" & CInt(Ids)).Rows(0).Item(0) = 0 Then
                    ExecuteSQL(" INSERT INTO WPV_NACHWEIS_T_QUASATOR (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG,ID_WPV_NACHWEIS,ID_T_QUASATOR) VALUES (GETDATE(),GETDATE()," & ID_User & "," & ID_User & "," & Id_Nachweis & " , " & CInt(Ids) & ") ")

                    RefreshNachweis(Id_Nachweis)

                Else
                    C_MssgBox.Meldung("FE-AD-11")
                End If

            End If
        End If
        myFhelp.Dispose()
    End Sub

    Private Sub QuasatorDeleteFromLNW(ByVal Id_Nachweis As Integer)
        If gvWaldNachweis.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If
        Dim ID_WO As Integer
        ID_WO = gvWaldNachweis.GetDataRow(gvWaldNachweis.FocusedRowHandle).Item("ID").ToString
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then

            ' Unlike the other delete methods, a failure only shows the message and then falls
            ' through to the single refresh below.
            Try
                ExecuteSQL("wfp_WPV_NACHWEIS_T_QUASATOR_DEL", ParBindInt32("ID_WO", ID_WO), ParBindInt32("ID_NACHWEIS", Id_Nachweis), ParBindInt32("ID_USERS", ID_User))
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Information)
            End Try

            RefreshNachweis(Id_Nachweis)

        End If
    End Sub


#End Region
#Region "gridview"


    Private Sub gvPlanung_RowCountChanged(sender As Object, e As EventArgs) Handles gvPlanung.RowCountChanged
        ' sender is late-bound, so this assumes a grid view. The focus handler runs again only
        ' when the focused handle still maps to a data row, keeping dependent parts in step after
        ' rows are added or removed.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvPlanung_FocusedRowChanged(gvPlanung, Nothing)
        End If
    End Sub


    Private Sub gvNachweis_RowCountChanged(sender As Object, e As EventArgs) Handles gvNachweis.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvNachweis_FocusedRowChanged(gvNachweis, Nothing)
        End If

    End Sub

#End Region

#Region "Ausdruck"

    Private Sub InitReportList()
        ' The items are collected before the links are cleared because Clear removes the links
        ' through which they are reached. They are then disposed so each rebuild does not leave
        ' the old items behind.
        Dim oldItems(pmReport.ItemLinks.Count - 1) As DevExpress.XtraBars.BarItem
        For i As Integer = 0 To pmReport.ItemLinks.Count - 1
            oldItems(i) = pmReport.ItemLinks(i).Item
        Next
        pmReport.ItemLinks.Clear()
        For Each itm As DevExpress.XtraBars.BarItem In oldItems
            itm.Dispose()
        Next

        ' The default entry appears only when no template matching WPV01_*.repx exists.
        If Not GetCustomReportsReports("WPV01") Then
            AddDefReports("WPV01-Waldpflegevertrag", "WPV01")
        End If
    End Sub

    Private Sub AddDefReports(strCaption As String, strTag As String)
        Dim bbi As DevExpress.XtraBars.BarButtonItem

        bbi = New DevExpress.XtraBars.BarButtonItem(rcWPV.Manager, strCaption, 85)
        bbi.Name = strTag
        ' An empty Tag marks the default entry, while template entries carry the full file path.
        bbi.Tag = ""
        pmReport.ItemLinks.Add(bbi)
        AddHandler bbi.ItemClick, AddressOf bbiAusdruck_ItemClick
    End Sub

    Private Function GetCustomReportsReports(ByVal strTag As String) As Boolean
        Dim DirInfo As IO.DirectoryInfo
        Dim fiArr As IO.FileInfo()
        Dim bbi As DevExpress.XtraBars.BarButtonItem

        Dim bRC As Boolean = False

        If IO.Directory.Exists(PathPrintTempLates) Then

            DirInfo = New IO.DirectoryInfo(PathPrintTempLates)
            ' Only files named with the tag, an underscore and the .repx extension are listed.
            fiArr = DirInfo.GetFiles(strTag & "_*.repx")
            For Each fi As IO.FileInfo In fiArr
                bRC = True
                ' The caption is the file name without its extension, so "WPV01_Kunde.repx" shows
                ' as "WPV01_Kunde". Any match sets the result to True.
                bbi = New DevExpress.XtraBars.BarButtonItem(rcWPV.Manager, Strings.Left(fi.Name, CInt(fi.Name.Length - fi.Extension.Length)), 85)
                bbi.Name = fi.Name
                bbi.Tag = fi.FullName
                pmReport.ItemLinks.Add(bbi)
                AddHandler bbi.ItemClick, AddressOf bbiAusdruck_ItemClick
            Next
        End If

        Return bRC
    End Function

    Private Sub bbiAusdruck_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim frmPrint As New F_R_PrintRibb
        Dim strTemplate As String = CStr(e.Item.Tag)
        Dim strReportCaption As String = e.Item.Name
        Dim myReport As DevExpress.XtraReports.UI.XtraReport

        ' Every entry takes the Case Else branch and builds the path from PathPrintTempLates and
        ' the item's Name. For the default entry that Name is the bare tag "WPV01".
        Select Case e.Item.Name
            Case Else
                myReport = C_Reports.Get_R_WPV01(PathPrintTempLates & "\" & e.Item.Name, Id_Wpv)
        End Select

        frmPrint.PrintReport(myReport)
        frmPrint.ShowDialog()
        frmPrint.Dispose()

        ' The menu is rebuilt after printing, so templates added or removed in the meantime are
        ' reflected.
        InitReportList()
    End Sub

#End Region

#Region "UserControl"


    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        ' Lists only permitted related-table entries whose type is configured for WPV_KOPF
        ' position 1. The ACL filter is appended before the ordering by LDNR.
        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                   "FROM T_RELTABLE " &
                   "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND " &
                   "T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'WPV_KOPF' AND POS = 1)" & C_Selection.ACL("T_RELTABLE", ID_ACL1) &
                   " ORDER BY T_RELTABLE.LDNR")
    End Sub


    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        ' This query matches the position 1 query except that it uses position 2.
        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                   "FROM T_RELTABLE " &
                   "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND " &
                   "T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'WPV_KOPF' AND POS = 2)" & C_Selection.ACL("T_RELTABLE", ID_ACL1) &
                   " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        ' This query matches the position 1 query except that it uses position 3.
        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                   "FROM T_RELTABLE " &
                   "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND " &
                   "T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'WPV_KOPF' AND POS = 3)" & C_Selection.ACL("T_RELTABLE", ID_ACL1) &
                   " ORDER BY T_RELTABLE.LDNR")
    End Sub

#End Region

#Region "tabcontrol"

    ''' <summary>
    ''' A tab control that sets the ContainerControl style in its constructor, so it is treated as a
    ''' container of its child controls.
    ''' </summary>
    Class MyTabControl
        Inherits DevExpress.XtraTab.XtraTabControl
        Public Sub New()
            SetStyle(Windows.Forms.ControlStyles.ContainerControl, True)
        End Sub
    End Class

#End Region


End Class

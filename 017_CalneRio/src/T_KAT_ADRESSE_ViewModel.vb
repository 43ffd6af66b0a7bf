' Edits the records of table T_KAT_ADRESS following DevExpress POCO view-model conventions. Run
' loads all items through the ICommDataRepository service and selects one. The Action and
' CanAction pairs then drive a cycle from browsing to editing or creating, then to saving or
' cancelling, and every exit from that cycle goes back through LoadData, which reloads DataItems
' and resets IsNewItem. The Field_ properties wrap flags of SelectedItem and keep them consistent
' with each other, while the change hooks raise notifications for derived read-only properties
' that the UI could not otherwise see change. The SQL_DataSource_ properties return query text for
' lookup lists, built partly from localized strings and from report template files found on disk.
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.POCO
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports Newtonsoft.Json

Imports MidetorLocCore
Imports LanviVo

Imports MidetorNGgen
Imports LanreTo
Imports ObraBex

Public Class T_KAT_ADRESSE_ViewModel : Inherits FrmBaseViewModel


#Region "Properties"

    Public Overridable Property DataItems As IList(Of T_KatAdrItem)
    Public Overridable Property SelectedItem As T_KatAdrItem
    Public Overridable Property IsNewItem As Boolean


    ''' <summary>
    ''' The service is fetched from the view model's service container on every access rather than
    ''' being held in a field.
    ''' </summary>
    Protected ReadOnly Property RepositoryComm As ICommDataRepository
        Get
            Return Me.GetRequiredService(Of ICommDataRepository)()
        End Get
    End Property


    ''' <summary>
    ''' True only while a freshly created item is being edited, which lets the UI treat new records
    ''' differently from existing ones.
    ''' </summary>
    Public Overridable ReadOnly Property IsEditModeNew As Boolean
        Get
            Return IsEditMode AndAlso IsNewItem
        End Get
    End Property

    ''' <summary>
    ''' The ID is read-only outside edit mode and while editing an existing item, so it can only be
    ''' typed in for a new item.
    ''' </summary>
    Public Overridable ReadOnly Property ReadOnly_ID As Boolean
        Get
            Return If(IsEditMode, Not IsNewItem, True)
        End Get
    End Property


    Public Overridable ReadOnly Property IsRequiredVerm As Boolean
        Get
            Return SelectedItem.IST_RECHNUNG Or SelectedItem.IST_AUSGANGSRECHNUNG
        End Get
    End Property

    ''' <summary>
    ''' A new item in edit mode is always editable; otherwise the item's own flag decides, and False
    ''' is returned when nothing is selected.
    ''' </summary>
    Public Overridable ReadOnly Property IsBearbeitbar As Boolean
        Get
            Return If(IsEditModeNew, True, If(SelectedItem?.IST_BEARBEITBAR, False))
        End Get
    End Property
    ''' <summary>
    ''' A new item in edit mode counts as not being an invoice, whatever its flag holds.
    ''' </summary>
    Public Overridable ReadOnly Property IsRechnung As Boolean
        Get
            Return If(IsEditModeNew, False, If(SelectedItem?.IST_RECHNUNG, False))
        End Get
    End Property

#Region "DATASoURCE"
    Public Overridable ReadOnly Property SQL_DataSource_BahnKategory As String
        Get
            Return "SELECT T_BAHN_KAT.ID, T_BAHN_KAT.KURZ, T_BAHN_KAT.LANG  FROM T_BAHN_KAT WHERE T_BAHN_KAT.UNZULASSIG = 0 ORDER BY T_BAHN_KAT.LDNR"
        End Get
    End Property
    Public Overridable ReadOnly Property SQL_DataSource_HabArt As String
        Get
            Return "SELECT T_HABART.ID, T_HABART.KURZ, T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0 ORDER BY T_HABART.LDNR"
        End Get
    End Property
    Public Overridable ReadOnly Property SQL_DataSource_Steuerart As String
        Get
            Return "SELECT T_STEUERART.ID, T_STEUERART.KURZ, T_STEUERART.LANG  FROM T_STEUERART WHERE T_STEUERART.UNZULASSIG = 0 ORDER BY T_STEUERART.LDNR"
        End Get
    End Property

    ''' <summary>
    ''' Four fixed rows with IDs 1 to 4 get their KURZ text from localized strings 730 to 733.
    ''' Single quotes are doubled so that each text stays one SQL literal, so a text O'X becomes
    ''' 'O''X'.
    ''' </summary>
    Public Overridable ReadOnly Property SQL_DataSource_UpdRech As String
        Get
            Dim s As Collection = C_Loc.LoadColString(0, "730,731,732,733", "")

            Return "SELECT ID,KURZ FROM (" & _
              "SELECT 1 AS ID,'" & Replace(CStr(s("730")), "'", "''") & "' AS KURZ UNION ALL " & _
              "SELECT 2 AS ID,'" & Replace(CStr(s("731")), "'", "''") & "' AS KURZ UNION ALL " & _
              "SELECT 3 AS ID,'" & Replace(CStr(s("732")), "'", "''") & "' AS KURZ UNION ALL " & _
              "SELECT 4 AS ID,'" & Replace(CStr(s("733")), "'", "''") & "' AS KURZ ) A" & _
              " ORDER BY ID"
        End Get
    End Property
    Public Overridable ReadOnly Property SQL_DataSource_RepTeplate_Rech As String
        Get
            Return getRepTeplateDatasource("RECH")
        End Get
    End Property
    Public Overridable ReadOnly Property SQL_DataSource_RepTeplate_Liefer As String
        Get
            Return getRepTeplateDatasource("RECHLIEFER")
        End Get
    End Property
    Public Overridable ReadOnly Property SQL_DataSource_RepTeplate_Vertrag As String
        Get
            ' Templates named with either prefix are listed together.
            Return getRepTeplateDatasource("VERTRAG", "CUST_VERTRAG") 'beide in repTemplates anzeigen "VERTRAG_" und "CUST_VERTRAG_"
        End Get
    End Property

    ''' <summary>
    ''' The query text is returned typed as Object. Files matching repPrefix_*.repx in the print
    ''' template folder become one SELECT each, joined by UNION ALL, with the full path as ID and
    ''' LANG and the file name as KURZ. Two files give "SELECT 'p1' AS ID, 'n1' AS KURZ, 'p1' AS
    ''' LANG UNION ALL SELECT 'p2' ...". A missing folder or no matches yields an empty string.
    ''' </summary>
    Private Function getRepTeplateDatasource(repPrefix As String, Optional repPrefix2 As String = "") As Object
        Dim fileNames As New List(Of IO.FileInfo)
        Dim s As String

        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            ' Create new DirectoryInfo object.
            Dim taskDirInfo As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim fileinfo() As IO.FileInfo
            Dim RepTemplatesInfo() As IO.FileInfo
            ' Get the files in the directory.

            fileinfo = taskDirInfo.GetFiles(repPrefix & "_*.repx")
            ' An empty second prefix means only the first pattern is searched.
            If repPrefix2 <> "" Then
                RepTemplatesInfo = taskDirInfo.GetFiles(repPrefix2 & "_*.repx")
                fileNames = fileinfo.Union(RepTemplatesInfo).ToList
            Else
                fileNames = fileinfo.ToList
            End If

        End If

        s = ""
        For i As Integer = 0 To fileNames.Count - 1
            ' The separator is added only before the second and later rows, so the text never
            ' starts with UNION ALL.
            s = s & IIf(s = "", "", " UNION ALL ")
            s = s & " SELECT '" & Replace(fileNames(i).FullName, "'", "''") & "' AS ID, '" & Replace(fileNames(i).Name, "'", "''") & "' AS KURZ, '" & Replace(fileNames(i).FullName, "'", "''") & "' AS LANG "
        Next
        Return s

    End Function
#End Region
#Region "Field_"

    ''' <summary>
    ''' The secondary invoice flag may only be set on an outgoing invoice. Otherwise it is forced to
    ''' False and a change is raised so that a bound checkbox snaps back to unchecked.
    ''' </summary>
    Public Overridable Property Field_IST_RECHNUNG2 As Boolean
        Get
            Return If(SelectedItem?.IST_RECHNUNG2, False)
        End Get
        Set(value As Boolean)
            If Not Field_IST_AUSGANGSRECHNUNG Then
                SelectedItem.IST_RECHNUNG2 = False
                RaisePropertyChanged(Function(x) x.Field_IST_RECHNUNG2)
            Else
                SelectedItem.IST_RECHNUNG2 = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' This is the mirror rule: the secondary credit flag is refused, and shown as unchecked again,
    ''' when the item is an outgoing invoice.
    ''' </summary>
    Public Overridable Property Field_IST_GUTSCHRIFT2 As Boolean
        Get
            Return If(SelectedItem?.IST_GUTSCHRIFT2, False)
        End Get
        Set(value As Boolean)
            If Field_IST_AUSGANGSRECHNUNG Then
                SelectedItem.IST_GUTSCHRIFT2 = False
                RaisePropertyChanged(Function(x) x.Field_IST_GUTSCHRIFT2)
            Else
                SelectedItem.IST_GUTSCHRIFT2 = value
            End If
        End Set
    End Property

    Public Overridable Property Field_IST_AUSGANGSRECHNUNG As Boolean
        Get
            Return If(SelectedItem?.IST_AUSGANGSRECHNUNG, False)
        End Get
        Set(value As Boolean)
            ' The item flag is written before the dependent setters run, because their checks read
            ' Field_IST_AUSGANGSRECHNUNG and must see the new value.
            SelectedItem.IST_AUSGANGSRECHNUNG = value
            If value Then
                'hier ausgangsreg_2 oder gutschrift_2  ausschließen
                Field_IST_GUTSCHRIFT2 = False
                RaisePropertyChanged(Function(x) x.Field_IST_GUTSCHRIFT2)
            Else
                Field_IST_RECHNUNG2 = False
                RaisePropertyChanged(Function(x) x.Field_IST_RECHNUNG2)
            End If

        End Set
    End Property

    ''' <summary>
    ''' IsBearbeitbar is derived from this flag and is refreshed so that controls bound to it, and
    ''' delete availability, follow the change.
    ''' </summary>
    Public Overridable Property Field_IST_BEARBEITBAR As Boolean
        Get
            Return If(SelectedItem?.IST_BEARBEITBAR, False)
        End Get
        Set(value As Boolean)
            SelectedItem.IST_BEARBEITBAR = value
            RaisePropertyChanged(Function(x) x.IsBearbeitbar)
        End Set
    End Property

    Public Overridable Property Field_IST_RECHNUNG As Boolean
        Get
            Return If(SelectedItem?.IST_RECHNUNG, False)
        End Get
        Set(value As Boolean)
            ' Clearing the invoice flag resets all invoice-related data. That includes the
            ' outgoing flag, which in turn clears the secondary invoice flag, as well as the
            ' descriptions and the HABART and template selections. SelectedItem is raised so that
            ' every bound field reloads.
            SelectedItem.IST_RECHNUNG = value
            If Not value Then
                Field_IST_AUSGANGSRECHNUNG = False
                SelectedItem.IST_HDS_GRID_ANZEIGEN = False
                SelectedItem.BEZEICHNUNG_ANGEBOT = ""
                SelectedItem.BEZEICHNUNG_VERTRAG = ""
                SelectedItem.BEZEICHNUNG_RECH = ""
                SelectedItem.HABART.Clear()
                SelectedItem.TEMPLATE_LIEFERSCHEIN.Clear()
                SelectedItem.TEMPLATE_RECHNUNG.Clear()
                SelectedItem.TEMPLATE_VERTRAG.Clear()
                RaisePropertyChanged(Function(x) x.SelectedItem)
            End If
            RaisePropertyChanged(Function(x) x.IsRequiredVerm)
            RaisePropertyChanged(Function(x) x.IsRechnung)
        End Set
    End Property
#Region "BAHN"
    ''' <summary>
    ''' The flag is not stored; it is true exactly when the item has an ID_T_BAHN_KAT value.
    ''' </summary>
    Public Overridable Property Field_IST_BAHN As Boolean
        Get
            Return If(SelectedItem?.ID_T_BAHN_KAT.HasValue, False)
        End Get
        Set(value As Boolean)
            If value Then
                ' Switching the flag on keeps an existing category; only an item without one gets
                ' the first entry of the lookup list. If that list is empty, nothing is assigned.
                If Not SelectedItem?.ID_T_BAHN_KAT.HasValue Then
                    Dim data As IList(Of T_TableItemBase) = RepositoryComm.KatBahnHelp_Datasource
                    If data.Count > 0 Then SelectedItem.BAHN_KAT = New ValueDataHelp(data(0).ID, data(0).KURZ, data(0).LANG)
                    data = Nothing
                End If

            Else
                SelectedItem?.BAHN_KAT.Clear()
            End If
            OnField_IST_BAHNChanged()
        End Set
    End Property
    ''' <summary>
    ''' Both the nested BAHN_KAT and the flag itself are raised, since the flag is computed and POCO
    ''' notification does not cover it.
    ''' </summary>
    Protected Sub OnField_IST_BAHNChanged()
        RaisePropertyChanged(Function(x) x.SelectedItem.BAHN_KAT)
        RaisePropertyChanged(Function(x) x.Field_IST_BAHN)
    End Sub
#End Region
#End Region

#End Region

#Region "Constructors"
    Public Sub New()
    End Sub


#End Region
#Region "Funktions"
    ''' <summary>
    ''' Starts in browse mode and selects the first item.
    ''' </summary>
    Public Sub Run()
        IsEditMode = False
        RaisePropertyChanged(Function(x) x.IsEditMode)
        LoadData(0)

    End Sub
#Region "Data"
    ''' <summary>
    ''' A nonzero IdItem counts as True here. LoadData(0) keeps the first item, while LoadData(17)
    ''' switches to the item with ID 17 if the reloaded list contains it and otherwise stays on the
    ''' first. An empty list leaves SelectedItem as Nothing.
    ''' </summary>
    Private Sub LoadData(IdItem As Integer)
        IsNewItem = False
        IsValid = True

        ' Daten laden DataSource
        DataItems = RepositoryComm.AdrKatForm_Datasource
        ' ersten Datensatz bestimmen (Falls etwas übergeben wurde, anderen nehmen)
        SelectedItem = DataItems.FirstOrDefault
        If IdItem Then
            Dim s = DataItems.Where(Function(w) w.ID = IdItem).FirstOrDefault
            If s IsNot Nothing Then SelectedItem = s
        End If
    End Sub
    ''' <summary>
    ''' DevExpress POCO calls an On&lt;Name&gt;Changed method after the matching property changes.
    ''' This hook refreshes command availability and the two properties derived from IsEditMode.
    ''' </summary>
    Protected Sub OnIsEditModeChanged()
        'hier im Event müssen Aufrufe rein, welche nur bei letzter aktion ausführen müssen
        EnableButtons()

        RaisePropertyChanged(Function(x) x.IsEditModeNew)
        RaisePropertyChanged(Function(x) x.ReadOnly_ID)
    End Sub
    Protected Sub OnIsNewItemChanged()
        RaisePropertyChanged(Function(x) x.IsEditModeNew)
        RaisePropertyChanged(Function(x) x.ReadOnly_ID)
    End Sub
    ''' <summary>
    ''' Every property computed from SelectedItem is raised here, because POCO only notifies for the
    ''' settable SelectedItem itself.
    ''' </summary>
    Protected Sub OnSelectedItemChanged()
        RaisePropertyChanged(Function(x) x.IsRechnung)
        RaisePropertyChanged(Function(x) x.IsBearbeitbar)
        RaisePropertyChanged(Function(x) x.IsRequiredVerm)
        RaisePropertyChanged(Function(x) x.Field_IST_BAHN)

        RaisePropertyChanged(Function(x) x.Field_IST_AUSGANGSRECHNUNG)

        RaisePropertyChanged(Function(x) x.Field_IST_RECHNUNG)
        RaisePropertyChanged(Function(x) x.Field_IST_BEARBEITBAR)

        RaisePropertyChanged(Function(x) x.Field_IST_RECHNUNG2)
        RaisePropertyChanged(Function(x) x.Field_IST_GUTSCHRIFT2)

        EnableButtons()
    End Sub
#End Region
#Region "Save/Del"
    ''' <summary>
    ''' Validation runs before saving. On failure IsValid is set to False, the error text is shown
    ''' and edit mode stays on. On success the repository returns the ID to reselect after the
    ''' reload.
    ''' </summary>
    Public Sub ActionSaveData()
        Dim FehlerCode As ValidItemInfo
        If IsValid Then
            'Überprüfen Datenfehler: alle Felder wenn entsprechend 
            FehlerCode = RepositoryComm.AdrKatForm_Validation(SelectedItem, IsNewItem)
            If FehlerCode.IsValid = False Then
                IsValid = False
                ShowMsgFehler(FehlerCode.ErrorText)
                Exit Sub
            End If

            If SelectedItem IsNot Nothing Then
                Dim NewSelectedID As Integer = RepositoryComm.AdrKatForm_Save(SelectedItem, IsNewItem)

                IsEditMode = False
                LoadData(NewSelectedID)
            End If
        End If
    End Sub
    Public Function CanActionSaveData() As Boolean
        Return IsEditMode
    End Function
    Public Sub ActionDeleteData()
        ' Deletes only when the confirmation call for message SI-GL-01 returns 3, and reloads onto
        ' the first item when the repository reports success.
        If ShowMeldungSicher("SI-GL-01") = 3 Then
            If SelectedItem IsNot Nothing Then
                If RepositoryComm.Delete(SelectedItem.ID, "T_KAT_ADRESS") Then LoadData(0)
            End If
        End If
    End Sub
    Public Function CanActionDeleteData() As Boolean
        ' Items whose editable flag is off cannot be deleted, since IsBearbeitbar is part of the
        ' condition.
        Return SelectedItem IsNot Nothing AndAlso Not IsEditMode AndAlso Not IsReadOnly AndAlso IsBearbeitbar
    End Function
    Public Function CanActionCreateData() As Boolean
        Return Not IsEditMode AndAlso Not IsReadOnly
    End Function
    Public Sub ActionCreateData()
        ' IsEditMode is set before IsNewItem and SelectedItem. The blank item gets its ID from
        ' RepositoryComm.NewID for table T_KAT_ADRESS, and raising SelectedItem.ID refreshes the
        ' field that ReadOnly_ID now leaves open.
        IsEditMode = True
        IsValid = True
        IsNewItem = True
        SelectedItem = New T_KatAdrItem With {.ID = RepositoryComm.NewID("T_KAT_ADRESS")}
        RaisePropertyChanged(Function(x) x.SelectedItem.ID)
        RaisePropertyChanged(Function(x) x.SelectedItem)
    End Sub
    Public Sub ActionEditData()
        IsEditMode = True
        IsValid = True
    End Sub
    Public Function CanActionEditData() As Boolean
        Return SelectedItem IsNot Nothing AndAlso Not IsEditMode AndAlso Not IsReadOnly
    End Function
    ''' <summary>
    ''' Leaves edit mode and discards unsaved changes by reloading, then tries to reselect the
    ''' current ID.
    ''' </summary>
    Public Sub ActionCancelEdit()
        IsEditMode = False
        LoadData(SelectedItem?.ID)
    End Sub
    Public Function CanActionCancelEdit() As Boolean
        Return IsEditMode
    End Function
#End Region
    Public Sub ActionShowHistory()
        RepositoryComm.ShowHistory(SelectedItem.ID, "T_KAT_ADRESS")
    End Sub
    Public Function CanActionShowHistory() As Boolean
        Return SelectedItem IsNot Nothing AndAlso Not IsEditMode

    End Function
    ''' <summary>
    ''' Commands do not re-evaluate their CanAction methods on their own, so the hooks call this
    ''' after edit mode or the selection changes.
    ''' </summary>
    Private Sub EnableButtons()

        Me.RaiseCanExecuteChanged(Sub(x) x.ActionSaveData())
        Me.RaiseCanExecuteChanged(Sub(x) x.ActionDeleteData())
        Me.RaiseCanExecuteChanged(Sub(x) x.ActionEditData())
        Me.RaiseCanExecuteChanged(Sub(x) x.ActionCreateData())
        Me.RaiseCanExecuteChanged(Sub(x) x.ActionCancelEdit())

    End Sub

#End Region

End Class

' A view model for an edit form over a list of T_LandkreisItem records. Run must be called after
' TBL_Name is set, because it creates clRepository, which delete, create and metadata depend on;
' loading, validation and saving go through the ICommDataRepository service instead. IsEditMode
' and IsNewItem together decide whether the ID is editable and, through EnableButtons, which
' commands are enabled. Each command ends by switching edit mode or by reloading the list and
' reselecting a record.
Imports DevExpress.XtraVerticalGrid
Imports System.Collections.Generic

Imports DevExpress.Mvvm.Xpf
Imports DevExpress.Mvvm.ModuleInjection.Native
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.POCO
Imports ObraBex

Imports LanreTo
Imports System.Text.Encoding
Imports CalbeTra
Imports DevExpress.XtraBars

Imports ValvaLia


Public Class T_LANDKREIS_ViewModel
    Inherits FrmBaseViewModel

    ''' <summary>
    ''' Nothing until Run builds it from TBL_Name.
    ''' </summary>
    Dim clRepository As C_TableUni
    Dim tblName As String = ""

    Public Overridable Property DataItems As IList(Of T_LandkreisItem)
    Public Overridable Property SelectedItem As T_LandkreisItem
    Public Overridable Property IsNewItem As Boolean


    ''' <summary>
    ''' Resolved from the service container on every access, and fails when no such service is
    ''' registered.
    ''' </summary>
    Protected ReadOnly Property RepositoryComm() As ICommDataRepository
        Get
            Return Me.GetRequiredService(Of ICommDataRepository)()
        End Get
    End Property

    ''' <summary>
    ''' True only while a record is being created.
    ''' </summary>
    Public Overridable ReadOnly Property IsEditModeNew() As Boolean
        Get
            Return IsEditMode AndAlso IsNewItem
        End Get
    End Property

    ''' <summary>
    ''' Outside edit mode this is always True, whatever IsNewItem holds.
    ''' </summary>
    Public Overridable ReadOnly Property ReadOnly_ID As Boolean
        Get
            ' The ID is editable only for a record being created.
            Return If(IsEditMode, Not IsNewItem, True)
        End Get

    End Property

    ''' <summary>
    ''' Every field name is reported as required.
    ''' </summary>
    Public Function IsRequired(field As String)
        Return True

    End Function

    Public Property TBL_Name As String
        Set(value As String)
            tblName = value
        End Set
        Get
            Return tblName
        End Get
    End Property

    ''' <summary>
    ''' Passes through to the selected item; the getter yields Nothing with no selection, but the
    ''' setter needs a selected item.
    ''' </summary>
    Public Overridable Property Nationen As ValueDataHelp
        Get
            Return SelectedItem?.NATIONEN
        End Get
        Set(value As ValueDataHelp)
            SelectedItem.NATIONEN = value
        End Set
    End Property

    ''' <summary>
    ''' Lists T_NATIONEN rows whose UNZULASSIG is 0, in LDNR order.
    ''' </summary>
    Public Overridable ReadOnly Property Nationen_SQL As String
        Get

            Dim zw As String = "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN" &
                    " WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR"

            Return zw
        End Get
    End Property


    Public Overridable Property Bundesland As ValueDataHelp
        Get
            Return SelectedItem?.BUNDESLAND
        End Get

        Set(value As ValueDataHelp)
            SelectedItem.BUNDESLAND = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on every read from the current nation: ValueID 5 gives "ID_T_NATIONEN = 05", and
    ''' with no nation the empty concatenation leaves "= 0".
    ''' </summary>
    Public Overridable ReadOnly Property Bundesland_SQL As String
        Get
            Dim zw As String = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ, T_BUNDESLAND.LANG FROM T_BUNDESLAND " &
                " WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = 0" & SelectedItem?.NATIONEN?.ValueID &
                " ORDER BY T_BUNDESLAND.LDNR "
            Return zw
        End Get
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Notifying IsEditMode explicitly makes sure the view gets the value even when it was already
    ''' False.
    ''' </summary>
    Public Sub Run()
        IsEditMode = False
        clRepository = New C_TableUni(TBL_Name)
        RaisePropertyChanged(Function(x) x.IsEditMode)

        LoadData(0)
    End Sub

    ''' <summary>
    ''' Replaces the whole list, selects the first row, then prefers the row whose ID equals IdItem;
    ''' with IdItem 12 absent or 0 the first row stays, and an empty list leaves no selection.
    ''' </summary>
    Private Sub LoadData(IdItem As Integer)
        IsNewItem = False
        IsValid = True

        DataItems = RepositoryComm.LandkreisForm_Datasource()

        SelectedItem = DataItems.FirstOrDefault()
        If IdItem <> 0 Then
            Dim clItem As T_LandkreisItem = DataItems.Where(Function(w) w.ID = IdItem).FirstOrDefault()
            If clItem IsNot Nothing Then
                SelectedItem = clItem
            End If
        End If



    End Sub

    ''' <summary>
    ''' Refreshes command availability and both ID-related flags whenever edit mode flips.
    ''' </summary>
    Protected Sub OnIsEditModeChanged()
        EnableButtons()
        RaisePropertyChanged(Function(x) x.IsEditModeNew)
        RaisePropertyChanged(Function(x) x.ReadOnly_ID)
    End Sub

    Protected Sub OnIsNewItemChanged()
        RaisePropertyChanged(Function(x) x.IsEditModeNew)
        RaisePropertyChanged(Function(x) x.ReadOnly_ID)

    End Sub
    ''' <summary>
    ''' Bundesland and Nationen read through SelectedItem, so they must be re-announced when the
    ''' item is swapped.
    ''' </summary>
    Protected Sub OnSelectedItemChanged()
        RaisePropertyChanged(Function(x) x.Bundesland)
        RaisePropertyChanged(Function(x) x.Nationen)

        EnableButtons()
    End Sub

#Region "Service funkce"


    ''' <summary>
    ''' Once validation fails, IsValid stays False and later calls do nothing until EditData,
    ''' CreateData or LoadData sets it back to True.
    ''' </summary>
    Public Sub SaveData()
        If IsValid Then
            Dim validInfo As ValidItemInfo = RepositoryComm.LandkreisForm_Validation(SelectedItem, IsNewItem)

            If validInfo.IsValid = False Then
                IsValid = False
                ShowMsgFehler(validInfo.ErrorText)
                Return
            End If

            If SelectedItem IsNot Nothing Then
                ' The returned ID is used to reselect the saved record after the reload.
                Dim id As Integer = RepositoryComm.LandkreisForm_Save(SelectedItem, IsNewItem)
                IsEditMode = False
                LoadData(id)
            End If
        End If
    End Sub

    Public Function CanSaveData() As Boolean
        Return IsEditMode
    End Function


    ''' <summary>
    ''' Asks for confirmation first; deletion goes through clRepository, and only on success is the
    ''' list reloaded with the first row selected.
    ''' </summary>
    Public Sub DeleteData()
        If ShowMeldungSicher("SI-GL-01") = MessageResult.Yes Then
            If SelectedItem IsNot Nothing Then
                If clRepository.Delete(SelectedItem.ID) Then
                    LoadData(0)
                End If
            End If
        End If
    End Sub

    Public Function CanDeleteData() As Boolean
        Return SelectedItem IsNot Nothing AndAlso Not IsEditMode AndAlso Not IsReadOnly
    End Function

    Public Function CanCreateData() As Boolean
        Return Not IsEditMode AndAlso Not IsReadOnly
    End Function
    ''' <summary>
    ''' The flags are set before SelectedItem changes, so the EnableButtons call triggered by the
    ''' selection change already sees edit mode.
    ''' </summary>
    Public Sub CreateData()
        IsEditMode = True
        IsValid = True
        IsNewItem = True

        ' Wraps the blank record produced by clRepository; the ID change is then announced
        ' separately.
        SelectedItem = New T_LandkreisItem(clRepository.CreteNew())
        RaisePropertyChanged(Function(x) x.SelectedItem.ID)
    End Sub

    Public Sub EditData()
        IsEditMode = True
        IsValid = True
    End Sub

    Public Function CanEditData() As Boolean
        Return SelectedItem IsNot Nothing AndAlso Not IsEditMode AndAlso Not IsReadOnly
    End Function

    ''' <summary>
    ''' Drops unsaved edits by reloading from the service, then reselects the current ID if it is in
    ''' the list, else the first row.
    ''' </summary>
    Public Sub CancelEdit()
        IsEditMode = False
        LoadData(SelectedItem?.ID)
    End Sub

    Public Function CanCancelEdit() As Boolean
        Return IsEditMode
    End Function

    ''' <summary>
    ''' Clears the region value, because it belonged to the previous nation, and re-announces
    ''' Bundesland_SQL so the lookup reruns with the new nation filter.
    ''' </summary>
    Public Sub OnNationenChanged()
        SelectedItem.BUNDESLAND?.Clear()
        RaisePropertyChanged(Function(x) x.Bundesland)

        RaisePropertyChanged(Function(x) x.Bundesland_SQL)
    End Sub


#End Region

    ''' <summary>
    ''' Makes each command re-query its Can… method after a state change.
    ''' </summary>
    Private Sub EnableButtons()
        RaiseCanExecuteChanged(Sub(x) x.SaveData())
        RaiseCanExecuteChanged(Sub(x) x.DeleteData())
        RaiseCanExecuteChanged(Sub(x) x.EditData())
        RaiseCanExecuteChanged(Sub(x) x.CreateData())
        RaiseCanExecuteChanged(Sub(x) x.CancelEdit())
    End Sub
    ''' <summary>
    ''' Needs Run to have created clRepository.
    ''' </summary>
    Public Function GetTableMetaData() As T_TableMetadata
        Return clRepository.TableMetaData
    End Function


End Class

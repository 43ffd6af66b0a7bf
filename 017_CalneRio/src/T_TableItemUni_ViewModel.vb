' A view model for a generic edit form over rows of the table named by TBL_Name, with loading,
' validation, saving, deleting and new rows all going through one C_TableUni repository. Run must
' follow the setting of TBL_Name, since it creates that repository and loads the first list.
' IsEditMode and IsNewItem drive ID editability and the command states, and every save, delete or
' cancel ends by reloading and reselecting a row.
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

Imports ValvaLia

Public Class T_TableItemUni_ViewModel
    Inherits FrmBaseViewModel

    ''' <summary>
    ''' Nothing until Run builds it from TBL_Name.
    ''' </summary>
    Dim clRepository As C_TableUni
    Dim tblName As String = ""

    Public Overridable Property DataItems As IList(Of T_TableItemUni)
    Public Overridable Property SelectedItem As T_TableItemUni
    Public Overridable Property IsNewItem As Boolean


    Public Overridable Property XXXX As Boolean


    Public Overridable ReadOnly Property IsEditModeNew() As Boolean
        Get
            Return IsEditMode AndAlso IsNewItem
        End Get
    End Property

    ''' <summary>
    ''' The ID can be edited only while a new row is being created; otherwise it is read-only.
    ''' </summary>
    Public Overridable ReadOnly Property ReadOnly_ID As Boolean
        Get
            Return If(IsEditMode, Not IsNewItem, True)
        End Get
    End Property

    Public Property TBL_Name As String
        Set(value As String)
            tblName = value
        End Set
        Get
            Return tblName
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
    ''' Replaces the list, selects the first row, then prefers the row whose ID matches IdItem; an
    ''' unmatched or zero ID keeps the first row, and an empty list leaves no selection.
    ''' </summary>
    Private Sub LoadData(IdItem As Integer)
        IsNewItem = False
        DataItems = clRepository.LoadItems()

        SelectedItem = DataItems.FirstOrDefault()
        If IdItem <> 0 Then
            Dim clItem As T_TableItemUni = DataItems.Where(Function(w) w.ID = IdItem).FirstOrDefault()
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
    ''' Command availability depends on having a selection, so it is re-queried on each change.
    ''' </summary>
    Protected Sub OnSelectedItemChanged()
        EnableButtons()
    End Sub


    ''' <summary>
    ''' On failed validation the error is shown and edit mode stays on so the row can be corrected;
    ''' on success the saved ID is reselected after the reload.
    ''' </summary>
    Public Sub SaveData()
        Dim validInfo As ValidItemInfo = clRepository.Valid(SelectedItem, IsNewItem)
        If validInfo.IsValid = False Then
            ShowMsgFehler(validInfo.ErrorText)
            Return
        End If

        If SelectedItem IsNot Nothing Then
            Dim id As Integer = clRepository.Save(SelectedItem, IsNewItem)
            IsEditMode = False
            LoadData(id)
        End If
    End Sub

    Public Function CanSaveData() As Boolean
        Return IsEditMode
    End Function

    ''' <summary>
    ''' Asks for confirmation first; the list is reloaded only when the repository reports the
    ''' delete succeeded.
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
    ''' The flags are set before the new row is selected, so the EnableButtons call triggered by the
    ''' selection change sees edit mode.
    ''' </summary>
    Public Sub CreateData()
        IsEditMode = True
        IsNewItem = True

        SelectedItem = clRepository.CreteNew()
    End Sub

    Public Sub EditData()
        IsEditMode = True
    End Sub

    Public Function CanEditData() As Boolean
        Return SelectedItem IsNot Nothing AndAlso Not IsEditMode AndAlso Not IsReadOnly
    End Function

    ''' <summary>
    ''' Drops unsaved edits by reloading, then reselects the current ID if it is in the list, else
    ''' the first row.
    ''' </summary>
    Public Sub CancelEdit()
        IsEditMode = False
        LoadData(SelectedItem?.ID)
    End Sub

    Public Function CanCancelEdit() As Boolean
        Return IsEditMode
    End Function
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
    Public Function GetTableMetaData() As T_TableMetadata
        Return clRepository.TableMetaData
    End Function


End Class

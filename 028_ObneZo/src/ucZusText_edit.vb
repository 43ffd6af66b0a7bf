' A user control that shows and edits one of several additional text columns of a RECH_KOPF row.
' The column is chosen by an index appended to the name ZUS_TEXT. Run stores the row ID, the
' read-only flag and the index, loads the text unless it starts in edit mode, builds the model
' submenu for the relation "RECH_ZUS_TEXT" plus the index, and sets the button state.
' EnableButtons switches between view and edit mode, and saving writes the editor value back and
' sets the change flag. Picking a model from the submenu replaces the text and saves it at once.
Imports DevExpress.XtraBars
Imports LanviVo.C_Layout
Imports LanviVo.C_SharedData
Imports JalviVia.C_Layout
Imports DorlaVex.C_Data
Imports WfpLocCore
Imports CalneRio
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget

Public Class ucZusText_edit
#Region "Variables"
  ''' <summary>
  ''' Row ID set by Run; the cancel handler treats zero as having no row to reload and closes the
  ''' control instead.
  ''' </summary>
  Private ID_RechKopf As Integer
  Private bolReadOnly As Boolean
  Private _bolChange As Boolean
  ''' <summary>
  ''' Appended to both "ZUS_TEXT" and "RECH_ZUS_TEXT", so it selects the column and the model
  ''' relation; Run must set it before any query runs.
  ''' </summary>
  Private ZusTextIndex As Integer
  Private ReadOnly ColString As Collection        ' Collection for language translation

#End Region

#Region "Constructors"
  Public Sub New()
    ' Do Language translation
    ColString = LoadColString(0, "214", "")
    InitializeComponent()
  End Sub
#End Region

#Region "Property"
  Public ReadOnly Property bolChange() As Boolean
    Get
      Return _bolChange
    End Get
  End Property

  ''' <summary>
  ''' Edit mode is read from the close button, which EnableButtons disables exactly while editing.
  ''' </summary>
  Public ReadOnly Property IsEditing() As Boolean
    Get
      Return Not bbiClose.Enabled
    End Get
  End Property

#End Region

#Region "Methods"
  ''' <summary>
  ''' pIstEdit True starts in edit mode without loading the text; otherwise the text is loaded and
  ''' view mode is shown. The index must be set before InitModelle, which builds the relation name
  ''' from it.
  ''' </summary>
  Public Sub Run(ByRef pIdKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pIstEdit As Boolean, ByVal pZusTextIndex As Integer)
    ID_RechKopf = pIdKopfByRef
    bolReadOnly = pReadOnly
    ZusTextIndex = pZusTextIndex

    _bolChange = False

    If pIstEdit = False Then
      RefreshData()
    End If
    LoadFormStrings(Me, True)
    Call New C_FormAction(Me).InitCustomActionMenu()
    InitModelle("RECH_ZUS_TEXT" & ZusTextIndex)

    EnableButtons(pIstEdit = False)

  End Sub

  Private Sub RefreshData()
    Dim dtZusText As DataTable

    dtZusText = Table("SELECT ZUS_TEXT" & ZusTextIndex & " FROM RECH_KOPF WHERE RECH_KOPF.ID = " & ID_RechKopf)

    ' With no matching row the editor keeps its previous value.
    If Not dtZusText.Rows.Count = 0 Then
      Dim drZusText As DataRow = dtZusText.Rows(0)

      ucrZusText.Value = drZusText.Item("ZUS_TEXT" & ZusTextIndex).ToString

    End If

  End Sub

  ''' <summary>
  ''' Value True is view mode: the group box is disabled, edit and model buttons are enabled only
  ''' when not read-only, and save and cancel are disabled. False is edit mode, the reverse.
  ''' </summary>
  Private Sub EnableButtons(Value As Boolean)

    EnabledGroupBoxDX(Not Value, gcMain)

    bbiBearbeiten.Enabled = Not bolReadOnly And Value
    bbiModelle.Enabled = bbiBearbeiten.Enabled
    bsiModelle.Enabled = bbiBearbeiten.Enabled
    bbiSpeichern.Enabled = Not Value
    bbiAbbrechen.Enabled = Not Value
    bbiClose.Enabled = Value

    If Value = True Then
      gcMain.Focus()
    End If

  End Sub

  Private Sub Modelle_Show()
    Dim indexLinks As Integer
    Dim intModelIDv2 As Integer

    Dim intOldModelID As Integer

    Dim intIndex As Integer

    ' Aktuelles Model
    intIndex = CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0))

    intModelIDv2 = intIndex
    intOldModelID = intModelIDv2

    Dim frmModelle = New F_ModelsDX
    Call frmModelle.Run("RECH_ZUS_TEXT" & ZusTextIndex, ucrZusText.Value.ToString, intModelIDv2, Nothing)

    frmModelle.Dispose()

    ' Aktuelles Model aktualisieren
    InitModelle("RECH_ZUS_TEXT" & ZusTextIndex)

    ' If no item matches, the loop leaves indexLinks equal to ItemLinks.Count. With 3 links and no
    ' match it ends at 3, so the selection below is skipped.
    For indexLinks = 0 To bsiModelle.ItemLinks.Count - 1
      If bsiModelle.ItemLinks(indexLinks).Item.Name.ToString = intModelIDv2.ToString Then Exit For
    Next
    If indexLinks <> bsiModelle.ItemLinks.Count Then
      If intOldModelID = intModelIDv2 Then
        bsiModelle.Caption = bsiModelle.ItemLinks(indexLinks).Item.Caption
        bsiModelle.Tag = bsiModelle.ItemLinks(indexLinks).Item.Tag
        bsiModelle.Name = bsiModelle.ItemLinks(indexLinks).Item.Name
      End If
    End If
  End Sub

#End Region

#Region "Handles Events"

  Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
    EnableButtons(False)

    ucrZusText.Focus()
  End Sub

  Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
    ' Saves only when the required-field check on gcMain passes; otherwise the control stays in
    ' edit mode.
    If RequiredCheckDX("", gcMain) = True Then

      Call ExecuteFormatSQL(
          "RECH_KOPF",
          "ID", ID_RechKopf,
          {
          {"ZUS_TEXT" & ZusTextIndex, Me.ucrZusText}
          }
      )

      _bolChange = True

      EnableButtons(True)

    End If
  End Sub

  Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
    ' With no row ID there is nothing to reload, so the control is closed.
    If ID_RechKopf = 0 Then
      EnableButtons(True)
      bbiClose.PerformClick()
    Else
      RefreshData()

      EnableButtons(True)
    End If
  End Sub

  Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
    ' The control must be hosted in a WidgetContainer, or this cast fails.
    Dim baseView As BaseDocument = CType(MyBase.Parent, WidgetContainer).Document
    Dim ActiveForm As Control = baseView.Control.Parent

    DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(MyBase.ParentForm, ActiveForm.Handle, &HF120)
  End Sub
#End Region

#Region "Modell"

  Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
    Call Modelle_Show()
  End Sub

  Private Sub InitModelle(strRelation As String)

    Dim bolSetSelectedItem As Boolean = False
    Dim item As BarButtonItem

    ' Existing items are handed to DisposeItems together with the Model_Changed handler before the
    ' list is cleared and rebuilt on each call.
    CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

    bsiModelle.ItemLinks.Clear()

    ' The first entry, with ID 0 and an empty tag, stands for no model. Model rows therefore sit
    ' at link index i + 1.
    item = New BarButtonItem(rcZusTextEdit.Manager, ColString("214"))
    AddHandler item.ItemClick, AddressOf Model_Changed
    item.Tag = ""
    item.Name = 0
    bsiModelle.AddItem(item)

    Dim strSQLComm As String = "wfp_MODELS_REL_SEL"
    Dim Pars(2) As Microsoft.Data.SqlClient.SqlParameter
    Pars(0) = ParBindInt32("ID_USER", ID_User)
    Pars(1) = ParBindInt32("ID_ACL", ID_ACL)
    Pars(2) = ParBindNVarCh("RELATION", 70, strRelation)

    Dim dtModels As DataTable = Table(strSQLComm, Pars)

    For i As Integer = 0 To dtModels.Rows.Count - 1
      item = New BarButtonItem(rcZusTextEdit.Manager, dtModels.Rows(i).Item("NAME").ToString)
      item.Tag = dtModels.Rows(i).Item("MODEL").ToString
      item.Name = dtModels.Rows(i).Item("ID").ToString
      bsiModelle.AddItem(item)
      AddHandler item.ItemClick, AddressOf Model_Changed
      ' The first model whose text equals the current editor text becomes the selection. Passing
      ' Nothing as event args makes Model_Changed update only the caption, tag and name, without
      ' rewriting the text.
      If Not bolSetSelectedItem AndAlso item.Tag = ucrZusText.Value Then
        Model_Changed(bsiModelle.ItemLinks(i + 1), Nothing)
        bolSetSelectedItem = True
      End If
    Next
    ' If no model text matches, the submenu shows the no-model entry.
    If Not bolSetSelectedItem Then
      bsiModelle.Name = 0
      bsiModelle.Tag = ""
      bsiModelle.Caption = ColString("214")
    End If

    dtModels = Nothing

  End Sub

  ''' <summary>
  ''' When InitModelle calls this with e Nothing, sender is an item link. On a real click the model
  ''' text replaces the editor value and is saved.
  ''' </summary>
  Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
    If e Is Nothing Then
      bsiModelle.Caption = sender.Item.Caption
      bsiModelle.Tag = sender.Item.Tag
      bsiModelle.Name = sender.Item.Name
    Else
      bsiModelle.Caption = e.Item.Caption
      bsiModelle.Tag = e.Item.Tag
      bsiModelle.Name = e.Item.Name

      refreshUCR(e.Item.Tag.ToString())
    End If
  End Sub

#End Region

#Region "controls"

  ''' <summary>
  ''' Saves immediately, even outside edit mode, and marks the control as changed.
  ''' </summary>
  Private Sub refreshUCR(text As String)

    ucrZusText.Value = text

    Call ExecuteFormatSQL(
        "RECH_KOPF",
        "ID", ID_RechKopf,
        {
         {"ZUS_TEXT" & ZusTextIndex, Me.ucrZusText}
        }
    )

    _bolChange = True

  End Sub

#End Region

End Class

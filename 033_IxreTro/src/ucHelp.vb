' A DevExpress user control for choosing a coded value. It consists of a caption label, a
' short-value text box that keeps the hidden ID in its Tag, and a long-description box. Valid
' matches typed text against a DataTable in which column 0 holds the ID, column 1 the short value
' and column 2 the long value; Checkdt supplies that table from valueDataTable or from the
' ValueColData rows. Releasing Ctrl on its own, double-clicking or clicking the caption goes
' through PressCtrl, which either lets a ValuePressCtrl handler set the value or opens GridHelp.
' An accepted change raises ValueChanging, which can cancel, and then ValueChanged. SetSizeValue
' lays the control out from zoom and caption mode, and the state setters restyle the caption
' through SetFontValue.
Imports System.ComponentModel
Imports System.Reflection
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Eine Infobox/Inputbox die aus einem Feld zur eingabe, einem Feld für Beschreibung einer ID
''' und einem Button um in Inputbox-Modus zu wechseln besteht.
''' </summary>
<Designer(GetType(ucHelpDesigner))>
<DefaultEvent("ValueChanged")>
Public Class ucHelp

    ''' <summary>
    ''' The events are raised only when a handler is attached: before raising, the code tests the
    ''' hidden &lt;Name&gt;Event delegate field that VB generates for each event. ValueChanging
    ''' passes ValueEventArgs by reference, so a handler can set Cancel and have the old ID, short
    ''' value and long value restored.
    ''' </summary>
    Public Event ValuePressEnter()
    Public Event ValuePressCtrl()
    Public Event ValueDataSource()
    Public Event ValueChanging(ByRef e As ValueEventArgs)
    Public Event ValueChanged()
    Public Event ValuePressTab(forward As Boolean)
    Public Event ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs)

    ''' <summary>
    ''' This is the lookup table set by the host. While it is Nothing, Checkdt builds a new table
    ''' from colDt on every call and does not keep it here.
    ''' </summary>
    Private dTable As DataTable
    Private _valueDataTableSQL As String
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueCaptionVisible As Boolean = True
    Private _ValueManual As Boolean
    ''' <summary>
    ''' This flag is set when the user types, cuts, pastes or deletes in the box. Valid shows its
    ''' invalid-value message only while the flag is True, and clears it after a successful match.
    ''' </summary>
    Private _ValueKeyPress As Boolean
    Private _ValueAllowEmptyGrid As Boolean
    Private _ValueCaseSensitive As Boolean
    Private _ValueAsComboBox As Boolean
    Private _ValueQuickEntry As Boolean
    ''' <summary>
    ''' A ValuePressCtrl handler answers through this field. PressCtrl clears it before raising the
    ''' event and afterwards acts only on "SHORT" or "ID", revalidating by that key.
    ''' </summary>
    Private _ValuePressCtrlOK As String
    Private _ValueModel As String
    Private _ValueLock As Boolean = False
    Private _ValueSizeLong As Boolean = False
    ''' <summary>
    ''' A width is kept only in the caption-on-top and hidden-caption layouts. In the side-by-side
    ''' layout it stays 0, and SetSizeValue derives the width from the zoom.
    ''' </summary>
    Private _ValueWidth As Integer
    Private _ValueCaptionOnTop As Boolean = False
    Private _ValueZoom As Integer = 100
    ''' <summary>
    ''' ValueCancel sets this flag from inside a ValueChanged handler. Valid and PressCtrl reset it
    ''' before raising the event and read it afterwards to put the old ID back.
    ''' </summary>
    Private _ValueCancel As Boolean
    Private _SkinName As String
    Private colDt As New dtCollection
    ''' <summary>
    ''' True after Ctrl was used with a key such as copy, cut or paste, so that releasing Ctrl does
    ''' not open the selection. KeyDown clears it on every key.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Set after the base tab processing in ProcessTabKey, so that the Validating that follows can
    ''' move focus to the save button. It is cleared on Enter, on GotFocus and on a failed
    ''' validation.
    ''' </summary>
    Private bolPressTab As Boolean = False
    ''' <summary>
    ''' Reentrancy guard that keeps PressCtrl from running again while a selection or handler is
    ''' still open.
    ''' </summary>
    Private bolLoad As Boolean = False
    ''' <summary>
    ''' Holds the key taken from ucKeyBoard.PressedKey in LostFocus. While it is non-empty, Enter
    ''' does nothing, and the next GotFocus replays the key with SendKeys instead of selecting the
    ''' text.
    ''' </summary>
    Private strKeyBoard As String
    Private strLanguage As String
    Private frmToolTip As FormToolTip
    ''' <summary>
    ''' These delegates are set through ShowFormToolTip and ShowFormCustString and receive the
    ''' control name and the parent form name. The context menu shows their items only while they
    ''' are set.
    ''' </summary>
    Delegate Function FormToolTip(ByVal valueName As String, ByVal form As String) As Boolean
    Private frmCustString As FormCustString
    Delegate Function FormCustString(ByVal Ctrl As Object, ByVal valueName As String, ByVal form As String) As Boolean

    ''' <summary>
    ''' Snapshot of the ID, short value and long value taken before a change. Only Cancel is
    ''' writable, so a ValueChanging handler can ask for the snapshot to be restored.
    ''' </summary>
    Public Class ValueEventArgs
        Private ReadOnly _oldValueID As String
        Private ReadOnly _oldValue As String
        Private ReadOnly _oldValueLong As String
        Private _Cancel As Boolean = False

        Public Sub New(ByVal pOldValueID As String, ByVal pOldValue As String, ByVal pOldValuelong As String)
            Me._oldValueID = pOldValueID
            Me._oldValue = pOldValue
            Me._oldValueLong = pOldValuelong
        End Sub

        Public ReadOnly Property oldValueID() As String
            Get
                Return Me._oldValueID
            End Get
        End Property

        Public ReadOnly Property oldValue() As String
            Get
                Return Me._oldValue
            End Get
        End Property

        Public ReadOnly Property oldValueLong() As String
            Get
                Return Me._oldValueLong
            End Get
        End Property

        Public Property Cancel() As Boolean
            Get
                Return Me._Cancel
            End Get
            Set(ByVal value As Boolean)
                Me._Cancel = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Für eine Infobox liefert es die Werte
    ''' </summary>
    ''' <value>valueName, Form in welcher es sich befindet</value>
    ''' <remarks>Im Einsatz für Übersetzungs-Tool.</remarks>
    Public Sub ShowFormToolTip(ByVal pfrmToolTip As FormToolTip)
        frmToolTip = pfrmToolTip
    End Sub

    ''' <summary>
    ''' Für eine ContextMenu um CustomString zu füllen
    ''' </summary>
    ''' <value>valueName, Form in welcher es sich befindet</value>
    ''' <remarks>Im Einsatz für Übersetzungs-Tool.</remarks>
    Public Sub ShowFormCustString(ByVal pFrmCustString As FormCustString)
        frmCustString = pFrmCustString
    End Sub

    ''' <summary>
    ''' "tooltiptext" von den beiden TextFelder
    ''' </summary>
    ''' <value>tooltip-object</value>
    ''' <remarks>Einstellungsfeld des Control</remarks>
    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(value As DevExpress.Utils.SuperToolTip)
            Me.lbHeader.SuperTip = value
            Me.txtValue.SuperTip = value
        End Set
    End Property

    ''' <summary>
    ''' Sammlung von Reihen, in dem jede Zeile die ID, das Value und eine Langversion des Value beinhaltet.n
    ''' </summary>
    ''' <value>Objekt dtCollection</value>
    ''' <remarks></remarks>
    <Description("A collection containing information about each rows.")>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property ValueColData() As dtCollection
        Get
            Return Me.colDt
        End Get
    End Property

    ''' <summary>
    ''' Datentabelle, welches im Infobox Mode als Hilfsfüllung benötigt wird.
    ''' </summary>
    ''' <value>SQL String</value>
    ''' <remarks></remarks>
    <Browsable(False), DefaultValue("")>
    Public Property valueDataTableSQL As String
        Get
            Return Me._valueDataTableSQL
        End Get
        Set(value As String)
            Me._valueDataTableSQL = value
            ' An empty SQL string drops the cached table. The next Checkdt then rebuilds the table
            ' from ValueColData or lets a ValueDataSource handler supply a new one.
            If value = "" Then Me.dTable = Nothing
        End Set
    End Property

    <Browsable(False), DefaultValue(GetType(DataTable), "Nothing")>
    Public Overloads Property valueDataTable() As DataTable
        Get
            Return Me.dTable
        End Get
        Set(ByVal value As DataTable)
            ' Nothing is ignored. A table is accepted only once valueDataTableSQL is non-empty;
            ' otherwise a message box appears and the table is discarded, so the SQL must be set
            ' first.
            If Not IsNothing(value) Then
                If Me._valueDataTableSQL = "" Then
                    MsgBox("use WinforstPro.DataLogicLayer.C_Data.uchSQL for fill " & Me.Name)
                Else
                    Me.dTable = value
                End If
            End If
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property ValuePressCtrlOK() As String
        Set(ByVal value As String)
            Me._ValuePressCtrlOK = value
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public Property ValueModel() As String
        Get
            Return Me._ValueModel
        End Get
        Set(ByVal value As String)
            Me._ValueModel = value
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property Language() As String
        Set(ByVal value As String)
            Me.strLanguage = value
        End Set
    End Property

    ''' <summary>
    ''' Die AusgabeBox für den Value ist sehr große
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueSizeLong() As Boolean
        Get
            Return Me._ValueSizeLong
        End Get
        Set(ByVal value As Boolean)
            Me._ValueSizeLong = value
            ' Any change to the size switch lays the control out again at once.
            SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' Das Control wird so konfiguriert, dass die Infobox den Infobox-Mode-Button unterhalb 
    ''' des TextFeldes befindet
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return Me._ValueCaptionOnTop
        End Get
        Set(ByVal value As Boolean)
            Me._ValueCaptionOnTop = value
            ' Caption-on-top and hidden caption are the two fixed-width layouts. Turning
            ' caption-on-top off resets the width to 0. Turning it on hides the long box and
            ' forces the caption to be visible, because this layout draws the caption above the
            ' box.
            If Me._ValueCaptionOnTop = False Then
                Me._ValueWidth = 0
            Else
                Me._ValueLongVisible = False
                Me._ValueCaptionVisible = True
            End If
            SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' Taille auf der die Infobox sich befind
    ''' </summary>
    ''' <value>eine Integer</value>
    ''' <remarks></remarks>
    <DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return Me._ValueWidth
        End Get
        Set(ByVal value As Integer)
            ' The width is stored only for the two fixed-width layouts. In the side-by-side layout
            ' it is forced to 0, because SetSizeValue computes the width from the zoom there.
            If Me._ValueCaptionOnTop Or Not Me._ValueCaptionVisible Then
                Me._ValueWidth = value
            Else
                Me._ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' Das Feld kann auch manuel beschrieben werden, auch bei Einschränkung.
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueManual() As Boolean
        Get
            Return Me._ValueManual
        End Get
        Set(ByVal value As Boolean)
            Me._ValueManual = value
        End Set
    End Property

    ''' <summary>
    ''' Das Feld kann auch manuel beschrieben werden, auch bei Einschränkung.
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueAllowEmptyGrid() As Boolean
        Get
            Return Me._ValueAllowEmptyGrid
        End Get
        Set(ByVal value As Boolean)
            Me._ValueAllowEmptyGrid = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung des Label über der Infobox. 
    ''' </summary>
    ''' <value>Ein String, in dem der gewünschte Text enthalten ist.</value>
    ''' <remarks></remarks>
    <DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return Me.lbHeader.Text
        End Get
        Set(ByVal value As String)
            Me.lbHeader.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Beschriftung des Label über der Infobox. 
    ''' </summary>
    ''' <value>Ein String, in dem der gewünschte Text enthalten ist.</value>
    ''' <remarks></remarks>
    <DefaultValue(True)>
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return Me._ValueCaptionVisible
        End Get
        Set(ByVal value As Boolean)
            Me._ValueCaptionVisible = value
            ' Showing the caption returns to the side-by-side layout with a computed width. Hiding
            ' it also hides the long box and leaves caption-on-top mode.
            If Me._ValueCaptionVisible = True Then
                Me._ValueWidth = 0
            Else
                Me._ValueLongVisible = False
                Me._ValueCaptionOnTop = False
            End If
            SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' "tooltiptext" der Beschriftung und vom Value
    ''' </summary>
    ''' <value>String</value>
    ''' <remarks></remarks>
    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return Me.lbHeader.ToolTip

        End Get
        Set(ByVal value As String)
            Me.lbHeader.ToolTip = value
        End Set
    End Property

    ''' <summary>
    ''' Prozentzahl der Groesse.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <remarks>Einstellungsfeld des Control</remarks>
    <DefaultValue(100)> Public Property ValueZoom() As Integer
        Get
            Return Me._ValueZoom
        End Get
        Set(ByVal value As Integer)
            ' A zoom of 60 or less, where the scaled heights are no longer positive, falls back to 100.
            Me._ValueZoom = IIf(value <= 60, 100, value)
            SetSizeValue()
        End Set
    End Property


    ''' <summary>
    ''' Das Feld kann keine Eingabe empfangen
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <Browsable(False), DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return Me._ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._ValueEnabled = value
            ' Here the enabled state only changes the caption styling. The key, focus and menu
            ' handlers read _ValueEnabled directly.
            Me.SetFontValue()
        End Set
    End Property

    ''' <summary>
    ''' Das Feld ist Obligatorisch, wenn kein Wert vorhanden ist wird eine Fehlermeldung ausgegeben
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return Me._ValueRequired
        End Get
        Set(ByVal value As Boolean)
            Me._ValueRequired = value
            Me.SetFontValue()
        End Set
    End Property

    ''' <summary>
    ''' Das Feld ist gesperrt, es kann auch nicht über die Tabulatortaste erreicht werden
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return Me._ValueLock
        End Get
        Set(ByVal value As Boolean)
            Me._ValueLock = value
            ' txtValue's parent is this control, so the cast sets this control's own TabStop.
            ' Together with the text box's TabStop this removes the field from the tab order, and
            ' ReadOnly blocks editing.
            CType(Me.txtValue.Parent, ucHelp).TabStop = Not Me._ValueLock
            Me.txtValue.TabStop = Not Me._ValueLock
            Me._ValueLock = Me._ValueLock
            Me.txtValue.Properties.ReadOnly = Me._ValueLock
            Me.SetFontValue()
        End Set
    End Property

    ''' <summary>
    ''' Die Infobox simuliert eine DropBoxList, es kann kein neues Element hinzugefügt werden
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueAsComboBox() As Boolean
        Get
            Return Me._ValueAsComboBox
        End Get
        Set(ByVal value As Boolean)
            Me._ValueAsComboBox = value
        End Set
    End Property

    ''' <summary>
    ''' Es ist der Wert der im Textfeld angezeigt wird.
    ''' </summary>
    ''' <value>String</value>
    ''' <remarks></remarks>
    <DefaultValue("")>
    Public Property Value() As String
        Get
            Return Me.txtValue.Text
        End Get
        Set(ByVal value As String)
            Me.txtValue.Text = value
            ' Clearing the short value also clears the hidden ID and the long text, so an empty
            ' field keeps no old ID. The tooltip repeats the text only when its best-fit width is
            ' larger than the box, for example a 300-pixel text in an 84-pixel box.
            If value = "" Then
                Me.ValueID = ""
                Me.ValueLong = ""
            End If
            Me.SetFontValue()
            Me.txtValue.ToolTip = IIf(Me.txtValue.CalcBestSize.Width > Me.txtValue.Width, value, "")
        End Set
    End Property

    ''' <summary>
    ''' Das erste Buchstabe des Werts auszuwählen, ist genüge um zum ersten
    ''' Element zu kommen, das mit diesem Buchstabe anfängt.
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(False)>
    Public Property ValueQuickEntry() As Boolean
        Get
            Return Me._ValueQuickEntry
        End Get
        Set(ByVal value As Boolean)
            Me._ValueQuickEntry = value
        End Set
    End Property

    ''' <summary>
    ''' Zugewiese Thema
    ''' </summary>
    ''' <value>Name von Theman</value>
    ''' <remarks></remarks>
    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property SkinName() As String
        Set(ByVal value As String)
            Me._SkinName = value
        End Set
    End Property

    ''' <summary>
    ''' Um angezeigte Ungültig wert, wenn Validationsfehler auftritt.
    ''' </summary>
    ''' <value>Ungültig Value, es wird Popup Anzeigen wenn value nicht leer ist</value>
    ''' <remarks></remarks>
    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property ValueError() As String
        Set(ByVal value As String)
            Me.DxErrorProvider1.SetError(Me.txtValue, value)
        End Set
    End Property

    ''' <summary>
    ''' Überprüfen, ob das Feld ausgefüllt ist
    ''' </summary>
    ''' <remarks>Zurueckgefüllte ID wird getrimmt
    '''          und als ValueID zurückgesetzt.
    '''          Sowie die Beschriftung
    '''          Wird nur geprüft, es keine Überschreibung des Values stattfindet.
    '''          Wenn nicht, wird das Eingabefeld deaktiviert und der Wert als
    '''          Label angezeigt.
    ''' </remarks>
    Public Sub ValueCheck()
        Dim ID As String = Me.ValueID
        ' Validates with pOnlyCheck True, so text that matches no row is cleared instead of
        ' reported, unless ValueManual keeps it. A changed ID still raises ValueChanging and
        ' ValueChanged.
        Me.Valid(True, "")
    End Sub

    ''' <summary>
    ''' DefaultValue überprüfen für das Feld
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ValueFillDefaultOne()
        ' Fills from the table only when it has exactly one row. With several rows the current
        ' value stays; with no rows everything is cleared.
        Me.Valid(True, "FILLONLYONE")
    End Sub

    Public Sub ValueFillFirstOne()
        ' Takes the first table row, whatever the current value is. An empty table clears ID,
        ' value and long text.
        Me.Valid(True, "FILLFIRST")
    End Sub

    Public Sub ValueFillDefault()
        ' Picks the first row whose standard flag column is True; flags False, True, True select
        ' the second row. Without such a column the first row is used. When the column exists but
        ' no row is flagged, the value stays as it was.
        Me.Valid(True, "FILLDEFAULT")
    End Sub

    Public Sub ValueFillByID(ByVal pValueID As String)
        ' The value must be cleared before the ID is set, because assigning an empty Value also
        ' clears ValueID.
        Me.Value = ""
        Me.ValueID = pValueID
        Me.Valid(True, "FILLBYID")
    End Sub

    Public Sub ValueFill(ByVal pValueID As String, ByVal pValue As String, ByVal pValueLong As String)
        ' Bedeutet dem Feld einen Wert auferlegen, unabhängig vom DataSource Property.
        Me.ValueID = pValueID
        ' Order matters: the ValueLong setter stores "" while the short text is empty, so the long
        ' text must be set after Value.
        Me.Value = pValue
        Me.ValueLong = pValueLong
    End Sub

    ''' <summary>
    ''' Das TextFeld mit der langversion anzuzeigen
    ''' </summary>
    ''' <value>Als boolean True oder False</value>
    ''' <remarks></remarks>
    <DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return Me._ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            Me._ValueLongVisible = value
            Me.SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' Das versteckte Value-ID
    ''' </summary>
    ''' <value>String</value>
    ''' <remarks></remarks>
    <DefaultValue("")>
    Public Property ValueID() As String
        Get
            ' The ID is kept in txtValue.Tag. A missing Tag is set to "", so callers always get a
            ' string to compare with "".
            If Me.txtValue.Tag Is Nothing Then Me.txtValue.Tag = ""
            Return CStr(Me.txtValue.Tag)
        End Get
        Set(ByVal value As String)
            Me.txtValue.Tag = value
        End Set
    End Property

    ''' <summary>
    ''' Es ist der Wert der im Langzeit-feld angezeigt wird.
    ''' </summary>
    ''' <value>String</value>
    ''' <remarks></remarks>
    <DefaultValue("")>
    Public Property ValueLong() As String
        Get
            ' The long text depends on the short text: while the short value is empty, the getter
            ' returns "" and the setter stores "".
            Return If(Me.txtValue.Text = "", "", Me.txtValueLong.Text)

        End Get
        Set(ByVal value As String)
            Me.txtValueLong.Text = If(Me.txtValue.Text = "", "", value)
            Me.txtValueLong.ToolTip = Me.txtValueLong.Text
        End Set
    End Property

    ''' <summary>
    ''' Um zuschauen, wenn ctrl gedrückt ist
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtValue_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.ContextMenuChanged
        Exit Sub
    End Sub

    ''' <summary>
    ''' Wert einer Infobox manuell eintragen. Hauptmodus der Eingabebox funktioniert auch,
    ''' wenn Ihre Eigenschaft "sichtbar" True.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Entspricht genau der Aktion von Haupt-Menü Bearbeiten/Speichern</remarks>
    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        ' On a disabled field a double-click triggers the ribbon's edit command through
        ' SetPressOnBearbeiten. On an enabled field it opens the selection, the same as releasing
        ' Ctrl.
        If Me._ValueEnabled = False Then
            Me.SetPressOnBearbeiten()
        Else
            Me.PressCtrl()
        End If
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter
        ' While a keyboard key is waiting to be replayed, Enter leaves focus handling to GotFocus.
        If Me.strKeyBoard <> "" Then Exit Sub
        Me.bolPressTab = False
        If Me.GALBEVIKCopyContent Then Exit Sub
        ' Disabled or locked fields pass focus on to the caption so the text cannot be edited,
        ' unless GALBEVIKCopyContent allows copying from them.
        If Me._ValueEnabled = False Or Me._ValueLock = True Then
            Me.lbHeader.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Nach Validating wird für Tabstop der Focue auf SpeichernButton gesetzt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        If Me.strKeyBoard = "" Then
            ' Does nothing while the text box is not on a form.
            If IsNothing(CType(sender, DevExpress.XtraEditors.TextEdit).TopLevelControl) Then Exit Sub
            ' For a fixed set of application product names, a field with a zoom other than 100
            ' runs ucKeyBoard for this control.
            Select Case System.Windows.Forms.Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
                    If Me._ValueZoom <> 100 Then ucKeyBoard.Run(Me)
                Case Else
            End Select
            Me.bolPressTab = False
            Me.txtValue.SelectAll()
        Else
            ' Replays the key recorded in LostFocus, then clears it so the next focus behaves
            ' normally.
            System.Windows.Forms.SendKeys.Send(Me.strKeyBoard)
            Me.strKeyBoard = ""
        End If
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
                ' Enter on a locked or disabled field is swallowed. Otherwise the typed text is
                ' validated; after success focus moves on with a TAB, unless a ValuePressEnter
                ' handler takes over.
                If Me._ValueLock = True Or Me._ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If
                Dim bolCheck As Boolean = True
                Dim bolValueLock As Boolean = Me._ValueLock
                If bolValueLock = False Then
                    e.Handled = True
                    bolCheck = Me.Valid(False, "")
                End If
                If bolCheck = True Then
                    If CType(Me.txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                        System.Windows.Forms.SendKeys.Send("{TAB}")
                    Else
                        If bolValueLock = False Then
                            RaiseEvent ValuePressEnter()
                        End If
                    End If
                End If
            Case ChrW(3)        'Ctrl+C
                Me.bolPressCtrl = True
            Case ChrW(24)       'Ctrl+X
                If Me._ValueLock = True Or Me._ValueEnabled = False Or Me._ValueAsComboBox = True Then
                    e.Handled = True
                Else
                    Me.bolPressCtrl = True
                    Me._ValueKeyPress = True
                End If
            Case ChrW(22)       'Ctrl+V
                If Me._ValueLock = True Or Me._ValueEnabled = False Or Me._ValueAsComboBox = True Then
                    e.Handled = True
                Else
                    Me.bolPressCtrl = True
                    Me._ValueKeyPress = True
                End If
            Case Else
                ' Combo-box mode, lock and disabled state reject all typing. In combo-box mode the
                ' value then changes only through the selection or through Delete and Backspace.
                If Me._ValueLock = True Or Me._ValueEnabled = False Or Me._ValueAsComboBox = True Then
                    e.Handled = True
                Else
                    ' Printable characters (codes above 31) are passed to ValueKeyPress handlers,
                    ' which can reject them by setting Handled. Only keys that are not rejected
                    ' mark the value as typed.
                    If Asc(e.KeyChar) > 31 Then
                        If Not CType(Me.txtValue.Parent, ucHelp).ValueKeyPressEvent Is Nothing Then RaiseEvent ValueKeyPress(e)
                    End If
                    If e.Handled = False Then Me._ValueKeyPress = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Retourneert ob ctrl is ingedrukt.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' Reset on every key, so that a later release of Ctrl on its own can open the selection
        ' again.
        Me.bolPressCtrl = False
        If e.KeyCode = Keys.Delete Then
            If Me._ValueLock = True Or Me._ValueEnabled = False Then
                e.Handled = True
            ElseIf Me._ValueAsComboBox = True Then
                e.Handled = True
                Me.Value = ""
            Else
                Me._ValueKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.Back Then
            If Me._ValueLock = True Or Me._ValueEnabled = False Then
                e.Handled = True
            ElseIf Me._ValueAsComboBox = True Then
                e.Handled = True
                Me.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wenn die Taste "CTRL" nicht zusammen mit einem weiteren Zeichen gedrückt wurde
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        If Me.bolPressCtrl = True Then Exit Sub                   ' STRG + c, x, ...
        If Not e.KeyCode = Keys.ControlKey Then Exit Sub            ' Nicht STRG
        ' Only a release of Ctrl on its own over an editable field opens the selection. When
        ' PressCtrl returns False because it is already running, the key is marked handled.
        If Me._ValueLock = False And Me._ValueEnabled = True Then
            If Not Me.PressCtrl() Then e.Handled = True    ' Wenn nicht, wird die Taste sofort unterdrueckt
        End If
    End Sub

    ''' <summary>
    ''' Abfragen, ob der Inhalt in der Liste ist, wenn nicht so kann der Benutzer ihn
    ''' evtl. in den Daten-Tabelle einfügen. (Wenn Parameter ValueManual = True).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        ' A locked field skips validation, so focus can leave it without a check.
        If Me._ValueLock = True Then Exit Sub
        If Me.Valid(False, "") Then
            ' After a successful tab, focus may be moved on to the form's save button.
            If bolPressTab = True Then
                SetFocusOnSpeichern(Me.txtValue.TopLevelControl)
                bolPressTab = False
            End If
            Exit Sub
        End If
        ' Invalid input keeps focus in the field. The loop below then adds up the Location of this
        ' control and of each ancestor below the top-level control.
        e.Cancel = True
        ' For example: this control at (10,20) inside a panel at (5,5) on a form at (100,200),
        ' with txtValue at (104,0). Pt becomes (15,25), and the cursor goes to (100+15+104+7,
        ' 200+25+0-8) = (226,217).
        Dim Pt As New System.Drawing.Point
        Pt = System.Drawing.Point.Empty
        Dim Ctl As Object
        Ctl = Me
        'Cancel entfernt den Benutzer aus diesem Steuerelement zurück.
        'Die Position des Cursors wird dann zurückgesetzt, so dass der Fokus auf dem Fehlerpunkt liegt.
        Do Until IsNothing(Ctl.Parent)               'die Position der Infobox auf dem Formular zu erhalten
            'ignorieren wir die Größe bezieht, x, y, etc oder width, height, left, top, etc für die Eigenschaften.
            Pt += CType(Ctl.location, System.Drawing.Point)           ' Oder die Position ist regelmäßig wie ein Einstellungssplitter, herzustellen
            Ctl = Ctl.Parent
        Loop
        ' Die Position des Cursors bezieht. Auf dem Formular (Oben + rechts aligniert), 7 Pixel
        ' ist die gemeinsame Grenzung der Breite des Bildes.
        System.Windows.Forms.Cursor.Position = MyBase.ParentForm.Location + Pt + txtValue.Location + New Point(7, -8)
        ' Processes pending messages, including the cursor move, before the cancelled validation
        ' returns.
        Application.DoEvents()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Überprüfen des Wertes der Infobox (es wird gefiltert für Übereinstimmung).
    ''' </summary>
    ''' <param name="pOnlyCheck">True, wenn nur der aktuelle Wert bestätigt wird.</param>
    ''' <param name="pAction">Ist der Wert 'FILLDEFAULT', so wird der erste mit "_STANDART" true
    ''' markierte Eintrag aus der Collection als default verwendet.
    ''' Kann der Wert gefunden werden, so wird der Rückgabestring True.</param>
    ''' <remarks></remarks>
    Private Function Valid(ByVal pOnlyCheck As Boolean, ByVal pAction As String) As Boolean
        ' Returns whether the field holds an accepted value. pAction chooses the lookup: FILLBYID;
        ' FILLONLYONE, FILLFIRST or FILLDEFAULT; ID (by the hidden ID); or "" and SHORT (by the
        ' typed text). With pOnlyCheck True a miss becomes a silent clear; with False it is
        ' reported when the user typed.
        Dim Found As Boolean = False                                       ' Valid ergibt Boolean
        Dim TestValue As Boolean
        Dim i As Integer
        ' The old state is captured before any lookup, so that ValueChanging or ValueCancel can
        ' restore it. OldEditValue is the editor's previous edit value.
        Dim vEvtArg As New ValueEventArgs(Me.ValueID, CStr(Me.txtValue.OldEditValue), Me.txtValueLong.Text)
        Dim oldValueID As String = vEvtArg.oldValueID

        Select Case pAction
            Case "FILLBYID"                                                             ' Bei FillByID wird vorher ValueID gesetzt
                Found = True
                ' Wird sonst fuer DefaultAuswahl benutzt:
                Dim dttable As DataTable = Me.Checkdt()
                Dim goodRows() As DataRow                              ' Valid ergibt Datarow-Objekt
                ' In a string ID, single quotes are doubled for the DataTable.Select expression,
                ' so O'K becomes 'O''K'; numeric ID columns are compared without quotes. Exactly
                ' one match is required, and zero or several matches clear the ID.
                If dttable.Rows.Count > 0 And Me.ValueID <> "" Then
                    goodRows = dttable.Select(String.Format("{0} = {1}", dttable.Columns(0).ColumnName,
                                                            IIf(dttable.Columns(0).DataType.Name = "String", "'" & Me.ValueID.Replace("'", "''") & "'", Me.ValueID)))
                    If goodRows.Count = 1 Then
                        Me.Value = goodRows(0)(1).ToString
                        If dttable.Columns.Count > 2 Then
                            Me.ValueLong = goodRows(0)(2).ToString
                        Else
                            Me.ValueLong = ""
                        End If
                    Else
                        Me.ValueID = ""
                    End If
                End If
                dttable = Nothing
            Case "FILLONLYONE", "FILLFIRST", "FILLDEFAULT"
                Found = True
                Dim dttable As DataTable = Me.Checkdt()
                With dttable
                    ' An empty table clears ID, short value and long value.
                    If .Rows.Count = 0 Then                                                   ' Wenn kein Datensatz vorhanden:
                        Me.ValueID = ""
                        Me.Value = ""
                        Me.ValueLong = ""
                    Else
                        Dim fieldStandard As String
                        Dim goodRow As DataRow = Nothing
                        fieldStandard = ""
                        ' The flag column is looked up under four spellings in this order, and the
                        ' first one present is used.
                        If .Columns.Contains("_STANDART") Then
                            fieldStandard = "_STANDART"
                        ElseIf .Columns.Contains("STANDART_") Then
                            fieldStandard = "STANDART_"
                        ElseIf .Columns.Contains("STANDART") Then
                            fieldStandard = "STANDART"
                        ElseIf .Columns.Contains("STANDARD") Then
                            fieldStandard = "STANDARD"
                        End If
                        If pAction = "FILLFIRST" Then
                            goodRow = .Rows(0)
                        ElseIf pAction = "FILLDEFAULT" AndAlso fieldStandard <> "" Then
                            ' Boolean? lets a DBNull flag count as not set. FirstOrDefault returns
                            ' Nothing when no row is True.
                            goodRow = (From r In dttable Where r.Field(Of Boolean?)(fieldStandard) = True).FirstOrDefault
                        ElseIf pAction = "FILLONLYONE" Then
                            If .Rows.Count = 1 Then goodRow = .Rows(0)
                        Else
                            ' Reached for FILLDEFAULT when there is no flag column, in which case
                            ' the first row is taken.
                            goodRow = .Rows(0)
                        End If
                        ' A Nothing row leaves the current value as it was. This happens when no
                        ' row is flagged, or under FILLONLYONE when there is more than one row.
                        If goodRow IsNot Nothing Then
                            Me.ValueID = goodRow(0).ToString
                            Me.Value = goodRow(1).ToString
                            If .Columns.Count > 2 Then
                                Me.ValueLong = goodRow(2).ToString
                            Else
                                Me.ValueLong = ""
                            End If
                        End If
                    End If
                End With
            Case "ID"
                ' ID mode looks up by the hidden ID. An empty ID clears the value through its
                ' property descriptor; this runs the Value setter, which clears the long text as
                ' well.
                If Me.ValueID = "" Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    Found = True
                Else
                    Dim dttable As DataTable = Me.Checkdt()
                    Dim goodRows() As DataRow
                    If dttable.Rows.Count > 0 Then
                        goodRows = dttable.Select(String.Format("{0} = {1}", dttable.Columns(0).ColumnName,
                                                                IIf(dttable.Columns(0).DataType.Name = "String", "'" & Me.ValueID.Replace("'", "''") & "'", Me.ValueID)))
                        ' The first matching row fills the short text. The long text is filled
                        ' only when the long box is visible and the table has a third column.
                        If goodRows.Length > 0 Then
                            Me.Value = goodRows(0)(1).ToString
                            If Me._ValueLongVisible And dttable.Columns.Count > 2 Then
                                Me.ValueLong = goodRows(0)(2).ToString
                            Else
                                Me.ValueLong = ""
                            End If
                            Found = True
                        End If
                    End If
                    dttable = Nothing
                End If
            Case "", "SHORT"    'SHORT von GridHelp-Rückgabeparameter
                ' Empty text is always valid and is simply cleared.
                If Me.Value = "" Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    Found = True
                Else
                    Dim dttable As DataTable = Me.Checkdt()
                    If dttable.Rows.Count > 0 Then
                        ' Plain validation first checks whether the current ID still belongs to a
                        ' row whose short value equals the text exactly. If so, nothing has
                        ' changed, and because the old and new ID are equal no events are raised.
                        If pAction = "" Then
                            If Me.ValueID <> "" Then
                                Dim goodRows() As DataRow
                                goodRows = dttable.Select(String.Format("{0} = {1}",
                                                                        dttable.Columns(0).ColumnName,
                                                                        IIf(dttable.Columns(0).DataType.Name = "String", "'" & Me.ValueID & "'", Me.ValueID)))
                                Found = goodRows.Length <> 0 AndAlso goodRows(0)(1).ToString = Me.txtValue.Text
                            End If
                        End If
                        If Not Found Then
                            ' For tables with more than 100 rows, text made only of digits and
                            ' spaces is first looked up with a Select filter on column 1, before
                            ' the row-by-row scan. "12 3" takes this path; "12a" does not.
                            If dttable.Rows.Count > 100 Then
                                TestValue = True
                                For i = 1 To Len(Me.Value)
                                    Select Case Mid(Me.Value, i, 1)
                                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", " "
                                        Case Else
                                            TestValue = False
                                            Exit For
                                    End Select
                                Next
                                If TestValue = True Then
                                    Dim goodRows() As DataRow
                                    goodRows = dttable.Select(String.Format("[{0}] = {1}",
                                                                            dttable.Columns(1).ColumnName,
                                                                            IIf(dttable.Columns(1).DataType.Name = "String", "'" & Me.Value & "'", Me.Value)))
                                    Found = goodRows.Length <> 0 AndAlso goodRows(0)(1).ToString = Me.txtValue.Text
                                    If Found = True Then
                                        Me.ValueID = goodRows(0)(0).ToString
                                        Me.Value = goodRows(0)(1).ToString
                                        If Me._ValueLongVisible And dttable.Columns.Count > 2 Then
                                            Me.ValueLong = goodRows(0)(2).ToString
                                        Else
                                            Me.ValueLong = ""
                                        End If
                                    End If
                                End If
                            End If

                            ' Es wird manuell gesucht, nachdem die Recherche via Filter nichts ergab
                            If Not Found Then
                                ' The scan takes the first row whose column 1 equals the text,
                                ' ignoring case unless _ValueCaseSensitive is set. With
                                ' ValueQuickEntry the last column is compared as well. On a hit,
                                ' ID, short value and long value all come from that row, so typed
                                ' "abc" becomes a stored "ABC".
                                For i = 0 To dttable.Rows.Count - 1
                                    TestValue = False
                                    If Me._ValueCaseSensitive Then
                                        If dttable.Rows(i)(1).ToString = Me.Value Then TestValue = True
                                    Else
                                        If dttable.Rows(i)(1).ToString.ToUpper = Me.Value.ToUpper Then TestValue = True
                                    End If
                                    If Not TestValue Then
                                        If Me._ValueQuickEntry AndAlso If(Me._ValueCaseSensitive,
                                                              dttable.Rows(i)(dttable.Columns.Count - 1).ToString = Me.Value,
                                                              dttable.Rows(i)(dttable.Columns.Count - 1).ToString.ToUpper = Me.Value.ToUpper) Then TestValue = True
                                    End If
                                    If Not TestValue Then TestValue = False
                                    If TestValue Then
                                        Me.ValueID = dttable.Rows(i)(0).ToString
                                        Me.Value = dttable.Rows(i)(1).ToString
                                        If Me._ValueLongVisible And dttable.Columns.Count > 2 Then
                                            Me.ValueLong = dttable.Rows(i)(2).ToString
                                        Else
                                            Me.ValueLong = ""
                                        End If
                                        Found = True
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                    dttable = Nothing
                End If
        End Select

        If Not Found Then
            If Me._ValueManual Then 'Eintrag in Auswahldaten übertragen (Daten-Tabelle)
                Me.ValueID = ""
                Me.ValueLong = ""
                ' With ValueManual the free text stays, and the ID and long text are cleared. The
                ' dashed old ID differs from the now empty ID, so the change events below are
                ' still raised.
                vEvtArg = New ValueEventArgs("-----------------------------------", vEvtArg.oldValue, vEvtArg.oldValueLong)
                Found = True
            Else
                Dim Meldung As String

                ' A check-only call clears unmatched text without a message and counts as valid.
                If pOnlyCheck Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    Found = True
                Else
                    ' Only typed input produces the error box and a False result. A field that was
                    ' not typed in and fails to match is accepted as it is.
                    If Me._ValueKeyPress Then
                        Meldung = "Der eingetragene Wert ist ungültig!" & vbCrLf &
                                  "Oder: Es sind keine Werte auswählbar!" & IIf(Me.lbHeader.Text = "", "", vbCrLf & "[" & Me.lbHeader.Text & "]")
                        ucMssgBox.InfoBox(Meldung, "", ucMssgBox.ucMssgBoxTyp.Fehler, "DE", "", Me._ValueZoom)
                    Else
                        Found = True
                    End If
                End If
            End If
        Else
            ' A match clears the typed flag, so validating the same text again gives no message.
            Me._ValueKeyPress = False
        End If
        Me.SetFontValue()
        ' Events are raised only for an accepted result whose ID changed, and after an ID or SHORT
        ' lookup even when the ID is the same.
        If (vEvtArg.oldValueID <> Me.ValueID Or pAction = "ID" Or pAction = "SHORT") And Found Then
            Me._ValueCancel = False
            vEvtArg.Cancel = False
            If Not CType(Me.txtValue.Parent, ucHelp).ValueChangingEvent Is Nothing Then
                RaiseEvent ValueChanging(vEvtArg)
            End If
            ' When a ValueChanging handler sets Cancel, the ID, short value and long value are
            ' restored from the snapshot.
            If vEvtArg.Cancel Then
                Me.ValueID = oldValueID
                Me.Value = vEvtArg.oldValue
                Me.ValueLong = vEvtArg.oldValueLong
            Else
                If Not CType(Me.txtValue.Parent, ucHelp).ValueChangedEvent Is Nothing Then
                    RaiseEvent ValueChanged()
                End If
                ' When a ValueChanged handler calls ValueCancel, the result becomes False and the
                ' ID and long text are restored.
                Found = Not Me._ValueCancel
                If Not Found Then
                    Me.ValueID = oldValueID
                    Me.ValueLong = vEvtArg.oldValueLong
                End If
            End If
        End If
        Return Found
    End Function

    ''' <summary>
    ''' This is called from a ValueChanged handler. Valid and PressCtrl reset the flag before
    ''' raising that event and read it afterwards.
    ''' </summary>
    Public Sub ValueCancel()
        'Aufruf von Event ValueChanged (mit Cancel=true). es soll der Value des Controls zurückgenommen
        'werden (auf vorigen Stand).
        Me._ValueCancel = True
    End Sub

    ''' <summary>
    ''' Die langversion im Fokus war die Auswahlbox aufgerufen.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function PressCtrl() As Boolean
        ' Returns False without doing anything while it is already running, or when the field is
        ' locked or disabled. Otherwise it returns True.
        If bolLoad = True Then Exit Function
        If Not (Me._ValueLock = False And Me._ValueEnabled = True) Then Exit Function
        bolLoad = True
        Dim vEvtArg As New ValueEventArgs(Me.ValueID, Me.Value, Me.ValueLong)
        ' The table is built before the branch is chosen, which also raises ValueDataSource.
        Dim dttable As DataTable = Checkdt()  ' DataTable-object, fill from property ColData()
        ' With a ValuePressCtrl handler no grid is shown. The handler answers through
        ' ValuePressCtrlOK with "SHORT" or "ID", which chooses the key that Valid revalidates by;
        ' any other answer leaves the value unvalidated.
        If Not CType(Me.txtValue.Parent, ucHelp).ValuePressCtrlEvent Is Nothing Then     'vom Benutzer gecodt?
            Me._ValuePressCtrlOK = ""
            RaiseEvent ValuePressCtrl()
            If Not CType(Me.txtValue.Parent, ucHelp).ValueDataSourceEvent Is Nothing Then
                ' Clearing the SQL also drops the cached table. The Valid call below then gets a
                ' fresh table from the ValueDataSource handler through Checkdt.
                Me.valueDataTableSQL = ""
            End If
            Select Case Me._ValuePressCtrlOK
                Case "SHORT"
                    Me.Valid(True, "SHORT")
                    Me._ValuePressCtrlOK = ""
                    ' After a ValueCancel in ValueChanged, the old ID is put back and focus stays
                    ' here. Otherwise focus moves on with a TAB, or through ValuePressEnter.
                    If Me._ValueCancel Then
                        Me.ValueID = vEvtArg.oldValueID
                        Me.txtValue.Focus()
                    Else
                        If CType(Me.txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                            Me.txtValue.Focus()
                            System.Windows.Forms.SendKeys.Send("{TAB}")
                        Else
                            RaiseEvent ValuePressEnter()
                        End If
                    End If
                Case "ID"
                    Me.Valid(True, "ID")
                    Me._ValuePressCtrlOK = ""
                    If Me._ValueCancel Then
                        Me.ValueID = vEvtArg.oldValueID
                        Me.txtValue.Focus()
                    Else
                        If CType(Me.txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                            Me.txtValue.Focus()
                            System.Windows.Forms.SendKeys.Send("{TAB}")
                        Else
                            RaiseEvent ValuePressEnter()
                        End If
                    End If
            End Select
        Else
            ' An empty table shows a notice, unless ValueAllowEmptyGrid is set, and leaves the
            ' value as it is. Focus then moves on as it would after Enter.
            If dttable.Rows.Count = 0 And Not Me._ValueAllowEmptyGrid Then
                ucMssgBox.InfoBox("Die Auswahl enthält keine Werte.", "", ucMssgBox.ucMssgBoxTyp.Info, "DE", "", Me._ValueZoom)
                ' Wenn Daten-Tabelle keine Datensätze enthält, 
                ' wird wie bei Enter verfahren (=Eigenschaft value unveraendert uebergeben).
                If CType(Me.txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                    System.Windows.Forms.SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            Else
                If Me._SkinName <> "" Then
                    GridHelp.SkinName = Me._SkinName
                End If
                ' GridHelp.Run receives the language, caption, current ID, table, model, the
                ' top-level bounds, this control's screen position and the zoom. A True result
                ' means a choice was made, and its ID, short value and long value are copied in.
                If GridHelp.Run(Me.strLanguage,
                                Me.lbHeader.Text,
                                Me.ValueID,
                                dttable,
                                Me._ValueModel,
                                Me.TopLevelControl.Left,
                                Me.TopLevelControl.Top,
                                Me.TopLevelControl.Height,
                                Me.TopLevelControl.Width,
                                Me.Parent.PointToScreen(Me.Location).X,
                                Me.Parent.PointToScreen(Me.Location).Y,
                                Me._ValueZoom) Then
                    Me.txtValue.Focus()
                    Me._ValueKeyPress = False
                    Me.ValueID = GridHelp.ValueID
                    Me.Value = GridHelp.Value
                    Me.ValueLong = GridHelp.ValueLong
                    Dim Found As Boolean = True
                    Dim myForm As Object = Me.TopLevelControl
                    If vEvtArg.oldValueID <> Me.ValueID Then
                        If Not CType(Me.txtValue.Parent, ucHelp).ValueChangingEvent Is Nothing Then
                            RaiseEvent ValueChanging(vEvtArg)
                        End If
                        If Not CType(Me.txtValue.Parent, ucHelp).ValueChangedEvent Is Nothing Then
                            ' Only a ValueChanged handler can cancel here. The flag is reset
                            ' before the event and read after the messages queued by the handler
                            ' have run.
                            Me._ValueCancel = False
                            RaiseEvent ValueChanged()
                            System.Windows.Forms.Application.DoEvents() 'Für DispoDiag: Bei Wochenentegen wird plötzlich alles gelb oder Checkbox AlleKW CH geht nicht richtig wegen ChechChanged Event
                            Found = Not Me._ValueCancel
                        End If
                    End If
                    If Found Then
                        ' Focus is moved on only when the innermost active control is this
                        ' control. That control is found by descending through nested
                        ' XtraUserControl containers, stopping at controls from the namespace
                        ' named in the check.
                        If Not myForm.ActiveControl Is Nothing Then
                            Dim myCtrl As Object = myForm.ActiveControl
                            Do While myCtrl.GetType.BaseType.Name = "XtraUserControl"
                                If myCtrl.GetType.Namespace = "WfpControlLib" Then Exit Do
                                myCtrl = myCtrl.activecontrol
                            Loop
                            If myCtrl.name = CType(Me.txtValue.Parent, ucHelp).Name Then
                                If CType(Me.txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                                    System.Windows.Forms.SendKeys.Send("{TAB}")
                                Else
                                    RaiseEvent ValuePressEnter()
                                End If
                            End If
                        End If
                    Else
                        ' If the change was cancelled, the old ID is put back.
                        Me.ValueID = vEvtArg.oldValueID
                    End If
                End If
                ' The grid's model is kept for the next call, whether or not a row was chosen.
                Me._ValueModel = GridHelp.ValueModel
            End If
        End If
        ' GridHelp is disposed and the reentrancy guard released on every path that passed the
        ' first checks.
        GridHelp.Dispose()
        bolLoad = False
        Return True
    End Function

    ''' <summary>
    ''' Erstellen von Daten-Table (aus ColData-Liste), wenn noch keine existiert.
    ''' </summary>
    ''' <returns>Daten-Tabelle</returns>
    ''' <remarks>Wenn Daten-Tabelle gefüllt ist, dann wird nichts unternommen und 
    '''          nur auf vorhandene Daten zurückgekehrt.</remarks>
    Private Function Checkdt() As DataTable
        ' The ValueDataSource handler runs on every call, before the table is read, so it can set
        ' valueDataTableSQL and valueDataTable first.
        If Not CType(Me.txtValue.Parent, ucHelp).ValueDataSourceEvent Is Nothing Then RaiseEvent ValueDataSource()
        Dim dttable As DataTable
        ' Without a host table, a new table is built on each call and is not stored in dTable.
        If dTable Is Nothing Then
            dttable = New DataTable
        Else
            dttable = Me.dTable
        End If
        ' An empty table is filled from ValueColData with the columns ID, Kurz and Lang. The
        ' columns are added only with the first row, so an empty collection gives a table with no
        ' columns. The callers check the row count before reading any columns.
        If dttable.Rows.Count = 0 Then
            For rows As Integer = 0 To Me.colDt.Count - 1
                If rows = 0 Then
                    dttable.Columns.Add("ID") ' Spalte von ": dttable.Columns(0)
                    dttable.Columns.Add("Kurz") ' Spalte von ": dttable.Columns(1)
                    dttable.Columns.Add("Lang") ' Spalte von ": dttable.Columns(2)
                End If
                dttable.Rows.Add()
                dttable.Rows(rows)("ID") = Me.colDt(rows).ID
                dttable.Rows(rows)("Kurz") = Me.colDt(rows).Value
                dttable.Rows(rows)("Lang") = Me.colDt(rows).ValueLong
            Next
        End If
        Return dttable
    End Function

    Private Sub ucHelp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Bei Caption oberhalb muss das letzte Feld (Lang) entstehen. Zur Vereinfachung heben wir es einfach auf. Zwischen TextFeldern also bearbeiten möglich ist. Ebenso Kontextmenü
        If Me._ValueCaptionOnTop Or Not Me._ValueCaptionVisible Then
            ' In the fixed-width layouts a width of 0 becomes a default of 70 pixels; otherwise
            ' the current control width is kept. The side-by-side layout forces 0, so the width is
            ' recomputed from the zoom.
            If Me._ValueWidth = 0 Then Me._ValueWidth = 70 Else Me._ValueWidth = Me.Width
        Else
            Me._ValueWidth = 0
        End If
        Me.SetSizeValue()
    End Sub

    ''' <summary>
    ''' Sezt die Groeße des Controls.
    ''' </summary>
    Private Sub SetSizeValue()
        ' All sizes scale linearly with _ValueZoom. With the caption on top, the height is
        ' 40*(1+2.5*(zoom-100)/100) and the text box fills the lower half; at zoom 120 the height
        ' is 60 and the box sits at top 30 with height 30.
        If Me._ValueCaptionOnTop Then
            Me.Height = 40 * (1 + 2.5 * (Me._ValueZoom - 100) / 100)
            Me.Width = Me._ValueWidth
            Me.txtValue.Left = 0
            Me.txtValue.Top = Me.Height / 2
            Me.txtValue.Height = Me.Height / 2
            Me.txtValue.Width = Me._ValueWidth
            Me.lbHeader.Width = Me._ValueWidth
        Else
            If Me._ValueCaptionVisible = False Then
                Me.Height = 20 * (1 + 2.5 * (Me._ValueZoom - 100) / 100)
                Me.Width = Me._ValueWidth
                Me.txtValue.Left = 0
                Me.txtValue.Top = 0
                Me.txtValue.Height = Me.Height
                Me.txtValue.Width = Me._ValueWidth
                Me.lbHeader.Width = Me._ValueWidth
            Else
                ' Side by side at zoom 120: height 20*1.5 = 30, caption 100*1.27 = 127, text box
                ' 70*1.2 = 84 (or 235*1.2 = 282 with ValueSizeLong), total width 340*1.2 = 408.
                ' The long box then starts at 211 with a width of 408-1-211 = 196.
                Me.Height = 20 * (1 + 2.5 * (Me._ValueZoom - 100) / 100)
                Me.lbHeader.Width = 100 * (1 + 1.35 * (Me._ValueZoom - 100) / 100)
                Me.lbHeader.Height = Me.Height - 5
                Me.txtValue.Height = Me.Height
                Me.txtValue.Left = Me.lbHeader.Width
                Me.txtValue.Top = 0
                Me.txtValue.Width = IIf(Me._ValueSizeLong, 235, 70) * (1 + (Me._ValueZoom - 100) / 100)
                If Me._ValueCaptionOnTop Or Not Me._ValueCaptionVisible Or Not Me._ValueLongVisible Then
                    Me.Width = Me.lbHeader.Width + Me.txtValue.Width
                Else
                    Me.Width = 340 * (1 + (Me._ValueZoom - 100) / 100)
                End If
                Me.txtValueLong.Height = Me.Height
                Me.txtValueLong.Top = 0
                Me.txtValueLong.Left = Me.lbHeader.Width + Me.txtValue.Width
                ' With ValueSizeLong the long box gets a width of 0, and the wide text box takes
                ' its place.
                Me.txtValueLong.Width = IIf(Me._ValueSizeLong, 0, Me.Width - 1 - Me.txtValueLong.Left)
            End If
        End If
        ' The long box is visible only in the side-by-side layout, with the caption and the long
        ' value both shown.
        Me.txtValueLong.Visible = Not Me._ValueCaptionOnTop And Me._ValueCaptionVisible And Me._ValueLongVisible
        ' Going through the ValueLong setter clears a long text of "..." and any long text left
        ' without a short value.
        If Me.txtValue.Text = "" Or Me.txtValueLong.Text = "" Or Me.txtValueLong.Text = "..." Then Me.ValueLong = ""
        ' Fonts start at 8.25 points and scale faster than the boxes. At zoom 120 the value font
        ' is 8.25*1.42 = 11.715, and the caption and long fonts are 8.25*1.26 = 10.395.
        Me.txtValue.Font = New System.Drawing.Font(Me.txtValue.Font.Name,
                                                   CSng(8.25 * (1 + 2.1 * (Me._ValueZoom - 100) / 100)))
        Me.txtValueLong.Font = New System.Drawing.Font(Me.txtValue.Font.Name,
                                                       CSng(8.25 * (1 + 1.3 * (Me._ValueZoom - 100) / 100)))
        Me.lbHeader.Font = New System.Drawing.Font(Me.txtValue.Font.Name,
                                                   CSng(8.25 * (1 + 1.3 * (Me._ValueZoom - 100) / 100)))
        ' The four caption fonts are rebuilt only when the caption size has changed; SetFontValue
        ' chooses among them.
        If font_Regular Is Nothing OrElse font_Regular.Size <> Me.lbHeader.Font.Size Then
            Me.font_Regular = New System.Drawing.Font(Me.lbHeader.Font.FontFamily, lbHeader.Font.Size, Drawing.FontStyle.Regular)
            Me.font_Bold = New System.Drawing.Font(Me.lbHeader.Font.FontFamily, lbHeader.Font.Size, Drawing.FontStyle.Bold)
            Me.font_Bold_underline = New System.Drawing.Font(Me.lbHeader.Font.FontFamily, lbHeader.Font.Size, Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
            Me.font_Underline = New System.Drawing.Font(Me.lbHeader.Font.FontFamily, lbHeader.Font.Size, Drawing.FontStyle.Underline)
        End If
        Me.SetFontValue()
    End Sub

    Private font_Regular As System.Drawing.Font
    Private font_Bold As System.Drawing.Font
    Private font_Bold_underline As System.Drawing.Font
    Private font_Underline As System.Drawing.Font

    ''' <summary>
    ''' The caption style shows the field's state: regular when disabled or locked, bold and
    ''' underlined when required and empty, underlined otherwise. ucControls.SetRequiredFontStyle is
    ''' told whether the required marker applies.
    ''' </summary>
    Private Sub SetFontValue()
        If Me._ValueEnabled = False Or Me._ValueLock = True Then
            Me.lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(Me.lbHeader, False)
        Else
            If Me._ValueRequired = True And Me.txtValue.Text = "" Then
                Me.lbHeader.Font = font_Bold_underline
                ucControls.SetRequiredFontStyle(Me.lbHeader, True)
            Else
                Me.lbHeader.Font = font_Underline
                ucControls.SetRequiredFontStyle(Me.lbHeader, False)
            End If
        End If
        Me.txtValueLong.Font = font_Regular
    End Sub

    ''' <summary>
    ''' Für Tabstop.
    ''' </summary>
    ''' <param name="pForward"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function ProcessTabKey(ByVal pForward As Boolean) As Boolean
        ' Tab first validates the field unless it is locked. A ValuePressTab handler replaces the
        ' normal tab move. Without one, the base tab processing runs and bolPressTab lets the
        ' following Validating move focus to the save button. Returning True without moving keeps
        ' focus here after a failed validation.
        Dim bolValid As Boolean = True
        If Me._ValueLock = False Then
            bolValid = Me.Valid(False, "")
        End If
        If Not CType(Me.txtValue.Parent, ucHelp).ValuePressTabEvent Is Nothing Then
            If bolValid Then
                RaiseEvent ValuePressTab(pForward)
                Return True
            Else
                bolPressTab = False
                Return True
            End If
        Else
            If bolValid Then
                ProcessTabKey = MyBase.ProcessTabKey(pForward)
                bolPressTab = True
            Else
                bolPressTab = False
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Umleit. d. Focus: Controls.Find("bSpeichern")(0)    ' wenn im DialogModus
    ''' </summary>
    ''' <param name="pObjectByRef"></param>
    ''' <remarks></remarks>
    Private Sub SetFocusOnSpeichern(ByRef pObjectByRef As Object)
        ' Looks for a control named bSpeichern anywhere on the form. Nothing happens if it is
        ' missing or disabled.
        If pObjectByRef.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If pObjectByRef.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub
        Dim myCtrl As Object = pObjectByRef.ActiveControl
        ' Descends the ActiveControl chain to the innermost focused control. A control without an
        ' ActiveControl property ends the redirect.
        Do
            If myCtrl.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
            If IsNothing(myCtrl.activecontrol) Then Exit Do
            myCtrl = myCtrl.activecontrol
        Loop
        ' If focus is already in one of the listed value controls, it stays there. Any other
        ' control hands focus to the save button.
        Select Case myCtrl.GetType.Name
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser",
                 "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                ' Falls Value-Control keine Daten beinhaltet, kommt es hier zu keiner Werteübername durch die Entitäten.
            Case Else
                pObjectByRef.Controls.Find("bSpeichern", True)(0).Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Haupt-Menü Bearbeiten/Speichern
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim ribbonItems As RibbonBarItems = Nothing
        ' Runs only for a fixed list of application product names. Other applications do nothing
        ' on a double-click in a disabled field.
        Select Case System.Windows.Forms.Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB"
            Case Else
                Exit Sub
        End Select
        ' Selber ob in Fenster
        Dim objForm As Object = Me.Parent.GetContainerControl
        ' The ribbon's item collection is taken from the container when it is a user control, a
        ' wizard page, or a ribbon form hosted in the named MDI work-area form. Otherwise it comes
        ' from a top-level ribbon form, and for one product name from the container's ribbon form.
        If objForm.GetType.BaseType.Name = "XtraUserControl" OrElse objForm.GetType.BaseType.Name = "BaseWizzardPage" OrElse
            (objForm.GetType.BaseType.Name = "RibbonForm" AndAlso
            Me.txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso
            Me.txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
            For couNr As Integer = 0 To objForm.controls.count - 1
                If objForm.controls(couNr).GetType.Name = "RibbonControl" Then
                    ribbonItems = objForm.controls(couNr).manager.items : Exit For
                End If
            Next
        Else
            objForm = Me.txtValue.TopLevelControl
            If objForm.GetType.BaseType.Name = "RibbonForm" Then
                ribbonItems = objForm.ribbon.manager.items
            Else
                If System.Windows.Forms.Application.ProductName = "WinforstPro NG PHA" AndAlso
                   objForm.GetType.BaseType.Name = "XtraForm" Then
                    objForm = Me.Parent.GetContainerControl
                    If objForm.GetType.BaseType.Name = "RibbonForm" Then
                        ribbonItems = objForm.ribbon.manager.items
                    End If
                End If
            End If
        End If
        ' As a last resort the nearest ribbon from ucControls.GetParentRibbon is used; if there is
        ' none, the method ends.
        If ribbonItems Is Nothing Then
            ' DispoDiag verwendet keinen RibbonForm
            Dim myRibbon As RibbonControl = ucControls.GetParentRibbon(Me)
            If IsNothing(myRibbon) = False Then ribbonItems = myRibbon.Manager.Items
            If ribbonItems Is Nothing Then Exit Sub
        End If
        ' Clicks the item named bbiBearbeiten. If the item is disabled afterwards and the field is
        ' editable, focus goes back to the text box through BeginInvoke, so it runs after the
        ' current message has been processed.
        For couNr As Integer = 0 To ribbonItems.Count - 1
            If ribbonItems(couNr).Name = "bbiBearbeiten" Then
                ' PerformClick() rückt das Zeichen von links auf rechts in der Ribbon-Menü
                ribbonItems(couNr).PerformClick()
                If ribbonItems(couNr).Enabled = False Then
                    If Me._ValueEnabled = True And Me._ValueLock = False Then
                        objForm.BeginInvoke(New Action(Sub()
                                                           Me.txtValue.Focus()
                                                       End Sub))
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub

    Private Sub txtValue_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles txtValue.InvalidValue
        ' Clears the text the editor would report for an invalid value.
        e.ErrorText = ""
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        ' Stores a key pressed through ucKeyBoard. Refocusing this control lets GotFocus replay
        ' the key with SendKeys.
        Me.strKeyBoard = ucKeyBoard.PressedKey
        If Me.strKeyBoard <> "" Then Me.Focus() ' die senden funktioniert sonst nicht richtig im ueBHF-Zuordnung
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        ' Clicking the caption opens the selection, the same as releasing Ctrl.
        Me.PressCtrl()
    End Sub

    Private Sub txtValue_MouseDown(sender As Object, e As MouseEventArgs) Handles txtValue.MouseDown
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoSN", "ObneZoBB"
                ' Funktioniert im runtimemode, nicht im designer
                Me.ExtendWithContextMenu()
                Exit Sub
            Case Else
        End Select
        ' Both branches attach the context menu, which needs the text box and caption created by
        ' InitializeComponent.
        Me.ExtendWithContextMenu()
    End Sub

    ''' <summary>
    ''' Kontextmenü für die Value, die Lizenzbedingt ist.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExtendWithContextMenu()
        ' One menu serves both the text box and the caption. Item order matters:
        ' ContextMenuOpening addresses cut, copy and paste by index 0, 1 and 2, and the other two
        ' items by name. The item captions come from C_LocStrings keys.
        Dim ContextMenu1 As New ContextMenuStrip
        Dim MenuItem As ToolStripItem
        Dim localizedString As New C_LocStrings
        MenuItem = New ToolStripMenuItem
        MenuItem.Text = localizedString.GetString("CUT")
        MenuItem.Name = "CUT"
        ContextMenu1.Items.Add(MenuItem)
        MenuItem = New ToolStripMenuItem
        MenuItem.Text = localizedString.GetString("COPY")
        MenuItem.Name = "COPY"
        ContextMenu1.Items.Add(MenuItem)
        MenuItem = New ToolStripMenuItem
        MenuItem.Text = localizedString.GetString("PASTE")
        MenuItem.Name = "PASTE"
        ContextMenu1.Items.Add(MenuItem)
        MenuItem = New ToolStripMenuItem
        MenuItem.Text = localizedString.GetString("TOOLTIP")
        MenuItem.Name = "TOOLTIP"
        ContextMenu1.Items.Add(MenuItem)
        MenuItem = New ToolStripMenuItem
        MenuItem.Text = localizedString.GetString("CUST_STRING")
        MenuItem.Name = "CUST_STRING"
        ContextMenu1.Items.Add(MenuItem)

        ' Only one product name switches the menu to system rendering.
        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoNRW"
                ' Farbiges System
                ContextMenu1.RenderMode = ToolStripRenderMode.System
            Case Else
        End Select

        AddHandler ContextMenu1.Opening, AddressOf ContextMenuOpening
        AddHandler ContextMenu1.ItemClicked, AddressOf ClickHandler
        Me.txtValue.ContextMenuStrip = ContextMenu1
        Me.lbHeader.ContextMenuStrip = ContextMenu1
    End Sub

    Public Sub ClickHandler(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        ' Cut, copy and paste send the matching Ctrl keystroke to the focused control instead of
        ' using the clipboard directly. The two translation items call the delegates set through
        ' ShowFormToolTip and ShowFormCustString; ContextMenuOpening shows these items only while
        ' their delegate is set.
        Select Case e.ClickedItem.Name
            Case "CUT"
                System.Windows.Forms.SendKeys.Send("^(x)")  ' Send in das eigenes TextFeld und nicht nur lbHeader
            Case "COPY"
                System.Windows.Forms.SendKeys.Send("^(c)")
            Case "PASTE"
                System.Windows.Forms.SendKeys.Send("^(v)")
            Case "TOOLTIP"
                Me.frmToolTip.Invoke(Me.Name, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                Me.frmCustString.Invoke(Me, Me.Name, ucControls.GetParentFormName(Me))
        End Select
    End Sub

    ''' <summary>
    ''' Im Falle eines Ausfüllprozess aus Shadow datei, muss es ein Menü mit copy anbieten.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim tmpCtrl As Object
        ' The menu's SourceControl tells whether it was opened on the caption or on the text box.
        tmpCtrl = sender.sourcecontrol.name
        If tmpCtrl = Me.lbHeader.Name Then
            Me.lbHeader.ContextMenuStrip.Items(0).Visible = False
            ' On the caption only copy (with GALBEVIKCopyContent) and the translation entries can
            ' appear. With neither translation delegate the menu is cancelled.
            Me.lbHeader.ContextMenuStrip.Items(1).Visible = Me.GALBEVIKCopyContent
            Me.lbHeader.ContextMenuStrip.Items(2).Visible = False
            Me.lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(Me.frmToolTip)
            Me.lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(Me.frmCustString)
            If IsNothing(Me.frmToolTip) AndAlso IsNothing(Me.frmCustString) Then e.Cancel = True
        Else
            ' On the text box, cut and paste appear only when the field is enabled. Copy appears
            ' when enabled, or when GALBEVIKCopyContent is True.
            Me.txtValue.ContextMenuStrip.Items(0).Visible = Me._ValueEnabled
            Me.txtValue.ContextMenuStrip.Items(1).Visible = Me._ValueEnabled OrElse Me.GALBEVIKCopyContent
            Me.txtValue.ContextMenuStrip.Items(2).Visible = Me._ValueEnabled
            Me.txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(Me.frmToolTip)
            Me.txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(Me.frmCustString)
            If Me._ValueEnabled = True Then
                ' CopyPasteCut
                Dim myOldActive As Boolean = String.IsNullOrEmpty(Me.txtValue.SelectedText)
                Me.txtValue.ContextMenuStrip.Items(0).Enabled = Not myOldActive And Me._ValueLock = False
                Me.txtValue.ContextMenuStrip.Items(1).Enabled = Not myOldActive
                Dim bCancel As Boolean = String.IsNullOrEmpty(System.Windows.Forms.Clipboard.GetText)
                Me.txtValue.ContextMenuStrip.Items(2).Enabled = Not bCancel And Me._ValueLock = False
            End If
            ' With GALBEVIKCopyContent the menu always opens. Otherwise a disabled field with no
            ' translation delegate shows no menu.
            If Me.GALBEVIKCopyContent Then Exit Sub
            If Me._ValueEnabled = False And (IsNothing(Me.frmToolTip) AndAlso IsNothing(Me.frmCustString)) Then
                ' Zoom auf Wert gibt nur in enabled
                e.Cancel = True
            End If
        End If
    End Sub

    Private Function GALBEVIKCopyContent() As Boolean
        ' True only when the application product name equals one fixed value. Disabled fields then
        ' keep focus and offer a copy item.
        Select Case System.Windows.Forms.Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
            Case Else
        End Select
        Return False
    End Function

    Private Sub txtValueLong_Enter(sender As Object, e As EventArgs) Handles txtValueLong.Enter
        ' The long box uses the same focus redirect as txtValue_Enter.
        If Me.GALBEVIKCopyContent Then Exit Sub
        If Me._ValueEnabled = False Or Me._ValueLock = True Then
            Me.lbHeader.Focus()
        End If
    End Sub

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove
        'Wegen Kontextmenü bei Maximierten DevZoom, wenn Cursor außerhalb txtValue :
        If e.Button = System.Windows.Forms.MouseButtons.Right AndAlso Me.txtValue.Capture = False AndAlso
            Me.txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) = False Then
            ' Capture keeps mouse messages coming to the text box while the right button is
            ' dragged outside it; MouseUp releases the capture.
            Me.txtValue.Capture = True
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp
        Me.txtValue.Capture = False
    End Sub
End Class

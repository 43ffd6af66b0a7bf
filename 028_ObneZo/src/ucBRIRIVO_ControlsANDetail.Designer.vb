<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBRIRIVO_ControlsANDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcDetailData = New DevExpress.XtraGrid.GridControl()
        Me.gvDetailData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcDetailControls = New DevExpress.XtraEditors.GroupControl()
        Me.uctDetailProjNr = New ObraBex.ucText()
        Me.ucnDetailLager = New ObraBex.ucNumber()
        Me.ucrDetailBemerkung = New ObraBex.ucRTF()
        Me.uctDetailLagerNr = New ObraBex.ucText()
        Me.ucnDetailStuck = New ObraBex.ucNumber()
        Me.ucnDetailOrder = New ObraBex.ucNumber()
        Me.uchDetailAuftrag = New ObraBex.ucHelp()
        Me.uchDetailHolzsorte = New ObraBex.ucHelp()
        Me.ucnDetailMenge = New ObraBex.ucNumber()
        Me.uchDetailHolzart = New ObraBex.ucHelp()
        Me.uchDetailME = New ObraBex.ucHelp()
        Me.uctDetailTransportmittelNr = New ObraBex.ucText()
        Me.uchDetailTransportmittel = New ObraBex.ucHelp()
        Me.gcFormUC = New DevExpress.XtraEditors.GroupControl()
        CType(Me.gcDetailData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDetailData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDetailControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDetailControls.SuspendLayout()
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFormUC.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcDetailData
        '
        Me.gcDetailData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcDetailData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcDetailData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcDetailData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcDetailData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcDetailData.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcDetailData.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcDetailData.Location = New System.Drawing.Point(5, 5)
        Me.gcDetailData.MainView = Me.gvDetailData
        Me.gcDetailData.Name = "gcDetailData"
        Me.gcDetailData.Size = New System.Drawing.Size(1015, 190)
        Me.gcDetailData.TabIndex = 3
        Me.gcDetailData.UseEmbeddedNavigator = True
        Me.gcDetailData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDetailData})
        '
        'gvDetailData
        '
        Me.gvDetailData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvDetailData.GridControl = Me.gcDetailData
        Me.gvDetailData.Name = "gvDetailData"
        Me.gvDetailData.OptionsBehavior.Editable = False
        Me.gvDetailData.OptionsCustomization.AllowFilter = False
        Me.gvDetailData.OptionsCustomization.AllowGroup = False
        Me.gvDetailData.OptionsCustomization.AllowSort = False
        Me.gvDetailData.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvDetailData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvDetailData.OptionsView.ShowFooter = True
        Me.gvDetailData.OptionsView.ShowGroupPanel = False
        '
        'gcDetailControls
        '
        Me.gcDetailControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcDetailControls.Controls.Add(Me.uctDetailProjNr)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailLager)
        Me.gcDetailControls.Controls.Add(Me.ucrDetailBemerkung)
        Me.gcDetailControls.Controls.Add(Me.uctDetailLagerNr)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailStuck)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailOrder)
        Me.gcDetailControls.Controls.Add(Me.uchDetailAuftrag)
        Me.gcDetailControls.Controls.Add(Me.uchDetailHolzsorte)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailMenge)
        Me.gcDetailControls.Controls.Add(Me.uchDetailHolzart)
        Me.gcDetailControls.Controls.Add(Me.uchDetailME)
        Me.gcDetailControls.Controls.Add(Me.uctDetailTransportmittelNr)
        Me.gcDetailControls.Controls.Add(Me.uchDetailTransportmittel)
        Me.gcDetailControls.Location = New System.Drawing.Point(5, 200)
        Me.gcDetailControls.Name = "gcDetailControls"
        Me.gcDetailControls.ShowCaption = False
        Me.gcDetailControls.Size = New System.Drawing.Size(1015, 306)
        Me.gcDetailControls.TabIndex = 4
        Me.gcDetailControls.Text = "GroupControl1"
        '
        'uctDetailProjNr
        '
        Me.uctDetailProjNr.Location = New System.Drawing.Point(10, 30)
        Me.uctDetailProjNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDetailProjNr.Name = "uctDetailProjNr"
        Me.uctDetailProjNr.Size = New System.Drawing.Size(335, 20)
        Me.uctDetailProjNr.TabIndex = 1
        Me.uctDetailProjNr.ValueCaption = "Projekt-Nr.$"
        Me.uctDetailProjNr.ValueLongVisible = False
        Me.uctDetailProjNr.ValueMaxLenght = 50
        Me.uctDetailProjNr.ValueRequired = True
        Me.uctDetailProjNr.ValueSizeLong = True
        '
        'ucnDetailLager
        '
        Me.ucnDetailLager.Location = New System.Drawing.Point(360, 90)
        Me.ucnDetailLager.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailLager.Name = "ucnDetailLager"
        Me.ucnDetailLager.Size = New System.Drawing.Size(340, 20)
        Me.ucnDetailLager.TabIndex = 10
        Me.ucnDetailLager.ValueCaption = "Zu-Abgang$"
        Me.ucnDetailLager.ValueSize = 1
        '
        'ucrDetailBemerkung
        '
        Me.ucrDetailBemerkung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrDetailBemerkung.Location = New System.Drawing.Point(10, 135)
        Me.ucrDetailBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrDetailBemerkung.Name = "ucrDetailBemerkung"
        Me.ucrDetailBemerkung.Size = New System.Drawing.Size(1000, 165)
        Me.ucrDetailBemerkung.TabIndex = 12
        Me.ucrDetailBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrDetailBemerkung.ValueMaxLenght = 250
        '
        'uctDetailLagerNr
        '
        Me.uctDetailLagerNr.Location = New System.Drawing.Point(360, 110)
        Me.uctDetailLagerNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDetailLagerNr.Name = "uctDetailLagerNr"
        Me.uctDetailLagerNr.Size = New System.Drawing.Size(335, 20)
        Me.uctDetailLagerNr.TabIndex = 11
        Me.uctDetailLagerNr.ValueCaption = "Lager$"
        Me.uctDetailLagerNr.ValueLongVisible = False
        Me.uctDetailLagerNr.ValueMaxLenght = 50
        Me.uctDetailLagerNr.ValueSizeLong = True
        '
        'ucnDetailStuck
        '
        Me.ucnDetailStuck.Location = New System.Drawing.Point(360, 70)
        Me.ucnDetailStuck.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailStuck.Name = "ucnDetailStuck"
        Me.ucnDetailStuck.Size = New System.Drawing.Size(340, 20)
        Me.ucnDetailStuck.TabIndex = 9
        Me.ucnDetailStuck.ValueCaption = "Stuck$"
        '
        'ucnDetailOrder
        '
        Me.ucnDetailOrder.Location = New System.Drawing.Point(10, 10)
        Me.ucnDetailOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailOrder.Name = "ucnDetailOrder"
        Me.ucnDetailOrder.Size = New System.Drawing.Size(340, 20)
        Me.ucnDetailOrder.TabIndex = 0
        Me.ucnDetailOrder.TabStop = False
        Me.ucnDetailOrder.ValueCaption = "Order$"
        Me.ucnDetailOrder.ValueLock = True
        '
        'uchDetailAuftrag
        '
        Me.uchDetailAuftrag.Location = New System.Drawing.Point(360, 10)
        Me.uchDetailAuftrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailAuftrag.Name = "uchDetailAuftrag"
        Me.uchDetailAuftrag.Size = New System.Drawing.Size(340, 20)
        Me.uchDetailAuftrag.TabIndex = 6
        Me.uchDetailAuftrag.ValueCaption = "AuftragKopf$"
        '
        'uchDetailHolzsorte
        '
        Me.uchDetailHolzsorte.Location = New System.Drawing.Point(10, 90)
        Me.uchDetailHolzsorte.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailHolzsorte.Name = "uchDetailHolzsorte"
        Me.uchDetailHolzsorte.Size = New System.Drawing.Size(340, 20)
        Me.uchDetailHolzsorte.TabIndex = 4
        Me.uchDetailHolzsorte.ValueCaption = "Holzsorte$"
        '
        'ucnDetailMenge
        '
        Me.ucnDetailMenge.Location = New System.Drawing.Point(360, 30)
        Me.ucnDetailMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailMenge.Name = "ucnDetailMenge"
        Me.ucnDetailMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnDetailMenge.TabIndex = 7
        Me.ucnDetailMenge.ValueCaption = "Menge$"
        Me.ucnDetailMenge.ValueDecimal = 3
        Me.ucnDetailMenge.ValueLongVisible = False
        Me.ucnDetailMenge.ValueRequired = True
        Me.ucnDetailMenge.ValueSize = 15
        '
        'uchDetailHolzart
        '
        Me.uchDetailHolzart.Location = New System.Drawing.Point(10, 110)
        Me.uchDetailHolzart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailHolzart.Name = "uchDetailHolzart"
        Me.uchDetailHolzart.Size = New System.Drawing.Size(340, 20)
        Me.uchDetailHolzart.TabIndex = 5
        Me.uchDetailHolzart.ValueCaption = "Holzart$"
        '
        'uchDetailME
        '
        Me.uchDetailME.Location = New System.Drawing.Point(360, 50)
        Me.uchDetailME.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailME.Name = "uchDetailME"
        Me.uchDetailME.Size = New System.Drawing.Size(170, 20)
        Me.uchDetailME.TabIndex = 8
        Me.uchDetailME.ValueCaption = "Einheit$"
        Me.uchDetailME.ValueLongVisible = False
        '
        'uctDetailTransportmittelNr
        '
        Me.uctDetailTransportmittelNr.Location = New System.Drawing.Point(10, 70)
        Me.uctDetailTransportmittelNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDetailTransportmittelNr.Name = "uctDetailTransportmittelNr"
        Me.uctDetailTransportmittelNr.Size = New System.Drawing.Size(335, 20)
        Me.uctDetailTransportmittelNr.TabIndex = 3
        Me.uctDetailTransportmittelNr.ValueCaption = "Transportmittel-Nr.$"
        Me.uctDetailTransportmittelNr.ValueLongVisible = False
        Me.uctDetailTransportmittelNr.ValueMaxLenght = 50
        Me.uctDetailTransportmittelNr.ValueSizeLong = True
        '
        'uchDetailTransportmittel
        '
        Me.uchDetailTransportmittel.Location = New System.Drawing.Point(10, 50)
        Me.uchDetailTransportmittel.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailTransportmittel.Name = "uchDetailTransportmittel"
        Me.uchDetailTransportmittel.Size = New System.Drawing.Size(170, 20)
        Me.uchDetailTransportmittel.TabIndex = 2
        Me.uchDetailTransportmittel.ValueCaption = "Transportmittel$"
        Me.uchDetailTransportmittel.ValueLongVisible = False
        '
        'gcFormUC
        '
        Me.gcFormUC.Controls.Add(Me.gcDetailData)
        Me.gcFormUC.Controls.Add(Me.gcDetailControls)
        Me.gcFormUC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFormUC.Location = New System.Drawing.Point(0, 0)
        Me.gcFormUC.Name = "gcFormUC"
        Me.gcFormUC.ShowCaption = False
        Me.gcFormUC.Size = New System.Drawing.Size(1023, 509)
        Me.gcFormUC.TabIndex = 5
        Me.gcFormUC.Text = "GroupControl1"
        '
        'ucBRIRIVO_ControlsANDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcFormUC)
        Me.Name = "ucBRIRIVO_ControlsANDetail"
        Me.Size = New System.Drawing.Size(1023, 509)
        CType(Me.gcDetailData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDetailData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDetailControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDetailControls.ResumeLayout(False)
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFormUC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcDetailData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDetailData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDetailControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctDetailProjNr As ObraBex.ucText
    Friend WithEvents ucnDetailLager As ObraBex.ucNumber
    Friend WithEvents ucrDetailBemerkung As ObraBex.ucRTF
    Friend WithEvents uctDetailLagerNr As ObraBex.ucText
    Friend WithEvents ucnDetailStuck As ObraBex.ucNumber
    Friend WithEvents ucnDetailOrder As ObraBex.ucNumber
    Friend WithEvents uchDetailAuftrag As ObraBex.ucHelp
    Friend WithEvents uchDetailHolzsorte As ObraBex.ucHelp
    Friend WithEvents ucnDetailMenge As ObraBex.ucNumber
    Friend WithEvents uchDetailHolzart As ObraBex.ucHelp
    Friend WithEvents uchDetailME As ObraBex.ucHelp
    Friend WithEvents uctDetailTransportmittelNr As ObraBex.ucText
    Friend WithEvents uchDetailTransportmittel As ObraBex.ucHelp
    Friend WithEvents gcFormUC As DevExpress.XtraEditors.GroupControl

End Class

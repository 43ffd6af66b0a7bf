Partial Class F_BenutzerN
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponentPart4()
  R.OptionsColumn.FixedWidth = true
  R.UnboundType = DevExpress.XtraTreeList.Data.UnboundColumnType.Boolean
  R.Visible = true
  R.VisibleIndex = 1
  R.Width = 25
  Me.RepositoryItemCheckEdit1.AutoHeight = false
  Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
  W.Caption = "S$"
  W.ColumnEdit = Me.RepositoryItemCheckEdit2
  W.FieldName = "W"
  W.Name = "W"
  W.UnboundType = DevExpress.XtraTreeList.Data.UnboundColumnType.Boolean
  W.Visible = true
  W.VisibleIndex = 2
  W.Width = 25
  Me.RepositoryItemCheckEdit2.AutoHeight = false
  Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
  WEB.Caption = "Nova$"
  WEB.ColumnEdit = Me.riceUserTreeviewWeb
  WEB.FieldName = "WEB"
  WEB.Name = "WEB"
  WEB.Visible = true
  WEB.VisibleIndex = 3
  WEB.Width = 68
  Me.riceUserTreeviewWeb.AutoHeight = false
  Me.riceUserTreeviewWeb.Name = "riceUserTreeviewWeb"
  ID.Caption = "ID"
  ID.FieldName = "ID"
  ID.Name = "ID"
  OLD.Caption = "OLD"
  OLD.FieldName = "OLD"
  OLD.Name = "OLD"
  Me.sbAlleSchreiben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.sbAlleSchreiben.Location = New System.Drawing.Point(215, 530)
  Me.sbAlleSchreiben.Name = "sbAlleSchreiben"
  Me.sbAlleSchreiben.Size = New System.Drawing.Size(80, 15)
  Me.sbAlleSchreiben.TabIndex = 15
  Me.sbAlleSchreiben.Text = "Alle Schreiben$"
  Me.sbAlleLesen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.sbAlleLesen.Location = New System.Drawing.Point(150, 530)
  Me.sbAlleLesen.Name = "sbAlleLesen"
  Me.sbAlleLesen.Size = New System.Drawing.Size(65, 15)
  Me.sbAlleLesen.TabIndex = 5
  Me.sbAlleLesen.Text = "Alle Lesen$"
  Me.gcTv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.gcTv.Controls.Add(Me.sbCollapse)
  Me.gcTv.Controls.Add(Me.sbExpand)
  Me.gcTv.Controls.Add(Me.tlACL)
  Me.gcTv.Location = New System.Drawing.Point(390, 5)
  Me.gcTv.Name = "gcTv"
  Me.gcTv.Size = New System.Drawing.Size(380, 550)
  Me.gcTv.TabIndex = 1
  Me.gcTv.Text = "Zulässig Org.Einheiten$"
  Me.sbCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.sbCollapse.Location = New System.Drawing.Point(340, 530)
  Me.sbCollapse.Name = "sbCollapse"
  Me.sbCollapse.Size = New System.Drawing.Size(30, 15)
  Me.sbCollapse.TabIndex = 15
  Me.sbCollapse.Text = "-"
  Me.sbExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.sbExpand.Location = New System.Drawing.Point(305, 530)
  Me.sbExpand.Name = "sbExpand"
  Me.sbExpand.Size = New System.Drawing.Size(30, 15)
  Me.sbExpand.TabIndex = 5
  Me.sbExpand.Text = "+"
  Me.tlACL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.tlACL.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colKey, Me.colName})
  Me.tlACL.Location = New System.Drawing.Point(5, 30)
  Me.tlACL.Name = "tlACL"
  Me.tlACL.OptionsBehavior.AutoChangeParent = false
  Me.tlACL.OptionsBehavior.AutoNodeHeight = false
  Me.tlACL.OptionsBehavior.AutoSelectAllInEditor = false
  Me.tlACL.OptionsBehavior.CloseEditorOnLostFocus = false
  Me.tlACL.OptionsBehavior.Editable = false
  Me.tlACL.OptionsBehavior.ResizeNodes = false
  Me.tlACL.OptionsBehavior.SmartMouseHover = false
  Me.tlACL.OptionsMenu.EnableColumnMenu = false
  Me.tlACL.OptionsPrint.PrintHorzLines = false
  Me.tlACL.OptionsPrint.PrintVertLines = false
  Me.tlACL.OptionsSelection.EnableAppearanceFocusedCell = false
  Me.tlACL.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
  Me.tlACL.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
  Me.tlACL.OptionsView.ShowHorzLines = false
  Me.tlACL.OptionsView.ShowIndicator = false
  Me.tlACL.OptionsView.ShowPreview = true
  Me.tlACL.OptionsView.ShowVertLines = false
  Me.tlACL.Size = New System.Drawing.Size(370, 495)
  Me.tlACL.TabIndex = 0
  Me.colKey.Caption = "ACL$"
  Me.colKey.FieldName = "ACL"
  Me.colKey.MinWidth = 34
  Me.colKey.Name = "colKey"
  Me.colKey.OptionsColumn.AllowEdit = false
  Me.colKey.OptionsColumn.ReadOnly = true
  Me.colKey.SummaryFooter = DevExpress.XtraTreeList.SummaryItemType.Count
  Me.colKey.SummaryFooterStrFormat = "Count keys = {0}"
  Me.colKey.Visible = true
  Me.colKey.VisibleIndex = 0
  Me.colKey.Width = 231
  Me.colName.Caption = "Name$"
  Me.colName.FieldName = "Name_"
  Me.colName.Name = "colName"
  Me.colName.OptionsColumn.AllowEdit = false
  Me.colName.OptionsColumn.ReadOnly = true
  Me.colName.Visible = true
  Me.colName.VisibleIndex = 1
  Me.colName.Width = 277
  Me.xtpTAPI.Controls.Add(Me.gcTAPI)
  Me.xtpTAPI.Name = "xtpTAPI"
  Me.xtpTAPI.Size = New System.Drawing.Size(779, 565)
  Me.xtpTAPI.Text = "TAPI Schnittstelle$"
  Me.gcTAPI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.gcTAPI.Controls.Add(Me.uccLeitungRegistrierenStartApp)
  Me.gcTAPI.Controls.Add(Me.lcLeitungRegistrierenStartApp)
  Me.gcTAPI.Controls.Add(Me.uchLeitung)
  Me.gcTAPI.Controls.Add(Me.ucnAmtsVorwahl)
  Me.gcTAPI.Controls.Add(Me.sbLeitungRegistrieren)
  Me.gcTAPI.Location = New System.Drawing.Point(5, 5)
  Me.gcTAPI.Name = "gcTAPI"
  Me.gcTAPI.ShowCaption = false
  Me.gcTAPI.Size = New System.Drawing.Size(765, 555)
  Me.gcTAPI.TabIndex = 1
  Me.gcTAPI.Text = "GroupControl1"
  Me.uccLeitungRegistrierenStartApp.Location = New System.Drawing.Point(295, 45)
  Me.uccLeitungRegistrierenStartApp.Margin = New System.Windows.Forms.Padding(0)
  Me.uccLeitungRegistrierenStartApp.Name = "uccLeitungRegistrierenStartApp"
  Me.uccLeitungRegistrierenStartApp.Size = New System.Drawing.Size(20, 20)
  Me.uccLeitungRegistrierenStartApp.TabIndex = 2
  Me.uccLeitungRegistrierenStartApp.ValueAlignRight = true
  Me.uccLeitungRegistrierenStartApp.ValueCaption = "bei Start App Registrieren$"
  Me.uccLeitungRegistrierenStartApp.ValueNoCaption = true
  Me.lcLeitungRegistrierenStartApp.Location = New System.Drawing.Point(5, 50)
  Me.lcLeitungRegistrierenStartApp.Name = "lcLeitungRegistrierenStartApp"
  Me.lcLeitungRegistrierenStartApp.Size = New System.Drawing.Size(293, 13)
  Me.lcLeitungRegistrierenStartApp.TabIndex = 1
  Me.lcLeitungRegistrierenStartApp.Text = "automatische Registrierung der Leitung beim Programmstart$"
  Me.uchLeitung.Location = New System.Drawing.Point(5, 5)
  Me.uchLeitung.Margin = New System.Windows.Forms.Padding(0)
  Me.uchLeitung.Name = "uchLeitung"
  Me.uchLeitung.Size = New System.Drawing.Size(170, 20)
  Me.uchLeitung.TabIndex = 0
  Me.uchLeitung.ValueCaption = "Leitung wählen$"
  Me.uchLeitung.valueDataTableSQL = Nothing
  Me.uchLeitung.ValueLongVisible = false
  Me.uchLeitung.ValueModel = Nothing
  Me.ucnAmtsVorwahl.Location = New System.Drawing.Point(5, 70)
  Me.ucnAmtsVorwahl.Margin = New System.Windows.Forms.Padding(0)
  Me.ucnAmtsVorwahl.Name = "ucnAmtsVorwahl"
  Me.ucnAmtsVorwahl.Size = New System.Drawing.Size(340, 20)
  Me.ucnAmtsVorwahl.TabIndex = 3
  Me.ucnAmtsVorwahl.ValueCaption = "Amtsvorwahl$"
  Me.ucnAmtsVorwahl.ValueSize = 5
  Me.sbLeitungRegistrieren.Location = New System.Drawing.Point(105, 25)
  Me.sbLeitungRegistrieren.Name = "sbLeitungRegistrieren"
  Me.sbLeitungRegistrieren.Size = New System.Drawing.Size(125, 23)
  Me.sbLeitungRegistrieren.TabIndex = 1
  Me.sbLeitungRegistrieren.Text = "Leitung Registrieren$"
  Me.xtpScheduler.Controls.Add(Me.gcScheduler)
  Me.xtpScheduler.Name = "xtpScheduler"
  Me.xtpScheduler.Size = New System.Drawing.Size(779, 565)
  Me.xtpScheduler.Text = "Kalendar$"
  Me.gcScheduler.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.gcScheduler.Controls.Add(Me.uchKalendarPath)
  Me.gcScheduler.Controls.Add(Me.lcSyncOrder)
  Me.gcScheduler.Controls.Add(Me.uccReminder)
  Me.gcScheduler.Controls.Add(Me.rgSyncOrder)
  Me.gcScheduler.Location = New System.Drawing.Point(5, 5)
  Me.gcScheduler.Name = "gcScheduler"
  Me.gcScheduler.ShowCaption = false
  Me.gcScheduler.Size = New System.Drawing.Size(765, 555)
  Me.gcScheduler.TabIndex = 1
  Me.gcScheduler.Text = "GroupControl1"
  Me.uchKalendarPath.Location = New System.Drawing.Point(10, 45)
  Me.uchKalendarPath.Margin = New System.Windows.Forms.Padding(0)
  Me.uchKalendarPath.Name = "uchKalendarPath"
  Me.uchKalendarPath.Size = New System.Drawing.Size(340, 20)
  Me.uchKalendarPath.TabIndex = 2
  Me.uchKalendarPath.ValueCaption = "Kalendar Path$"
  Me.uchKalendarPath.valueDataTableSQL = Nothing
  Me.uchKalendarPath.ValueModel = Nothing
  Me.uchKalendarPath.ValueSizeLong = true
  Me.lcSyncOrder.Location = New System.Drawing.Point(10, 10)
  Me.lcSyncOrder.Name = "lcSyncOrder"
  Me.lcSyncOrder.Size = New System.Drawing.Size(74, 13)
  Me.lcSyncOrder.TabIndex = 9
  Me.lcSyncOrder.Text = "Sync Ordnung$"
  Me.uccReminder.Location = New System.Drawing.Point(10, 65)
  Me.uccReminder.Margin = New System.Windows.Forms.Padding(0)
  Me.uccReminder.Name = "uccReminder"
  Me.uccReminder.Size = New System.Drawing.Size(340, 20)
  Me.uccReminder.TabIndex = 3
  Me.uccReminder.ValueCaption = "Erinner. anzeigen$"
  Me.rgSyncOrder.EditValue = "IMP"
  Me.rgSyncOrder.Location = New System.Drawing.Point(110, 5)
  Me.rgSyncOrder.Name = "rgSyncOrder"
  Me.rgSyncOrder.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("IMP", "Erste Importieren aus Outlook$"), New DevExpress.XtraEditors.Controls.RadioGroupItem("EXP", "Erste Exportieren zu Outlook$")})
  Me.rgSyncOrder.Size = New System.Drawing.Size(235, 40)
  Me.rgSyncOrder.TabIndex = 1
  Me.xtpEmailEinstelungen.Controls.Add(Me.gcEmail)
  Me.xtpEmailEinstelungen.Name = "xtpEmailEinstelungen"
  Me.xtpEmailEinstelungen.Size = New System.Drawing.Size(779, 565)
  Me.xtpEmailEinstelungen.Text = "Email Einstellungen$"
  Me.gcEmail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.gcEmail.Controls.Add(Me.gcMailVersandClient)
  Me.gcEmail.Controls.Add(Me.ucMailUser)
  Me.gcEmail.Location = New System.Drawing.Point(5, 5)
  Me.gcEmail.Name = "gcEmail"
  Me.gcEmail.ShowCaption = false
  Me.gcEmail.Size = New System.Drawing.Size(765, 557)
  Me.gcEmail.TabIndex = 3
  Me.gcEmail.Text = "GroupControl1"
  Me.gcMailVersandClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcMailVersandClient.Controls.Add(Me.uctMailOutlook)
  Me.gcMailVersandClient.Controls.Add(Me.uccMailOutlook)
  Me.gcMailVersandClient.Controls.Add(Me.uccMailSmtp)
  Me.gcMailVersandClient.Location = New System.Drawing.Point(10, 10)
  Me.gcMailVersandClient.Name = "gcMailVersandClient"
  Me.gcMailVersandClient.ShowCaption = false
  Me.gcMailVersandClient.Size = New System.Drawing.Size(380, 55)
  Me.gcMailVersandClient.TabIndex = 12
  Me.gcMailVersandClient.Text = "GroupControl1"
  Me.uctMailOutlook.Location = New System.Drawing.Point(10, 30)
  Me.uctMailOutlook.Margin = New System.Windows.Forms.Padding(0)
  Me.uctMailOutlook.Name = "uctMailOutlook"
  Me.uctMailOutlook.Size = New System.Drawing.Size(340, 20)
  Me.uctMailOutlook.TabIndex = 2
  Me.uctMailOutlook.ValueCaption = "Outlook konto$"
  Me.uctMailOutlook.ValueMaxLenght = 75
  Me.uctMailOutlook.ValueSizeLong = true
  Me.uccMailOutlook.Location = New System.Drawing.Point(10, 10)
  Me.uccMailOutlook.Margin = New System.Windows.Forms.Padding(0)
  Me.uccMailOutlook.Name = "uccMailOutlook"
  Me.uccMailOutlook.Size = New System.Drawing.Size(170, 20)
  Me.uccMailOutlook.TabIndex = 0
  Me.uccMailOutlook.ValueCaption = "Versand Outlook$"
  Me.uccMailOutlook.ValueLongVisible = false
  Me.uccMailOutlook.ValueRadioGroupIndex = 1
  Me.uccMailSmtp.Location = New System.Drawing.Point(185, 10)
  Me.uccMailSmtp.Margin = New System.Windows.Forms.Padding(0)
  Me.uccMailSmtp.Name = "uccMailSmtp"
  Me.uccMailSmtp.Size = New System.Drawing.Size(170, 20)
  Me.uccMailSmtp.TabIndex = 1
  Me.uccMailSmtp.ValueAlignRight = true
  Me.uccMailSmtp.ValueCaption = " Versand NG$"
  Me.uccMailSmtp.ValueLongVisible = false
  Me.uccMailSmtp.ValueRadioGroupIndex = 1
  Me.ucMailUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
  Me.ucMailUser.Location = New System.Drawing.Point(10, 70)
  Me.ucMailUser.Margin = New System.Windows.Forms.Padding(4)
  Me.ucMailUser.Name = "ucMailUser"
  Me.ucMailUser.Size = New System.Drawing.Size(395, 481)
  Me.ucMailUser.TabIndex = 11
  Me.xtpPfadangaben.Controls.Add(Me.gcPfad)
  Me.xtpPfadangaben.Name = "xtpPfadangaben"
  Me.xtpPfadangaben.Size = New System.Drawing.Size(779, 565)
  Me.xtpPfadangaben.Text = "Pfadangaben$"
  Me.gcPfad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.gcPfad.Controls.Add(Me.gcVertrag)
  Me.gcPfad.Controls.Add(Me.gcStehStammdaten)
  Me.gcPfad.Controls.Add(Me.gcEldatSmart)
  Me.gcPfad.Controls.Add(Me.gcMobil)
  Me.gcPfad.Controls.Add(Me.gcSteh)
  Me.gcPfad.Controls.Add(Me.gcWinfortpro)
  Me.gcPfad.Controls.Add(Me.gcMobilNG)
  Me.gcPfad.Controls.Add(Me.gcJALVEVIA)
  Me.gcPfad.Controls.Add(Me.gcELDAT)
  Me.gcPfad.Location = New System.Drawing.Point(5, 5)
  Me.gcPfad.Name = "gcPfad"
  Me.gcPfad.ShowCaption = false
  Me.gcPfad.Size = New System.Drawing.Size(765, 555)
  Me.gcPfad.TabIndex = 0
  Me.gcVertrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcVertrag.Controls.Add(Me.ucpcVertrag)
  Me.gcVertrag.Location = New System.Drawing.Point(5, 405)
  Me.gcVertrag.Name = "gcVertrag"
  Me.gcVertrag.ShowCaption = false
  Me.gcVertrag.Size = New System.Drawing.Size(755, 35)
  Me.gcVertrag.TabIndex = 105
  Me.gcVertrag.Text = "GroupControl2"
  Me.ucpcVertrag.Location = New System.Drawing.Point(10, 10)
  Me.ucpcVertrag.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcVertrag.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcVertrag.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcVertrag.Name = "ucpcVertrag"
  Me.ucpcVertrag.Size = New System.Drawing.Size(360, 20)
  Me.ucpcVertrag.TabIndex = 9
  Me.ucpcVertrag.ValueCaption = "Vertrag Verzeichnis$"
  Me.gcStehStammdaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcStehStammdaten.Controls.Add(Me.gcAutoExp_StehStammdaten)
  Me.gcStehStammdaten.Controls.Add(Me.uctFTP_StehStammdaten)
  Me.gcStehStammdaten.Controls.Add(Me.uccFTP_StehStammdaten)
  Me.gcStehStammdaten.Controls.Add(Me.sbFTP_StehStammdaten)
  Me.gcStehStammdaten.Controls.Add(Me.ucpcStehStammdaten)
  Me.gcStehStammdaten.Location = New System.Drawing.Point(5, 300)
  Me.gcStehStammdaten.Name = "gcStehStammdaten"
  Me.gcStehStammdaten.ShowCaption = false
  Me.gcStehStammdaten.Size = New System.Drawing.Size(755, 60)
  Me.gcStehStammdaten.TabIndex = 104
  Me.gcAutoExp_StehStammdaten.Controls.Add(Me.ucnAutomatischInterval_StehStammdaten)
  Me.gcAutoExp_StehStammdaten.Controls.Add(Me.uccAutomatisch_StehStammdaten)
  Me.gcAutoExp_StehStammdaten.Location = New System.Drawing.Point(555, 5)
  Me.gcAutoExp_StehStammdaten.Name = "gcAutoExp_StehStammdaten"
  Me.gcAutoExp_StehStammdaten.ShowCaption = false
  Me.gcAutoExp_StehStammdaten.Size = New System.Drawing.Size(185, 50)
  Me.gcAutoExp_StehStammdaten.TabIndex = 105
  Me.gcAutoExp_StehStammdaten.Text = "GroupControl2"
  Me.ucnAutomatischInterval_StehStammdaten.Location = New System.Drawing.Point(10, 25)
  Me.ucnAutomatischInterval_StehStammdaten.Margin = New System.Windows.Forms.Padding(0)
  Me.ucnAutomatischInterval_StehStammdaten.Name = "ucnAutomatischInterval_StehStammdaten"
  Me.ucnAutomatischInterval_StehStammdaten.Size = New System.Drawing.Size(170, 20)
  Me.ucnAutomatischInterval_StehStammdaten.TabIndex = 100
  Me.ucnAutomatischInterval_StehStammdaten.ValueCaption = "Aut.Intervall (Min.)$"
  Me.ucnAutomatischInterval_StehStammdaten.ValueLongVisible = false
  Me.ucnAutomatischInterval_StehStammdaten.ValueRequired = true
  Me.ucnAutomatischInterval_StehStammdaten.ValueSize = 2
  Me.uccAutomatisch_StehStammdaten.Location = New System.Drawing.Point(10, 5)
  Me.uccAutomatisch_StehStammdaten.Margin = New System.Windows.Forms.Padding(0)
  Me.uccAutomatisch_StehStammdaten.Name = "uccAutomatisch_StehStammdaten"
  Me.uccAutomatisch_StehStammdaten.Size = New System.Drawing.Size(170, 20)
  Me.uccAutomatisch_StehStammdaten.TabIndex = 99
  Me.uccAutomatisch_StehStammdaten.ValueAlignRight = true
  Me.uccAutomatisch_StehStammdaten.ValueCaption = "Automatischer Export$"
  Me.uccAutomatisch_StehStammdaten.ValueLongVisible = false
  Me.uctFTP_StehStammdaten.Location = New System.Drawing.Point(140, 35)
  Me.uctFTP_StehStammdaten.Margin = New System.Windows.Forms.Padding(0)
  Me.uctFTP_StehStammdaten.Name = "uctFTP_StehStammdaten"
  Me.uctFTP_StehStammdaten.Size = New System.Drawing.Size(230, 20)
  Me.uctFTP_StehStammdaten.TabIndex = 98
  Me.uctFTP_StehStammdaten.TabStop = false
  Me.uctFTP_StehStammdaten.ValueCaptionVisible = false
  Me.uctFTP_StehStammdaten.ValueLock = true
  Me.uctFTP_StehStammdaten.ValueLongVisible = false
  Me.uctFTP_StehStammdaten.ValueMaxLenght = 0
  Me.uctFTP_StehStammdaten.ValueWidth = 230
  Me.uccFTP_StehStammdaten.Location = New System.Drawing.Point(10, 35)
  Me.uccFTP_StehStammdaten.Margin = New System.Windows.Forms.Padding(0)
  Me.uccFTP_StehStammdaten.Name = "uccFTP_StehStammdaten"
  Me.uccFTP_StehStammdaten.Size = New System.Drawing.Size(170, 20)
  Me.uccFTP_StehStammdaten.TabIndex = 97
  Me.uccFTP_StehStammdaten.TabStop = false
  Me.uccFTP_StehStammdaten.ValueAlignRight = true
  Me.uccFTP_StehStammdaten.ValueCaption = "Nach FTP export$"
  Me.uccFTP_StehStammdaten.ValueLock = true
  Me.uccFTP_StehStammdaten.ValueLongVisible = false
  Me.sbFTP_StehStammdaten.Location = New System.Drawing.Point(375, 35)
  Me.sbFTP_StehStammdaten.Name = "sbFTP_StehStammdaten"
  Me.sbFTP_StehStammdaten.Size = New System.Drawing.Size(75, 20)
  Me.sbFTP_StehStammdaten.TabIndex = 99
  Me.sbFTP_StehStammdaten.Text = "FTP$"
  Me.ucpcStehStammdaten.Location = New System.Drawing.Point(10, 15)
  Me.ucpcStehStammdaten.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcStehStammdaten.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcStehStammdaten.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcStehStammdaten.Name = "ucpcStehStammdaten"
  Me.ucpcStehStammdaten.Size = New System.Drawing.Size(360, 20)
  Me.ucpcStehStammdaten.TabIndex = 8
  Me.ucpcStehStammdaten.ValueCaption = "Stehend Stammdaten$"
  Me.gcEldatSmart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcEldatSmart.Controls.Add(Me.ucpcEldatSmart)
  Me.gcEldatSmart.Location = New System.Drawing.Point(5, 365)
  Me.gcEldatSmart.Name = "gcEldatSmart"
  Me.gcEldatSmart.ShowCaption = false
  Me.gcEldatSmart.Size = New System.Drawing.Size(755, 35)
  Me.gcEldatSmart.TabIndex = 103
  Me.gcEldatSmart.Text = "GroupControl2"
  Me.ucpcEldatSmart.Location = New System.Drawing.Point(10, 10)
  Me.ucpcEldatSmart.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcEldatSmart.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcEldatSmart.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcEldatSmart.Name = "ucpcEldatSmart"
  Me.ucpcEldatSmart.Size = New System.Drawing.Size(360, 20)
  Me.ucpcEldatSmart.TabIndex = 9
  Me.ucpcEldatSmart.ValueCaption = "Eldat Smart Verzeichnis$"
  Me.gcMobil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcMobil.Controls.Add(Me.ucpcMobil)
  Me.gcMobil.Location = New System.Drawing.Point(5, 445)
  Me.gcMobil.Name = "gcMobil"
  Me.gcMobil.ShowCaption = false
  Me.gcMobil.Size = New System.Drawing.Size(755, 35)
  Me.gcMobil.TabIndex = 102
  Me.gcMobil.Text = "GroupControl2"
  Me.gcMobil.Visible = false
  Me.ucpcMobil.Location = New System.Drawing.Point(10, 10)
  Me.ucpcMobil.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcMobil.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcMobil.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcMobil.Name = "ucpcMobil"
  Me.ucpcMobil.Size = New System.Drawing.Size(360, 20)
  Me.ucpcMobil.TabIndex = 10
  Me.ucpcMobil.ValueCaption = "MobileForst Verzeichnis$"
  Me.gcSteh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcSteh.Controls.Add(Me.uccSteh)
  Me.gcSteh.Controls.Add(Me.uctFTP_Steh)
  Me.gcSteh.Controls.Add(Me.gcAutoImp_Steh)
  Me.gcSteh.Controls.Add(Me.uccFTP_Steh)
  Me.gcSteh.Controls.Add(Me.sbFTP_Steh)
  Me.gcSteh.Controls.Add(Me.ucpcSteh)
  Me.gcSteh.Location = New System.Drawing.Point(5, 235)
  Me.gcSteh.Name = "gcSteh"
  Me.gcSteh.ShowCaption = false
  Me.gcSteh.Size = New System.Drawing.Size(755, 60)
  Me.gcSteh.TabIndex = 101
  Me.uccSteh.Location = New System.Drawing.Point(375, 15)
  Me.uccSteh.Margin = New System.Windows.Forms.Padding(0)
  Me.uccSteh.Name = "uccSteh"
  Me.uccSteh.Size = New System.Drawing.Size(170, 20)
  Me.uccSteh.TabIndex = 105
  Me.uccSteh.ValueAlignRight = true
  Me.uccSteh.ValueCaption = "Direktimport bei Modulklick$"
  Me.uccSteh.ValueLongVisible = false
  Me.uctFTP_Steh.Location = New System.Drawing.Point(140, 35)
  Me.uctFTP_Steh.Margin = New System.Windows.Forms.Padding(0)
  Me.uctFTP_Steh.Name = "uctFTP_Steh"
  Me.uctFTP_Steh.Size = New System.Drawing.Size(230, 20)
  Me.uctFTP_Steh.TabIndex = 98
  Me.uctFTP_Steh.TabStop = false
  Me.uctFTP_Steh.ValueCaptionVisible = false
  Me.uctFTP_Steh.ValueLock = true
  Me.uctFTP_Steh.ValueLongVisible = false
  Me.uctFTP_Steh.ValueMaxLenght = 0
  Me.uctFTP_Steh.ValueWidth = 230
  Me.gcAutoImp_Steh.Controls.Add(Me.ucnAutomatischInterval_Steh)
  Me.gcAutoImp_Steh.Controls.Add(Me.uccAutomatisch_Steh)
  Me.gcAutoImp_Steh.Location = New System.Drawing.Point(555, 5)
  Me.gcAutoImp_Steh.Name = "gcAutoImp_Steh"
  Me.gcAutoImp_Steh.ShowCaption = false
  Me.gcAutoImp_Steh.Size = New System.Drawing.Size(185, 50)
  Me.gcAutoImp_Steh.TabIndex = 104
  Me.gcAutoImp_Steh.Text = "GroupControl2"
  Me.ucnAutomatischInterval_Steh.Location = New System.Drawing.Point(10, 25)
  Me.ucnAutomatischInterval_Steh.Margin = New System.Windows.Forms.Padding(0)
  Me.ucnAutomatischInterval_Steh.Name = "ucnAutomatischInterval_Steh"
  Me.ucnAutomatischInterval_Steh.Size = New System.Drawing.Size(170, 20)
  Me.ucnAutomatischInterval_Steh.TabIndex = 100
  Me.ucnAutomatischInterval_Steh.ValueCaption = "Aut.Intervall (Min.)$"
  Me.ucnAutomatischInterval_Steh.ValueLongVisible = false
  Me.ucnAutomatischInterval_Steh.ValueRequired = true
  Me.ucnAutomatischInterval_Steh.ValueSize = 2
  Me.uccAutomatisch_Steh.Location = New System.Drawing.Point(10, 5)
  Me.uccAutomatisch_Steh.Margin = New System.Windows.Forms.Padding(0)
  Me.uccAutomatisch_Steh.Name = "uccAutomatisch_Steh"
  Me.uccAutomatisch_Steh.Size = New System.Drawing.Size(170, 20)
  Me.uccAutomatisch_Steh.TabIndex = 99
  Me.uccAutomatisch_Steh.ValueAlignRight = true
  Me.uccAutomatisch_Steh.ValueCaption = "Automatischer Import$"
  Me.uccAutomatisch_Steh.ValueLongVisible = false
  Me.uccFTP_Steh.Location = New System.Drawing.Point(10, 35)
  Me.uccFTP_Steh.Margin = New System.Windows.Forms.Padding(0)
  Me.uccFTP_Steh.Name = "uccFTP_Steh"
  Me.uccFTP_Steh.Size = New System.Drawing.Size(170, 20)
  Me.uccFTP_Steh.TabIndex = 97
  Me.uccFTP_Steh.TabStop = false
  Me.uccFTP_Steh.ValueAlignRight = true
  Me.uccFTP_Steh.ValueCaption = "Aus FTP import$"
  Me.uccFTP_Steh.ValueLock = true
  Me.uccFTP_Steh.ValueLongVisible = false
  Me.sbFTP_Steh.Location = New System.Drawing.Point(375, 35)
  Me.sbFTP_Steh.Name = "sbFTP_Steh"
  Me.sbFTP_Steh.Size = New System.Drawing.Size(75, 20)
  Me.sbFTP_Steh.TabIndex = 99
  Me.sbFTP_Steh.Text = "FTP$"
  Me.ucpcSteh.Location = New System.Drawing.Point(10, 15)
  Me.ucpcSteh.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcSteh.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcSteh.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcSteh.Name = "ucpcSteh"
  Me.ucpcSteh.Size = New System.Drawing.Size(360, 20)
  Me.ucpcSteh.TabIndex = 8
  Me.ucpcSteh.ValueCaption = "Stehend Verzeichnis$"
  Me.gcWinfortpro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcWinfortpro.Controls.Add(Me.ucpcWinfortpro)
  Me.gcWinfortpro.Controls.Add(Me.uccWinfortpro)
  Me.gcWinfortpro.Location = New System.Drawing.Point(5, 195)
  Me.gcWinfortpro.Name = "gcWinfortpro"
  Me.gcWinfortpro.ShowCaption = false
  Me.gcWinfortpro.Size = New System.Drawing.Size(755, 35)
  Me.gcWinfortpro.TabIndex = 100
  Me.gcWinfortpro.Text = "GroupControl2"
  Me.ucpcWinfortpro.Location = New System.Drawing.Point(10, 10)
  Me.ucpcWinfortpro.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcWinfortpro.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcWinfortpro.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcWinfortpro.Name = "ucpcWinfortpro"
  Me.ucpcWinfortpro.Size = New System.Drawing.Size(360, 20)
  Me.ucpcWinfortpro.TabIndex = 6
  Me.ucpcWinfortpro.ValueCaption = "Winforstpro Verzeichnis$"
  Me.uccWinfortpro.Location = New System.Drawing.Point(375, 10)
  Me.uccWinfortpro.Margin = New System.Windows.Forms.Padding(0)
  Me.uccWinfortpro.Name = "uccWinfortpro"
  Me.uccWinfortpro.Size = New System.Drawing.Size(170, 20)
  Me.uccWinfortpro.TabIndex = 7
  Me.uccWinfortpro.ValueAlignRight = true
  Me.uccWinfortpro.ValueCaption = "Direktimport bei Modulklick$"
  Me.uccWinfortpro.ValueLongVisible = false
  Me.gcMobilNG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcMobilNG.Controls.Add(Me.uctFTP_MobilNG)
  Me.gcMobilNG.Controls.Add(Me.gcAutoImp_MobilNG)
  Me.gcMobilNG.Controls.Add(Me.ucpcMobilNG)
  Me.gcMobilNG.Controls.Add(Me.uccMobilNG)
  Me.gcMobilNG.Controls.Add(Me.uccFTP_MobilNG)
  Me.gcMobilNG.Controls.Add(Me.sbFTP_MobilNG)
  Me.gcMobilNG.Location = New System.Drawing.Point(5, 130)
  Me.gcMobilNG.Name = "gcMobilNG"
  Me.gcMobilNG.ShowCaption = false
  Me.gcMobilNG.Size = New System.Drawing.Size(755, 60)
  Me.gcMobilNG.TabIndex = 99
  Me.uctFTP_MobilNG.Location = New System.Drawing.Point(140, 35)
  Me.uctFTP_MobilNG.Margin = New System.Windows.Forms.Padding(0)
  Me.uctFTP_MobilNG.Name = "uctFTP_MobilNG"
  Me.uctFTP_MobilNG.Size = New System.Drawing.Size(230, 20)
  Me.uctFTP_MobilNG.TabIndex = 95
  Me.uctFTP_MobilNG.TabStop = false
  Me.uctFTP_MobilNG.ValueCaptionVisible = false
  Me.uctFTP_MobilNG.ValueLock = true
  Me.uctFTP_MobilNG.ValueLongVisible = false
  Me.uctFTP_MobilNG.ValueMaxLenght = 0
  Me.uctFTP_MobilNG.ValueWidth = 230
  Me.gcAutoImp_MobilNG.Controls.Add(Me.ucnAutomatischInterval_MobilNG)
  Me.gcAutoImp_MobilNG.Controls.Add(Me.uccAutomatisch_MobilNG)
  Me.gcAutoImp_MobilNG.Location = New System.Drawing.Point(555, 5)
  Me.gcAutoImp_MobilNG.Name = "gcAutoImp_MobilNG"
  Me.gcAutoImp_MobilNG.ShowCaption = false
  Me.gcAutoImp_MobilNG.Size = New System.Drawing.Size(185, 50)
  Me.gcAutoImp_MobilNG.TabIndex = 103
  Me.gcAutoImp_MobilNG.Text = "GroupControl2"
  Me.ucnAutomatischInterval_MobilNG.Location = New System.Drawing.Point(10, 25)
  Me.ucnAutomatischInterval_MobilNG.Margin = New System.Windows.Forms.Padding(0)
  Me.ucnAutomatischInterval_MobilNG.Name = "ucnAutomatischInterval_MobilNG"
  Me.ucnAutomatischInterval_MobilNG.Size = New System.Drawing.Size(170, 20)
  Me.ucnAutomatischInterval_MobilNG.TabIndex = 100
  Me.ucnAutomatischInterval_MobilNG.ValueCaption = "Aut.Intervall (Min.)$"
  Me.ucnAutomatischInterval_MobilNG.ValueLongVisible = false
  Me.ucnAutomatischInterval_MobilNG.ValueRequired = true
  Me.ucnAutomatischInterval_MobilNG.ValueSize = 2
  Me.uccAutomatisch_MobilNG.Location = New System.Drawing.Point(10, 5)
  Me.uccAutomatisch_MobilNG.Margin = New System.Windows.Forms.Padding(0)
  Me.uccAutomatisch_MobilNG.Name = "uccAutomatisch_MobilNG"
  Me.uccAutomatisch_MobilNG.Size = New System.Drawing.Size(170, 20)
  Me.uccAutomatisch_MobilNG.TabIndex = 99
  Me.uccAutomatisch_MobilNG.ValueAlignRight = true
  Me.uccAutomatisch_MobilNG.ValueCaption = "Automatischer Import$"
  Me.uccAutomatisch_MobilNG.ValueLongVisible = false
  Me.ucpcMobilNG.Location = New System.Drawing.Point(10, 15)
  Me.ucpcMobilNG.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcMobilNG.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcMobilNG.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcMobilNG.Name = "ucpcMobilNG"
  Me.ucpcMobilNG.Size = New System.Drawing.Size(360, 20)
  Me.ucpcMobilNG.TabIndex = 4
  Me.ucpcMobilNG.ValueCaption = "MobileForst NG Verzeichnis$"
  Me.uccMobilNG.Location = New System.Drawing.Point(375, 15)
  Me.uccMobilNG.Margin = New System.Windows.Forms.Padding(0)
  Me.uccMobilNG.Name = "uccMobilNG"
  Me.uccMobilNG.Size = New System.Drawing.Size(170, 20)
  Me.uccMobilNG.TabIndex = 5
  Me.uccMobilNG.ValueAlignRight = true
  Me.uccMobilNG.ValueCaption = "Direktimport bei Modulklick$"
  Me.uccMobilNG.ValueLongVisible = false
  Me.uccFTP_MobilNG.Location = New System.Drawing.Point(10, 35)
  Me.uccFTP_MobilNG.Margin = New System.Windows.Forms.Padding(0)
  Me.uccFTP_MobilNG.Name = "uccFTP_MobilNG"
  Me.uccFTP_MobilNG.Size = New System.Drawing.Size(170, 20)
  Me.uccFTP_MobilNG.TabIndex = 94
  Me.uccFTP_MobilNG.TabStop = false
  Me.uccFTP_MobilNG.ValueAlignRight = true
  Me.uccFTP_MobilNG.ValueCaption = "Aus FTP import$"
  Me.uccFTP_MobilNG.ValueLock = true
  Me.uccFTP_MobilNG.ValueLongVisible = false
  Me.sbFTP_MobilNG.Location = New System.Drawing.Point(375, 35)
  Me.sbFTP_MobilNG.Name = "sbFTP_MobilNG"
  Me.sbFTP_MobilNG.Size = New System.Drawing.Size(75, 20)
  Me.sbFTP_MobilNG.TabIndex = 96
  Me.sbFTP_MobilNG.Text = "FTP$"
  Me.gcJALVEVIA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcJALVEVIA.Controls.Add(Me.GroupControl2)
  Me.gcJALVEVIA.Controls.Add(Me.ucpcJALVEVIA)
  Me.gcJALVEVIA.Controls.Add(Me.uccJALVEVIA)
  Me.gcJALVEVIA.Location = New System.Drawing.Point(5, 45)
  Me.gcJALVEVIA.Name = "gcJALVEVIA"
  Me.gcJALVEVIA.ShowCaption = false
  Me.gcJALVEVIA.Size = New System.Drawing.Size(755, 80)
  Me.gcJALVEVIA.TabIndex = 98
  Me.GroupControl2.Controls.Add(Me.uchModus_JALVEVIA)
  Me.GroupControl2.Controls.Add(Me.ucnAutomatischInterval_JALVEVIA)
  Me.GroupControl2.Controls.Add(Me.uccAutomatisch_JALVEVIA)
  Me.GroupControl2.Location = New System.Drawing.Point(555, 5)
  Me.GroupControl2.Name = "GroupControl2"
  Me.GroupControl2.ShowCaption = false
  Me.GroupControl2.Size = New System.Drawing.Size(185, 70)
  Me.GroupControl2.TabIndex = 104
  Me.GroupControl2.Text = "GroupControl2"
  Me.uchModus_JALVEVIA.Location = New System.Drawing.Point(10, 45)
  Me.uchModus_JALVEVIA.Margin = New System.Windows.Forms.Padding(0)
  Me.uchModus_JALVEVIA.Name = "uchModus_JALVEVIA"
  Me.uchModus_JALVEVIA.Size = New System.Drawing.Size(170, 20)
  Me.uchModus_JALVEVIA.TabIndex = 101
  Me.uchModus_JALVEVIA.TabStop = false
  Me.uchModus_JALVEVIA.ValueCaption = "Modus$"
  Me.uchModus_JALVEVIA.ValueLock = true
  Me.uchModus_JALVEVIA.ValueLongVisible = false
  Me.uchModus_JALVEVIA.ValueRequired = true
  Me.ucnAutomatischInterval_JALVEVIA.Location = New System.Drawing.Point(10, 25)
  Me.ucnAutomatischInterval_JALVEVIA.Margin = New System.Windows.Forms.Padding(0)
  Me.ucnAutomatischInterval_JALVEVIA.Name = "ucnAutomatischInterval_JALVEVIA"
  Me.ucnAutomatischInterval_JALVEVIA.Size = New System.Drawing.Size(170, 20)
  Me.ucnAutomatischInterval_JALVEVIA.TabIndex = 100
  Me.ucnAutomatischInterval_JALVEVIA.TabStop = false
  Me.ucnAutomatischInterval_JALVEVIA.ValueCaption = "Aut.Intervall (Min.)$"
  Me.ucnAutomatischInterval_JALVEVIA.ValueLock = true
  Me.ucnAutomatischInterval_JALVEVIA.ValueLongVisible = false
  Me.ucnAutomatischInterval_JALVEVIA.ValueRequired = true
  Me.ucnAutomatischInterval_JALVEVIA.ValueSize = 2
  Me.uccAutomatisch_JALVEVIA.Location = New System.Drawing.Point(10, 5)
  Me.uccAutomatisch_JALVEVIA.Margin = New System.Windows.Forms.Padding(0)
  Me.uccAutomatisch_JALVEVIA.Name = "uccAutomatisch_JALVEVIA"
  Me.uccAutomatisch_JALVEVIA.Size = New System.Drawing.Size(170, 20)
  Me.uccAutomatisch_JALVEVIA.TabIndex = 99
  Me.uccAutomatisch_JALVEVIA.ValueAlignRight = true
  Me.uccAutomatisch_JALVEVIA.ValueCaption = "Automatischer Import$"
  Me.uccAutomatisch_JALVEVIA.ValueLongVisible = false
  Me.ucpcJALVEVIA.Location = New System.Drawing.Point(10, 10)
  Me.ucpcJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcJALVEVIA.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcJALVEVIA.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcJALVEVIA.Name = "ucpcJALVEVIA"
  Me.ucpcJALVEVIA.Size = New System.Drawing.Size(360, 20)
  Me.ucpcJALVEVIA.TabIndex = 2
  Me.ucpcJALVEVIA.ValueCaption = "JALVEVIA Verzeichnis$"
  Me.uccJALVEVIA.Location = New System.Drawing.Point(375, 10)
  Me.uccJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
  Me.uccJALVEVIA.Name = "uccJALVEVIA"
  Me.uccJALVEVIA.Size = New System.Drawing.Size(170, 20)
  Me.uccJALVEVIA.TabIndex = 3
  Me.uccJALVEVIA.ValueAlignRight = true
  Me.uccJALVEVIA.ValueCaption = "Direktimport bei Modulklick$"
  Me.uccJALVEVIA.ValueLongVisible = false
  Me.gcELDAT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Top),System.Windows.Forms.AnchorStyles)
  Me.gcELDAT.Controls.Add(Me.uccELDAT)
  Me.gcELDAT.Controls.Add(Me.ucpcELDAT)
  Me.gcELDAT.Location = New System.Drawing.Point(5, 5)
  Me.gcELDAT.Name = "gcELDAT"
  Me.gcELDAT.ShowCaption = false
  Me.gcELDAT.Size = New System.Drawing.Size(755, 35)
  Me.gcELDAT.TabIndex = 97
  Me.uccELDAT.Enabled = false
  Me.uccELDAT.Location = New System.Drawing.Point(375, 10)
  Me.uccELDAT.Margin = New System.Windows.Forms.Padding(0)
  Me.uccELDAT.Name = "uccELDAT"
  Me.uccELDAT.Size = New System.Drawing.Size(170, 20)
  Me.uccELDAT.TabIndex = 2
  Me.uccELDAT.ValueAlignRight = true
  Me.uccELDAT.ValueCaption = "Direktimport bei Modulklick$"
  Me.uccELDAT.ValueLongVisible = false
  Me.ucpcELDAT.Location = New System.Drawing.Point(10, 10)
  Me.ucpcELDAT.Margin = New System.Windows.Forms.Padding(0)
  Me.ucpcELDAT.MaximumSize = New System.Drawing.Size(360, 20)
  Me.ucpcELDAT.MinimumSize = New System.Drawing.Size(360, 20)
  Me.ucpcELDAT.Name = "ucpcELDAT"
  Me.ucpcELDAT.Size = New System.Drawing.Size(360, 20)
  Me.ucpcELDAT.TabIndex = 1
  Me.ucpcELDAT.ValueCaption = "ELDAT Verzeichnis$"
  Me.xtpBEVService.Controls.Add(Me.gcBEVService)
  Me.xtpBEVService.Name = "xtpBEVService"
  Me.xtpBEVService.Size = New System.Drawing.Size(779, 565)
  Me.xtpBEVService.Text = "BEV Schnittstelle$"
  Me.gcBEVService.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
  Me.gcBEVService.Controls.Add(Me.sbChooseCerticate)
  Me.gcBEVService.Controls.Add(Me.uctBEVPassword)
  End Sub
End Class

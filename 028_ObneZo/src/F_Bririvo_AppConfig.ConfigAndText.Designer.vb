Partial Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Erforderlich für den Windows Form-Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()

        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_Bririvo_AppConfig))
        Me.uctLogoName.ValueSizeLong = true
        Me.uccSINGalerie.Location = New System.Drawing.Point(10, 130)
        Me.uccSINGalerie.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSINGalerie.Name = "uccSINGalerie"
        Me.uccSINGalerie.Size = New System.Drawing.Size(170, 20)
        Me.uccSINGalerie.TabIndex = 6
        Me.uccSINGalerie.ValueCaption = "SIN Galerie$"
        Me.uccSINGalerie.ValueLongVisible = false
        Me.lcFarbeHaupt.Location = New System.Drawing.Point(365, 395)
        Me.lcFarbeHaupt.Name = "lcFarbeHaupt"
        Me.lcFarbeHaupt.Size = New System.Drawing.Size(61, 13)
        Me.lcFarbeHaupt.TabIndex = 39
        Me.lcFarbeHaupt.Text = "Hauptfarbe$"
        Me.uccSinAssistent.Location = New System.Drawing.Point(10, 90)
        Me.uccSinAssistent.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSinAssistent.Name = "uccSinAssistent"
        Me.uccSinAssistent.Size = New System.Drawing.Size(170, 20)
        Me.uccSinAssistent.TabIndex = 4
        Me.uccSinAssistent.ValueCaption = "SIN Assistent$"
        Me.uccSinAssistent.ValueLongVisible = false
        Me.lcFarbeText.Location = New System.Drawing.Point(355, 415)
        Me.lcFarbeText.Name = "lcFarbeText"
        Me.lcFarbeText.Size = New System.Drawing.Size(54, 13)
        Me.lcFarbeText.TabIndex = 40
        Me.lcFarbeText.Text = "Textfarbe$"
        Me.lcFarbeBackground.Location = New System.Drawing.Point(365, 435)
        Me.lcFarbeBackground.Name = "lcFarbeBackground"
        Me.lcFarbeBackground.Size = New System.Drawing.Size(89, 13)
        Me.lcFarbeBackground.TabIndex = 41
        Me.lcFarbeBackground.Text = "Hintergrundfarbe$"
        Me.uccToNew.Location = New System.Drawing.Point(10, 10)
        Me.uccToNew.Margin = New System.Windows.Forms.Padding(0)
        Me.uccToNew.Name = "uccToNew"
        Me.uccToNew.Size = New System.Drawing.Size(170, 20)
        Me.uccToNew.TabIndex = 0
        Me.uccToNew.ValueCaption = "TO Neu$"
        Me.uccToNew.ValueLongVisible = false
        Me.uccToEdit.Location = New System.Drawing.Point(10, 30)
        Me.uccToEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccToEdit.Name = "uccToEdit"
        Me.uccToEdit.Size = New System.Drawing.Size(170, 20)
        Me.uccToEdit.TabIndex = 1
        Me.uccToEdit.ValueCaption = "TO Bearbeiten$"
        Me.uccToEdit.ValueLongVisible = false
        Me.uccSinNew.Location = New System.Drawing.Point(10, 50)
        Me.uccSinNew.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSinNew.Name = "uccSinNew"
        Me.uccSinNew.Size = New System.Drawing.Size(170, 20)
        Me.uccSinNew.TabIndex = 2
        Me.uccSinNew.ValueCaption = "SIN Neu$"
        Me.uccSinNew.ValueLongVisible = false
        Me.uccSinEdit.Location = New System.Drawing.Point(10, 70)
        Me.uccSinEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSinEdit.Name = "uccSinEdit"
        Me.uccSinEdit.Size = New System.Drawing.Size(170, 20)
        Me.uccSinEdit.TabIndex = 3
        Me.uccSinEdit.ValueCaption = "SIN Bearbeiten$"
        Me.uccSinEdit.ValueLongVisible = false
        Me.uccLagerort.Location = New System.Drawing.Point(10, 110)
        Me.uccLagerort.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLagerort.Name = "uccLagerort"
        Me.uccLagerort.Size = New System.Drawing.Size(170, 20)
        Me.uccLagerort.TabIndex = 5
        Me.uccLagerort.ValueCaption = "Lagerort erfassen$"
        Me.uccLagerort.ValueLongVisible = false
        Me.ucnFotoCount.Location = New System.Drawing.Point(15, 30)
        Me.ucnFotoCount.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFotoCount.Name = "ucnFotoCount"
        Me.ucnFotoCount.Size = New System.Drawing.Size(340, 20)
        Me.ucnFotoCount.TabIndex = 2
        Me.ucnFotoCount.ValueCaption = "Anzahl der Fotos$"
        Me.ucnFotoCount.ValueSize = 3
        Me.uctFilePath.Location = New System.Drawing.Point(15, 10)
        Me.uctFilePath.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFilePath.Name = "uctFilePath"
        Me.uctFilePath.Size = New System.Drawing.Size(340, 20)
        Me.uctFilePath.TabIndex = 1
        Me.uctFilePath.ValueCaption = "Exportpfad$"
        Me.uctFilePath.ValueMaxLenght = 0
        Me.uctFilePath.ValueRequired = true
        Me.uctFilePath.ValueSizeLong = true
        Me.xtpText.Controls.Add(Me.gcText)
        Me.xtpText.Name = "xtpText"
        Me.xtpText.Size = New System.Drawing.Size(1196, 590)
        Me.xtpText.Text = "Texte$"
        Me.gcText.AccessibleDescription = ""
        Me.gcText.AllowDrop = true
        Me.gcText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gcText.EmbeddedNavigator.Buttons.Append.Visible = false
        Me.gcText.EmbeddedNavigator.Buttons.CancelEdit.Visible = false
        Me.gcText.EmbeddedNavigator.Buttons.Edit.Visible = false
        Me.gcText.EmbeddedNavigator.Buttons.EndEdit.Visible = false
        Me.gcText.EmbeddedNavigator.Buttons.Remove.Visible = false
        Me.gcText.Location = New System.Drawing.Point(5, 5)
        Me.gcText.MainView = Me.gvText
        Me.gcText.Name = "gcText"
        Me.gcText.Size = New System.Drawing.Size(1185, 570)
        Me.gcText.TabIndex = 47
        Me.gcText.UseEmbeddedNavigator = true
        Me.gcText.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvText})
        Me.gvText.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvText.FooterPanelHeight = 20
        Me.gvText.GridControl = Me.gcText
        Me.gvText.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvText.Name = "gvText"
        Me.gvText.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvText.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvText.OptionsBehavior.AllowIncrementalSearch = true
        Me.gvText.OptionsBehavior.Editable = false
        Me.gvText.OptionsCustomization.AllowColumnMoving = false
        Me.gvText.OptionsCustomization.AllowGroup = false
        Me.gvText.OptionsCustomization.AllowQuickHideColumns = false
        Me.gvText.OptionsFilter.AllowFilterEditor = false
        Me.gvText.OptionsFind.AllowFindPanel = false
        Me.gvText.OptionsLayout.Columns.StoreAllOptions = true
        Me.gvText.OptionsLayout.StoreAllOptions = true
        Me.gvText.OptionsLayout.StoreAppearance = true
        Me.gvText.OptionsMenu.EnableFooterMenu = false
        Me.gvText.OptionsMenu.EnableGroupPanelMenu = false
        Me.gvText.OptionsNavigation.EnterMoveNextColumn = true
        Me.gvText.OptionsPrint.AutoWidth = false
        Me.gvText.OptionsPrint.PrintDetails = true
        Me.gvText.OptionsPrint.PrintFilterInfo = true
        Me.gvText.OptionsPrint.PrintPreview = true
        Me.gvText.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.gvText.OptionsSelection.MultiSelect = true
        Me.gvText.OptionsView.ColumnAutoWidth = false
        Me.gvText.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvText.OptionsView.ShowGroupPanel = false
        Me.uccTDNSlider.Location = New System.Drawing.Point(360, 150)
        Me.uccTDNSlider.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNSlider.Name = "uccTDNSlider"
        Me.uccTDNSlider.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNSlider.TabIndex = 59
        Me.uccTDNSlider.ValueCaption = "Kennzeichen Slider$"
        Me.uccTDNSlider.ValueLongVisible = false
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1202, 801)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.RibbonControl)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Bririvo_AppConfig.IconOptions.Icon"),System.Drawing.Icon)
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(1198, 799)
        Me.Name = "F_Bririvo_AppConfig"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Logistik App Konfiguration$"
        CType(Me.RibbonControl,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.svgImageSmall,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.svgImageLarge,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gcForm,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcForm.ResumeLayout(false)
        CType(Me.xtcBRIRIVO,System.ComponentModel.ISupportInitialize).EndInit
        Me.xtcBRIRIVO.ResumeLayout(false)
        Me.xtpTO.ResumeLayout(false)
        CType(Me.acTO,System.ComponentModel.ISupportInitialize).EndInit
        Me.acTO.ResumeLayout(false)
        Me.AccordionContentContainer1.ResumeLayout(false)
        Me.AccordionContentContainer2.ResumeLayout(false)
        Me.AccordionContentContainer3.ResumeLayout(false)
        Me.AccordionContentContainer4.ResumeLayout(false)
        Me.AccordionContentContainer5.ResumeLayout(false)
        Me.AccordionContentContainer6.ResumeLayout(false)
        Me.AccordionContentContainer22.ResumeLayout(false)
        Me.AccordionContentContainer23.ResumeLayout(false)
        Me.AccordionContentContainer7.ResumeLayout(false)
        Me.AccordionContentContainer28.ResumeLayout(false)
        Me.AccordionContentContainer29.ResumeLayout(false)
        Me.xtpTOFilter.ResumeLayout(false)
        Me.xtpTDN.ResumeLayout(false)
        CType(Me.acTDN,System.ComponentModel.ISupportInitialize).EndInit
        Me.acTDN.ResumeLayout(false)
        Me.AccordionContentContainer8.ResumeLayout(false)
        Me.AccordionContentContainer9.ResumeLayout(false)
        Me.AccordionContentContainer10.ResumeLayout(false)
        Me.AccordionContentContainer11.ResumeLayout(false)
        Me.AccordionContentContainer12.ResumeLayout(false)
        Me.AccordionContentContainer13.ResumeLayout(false)
        Me.AccordionContentContainer24.ResumeLayout(false)
        Me.AccordionContentContainer25.ResumeLayout(false)
        Me.AccordionContentContainer30.ResumeLayout(false)
        Me.AccordionContentContainer31.ResumeLayout(false)
        Me.xtpSIN.ResumeLayout(false)
        CType(Me.acSIN,System.ComponentModel.ISupportInitialize).EndInit
        Me.acSIN.ResumeLayout(false)
        Me.AccordionContentContainer14.ResumeLayout(false)
        Me.AccordionContentContainer15.ResumeLayout(false)
        Me.AccordionContentContainer26.ResumeLayout(false)
        Me.AccordionContentContainer27.ResumeLayout(false)
        Me.AccordionContentContainer32.ResumeLayout(false)
        Me.AccordionContentContainer33.ResumeLayout(false)
        Me.xtpSINFilter.ResumeLayout(false)
        Me.xtpVertrag.ResumeLayout(false)
        CType(Me.acVertrag,System.ComponentModel.ISupportInitialize).EndInit
        Me.acVertrag.ResumeLayout(false)
        Me.AccordionContentContainer16.ResumeLayout(false)
        Me.AccordionContentContainer17.ResumeLayout(false)
        Me.AccordionContentContainer18.ResumeLayout(false)
        Me.AccordionContentContainer19.ResumeLayout(false)
        Me.AccordionContentContainer20.ResumeLayout(false)
        Me.AccordionContentContainer21.ResumeLayout(false)
        Me.AccordionContentContainer34.ResumeLayout(false)
        Me.AccordionContentContainer35.ResumeLayout(false)
        Me.AccordionContentContainer36.ResumeLayout(false)
        Me.AccordionContentContainer37.ResumeLayout(false)
        Me.xtpEinstelungen.ResumeLayout(false)
        CType(Me.gcMain,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcMain.ResumeLayout(false)
        CType(Me.gcArtikelSQL,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcArtikelSQL.ResumeLayout(false)
        CType(Me.meSQLArtikel.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gcSet2,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcSet2.ResumeLayout(false)
        Me.gcSet2.PerformLayout
        CType(Me.gcSet1,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcSet1.ResumeLayout(false)
        Me.gcSet1.PerformLayout
        CType(Me.gcLanguage,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcLanguage.ResumeLayout(false)
        CType(Me.clbLanguage,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cpeFarbeHaupt.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cpeFarbeText.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cpeFarbeBackground.Properties,System.ComponentModel.ISupportInitialize).EndInit
        Me.xtpText.ResumeLayout(false)
        CType(Me.gcText,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gvText,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class

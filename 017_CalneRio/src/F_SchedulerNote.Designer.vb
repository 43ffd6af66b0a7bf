<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SchedulerNote
    Inherits DevExpress.XtraScheduler.UI.AppointmentForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rpclACL = New DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl()
        Me.uccPrivate = New ObraBex.ucCheckbox()
        Me.gcRights = New DevExpress.XtraEditors.GroupControl()
        Me.uccAclUp = New ObraBex.ucCheckbox()
        Me.uccAclDown = New ObraBex.ucCheckbox()
        Me.gcACL = New DevExpress.XtraEditors.GroupControl()
        Me.sbAclDel = New DevExpress.XtraEditors.SimpleButton()
        Me.sbAclAll = New DevExpress.XtraEditors.SimpleButton()
        Me.lcActualACL = New DevExpress.XtraEditors.LabelControl()
        Me.gcUsers = New DevExpress.XtraEditors.GroupControl()
        Me.sbUsersDel = New DevExpress.XtraEditors.SimpleButton()
        Me.sbUsersAll = New DevExpress.XtraEditors.SimpleButton()
        Me.rpclUsers = New DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.chkAllDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtStartTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtEndTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtShowTimeAs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtResource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtResources.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtResources.ResourcesCheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        Me.progressPanel.SuspendLayout()
        CType(Me.tbProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbProgress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpclACL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpclACL.ResourcesCheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcRights.SuspendLayout()
        CType(Me.gcACL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcACL.SuspendLayout()
        CType(Me.gcUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcUsers.SuspendLayout()
        CType(Me.rpclUsers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpclUsers.ResourcesCheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLabel
        '
        Me.lblLabel.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel.Appearance.Options.UseBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(15, 652)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(103, 652)
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(191, 652)
        '
        'btnRecurrence
        '
        Me.btnRecurrence.Location = New System.Drawing.Point(279, 652)
        '
        'edtStartDate
        '
        Me.edtStartDate.EditValue = New Date(2005, 3, 31, 0, 0, 0, 0)
        Me.edtStartDate.Size = New System.Drawing.Size(111, 20)
        '
        'edtEndDate
        '
        Me.edtEndDate.EditValue = New Date(2005, 3, 31, 0, 0, 0, 0)
        Me.edtEndDate.Size = New System.Drawing.Size(111, 20)
        '
        'edtStartTime
        '
        Me.edtStartTime.EditValue = New Date(2005, 3, 31, 0, 0, 0, 0)
        Me.edtStartTime.Location = New System.Drawing.Point(215, 79)
        Me.edtStartTime.Properties.Mask.EditMask = "t"
        '
        'edtEndTime
        '
        Me.edtEndTime.EditValue = New Date(2005, 3, 31, 0, 0, 0, 0)
        Me.edtEndTime.Location = New System.Drawing.Point(215, 103)
        Me.edtEndTime.Properties.Mask.EditMask = "t"
        '
        'edtShowTimeAs
        '
        Me.edtShowTimeAs.Size = New System.Drawing.Size(207, 20)
        '
        'tbSubject
        '
        Me.tbSubject.Location = New System.Drawing.Point(95, 15)
        Me.tbSubject.Properties.MaxLength = 50
        Me.tbSubject.Size = New System.Drawing.Size(407, 20)
        '
        'edtResources
        '
        Me.edtResources.ResourcesCheckedListBoxControl.CheckOnClick = True
        Me.edtResources.ResourcesCheckedListBoxControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edtResources.ResourcesCheckedListBoxControl.Location = New System.Drawing.Point(0, 0)
        Me.edtResources.ResourcesCheckedListBoxControl.Name = ""
        Me.edtResources.ResourcesCheckedListBoxControl.Size = New System.Drawing.Size(200, 100)
        Me.edtResources.ResourcesCheckedListBoxControl.TabIndex = 0
        '
        'tbDescription
        '
        Me.tbDescription.Location = New System.Drawing.Point(15, 210)
        Me.tbDescription.Properties.MaxLength = 50
        Me.tbDescription.Size = New System.Drawing.Size(487, 150)
        '
        'tbLocation
        '
        Me.tbLocation.Location = New System.Drawing.Point(95, 45)
        Me.tbLocation.Properties.MaxLength = 50
        Me.tbLocation.Size = New System.Drawing.Size(207, 20)
        '
        'panel1
        '
        Me.panel1.Location = New System.Drawing.Point(316, 41)
        '
        'progressPanel
        '
        Me.progressPanel.Location = New System.Drawing.Point(15, 170)
        Me.progressPanel.Size = New System.Drawing.Size(487, 35)
        '
        'tbProgress
        '
        Me.tbProgress.Location = New System.Drawing.Point(80, 5)
        Me.tbProgress.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.tbProgress.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbProgress.Size = New System.Drawing.Size(378, 27)
        '
        'lblPercentComplete
        '
        Me.lblPercentComplete.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblPercentComplete.Appearance.Options.UseBackColor = True
        '
        'lblPercentCompleteValue
        '
        Me.lblPercentCompleteValue.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblPercentCompleteValue.Appearance.Options.UseBackColor = True
        Me.lblPercentCompleteValue.Location = New System.Drawing.Point(469, 10)
        '
        'rpclACL
        '
        Me.rpclACL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rpclACL.EditValue = ""
        Me.rpclACL.Location = New System.Drawing.Point(10, 85)
        Me.rpclACL.Name = "rpclACL"
        Me.rpclACL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rpclACL.ResourcesCheckedListBoxControl.CheckOnClick = True
        Me.rpclACL.ResourcesCheckedListBoxControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rpclACL.ResourcesCheckedListBoxControl.Location = New System.Drawing.Point(0, 0)
        Me.rpclACL.ResourcesCheckedListBoxControl.Name = ""
        Me.rpclACL.ResourcesCheckedListBoxControl.Size = New System.Drawing.Size(200, 100)
        Me.rpclACL.ResourcesCheckedListBoxControl.TabIndex = 0
        Me.rpclACL.Size = New System.Drawing.Size(470, 20)
        Me.rpclACL.TabIndex = 31
        '
        'uccPrivate
        '
        Me.uccPrivate.Location = New System.Drawing.Point(10, 30)
        Me.uccPrivate.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPrivate.Name = "uccPrivate"
        Me.uccPrivate.Size = New System.Drawing.Size(170, 20)
        Me.uccPrivate.TabIndex = 32
        Me.uccPrivate.ValueCaption = "Nur Privat$"
        Me.uccPrivate.ValueChecked = True
        Me.uccPrivate.ValueLongVisible = False
        '
        'gcRights
        '
        Me.gcRights.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcRights.Controls.Add(Me.uccPrivate)
        Me.gcRights.Location = New System.Drawing.Point(15, 370)
        Me.gcRights.Name = "gcRights"
        Me.gcRights.Size = New System.Drawing.Size(487, 55)
        Me.gcRights.TabIndex = 34
        Me.gcRights.Text = "Benutzerrechte$"
        '
        'uccAclUp
        '
        Me.uccAclUp.Location = New System.Drawing.Point(15, 30)
        Me.uccAclUp.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAclUp.Name = "uccAclUp"
        Me.uccAclUp.Size = New System.Drawing.Size(170, 20)
        Me.uccAclUp.TabIndex = 35
        Me.uccAclUp.ValueCaption = "Höhere ACL$"
        Me.uccAclUp.ValueLongVisible = False
        '
        'uccAclDown
        '
        Me.uccAclDown.Location = New System.Drawing.Point(15, 50)
        Me.uccAclDown.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAclDown.Name = "uccAclDown"
        Me.uccAclDown.Size = New System.Drawing.Size(170, 20)
        Me.uccAclDown.TabIndex = 34
        Me.uccAclDown.ValueCaption = "Niedere ACL$"
        Me.uccAclDown.ValueLongVisible = False
        '
        'gcACL
        '
        Me.gcACL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcACL.Controls.Add(Me.sbAclDel)
        Me.gcACL.Controls.Add(Me.sbAclAll)
        Me.gcACL.Controls.Add(Me.lcActualACL)
        Me.gcACL.Controls.Add(Me.uccAclUp)
        Me.gcACL.Controls.Add(Me.uccAclDown)
        Me.gcACL.Controls.Add(Me.rpclACL)
        Me.gcACL.Location = New System.Drawing.Point(15, 430)
        Me.gcACL.Name = "gcACL"
        Me.gcACL.Size = New System.Drawing.Size(485, 115)
        Me.gcACL.TabIndex = 36
        Me.gcACL.Text = "ACL$"
        '
        'sbAclDel
        '
        Me.sbAclDel.Location = New System.Drawing.Point(380, 55)
        Me.sbAclDel.Name = "sbAclDel"
        Me.sbAclDel.Size = New System.Drawing.Size(100, 23)
        Me.sbAclDel.TabIndex = 38
        Me.sbAclDel.Text = "Keine Markieren$"
        '
        'sbAclAll
        '
        Me.sbAclAll.Location = New System.Drawing.Point(275, 55)
        Me.sbAclAll.Name = "sbAclAll"
        Me.sbAclAll.Size = New System.Drawing.Size(100, 23)
        Me.sbAclAll.TabIndex = 37
        Me.sbAclAll.Text = "Alle Markieren$"
        '
        'lcActualACL
        '
        Me.lcActualACL.Location = New System.Drawing.Point(235, 30)
        Me.lcActualACL.Name = "lcActualACL"
        Me.lcActualACL.Size = New System.Drawing.Size(64, 13)
        Me.lcActualACL.TabIndex = 36
        Me.lcActualACL.Text = "Aktuell ACL:$"
        '
        'gcUsers
        '
        Me.gcUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcUsers.Controls.Add(Me.sbUsersDel)
        Me.gcUsers.Controls.Add(Me.sbUsersAll)
        Me.gcUsers.Controls.Add(Me.rpclUsers)
        Me.gcUsers.Location = New System.Drawing.Point(15, 550)
        Me.gcUsers.Name = "gcUsers"
        Me.gcUsers.Size = New System.Drawing.Size(485, 95)
        Me.gcUsers.TabIndex = 37
        Me.gcUsers.Text = "Benutzer$"
        '
        'sbUsersDel
        '
        Me.sbUsersDel.Location = New System.Drawing.Point(380, 30)
        Me.sbUsersDel.Name = "sbUsersDel"
        Me.sbUsersDel.Size = New System.Drawing.Size(100, 23)
        Me.sbUsersDel.TabIndex = 33
        Me.sbUsersDel.Text = "Keine Markieren$"
        '
        'sbUsersAll
        '
        Me.sbUsersAll.Location = New System.Drawing.Point(275, 30)
        Me.sbUsersAll.Name = "sbUsersAll"
        Me.sbUsersAll.Size = New System.Drawing.Size(100, 23)
        Me.sbUsersAll.TabIndex = 32
        Me.sbUsersAll.Text = "Alle Markieren$"
        '
        'rpclUsers
        '
        Me.rpclUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rpclUsers.EditValue = ""
        Me.rpclUsers.Location = New System.Drawing.Point(10, 60)
        Me.rpclUsers.Name = "rpclUsers"
        Me.rpclUsers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rpclUsers.ResourcesCheckedListBoxControl.CheckOnClick = True
        Me.rpclUsers.ResourcesCheckedListBoxControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rpclUsers.ResourcesCheckedListBoxControl.Location = New System.Drawing.Point(0, 0)
        Me.rpclUsers.ResourcesCheckedListBoxControl.Name = ""
        Me.rpclUsers.ResourcesCheckedListBoxControl.Size = New System.Drawing.Size(200, 100)
        Me.rpclUsers.ResourcesCheckedListBoxControl.TabIndex = 0
        Me.rpclUsers.Size = New System.Drawing.Size(470, 20)
        Me.rpclUsers.TabIndex = 31
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(380, 55)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(100, 23)
        Me.SimpleButton2.TabIndex = 38
        Me.SimpleButton2.Text = "Keine Markieren$"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(275, 55)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(100, 23)
        Me.SimpleButton1.TabIndex = 37
        Me.SimpleButton1.Text = "Alle Markieren$"
        '
        'F_SchedulerNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(519, 683)
        Me.Controls.Add(Me.gcUsers)
        Me.Controls.Add(Me.gcACL)
        Me.Controls.Add(Me.gcRights)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(519, 713)
        Me.Name = "F_SchedulerNote"
        Me.Controls.SetChildIndex(Me.edtShowTimeAs, 0)
        Me.Controls.SetChildIndex(Me.edtEndTime, 0)
        Me.Controls.SetChildIndex(Me.edtEndDate, 0)
        Me.Controls.SetChildIndex(Me.btnRecurrence, 0)
        Me.Controls.SetChildIndex(Me.btnDelete, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.lblShowTimeAs, 0)
        Me.Controls.SetChildIndex(Me.lblEndTime, 0)
        Me.Controls.SetChildIndex(Me.tbLocation, 0)
        Me.Controls.SetChildIndex(Me.lblSubject, 0)
        Me.Controls.SetChildIndex(Me.lblLocation, 0)
        Me.Controls.SetChildIndex(Me.tbSubject, 0)
        Me.Controls.SetChildIndex(Me.lblStartTime, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.edtStartDate, 0)
        Me.Controls.SetChildIndex(Me.edtStartTime, 0)
        Me.Controls.SetChildIndex(Me.panel1, 0)
        Me.Controls.SetChildIndex(Me.progressPanel, 0)
        Me.Controls.SetChildIndex(Me.tbDescription, 0)
        Me.Controls.SetChildIndex(Me.gcRights, 0)
        Me.Controls.SetChildIndex(Me.gcACL, 0)
        Me.Controls.SetChildIndex(Me.gcUsers, 0)
        CType(Me.chkAllDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtStartTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtEndTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtShowTimeAs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtResource.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtResources.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtResources.ResourcesCheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.progressPanel.ResumeLayout(False)
        Me.progressPanel.PerformLayout()
        CType(Me.tbProgress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpclACL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpclACL.ResourcesCheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcRights.ResumeLayout(False)
        CType(Me.gcACL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcACL.ResumeLayout(False)
        Me.gcACL.PerformLayout()
        CType(Me.gcUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcUsers.ResumeLayout(False)
        CType(Me.rpclUsers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpclUsers.ResourcesCheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rpclACL As DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl
    Friend WithEvents uccPrivate As ObraBex.ucCheckbox
    Friend WithEvents gcRights As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccAclUp As ObraBex.ucCheckbox
    Friend WithEvents uccAclDown As ObraBex.ucCheckbox
    Friend WithEvents gcACL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcUsers As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rpclUsers As DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl
    Friend WithEvents lcActualACL As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sbUsersDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbUsersAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAclDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAclAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
End Class

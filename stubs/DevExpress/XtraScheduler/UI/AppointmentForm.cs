// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.AppointmentForm.
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>The appointment edit form: its editors show the appointment's fields; OK stores them back through the storage.</summary>
    public class AppointmentForm : XtraForm
    {
        protected internal CheckEdit chkAllDay = new CheckEdit();
        protected internal CheckEdit chkReminder = new CheckEdit();
        protected internal DateEdit edtStartDate = new DateEdit();
        protected internal DateEdit edtEndDate = new DateEdit();
        protected internal TimeEdit edtStartTime = new TimeEdit();
        protected internal TimeEdit edtEndTime = new TimeEdit();
        protected internal ImageComboBoxEdit edtLabel = new ImageComboBoxEdit();
        protected internal ImageComboBoxEdit edtShowTimeAs = new ImageComboBoxEdit();
        protected internal TextEdit tbSubject = new TextEdit();
        protected internal TextEdit tbLocation = new TextEdit();
        protected internal ComboBoxEdit edtResource = new ComboBoxEdit();
        protected internal DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl edtResources = new DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl();
        protected internal MemoEdit tbDescription = new MemoEdit();
        protected internal ComboBoxEdit cbReminder = new ComboBoxEdit();
        protected internal PanelControl panel1 = new PanelControl();
        protected internal System.Windows.Forms.Panel progressPanel = new System.Windows.Forms.Panel();
        protected internal TrackBarControl tbProgress = new TrackBarControl();
        protected internal LabelControl lblLabel = new LabelControl();
        protected internal LabelControl lblSubject = new LabelControl();
        protected internal LabelControl lblLocation = new LabelControl();
        protected internal LabelControl lblShowTimeAs = new LabelControl();
        protected internal LabelControl lblStartTime = new LabelControl();
        protected internal LabelControl lblEndTime = new LabelControl();
        protected internal LabelControl lblResource = new LabelControl();
        protected internal LabelControl lblPercentComplete = new LabelControl();
        protected internal LabelControl lblPercentCompleteValue = new LabelControl();
        protected internal SimpleButton btnOk = new SimpleButton();
        protected internal SimpleButton btnCancel = new SimpleButton();
        protected internal SimpleButton btnDelete = new SimpleButton();
        protected internal SimpleButton btnRecurrence = new SimpleButton();
        readonly SchedulerControl control;
        readonly Appointment appointment;
        /// <summary>The form's own layout (a derived form's designer moves and sizes what it changes): a label and its editor a
        /// row, the subject's, the location's (the label editor beside it in panel1), the start's and the end's (the date
        /// editor, then the time editor; all day beside them), the shown status's with the reminder beside it, the progress
        /// panel, the description and the buttons; the resource editor only where the storage has resources.</summary>
        public AppointmentForm()
        {
            Controls.AddRange(new Control[] { chkAllDay, chkReminder, edtStartDate, edtEndDate, edtStartTime, edtEndTime, edtShowTimeAs, tbSubject, tbLocation, edtResource, edtResources, tbDescription, cbReminder, panel1, progressPanel, lblSubject, lblLocation, lblShowTimeAs, lblStartTime, lblEndTime, lblResource, btnOk, btnCancel, btnDelete, btnRecurrence });
            panel1.Controls.AddRange(new Control[] { lblLabel, edtLabel });
            progressPanel.Controls.AddRange(new Control[] { lblPercentComplete, tbProgress, lblPercentCompleteValue });
            ClientSize = new System.Drawing.Size(519, 400);
            Place(lblSubject, 15, 18, 75, 13, "Subject:"); Place(tbSubject, 95, 15, 407, 20);
            Place(lblLocation, 15, 48, 75, 13, "Location:"); Place(tbLocation, 95, 45, 207, 20);
            Place(panel1, 316, 41, 186, 26); Place(lblLabel, 4, 7, 40, 13, "Label:"); Place(edtLabel, 50, 3, 132, 20);
            Place(lblStartTime, 15, 82, 75, 13, "Start time:"); Place(edtStartDate, 95, 79, 111, 20); Place(edtStartTime, 215, 79, 80, 20);
            Place(lblEndTime, 15, 106, 75, 13, "End time:"); Place(edtEndDate, 95, 103, 111, 20); Place(edtEndTime, 215, 103, 80, 20);
            Place(chkAllDay, 316, 80, 100, 19, "All day event");
            Place(lblShowTimeAs, 15, 138, 75, 13, "Show time as:"); Place(edtShowTimeAs, 95, 135, 207, 20);
            Place(chkReminder, 316, 136, 80, 19, "Reminder"); Place(cbReminder, 400, 135, 102, 20);
            Place(lblResource, 316, 106, 60, 13, "Resource:"); Place(edtResource, 380, 103, 122, 20); edtResources.Visible = false;
            Place(progressPanel, 15, 170, 487, 35); Place(lblPercentComplete, 0, 10, 75, 13, "% Complete:"); Place(tbProgress, 80, 5, 378, 27); Place(lblPercentCompleteValue, 469, 10, 18, 13);
            Place(tbDescription, 15, 210, 487, 150);
            Place(btnOk, 15, 370, 80, 23, "OK"); Place(btnCancel, 103, 370, 80, 23, "Cancel"); Place(btnDelete, 191, 370, 80, 23, "Delete"); Place(btnRecurrence, 279, 370, 80, 23, "Recurrence");
            foreach (var date in new[] { edtStartDate, edtEndDate })
            {
                date.Properties.DisplayFormat.FormatType = date.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
                date.Properties.DisplayFormat.FormatString = date.Properties.EditFormat.FormatString = "d";
            }
        }
        static void Place(Control c, int x, int y, int width, int height, string text = null)
        {
            c.Bounds = new System.Drawing.Rectangle(x, y, width, height);
            if (text != null) c.Text = text;
        }
        public AppointmentForm(SchedulerControl control, Appointment apt) : this(control, apt, false) { }
        /// <summary>
        /// This stub ignores openRecurrenceForm, and the Recurrence button has no click handler, so
        /// no recurrence form ever opens, unlike the DevExpress form.
        /// </summary>
        public AppointmentForm(SchedulerControl control, Appointment apt, bool openRecurrenceForm) : this()
        {
            this.control = control; appointment = apt;
            lblResource.Visible = edtResource.Visible = control?.Storage != null && control.Storage.Resources.Count > 0;
            btnOk.Click += (s, e) => { if (SaveFormData(appointment)) { control?.Storage?.Commit(appointment); DialogResult = DialogResult.OK; } };
            btnCancel.Click += (s, e) => DialogResult = DialogResult.Cancel;
            btnDelete.Click += (s, e) => { control?.Storage?.Appointments.Remove(appointment); DialogResult = DialogResult.Abort; };
        }
        protected SchedulerStorage Storage { get { return control?.Storage; } }
        protected SchedulerControl Control { get { return control; } }
        protected override void OnLoad(EventArgs e) { base.OnLoad(e); if (appointment != null) LoadFormData(appointment); }
        /// <summary>
        /// This stub loads only the subject, location, description, start, end, all-day flag and
        /// reminder flag, so the label, status, resource and reminder-time editors stay unset; the
        /// DevExpress form fills them from the appointment.
        /// </summary>
        public virtual void LoadFormData(Appointment appointment)
        {
            tbSubject.Text = appointment.Subject; tbLocation.Text = appointment.Location; tbDescription.Text = appointment.Description;
            edtStartDate.DateTime = appointment.Start.Date; edtStartTime.Time = appointment.Start; edtEndDate.DateTime = appointment.End.Date; edtEndTime.Time = appointment.End;
            chkAllDay.Checked = appointment.AllDay; chkReminder.Checked = appointment.HasReminder;
        }
        /// <summary>
        /// This stub writes back only the fields LoadFormData fills, so edits in the label, status,
        /// resource and reminder-time editors are lost, and an end before the start is quietly set
        /// to the start.
        /// </summary>
        public virtual bool SaveFormData(Appointment appointment)
        {
            appointment.Subject = tbSubject.Text; appointment.Location = tbLocation.Text; appointment.Description = tbDescription.Text;
            appointment.Start = Start; appointment.End = End < Start ? Start : End;
            appointment.AllDay = chkAllDay.Checked; appointment.HasReminder = chkReminder.Checked;
            return true;
        }
        /// <summary>The start and end the editors give: the date editor's day at the time editor's time of day.</summary>
        DateTime Start { get { return edtStartDate.DateTime.Date + edtStartTime.Time.TimeOfDay; } }
        DateTime End { get { return edtEndDate.DateTime.Date + edtEndTime.Time.TimeOfDay; } }
        public virtual bool IsAppointmentChanged(Appointment appointment)
        {
            return appointment.Subject != tbSubject.Text || appointment.Location != tbLocation.Text || appointment.Description != tbDescription.Text
                || appointment.Start != Start || appointment.End != End || appointment.AllDay != chkAllDay.Checked;
        }
    }
}

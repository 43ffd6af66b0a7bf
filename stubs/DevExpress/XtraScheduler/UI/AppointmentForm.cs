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
        public AppointmentForm() { Controls.AddRange(new Control[] { chkAllDay, chkReminder, edtStartDate, edtEndDate, edtStartTime, edtEndTime, edtLabel, edtShowTimeAs, tbSubject, tbLocation, edtResource, edtResources, tbDescription, cbReminder, panel1, progressPanel, tbProgress, lblLabel, lblSubject, lblLocation, lblShowTimeAs, lblStartTime, lblEndTime, lblResource, lblPercentComplete, lblPercentCompleteValue, btnOk, btnCancel, btnDelete, btnRecurrence }); }
        public AppointmentForm(SchedulerControl control, Appointment apt) : this(control, apt, false) { }
        public AppointmentForm(SchedulerControl control, Appointment apt, bool openRecurrenceForm) : this()
        {
            this.control = control; appointment = apt;
            btnOk.Click += (s, e) => { if (SaveFormData(appointment)) { control?.Storage?.Commit(appointment); DialogResult = DialogResult.OK; } };
            btnCancel.Click += (s, e) => DialogResult = DialogResult.Cancel;
            btnDelete.Click += (s, e) => { control?.Storage?.Appointments.Remove(appointment); DialogResult = DialogResult.Abort; };
        }
        protected SchedulerStorage Storage { get { return control?.Storage; } }
        protected SchedulerControl Control { get { return control; } }
        protected override void OnLoad(EventArgs e) { base.OnLoad(e); if (appointment != null) LoadFormData(appointment); }
        public virtual void LoadFormData(Appointment appointment)
        {
            tbSubject.Text = appointment.Subject; tbLocation.Text = appointment.Location; tbDescription.Text = appointment.Description;
            edtStartDate.DateTime = appointment.Start; edtEndDate.DateTime = appointment.End; chkAllDay.Checked = appointment.AllDay; chkReminder.Checked = appointment.HasReminder;
        }
        public virtual bool SaveFormData(Appointment appointment)
        {
            appointment.Subject = tbSubject.Text; appointment.Location = tbLocation.Text; appointment.Description = tbDescription.Text;
            appointment.Start = edtStartDate.DateTime; appointment.End = edtEndDate.DateTime < edtStartDate.DateTime ? edtStartDate.DateTime : edtEndDate.DateTime;
            appointment.AllDay = chkAllDay.Checked; appointment.HasReminder = chkReminder.Checked;
            return true;
        }
        public virtual bool IsAppointmentChanged(Appointment appointment)
        {
            return appointment.Subject != tbSubject.Text || appointment.Location != tbLocation.Text || appointment.Description != tbDescription.Text
                || appointment.Start != edtStartDate.DateTime || appointment.End != edtEndDate.DateTime || appointment.AllDay != chkAllDay.Checked;
        }
    }
}

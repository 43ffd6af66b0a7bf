// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Forms.RemindersForm.
using System.Windows.Forms;

namespace DevExpress.XtraScheduler.Forms
{
    /// <summary>Lists the appointments of a reminder alert.</summary>
    public class RemindersForm : Form
    {
        readonly ListBox list = new ListBox { Dock = DockStyle.Fill };
        public RemindersForm(object storage) { Text = "Reminders"; Controls.Add(list); }
        public void OnReminderAlert(ReminderEventArgs e)
        {
            foreach (var a in e.Appointments) list.Items.Add(a.Start.ToString("g") + "  " + a.Subject);
            if (!Visible) Show();
        }
    }
}

// Stand-in for the DevExpress library: DevExpress.XtraEditors.ProgressBarControl.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>A progress bar whose EditValue is its position (clamped to Minimum..Maximum).</summary>
    public class ProgressBarControl : ProgressBar
    {
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemProgressBar Properties { get; } = new RepositoryItemProgressBar();
        public object MenuManager { get; set; }
        public bool ShowProgressInTaskBar { get; set; }
        public object EditValue
        {
            get { return Value; }
            set
            {
                // This setter copies the range from Properties only when Maximum exceeds Minimum;
                // DevExpress applies a Properties range without waiting for a value.
                if (Properties.Maximum > Properties.Minimum) { Minimum = Properties.Minimum; Maximum = Properties.Maximum; }
                int v = value == null || value is DBNull ? Minimum : Convert.ToInt32(value);
                Value = Math.Max(Minimum, Math.Min(Maximum, v));
            }
        }
        public int Position { get { return Value; } set { EditValue = value; } }
    }
}

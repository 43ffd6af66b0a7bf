// Stand-in for the DevExpress library: DevExpress.XtraEditors.TrackBarControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>A TrackBar whose EditValue follows its Value; Properties keep the range.</summary>
    public class TrackBarControl : TrackBar, ISupportInitialize
    {
        object editValue;
        bool initializing;
        /// <summary>Between the designer's BeginInit and EndInit no EditValueChanged is raised.</summary>
        void ISupportInitialize.BeginInit() { initializing = true; BeginInit(); }
        void ISupportInitialize.EndInit() { EndInit(); initializing = false; }
        public TrackBarControl() { Properties = new RepositoryItemTrackBar(this); editValue = Value; }
        public object MenuManager { get; set; }
        public event EventHandler EditValueChanged;
        /// <summary>
        /// This stub never raises EditValueChanging, so its handlers never run and cannot cancel a
        /// change; DevExpress raises it before the edit value changes and keeps the old value when
        /// a handler sets Cancel.
        /// </summary>
        public event DevExpress.XtraEditors.Controls.ChangingEventHandler EditValueChanging;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemTrackBar Properties { get; private set; }
        /// <summary>A read-only track bar takes no mouse or key input.</summary>
        public bool ReadOnly { get { return Properties.ReadOnly; } set { Properties.ReadOnly = value; } }
        protected override void OnMouseDown(MouseEventArgs e) { if (!ReadOnly) base.OnMouseDown(e); }
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData) { return ReadOnly || base.ProcessCmdKey(ref msg, keyData); }
        /// <summary>A value outside the range is kept within it.</summary>
        public new int Value { get { return base.Value; } set { base.Value = Math.Max(Minimum, Math.Min(Maximum, value)); } }
        public object EditValue
        {
            get { return editValue; }
            set
            {
                if (Equals(editValue, value)) return;
                editValue = value;
                if (value != null && !(value is DBNull))
                {
                    int v = Convert.ToInt32(value);
                    Value = Math.Max(Minimum, Math.Min(Maximum, v));
                }
                if (!initializing) EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        protected override void OnValueChanged(EventArgs e)
        {
            base.OnValueChanged(e);
            if (editValue == null || Convert.ToDouble(editValue) != Value) EditValue = Value;
        }
    }
}

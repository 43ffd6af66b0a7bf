// Stand-in for the DevExpress library: DevExpress.XtraEditors.BaseEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class BaseEdit : TextBox
    {
        /// <summary>The value (here the text); editors with a typed value override it.</summary>
        public virtual object EditValue { get { return Text; } set { Text = value == null ? "" : Convert.ToString(value); } }
        /// <summary>True once the user changed the value.</summary>
        public bool IsModified { get; set; }
        public virtual bool IsNullValue(object value) { return value == null || value is DBNull; }
        /// <summary>The editor's settings; each editor gives its own kind.</summary>
        public DevExpress.XtraEditors.Repository.RepositoryItem Properties { get { return PropertiesCore; } }
        protected virtual DevExpress.XtraEditors.Repository.RepositoryItem PropertiesCore { get { return null; } }
        /// <summary>The layout control or style controller whose look the editor takes (not drawn).</summary>
        public object StyleController { get; set; }
        /// <summary>Enter moves the focus to the next control.</summary>
        public bool EnterMoveNextControl { get; set; }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (EnterMoveNextControl && e.KeyCode == Keys.Enter && !Multiline && Parent != null) { Parent.SelectNextControl(this, !e.Shift, true, true, true); e.Handled = true; }
            base.OnKeyDown(e);
        }
    }
}

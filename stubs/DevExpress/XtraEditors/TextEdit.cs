// Stand-in for the DevExpress library: DevExpress.XtraEditors.TextEdit (a text box).
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Menu;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class TextEdit : BaseEdit
    {
        object editValue;
        bool syncing;
        RepositoryItemTextEdit properties;
        public TextEdit() { properties = CreateProperties(); properties.OwnerEdit = this; }
        /// <summary>Paint engines are not rebuilt; nothing to switch.</summary>
        protected internal void CheckPaintEngineChanged(DevExpress.Utils.DefaultBoolean useDirectX) { }
        protected virtual RepositoryItemTextEdit CreateProperties() { return new RepositoryItemTextEdit(); }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new RepositoryItemTextEdit Properties { get { return properties; } }
        protected override RepositoryItem PropertiesCore { get { return properties; } }
        public IDXMenuManager MenuManager { get; set; }
        public event EventHandler EditValueChanged;
        public event ChangingEventHandler EditValueChanging;
        public event InvalidValueExceptionEventHandler InvalidValue;
        public string ToolTip { get; set; }
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        public string ErrorText { get; set; }
        public object OldEditValue { get; private set; }
        /// <summary>The value; setting it shows its display text and raises EditValueChanging/EditValueChanged.</summary>
        [DefaultValue(null), Bindable(true)]
        public override object EditValue
        {
            get { return editValue; }
            set { SetEditValue(value, true); }
        }
        void SetEditValue(object value, bool updateText)
        {
            // An empty value (null or DBNull, as a data binding pushes it) replacing an empty one is no change.
            if (Equals(editValue, value) || (editValue == null || editValue is DBNull) && (value == null || value is DBNull)) return;
            ChangingEventArgs e = new ChangingEventArgs(editValue, value);
            EditValueChanging?.Invoke(this, e);
            if (e.Cancel) { if (!updateText) ShowValue(); return; }
            OldEditValue = editValue;
            editValue = e.NewValue;
            if (updateText) ShowValue();
            IsModified = true;
            EditValueChanged?.Invoke(this, EventArgs.Empty);
        }
        protected void ShowValue()
        {
            syncing = true;
            try { base.Text = FormatEditValue(editValue); } finally { syncing = false; }
        }
        protected virtual string FormatEditValue(object value)
        {
            if (value == null || value is DBNull) return "";
            return (Focused ? Properties.EditFormat : Properties.DisplayFormat).GetDisplayText(value);
        }
        /// <summary>Turns typed text into the value (the text itself for a plain text editor).</summary>
        protected virtual object ParseEditValue(string text) { return text; }
        protected override void OnTextChanged(EventArgs e)
        {
            if (!syncing) SetEditValue(ParseEditValue(base.Text), false);
            base.OnTextChanged(e);
        }
        public event SpinEventHandler Spin;
        /// <summary>The Up/Down keys and the mouse wheel raise Spin.</summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            if ((e.KeyCode == Keys.Up || e.KeyCode == Keys.Down) && !Multiline && Spin != null)
            {
                SpinEventArgs a = new SpinEventArgs(e.KeyCode == Keys.Up);
                Spin(this, a);
                e.Handled = a.Handled;
            }
            base.OnKeyDown(e);
        }
        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (Spin != null && e.Delta != 0) Spin(this, new SpinEventArgs(e.Delta > 0));
            base.OnMouseWheel(e);
        }
        /// <summary>
        /// DoValidate always returns true here and raises no validation events, whereas the
        /// DevExpress editor validates its value and returns whether it is valid.
        /// </summary>
        public bool DoValidate() { return true; }
        public Size CalcBestSize()
        {
            // Only the text is measured here, plus a fixed margin of 6 by 4 pixels, whereas
            // DevExpress computes the best size from the editor's own view info.
            return TextRenderer.MeasureText(Text ?? "", Font) + new Size(6, 4);
        }
    }
}

// Stand-in for the DevExpress library: DevExpress.XtraEditors.PopupBaseEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class PopupBaseEdit : ButtonEdit
    {
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemPopupBase(); }
        public new RepositoryItemPopupBase Properties { get { return (RepositoryItemPopupBase)base.Properties; } }
        public event CloseUpEventHandler CloseUp;
        public event ClosedEventHandler Closed;
        public event CancelEventHandler QueryPopUp;
        public event EventHandler Popup;
        public bool IsPopupOpen { get; private set; }
        /// <summary>The items the drop-down lists, each with its text and value; null: the editor has no list.</summary>
        internal virtual System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<string, object>> PopupItems() { return null; }
        ToolStripDropDown dropDown;
        /// <summary>Opens the drop-down; an editor with a list shows it under the editor (when the editor is on screen).</summary>
        public virtual void ShowPopup()
        {
            CancelEventArgs e = new CancelEventArgs();
            QueryPopUp?.Invoke(this, e);
            if (e.Cancel) return;
            Properties.RaiseBeforePopup(this);
            IsPopupOpen = true;
            Popup?.Invoke(this, EventArgs.Empty);
            var items = IsHandleCreated && Visible ? PopupItems() : null;
            if (items != null) ShowList(items);
        }
        /// <summary>The list: a click or Enter on an item makes its value the edit value and closes the drop-down; Escape cancels;
        /// the editor has the keyboard again once it is closed.</summary>
        void ShowList(System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<string, object>> items)
        {
            var list = new ListBox { IntegralHeight = false, Width = Math.Max(Width, 120), Font = Font };
            foreach (var i in items) list.Items.Add(i.Key);
            list.Height = Math.Min(Math.Max(items.Count, 1), 12) * list.ItemHeight + 4;
            list.SelectedIndex = items.FindIndex(i => Equals(i.Value, EditValue));
            var shown = new ListDropDown { Padding = Padding.Empty };
            dropDown = shown;
            dropDown.Items.Add(new DevExpress.Utils.ControlHost(list) { Padding = Padding.Empty, AutoSize = false, Size = list.Size });
            bool picked = false;
            Action pick = () => { if (list.SelectedIndex < 0) return; picked = true; EditValue = items[list.SelectedIndex].Value; shown.Close(); };
            list.MouseClick += (s, a) => pick();
            ((ListDropDown)dropDown).Key = k =>
            {
                if (k == Keys.Enter) pick();
                else if (k == Keys.Escape) shown.Close();
                else if (k == Keys.Down || k == Keys.Up) list.SelectedIndex = Math.Max(0, Math.Min(list.Items.Count - 1, list.SelectedIndex + (k == Keys.Down ? 1 : -1)));
                else return false;
                return true;
            };
            dropDown.Closed += (s, a) => { dropDown = null; if (picked) ClosePopup(); else CancelPopup(); Focus(); };
            dropDown.Show(this, new Point(0, Height));
            list.Focus();
        }
        /// <summary>The drop-down of a list: it takes the keyboard while open, and hands Up, Down, Enter and Escape to the list.</summary>
        sealed class ListDropDown : ToolStripDropDown
        {
            internal Func<Keys, bool> Key;
            protected override bool ProcessDialogKey(Keys keyData) { return Key != null && Key(keyData) || base.ProcessDialogKey(keyData); }
            protected override bool ProcessCmdKey(ref Message m, Keys keyData) { return Key != null && Key(keyData) || base.ProcessCmdKey(ref m, keyData); }
            /// <summary>Closed, it hands the keyboard back to the form (a tool strip keeps it past Close; a clicked item gives it back).</summary>
            protected override void OnClosed(ToolStripDropDownClosedEventArgs e) { OnItemClicked(new ToolStripItemClickedEventArgs(null)); base.OnClosed(e); }
        }
        /// <summary>F4 or Alt+Down opens the drop-down of a list.</summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            if ((e.KeyCode == Keys.F4 || e.KeyCode == Keys.Down && e.Alt) && !Properties.ReadOnly && !IsPopupOpen && PopupItems() != null) { ShowPopup(); e.Handled = true; return; }
            base.OnKeyDown(e);
        }
        /// <summary>A click on the drop-down button (the editor's right end) opens the drop-down of a list, as does a click
        /// anywhere in an editor whose text is not typed into.</summary>
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button != MouseButtons.Left || Properties.ReadOnly || IsPopupOpen || Properties.Buttons.Count == 0 || PopupItems() == null) return;
            if (e.X >= Width - SystemInformation.VerticalScrollBarWidth - 4 || ReadOnly || Properties.TextEditStyle != TextEditStyles.Standard) ShowPopup();
        }
        public virtual void ClosePopup()
        {
            if (!IsPopupOpen) return;
            IsPopupOpen = false;
            dropDown?.Close();
            CloseUpEventArgs e = new CloseUpEventArgs(EditValue, true);
            CloseUp?.Invoke(this, e);
            if (e.AcceptValue) EditValue = e.Value;
            var ce = new ClosedEventArgs(PopupCloseMode.Normal);
            Closed?.Invoke(this, ce);
            Properties.RaiseClosed(this, ce);
        }
        public void CancelPopup()
        {
            if (!IsPopupOpen) return;
            IsPopupOpen = false;
            dropDown?.Close();
            var ce = new ClosedEventArgs(PopupCloseMode.Cancel);
            Closed?.Invoke(this, ce);
            Properties.RaiseClosed(this, ce);
        }
    }
}

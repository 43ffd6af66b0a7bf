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
        public virtual void ShowPopup()
        {
            CancelEventArgs e = new CancelEventArgs();
            QueryPopUp?.Invoke(this, e);
            if (e.Cancel) return;
            Properties.RaiseBeforePopup(this);
            IsPopupOpen = true;
            Popup?.Invoke(this, EventArgs.Empty);
        }
        public virtual void ClosePopup()
        {
            if (!IsPopupOpen) return;
            IsPopupOpen = false;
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
            var ce = new ClosedEventArgs(PopupCloseMode.Cancel);
            Closed?.Invoke(this, ce);
            Properties.RaiseClosed(this, ce);
        }
    }
}

/*
 * Event data for adding and removing most-recently-used items. Because it derives from
 * CancelEventArgs, handlers can cancel the operation, and adding also reports a reason, which
 * defaults to AddNew.
 */
#nullable disable
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Design;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraEditors.Controls {
    public class MRUItemEventArgs : CancelEventArgs {
        object item;
        public MRUItemEventArgs(object item) {
            this.item = item;
        }
        public object Item { get { return item; } }
    }
    public class AddingMRUItemEventArgs : MRUItemEventArgs {
        MRUItemAddReason reason;
        public AddingMRUItemEventArgs(object item) : this(item, MRUItemAddReason.AddNew) { }
        public AddingMRUItemEventArgs(object item, MRUItemAddReason reason) : base(item) {
            this.reason = reason;
        }
        public MRUItemAddReason AddReason { get { return reason; } }
    }
    public class RemovingMRUItemEventArgs : MRUItemEventArgs {
        public RemovingMRUItemEventArgs(object item) : base(item) { }
    }
}

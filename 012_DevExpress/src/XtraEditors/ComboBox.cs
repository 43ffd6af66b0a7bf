/*
 * Obsolete alias that adds nothing to ComboBoxEdit and is hidden from the toolbox.
 */
using System;

namespace DevExpress.XtraEditors {
    [System.ComponentModel.ToolboxItem(false)]
    [Obsolete("Use the ComboBoxEdit control instead.")]
    public class ComboBox : ComboBoxEdit {

        public ComboBox() : base() { }
    }

}

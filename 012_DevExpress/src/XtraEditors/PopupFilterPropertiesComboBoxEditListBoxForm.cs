/*
 * Provides the drop-down form for TreeComboBoxEdit. It is an image combo box popup whose list is a
 * PopupFilterPropertiesComboBoxEditListBox. The form never opens narrower than the width given at
 * construction, and the owner is also kept as a typed TreeComboBoxEdit reference.
 */
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Gesturing;
using DevExpress.Utils.Gesturing.Helpers;
using DevExpress.Utils.Text;
using DevExpress.Utils.Text.Internal;
using DevExpress.XtraEditors.Popup;
using System.Linq;
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms.Design;
using System.Windows.Forms.Design.Behavior;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Editors;
using DevExpress.XtraEditors.Design;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Data;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Win;
using DevExpress.Utils.Controls;

namespace DevExpress.XtraEditors {
    [ToolboxItem(false)]
    class PopupFilterPropertiesComboBoxEditListBoxForm : DevExpress.XtraEditors.Popup.PopupImageComboBoxEditListBoxForm {
        internal TreeComboBoxEdit ImageComboBoxEdit { get; private set; }
        int width;
        public PopupFilterPropertiesComboBoxEditListBoxForm(TreeComboBoxEdit owner, int width) : base(owner) { this.ImageComboBoxEdit = owner; this.width = width; }
        /// <summary>
        /// The list box receives this form as its owner.
        /// </summary>
        protected override DevExpress.XtraEditors.Popup.PopupListBox CreateListBox() { return new PopupFilterPropertiesComboBoxEditListBox(this); }
        public override void ShowPopupForm() {
            // Example: with a stored width of 150, a current Width of 120 becomes 150 and 200
            // stays 200. The width is set before the base class shows the form.
            Width = Math.Max(Width, width);
            base.ShowPopupForm();
        }
    }
}

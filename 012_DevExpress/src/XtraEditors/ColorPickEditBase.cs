/*
 * Extends the color editor with the ColorPickEdit type name and three events, each of which only
 * forwards subscriptions to the RepositoryItemColorPickEdit returned by Properties. PostValue
 * closes the popup through the popup helper when one exists. ColorEditHelper finds the form
 * hosting an editor, either directly or through a repository item's OwnerEdit, and returns null
 * when the editor or the item is null.
 */
using System;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Repository;
using System.ComponentModel;
using DevExpress.XtraEditors.Filtering;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    [
    ToolboxItem(false),
    SmartTagFilter(typeof(ColorPickEditBaseFilter)),
    ]
    public class ColorPickEditBase : ColorEdit {
        public ColorPickEditBase()
            : base() {
        }

        [Browsable(false)]
        public override string EditorTypeName { get { return "ColorPickEdit"; } }

        [Description("Allows you to customize tooltips displayed when hovering over colors in the Custom and Web-Safe palettes.")]
        [DXCategory("Events")]
        public event EventHandler<ColorPickEditTooltipShowingEventArgs> TooltipShowing {
            // Handlers are stored on the repository item, so they stay with that item rather than
            // with this control instance.
            add { Properties.TooltipShowing += value; }
            remove { Properties.TooltipShowing -= value; }
        }

        [Description("Fires when the “Select Color” dialog is about to be displayed.")]
        [DXCategory("Events")]
        public event EventHandler<ColorPickDialogShowingEventArgs> ColorPickDialogShowing {
            add { Properties.ColorPickDialogShowing += value; }
            remove { Properties.ColorPickDialogShowing -= value; }
        }

        [Description("Fires after the “Select Color” dialog has been closed.")]
        [DXCategory("Events")]
        public event EventHandler<ColorPickDialogClosedEventArgs> ColorPickDialogClosed {
            add { Properties.ColorPickDialogClosed += value; }
            remove { Properties.ColorPickDialogClosed -= value; }
        }

        [Description("Provides access to the editor’s settings.")]
        [DXCategory("Properties")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [SmartTagSearchNestedProperties]
        public new RepositoryItemColorPickEdit Properties { get { return base.Properties as RepositoryItemColorPickEdit; } }

        protected internal void PostValue() {
            // The popup helper is reached through an explicit interface implementation and may be
            // null, in which case nothing is closed.
            IPopupHelper popupHelper = ((IPopupHelperController)this).PopupHelper;
            if(popupHelper != null)
                popupHelper.Close();
        }
    }

    static class ColorEditHelper {
        public static Form GetOwnerForm(ColorEdit edit) {
            return edit?.FindForm();
        }
        public static Form GetOwnerForm(RepositoryItemColorEdit properties) {
            // A null repository item yields a null owner edit, and the overload above then returns
            // null.
            return GetOwnerForm(properties?.OwnerEdit);
        }
    }
}

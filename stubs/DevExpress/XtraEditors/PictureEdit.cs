// Stand-in for the DevExpress library: DevExpress.XtraEditors.PictureEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class PictureEdit : PictureBox
    {
        /// <summary>Raised when the image changes.</summary>
        public event EventHandler EditValueChanged;
        /// <summary>Declared for handlers; the stand-in shows no context menu of its own.</summary>
        public event DevExpress.XtraEditors.Events.PopupMenuShowingEventHandler PopupMenuShowing;
        public DevExpress.Utils.Menu.IDXMenuManager MenuManager { get; set; }
        public RepositoryItemPictureEdit Properties { get; } = new RepositoryItemPictureEdit();
        /// <summary>A vector image (kept; the stand-in draws no SVG).</summary>
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
        public object EditValue { get { return Image; } set { Image = value as Image; EditValueChanged?.Invoke(this, EventArgs.Empty); } }
        System.Windows.Forms.ToolTip toolTip;
        string toolTipText = "";
        /// <summary>The text shown when the mouse rests on the picture.</summary>
        public string ToolTip
        {
            get { return toolTipText; }
            set { toolTipText = value ?? ""; if (toolTip == null) toolTip = new System.Windows.Forms.ToolTip(); toolTip.SetToolTip(this, toolTipText); }
        }
    }
}

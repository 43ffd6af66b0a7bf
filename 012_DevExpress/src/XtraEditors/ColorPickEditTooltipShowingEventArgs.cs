/*
 * Event data for a color tooltip. The color and format are fixed at construction, while the title
 * and content text have public setters so handlers can replace what the tooltip shows.
 */
using System;
using System.Security.Permissions;
using DevExpress.XtraEditors.Helpers;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Data.Browsing;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Internal;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
    public class ColorPickEditTooltipShowingEventArgs : EventArgs {
        public ColorPickEditTooltipShowingEventArgs(Color color, string titleText, string contentText, ColorTooltipFormat format) {
            Color = color;
            TitleText = titleText;
            ContentText = contentText;
            Format = format;
        }

        /// <summary>
        /// Handlers may overwrite both texts; Color and Format have private setters and cannot be
        /// changed.
        /// </summary>
        public string TitleText { get; set; }
        public string ContentText { get; set; }

        public Color Color { get; private set; }
        public ColorTooltipFormat Format { get; private set; }
    }
}

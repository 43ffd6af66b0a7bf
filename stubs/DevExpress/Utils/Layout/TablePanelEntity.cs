// Stand-in for the DevExpress library: DevExpress.Utils.Layout.TablePanelEntity.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Layout
{
    public abstract class TablePanelEntity
    {
        protected TablePanelEntity(TablePanelEntityStyle style, float size) { Style = style; Size = size; }
        public TablePanelEntityStyle Style { get; set; }
        /// <summary>
        /// After adding, Size and Style changes reach no layout, unlike DevExpress.
        /// </summary>
        public float Size { get; set; }
        public bool Visible { get; set; } = true;
        internal SizeType SizeType
        {
            get { return Style == TablePanelEntityStyle.Absolute ? SizeType.Absolute : Style == TablePanelEntityStyle.Relative ? SizeType.Percent : SizeType.AutoSize; }
        }
    }
}

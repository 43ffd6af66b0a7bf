// Stand-in for the DevExpress library: DevExpress.XtraBars.LinkPersistInfo.
using System;

namespace DevExpress.XtraBars
{
    public class LinkPersistInfo
    {
        public LinkPersistInfo(BarItem item) { Item = item; }
        public LinkPersistInfo(BarItem item, bool beginGroup) { Item = item; BeginGroup = beginGroup; }
        public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, string caption, bool beginGroup, bool visible, bool mostRecentlyUsed, int width, System.Drawing.Image glyph, BarItemPaintStyle paintStyle, string keyTip, string dropDownKeyTip)
        {
            // This stub drops mostRecentlyUsed, glyph and dropDownKeyTip, which DevExpress keeps
            // as properties of the link.
            Item = item; BeginGroup = beginGroup; UserDefines = userDefines; Caption = caption; Visible = visible; Width = width; PaintStyle = paintStyle; KeyTip = keyTip;
        }
        public BarItem Item { get; private set; }
        public BarLinkUserDefines UserDefines { get; set; }
        public string Caption { get; set; } = "";
        public bool Visible { get; set; } = true;
        public int Width { get; set; }
        public BarItemPaintStyle PaintStyle { get; set; }
        public string KeyTip { get; set; } = "";
        public bool BeginGroup { get; set; }
    }
}

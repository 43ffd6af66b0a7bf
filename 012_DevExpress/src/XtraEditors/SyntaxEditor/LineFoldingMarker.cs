/*
 * Holds the folding state of one editor line: whether it is collapsed, shown or has nested blocks,
 * its fold button bounds, and the indexes linking a block's open and close lines. A value of -1 in
 * either index means no link is set.
 */
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Concurrent;
using System.Linq.Expressions;
using System.Runtime.CompilerServices;
using System.Security.Principal;

namespace DevExpress.XtraEditors.SyntaxEditor {
    class LineFoldingMarker {
        public bool HasParent { get; set; }
        public bool HasChildren { get; set; }
        public bool Collapsed { get; set; }
        public bool Visible { get; set; } = true;
        public Rectangle ButtonBounds { get; set; } = Rectangle.Empty;
        public int OpenLineIndex { get; set; } = -1;
        public int CloseLineIndex { get; set; } = -1;
        public static LineFoldingMarker Default = new LineFoldingMarker();
    }
}

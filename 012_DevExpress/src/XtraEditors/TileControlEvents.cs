using DevExpress.Utils;
#if !DX_STANDIN
using DevExpress.Utils.Drawing;
#endif
using System;
using System.ComponentModel;
using System.Windows.Forms;
namespace DevExpress.XtraEditors {
#if !DX_STANDIN
	public class TileControlPaintExEventArgs : BasePaintEventArgs {
		public TileControlPaintExEventArgs(GraphicsCache cache, PaintEventArgs e) : base(cache, e) { }
	}
#endif
	public class TileItemEventArgs : EventArgs {
		public TileItem Item { get; set; }
	}
	/// <summary>
	/// Setting Cancel stops the drag; TargetGroup is set only by the control.
	/// </summary>
	public class TileItemDragEventArgs : CancelEventArgs {
		public TileItem Item { get; set; }
		public TileGroup TargetGroup { get; protected internal set; }
	}
	public class TileItemDropEventArgs : EventArgs {
		/// <summary>
		/// Reports the dropped tile and whether the drag was canceled instead of completed.
		/// </summary>
		public TileItemDropEventArgs(TileItem item, bool canceled) {
			Item = item;
			ItemDraggingCanceled = canceled;
		}
		public TileItem Item { get; private set; }
		public bool ItemDraggingCanceled { get; private set; }
	}
}

/*
 * Connects a TileControl to the pager behavior by handing the control itself to the behavior as
 * its page-navigation client.
 */
using System;
using System.ComponentModel;

using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors;

namespace DevExpress.XtraEditors.Behaviors {
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
	[BrowsableAttribute(false)]
	public class PagerBehaviorSourceForTileControl : IPagerBehaviorSource {
		private TileControl source;
		/// <summary>
		/// Maps TileControl and PagerBehavior to this source in BehaviorManager.
		/// </summary>
		public static void Register() { BehaviorManager.Register<TileControl, PagerBehavior, PagerBehaviorSourceForTileControl>(source => new PagerBehaviorSourceForTileControl(source)); }
		public PagerBehaviorSourceForTileControl(TileControl source) { this.source = source; }
		/// <summary>
		/// Disposal only drops the control reference; after it, PagerClient returns null.
		/// </summary>
		void IDisposable.Dispose() {
			source = null;
			GC.SuppressFinalize(this);
		}
		DevExpress.Utils.ISupportPageNavigation IPagerBehaviorSource.PagerClient { get { return source; } }
	}
}

/*
 * Connects an ImageSlider to the pager behavior by handing the slider itself to the behavior as
 * its page-navigation client.
 */
using System;
using System.ComponentModel;

using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Behaviors {
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
	[BrowsableAttribute(false)]
	public class PagerBehaviorSourceForImageSlider : IPagerBehaviorSource {
		private ImageSlider source;
		/// <summary>
		/// Maps ImageSlider and PagerBehavior to this source in BehaviorManager.
		/// </summary>
		public static void Register() { BehaviorManager.Register<ImageSlider, PagerBehavior, PagerBehaviorSourceForImageSlider>(source => new PagerBehaviorSourceForImageSlider(source)); }
		public PagerBehaviorSourceForImageSlider(ImageSlider source) { this.source = source; }
		/// <summary>
		/// Disposal only drops the slider reference; after it, PagerClient returns null.
		/// </summary>
		void IDisposable.Dispose() {
			source = null;
			GC.SuppressFinalize(this);
		}
		DevExpress.Utils.ISupportPageNavigation IPagerBehaviorSource.PagerClient { get { return source; } }
	}
}

/*
 * Holds the result of a tab hit test, plus the event-argument types that carry pages and header
 * buttons to handlers. BaseTabHitInfo marks itself invalid with a sentinel point. It can also
 * trade its strong page reference for a weak one, after which Page becomes null once the page has
 * been collected.
 */
#region Using
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;

using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraTab.Buttons;
using DevExpress.XtraTab.Drawing;
#endregion

namespace DevExpress.XtraTab.ViewInfo {
	#region TabHitInfo
	public class BaseTabHitInfo {
		IXtraTabPage fPage;
		WeakReference fPageWeak;
		protected XtraTabHitTest fHitTest;
		Point hitPoint;
		protected internal bool fInControlBox;
		public BaseTabHitInfo() {
			Clear();
		}

		public virtual void Clear() {
			// -10000 is the sentinel that IsValid tests; only X is compared, so any hit point
			// whose X is -10000 also reads as invalid.
			hitPoint = new Point(-10000, -10000);
			fHitTest = XtraTabHitTest.None;
			fPage = null;
			fPageWeak = null;
		}

		public bool IsValid { get { return !(HitPoint.X == -10000); } }

		public Point HitPoint {
			get { return hitPoint; }
			set { hitPoint = value; }
		}
		public IXtraTabPage Page {
			get {
				// After MakePageReferenceWeak, the page comes from the weak reference and is null
				// once collected; assigning Page again restores a strong reference and drops the
				// weak one.
				if(fPageWeak != null) return fPageWeak.Target as IXtraTabPage;
				return fPage; }
			set { fPage = value; fPageWeak = null; }
		}
		internal void MakePageReferenceWeak() {
			// Reads Page first, so a second call re-wraps the current weak target instead of
			// losing it.
			fPageWeak = new WeakReference(Page);
			fPage = null;
		}
		public XtraTabHitTest HitTest {
			get { return fHitTest; }
			set { fHitTest = value; }
		}
		public bool InPageControlBox {
			get {
				// fInControlBox counts only for a valid hit that still has a page, so a collected
				// weak page turns this false.
				return IsValid && Page != null && fInControlBox;
			}
		}
	}
	#endregion


	public class PageEventArgs : EventArgs {
		IXtraTabPage page;
		public PageEventArgs(IXtraTabPage page) {
			this.page = page;
		}
		public IXtraTabPage Page { get { return page; } }
	}
	public class ClosePageButtonEventArgs : PageEventArgs {
		IXtraTabPage prevPage;
		public ClosePageButtonEventArgs(IXtraTabPage prevPage, IXtraTabPage page) : base(page) {
			this.prevPage = prevPage;
		}
		public IXtraTabPage PrevPage { get { return prevPage; } }
	}

	public class CustomHeaderButtonEventArgs : EventArgs {
		IXtraTabPage page;
		CustomHeaderButton button;
		public CustomHeaderButtonEventArgs(CustomHeaderButton button, IXtraTabPage page) {
			this.page = page;
			this.button = button;
		}

		public CustomHeaderButton Button { get { return button; } }
		public IXtraTabPage ActivePage { get { return page; } }
	}

	public class HeaderButtonEventArgs : EventArgs {
		IXtraTabPage page;
		TabButtons button;
		bool handled = false;
		public HeaderButtonEventArgs(TabButtons button, IXtraTabPage page) {
			this.page = page;
			this.button = button;
		}

		public TabButtons Button { get { return button; } }
		public IXtraTabPage ActivePage { get { return page; } }
		/// <summary>
		/// Starts false and may be set by any handler receiving these arguments.
		/// </summary>
		public bool Handled { get { return handled; } set { handled = value; } }
	}


	public class ViewInfoTabPageChangedEventArgs : EventArgs {
		IXtraTabPage prevPage;
		IXtraTabPage page;
		public ViewInfoTabPageChangedEventArgs(IXtraTabPage prevPage, IXtraTabPage page) {
			this.prevPage = prevPage;
			this.page = page;
		}

		public IXtraTabPage PrevPage { get { return prevPage; } }
		public IXtraTabPage Page { get { return page; } }
	}
} 

/*
 * Presents a tab page to accessibility clients as a focusable pane named by the page's text. The
 * owning tab control is read once at construction and supplies the client bounds through its view
 * info; a null page reports Unavailable.
 */
using System.Windows.Forms;
using System.Drawing;
using DevExpress.Utils.Accessibility;
using DevExpress.XtraEditors;
using DevExpress.Utils;
using DevExpress.XtraTab;

namespace DevExpress.Accessibility.Tab {
	public class TabPageAccessible : XtraScrollableControlAccessible {
		IXtraTab tab;
		XtraTabPage page;
		public TabPageAccessible(XtraTabPage page) : base(page) { 
			// A null page leaves tab null, so ClientBounds falls back to Rectangle.Empty.
			this.tab = page != null?page.TabControl:null;
			this.page = page;
		}
		protected internal virtual XtraTabPage Page { get { return page; } }
		protected override AccessibleRole GetRole() { 
			return AccessibleRole.Pane;
		}
		protected override string GetName() { 
			return this.Page?.Text;
		}
		public override Rectangle ClientBounds {
			get {
				// Without view info there are no page bounds to report yet.
				if(this.tab == null || tab.ViewInfo == null) return Rectangle.Empty;
				return tab.ViewInfo.PageClientBounds;
			}
		}
		public override Control GetOwnerControl() {
			return Page;
		}
		protected override AccessibleStates GetState() {
			if(this.Page == null) return AccessibleStates.Unavailable;
			return AccessibleStates.Focusable;
		}
	}
}

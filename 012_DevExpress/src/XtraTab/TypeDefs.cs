/*
 * Defines the event arguments a tab control passes around page actions and page switches, with
 * cancelable variants; typed arguments for custom drawing of header buttons; a fixed fallback set
 * of tab properties; and the collection that holds a tab control's child controls. When its owner
 * is an XtraTabControl, that collection keeps the TabPages list in step with its children.
 * Re-indexing a page first adds it to TabPages if it is missing. Adding a page after the handle
 * exists updates the page's look and feel from the owner. Index lookups for controls that are not
 * children return 0.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Paint;
using DevExpress.Utils.Menu;
using DevExpress.LookAndFeel;
using DevExpress.Utils.KeyboardHandler;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Handler;
using DevExpress.XtraEditors.ToolTipControllerHelpers;
using DevExpress.XtraEditors.Helpers;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.Popup;
using DevExpress.Skins;
using DevExpress.XtraTab.Localization;
using DevExpress.XtraTab.Buttons;
using DevExpress.Accessibility;
using DevExpress.XtraEditors.ImageSlider;
using DevExpress.Utils.Win;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.ScreenTip;
using DevExpress.Utils.Html;
namespace DevExpress.XtraTab {
	public class TabPageEventArgs : EventArgs {
		XtraTabPage pageCore;
		int pageIndexCore;
		TabControlAction actionCore;
		public TabPageEventArgs(XtraTabPage page, int pageIndex, TabControlAction action){
			this.pageCore = page;
			this.pageIndexCore = pageIndex;
			this.actionCore = action;
		}
		public XtraTabPage Page{ get{ return pageCore; }}
		public int PageIndex{ get{ return pageIndexCore; }}
		public TabControlAction Action{ get{ return actionCore; }}
	}
	/// <summary>
	/// Cancel starts from the constructor argument and stays writable, so event handlers can change
	/// it after the arguments are built.
	/// </summary>
	public class TabPageCancelEventArgs : TabPageEventArgs {
		bool cancelCore;
		public TabPageCancelEventArgs(XtraTabPage page, int pageIndex, bool cancel, TabControlAction action) : base(page, pageIndex, action){
			this.cancelCore = cancel;
		}
		public bool Cancel{ get{ return cancelCore; } set{ cancelCore = value; } }
	}
  	public class TabPageChangedEventArgs : EventArgs {
	  	XtraTabPage prevPage, page;
		public TabPageChangedEventArgs(XtraTabPage prevPage, XtraTabPage page) {
			this.prevPage = prevPage;
			this.page = page;
		}
		public XtraTabPage PrevPage { get { return prevPage; } }
		public XtraTabPage Page { get { return page; } }
	}
	/// <summary>
	/// The constructor never sets Cancel, so it starts false; unlike TabPageCancelEventArgs, there
	/// is no constructor argument to preset it.
	/// </summary>
	public class TabPageChangingEventArgs : TabPageChangedEventArgs { 
		bool cancel;
		public TabPageChangingEventArgs(XtraTabPage prevPage, XtraTabPage page) : base(prevPage, page) { 
		}
		public bool Cancel { get { return cancel; } set { cancel = value; } }
	}
	public class TabPageChangeEventArgs : EventArgs {
	  	XtraTabPage page;
		public TabPageChangeEventArgs(XtraTabPage page) {
			this.page = page;
		}
		public XtraTabPage Page { get { return page; } }
	}
	public class HeaderButtonCustomDrawEventArgs : ObjectCustomDrawEventArgs {
		public HeaderButtonCustomDrawEventArgs(GraphicsCache cache, EditorButtonPainter painter, EditorButtonObjectInfoArgs info)
			: base(cache, painter, info) {
		}
		/// <summary>
		/// Hides the base Info with a typed view; the direct cast throws InvalidCastException if
		/// the base info is some other type.
		/// </summary>
		public new EditorButtonObjectInfoArgs Info {
			get { return (EditorButtonObjectInfoArgs)base.Info; }
		}
		/// <summary>
		/// The 'as' cast gives null for buttons that are not CustomHeaderButton instances, so
		/// handlers must check for null.
		/// </summary>
		public CustomHeaderButton Button => Info.Button as CustomHeaderButton;
		public Rectangle Bounds => Info.Bounds;
		/// <summary>
		/// Builds the HTML painting arguments from the same cache, bounds and appearance that this
		/// event exposes.
		/// </summary>
		protected override DxHtmlPainterArgs ToHtmlPainterArgs() => new DxHtmlPainterArgs {
			Cache = Cache,
			Bounds = Bounds,
			Appearance = Info.Appearance,
		};
		/// <summary>
		/// Wraps the typed delegate so the base class can store it; the wrapper casts the base
		/// argument back to this type before calling defaultDraw.
		/// </summary>
		internal void SetDefaultDrawTyped(Action<HeaderButtonCustomDrawEventArgs> defaultDraw) {
			SetDefaultDraw(x => defaultDraw((HeaderButtonCustomDrawEventArgs)x));
		}
	}
	/// <summary>
	/// Every member returns a fixed value: Default, Near, false, 0 or
	/// CustomHeaderButtonCollection.Empty. Only the two appearance objects are separate for each
	/// instance.
	/// </summary>
	public class DefaultTabProperties : IXtraTabProperties, IXtraTabPropertiesEx {
		DevExpress.Utils.AppearanceObject appearance;
		PageAppearance appearancePage;
		static DefaultTabProperties def;
		public DefaultTabProperties() {
			appearance = new DevExpress.Utils.AppearanceObject();
			appearancePage = new PageAppearance();
		}
		/// <summary>
		/// Creates one shared instance on first access and returns that same instance on later
		/// calls.
		/// </summary>
		public static DefaultTabProperties Default { 
			get {
				if(def == null) {
					def = new DefaultTabProperties();
				}
				return def;
			}
		}
		#region IXtraTabProperties Members
		public int TabPageWidth {
			get { return 0; }
		}
		public bool AllowHtmlDraw { get { return false; } }
		public DevExpress.Utils.DefaultBoolean AllowHotTrack { get { return DevExpress.Utils.DefaultBoolean.Default; } }
		public DevExpress.Utils.DefaultBoolean AllowGlyphSkinning { get { return DevExpress.Utils.DefaultBoolean.Default; } }
		public DevExpress.Utils.DefaultBoolean ShowTabHeader { get { return DefaultBoolean.Default; } }
		public DevExpress.Utils.DefaultBoolean ShowToolTips { get { return DefaultBoolean.Default; } }
		public DevExpress.Utils.DefaultBoolean MultiLine { get { return DefaultBoolean.Default; } }
		public DevExpress.Utils.DefaultBoolean HeaderAutoFill { get { return DefaultBoolean.Default; } }
		public DevExpress.Utils.DefaultBoolean ShowHeaderFocus{ get { return DefaultBoolean.Default; } }
		public TabPageImagePosition PageImagePosition { get { return TabPageImagePosition.Near; } }
		public DevExpress.Utils.AppearanceObject Appearance { get { return appearance; } }
		public PageAppearance AppearancePage { get { return appearancePage; } }
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get { return DevExpress.XtraEditors.Controls.BorderStyles.Default; } }
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStylePage { get { return DevExpress.XtraEditors.Controls.BorderStyles.Default; } }
		#endregion
		#region IXtraTabPropertiesEx Members
		public TabButtonShowMode HeaderButtonsShowMode { get { return TabButtonShowMode.Default; } }
		public TabButtons HeaderButtons { get { return TabButtons.Default; } }
		public ClosePageButtonShowMode ClosePageButtonShowMode { get { return DevExpress.XtraTab.ClosePageButtonShowMode.Default; } }
		public PinPageButtonShowMode PinPageButtonShowMode { get { return DevExpress.XtraTab.PinPageButtonShowMode.Default; } }
		public DevExpress.XtraTab.Buttons.CustomHeaderButtonCollection CustomHeaderButtons { get { return DevExpress.XtraTab.Buttons.CustomHeaderButtonCollection.Empty; } }
		public TabMiddleClickFiringMode TabMiddleClickFiringMode { get { return DevExpress.XtraTab.TabMiddleClickFiringMode.Default; } }
		#endregion
	}
	[System.ComponentModel.Design.Serialization.DesignerSerializer("", "")]
	public class NoSerializationControlCollection : Control.ControlCollection {
	   public NoSerializationControlCollection(Control owner) : base(owner) {
	   }
	   /// <summary>
	   /// If the owner is an XtraTabControl and the child is a page it does not list, the page is
	   /// added to TabPages before the index is set.
	   /// </summary>
	   public override void SetChildIndex(Control child, int newIndex){
		   XtraTabControl xtab = Owner as XtraTabControl;
		   XtraTabPage tabp = child as XtraTabPage;
		   if(xtab != null && tabp != null && !xtab.TabPages.Contains(tabp)){
			   xtab.TabPages.Add(tabp);
		   }
		   // Returns quietly when the control is still not a child, so the base call only ever
		   // receives members of this collection.
		   if(!Contains(child)) return;
		   base.SetChildIndex(child, newIndex);
		}
		public override void Add(Control value) {
			// The base add runs first, so the page is already a child when its look and feel is
			// updated.
			base.Add(value);
			XtraTabControl tabControl = Owner as XtraTabControl;
			XtraTabPage page = value as XtraTabPage;
			// The look-and-feel update only happens for pages added after the owner's handle
			// exists, and only when the owner's LookAndFeel is a ControlUserLookAndFeel.
			if(page != null && tabControl != null && tabControl.IsHandleCreated) {
				DevExpress.LookAndFeel.Helpers.ControlUserLookAndFeel lf = tabControl.LookAndFeel as DevExpress.LookAndFeel.Helpers.ControlUserLookAndFeel;
				if(lf != null) lf.UpdateChildControlLookAndFeel(page);
			}
		}
		public override int GetChildIndex(Control child, bool throwException) {
			// A control that is not a child gets 0 whatever throwException says, so callers never
			// see an exception or -1 for it.
			if(!Contains(child)) return 0;
			return base.GetChildIndex(child, throwException);
		}
	}
}

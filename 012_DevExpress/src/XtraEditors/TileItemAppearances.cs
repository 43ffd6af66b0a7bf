using System;
using System.Collections;
using System.ComponentModel;
using System.Collections.Generic;
#if !DX_STANDIN
using DevExpress.Utils.Serializing.Helpers;
#endif
using DevExpress.Utils.Serializing;
namespace DevExpress.XtraEditors {
	/// <summary>
	/// Holds one appearance per tile state (Normal, Hovered, Selected, Pressed, Disabled), each
	/// registered in Names under its state name so bulk operations and layout serialization can
	/// walk them by key.
	/// </summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
#if !DX_STANDIN
	public class TileItemAppearances : DevExpress.Utils.BaseOwnerAppearance, IXtraSerializable2 {
#else
	public class TileItemAppearances {
#endif
		private DevExpress.Utils.AppearanceObject appearance = null;
		/// <summary>
		/// Each appearance's Changed event is routed to the owner's change notification, so editing
		/// any single state repaints or notifies as one unit.
		/// </summary>
		protected DevExpress.Utils.AppearanceObject CreateAppearance(string name) {
			ValidateAppearanceName(name);
			DevExpress.Utils.AppearanceObject app = CreateAppearanceCore();
#if !DX_STANDIN
			app.Name = name;
			app.Changed += new EventHandler(base.OnApperanceChanged);
#endif
			Names[name] = app;
			return app;
		}
		/// <summary>
		/// Names must stay unique because serialization keys each saved block by name; a second
		/// registration under the same name throws ArgumentException.
		/// </summary>
		protected void ValidateAppearanceName(string name) {
			DevExpress.Utils.AppearanceObject app = Names[name] as DevExpress.Utils.AppearanceObject;
			if(app != null) throw new ArgumentException(string.Format("Duplicate appearance name: {0}", name), "name");
		}
#if !DX_STANDIN
		public TileItemAppearances(DevExpress.Utils.AppearanceDefault defaultApp) : this((DevExpress.Utils.IAppearanceOwner)null) {
			Normal.Assign(defaultApp);
			Hovered.Assign(defaultApp);
			Selected.Assign(defaultApp);
			Pressed.Assign(defaultApp);
			Disabled.Assign(defaultApp);
		}
#endif
#if !DX_STANDIN
		public TileItemAppearances(DevExpress.Utils.AppearanceObject obj) : this((DevExpress.Utils.IAppearanceOwner)null) {
#else
		public TileItemAppearances(DevExpress.Utils.AppearanceObject obj) : this() {
#endif
			Normal.Assign(obj);
			Hovered.Assign(obj);
			Selected.Assign(obj);
			Pressed.Assign(obj);
			Disabled.Assign(obj);
		}
#if !DX_STANDIN
		public TileItemAppearances() : this((DevExpress.Utils.IAppearanceOwner)null) {
		}
		/// <summary>
		/// All five states are created here, and every other constructor chains through this one,
		/// so Normal through Disabled are never null after construction.
		/// </summary>
		public TileItemAppearances(DevExpress.Utils.IAppearanceOwner owner) : base(owner) {
#else
		public TileItemAppearances() {
#endif
			appearance = CreateAppearance("Normal");
			appearanceHovered = CreateAppearance("Hovered");
			appearanceSelected = CreateAppearance("Selected");
			appearancePressed = CreateAppearance("Pressed");
			appearanceDisabled = CreateAppearance("Disabled");
		}
		private DevExpress.Utils.AppearanceObject appearanceHovered = null;
		private DevExpress.Utils.AppearanceObject appearanceSelected = null;
		private DevExpress.Utils.AppearanceObject appearancePressed = null;
		private DevExpress.Utils.AppearanceObject appearanceDisabled = null;
		protected internal Hashtable Names {
			get {
				if(names == null) {
					names = new Hashtable();
				}
				return names;
			}
		}
		private Hashtable names;
		public virtual void Assign(TileItemAppearances app) {
			Normal.Assign(app.Normal);
			Hovered.Assign(app.Hovered);
			Selected.Assign(app.Selected);
			Pressed.Assign(app.Pressed);
			Disabled.Assign(app.Disabled);
		}
		/// <summary>
		/// Unlike Assign(TileItemAppearances), this overload walks Names, so any extra appearances
		/// a subclass registers through CreateAppearance are covered too.
		/// </summary>
#if !DX_STANDIN
		public virtual void Assign(DevExpress.Utils.AppearanceDefault app) {
			foreach(DevExpress.Utils.AppearanceObject obj in Names.Values) {
				obj.Assign(app);
			}
		}
#endif
		public virtual void Assign(DevExpress.Utils.AppearanceObject app) {
			foreach(DevExpress.Utils.AppearanceObject obj in Names.Values) {
				obj.Assign(app);
			}
		}
#if !DX_STANDIN
		protected virtual DevExpress.Utils.AppearanceObject CreateAppearanceCore() { return new DevExpress.Utils.AppearanceObject(this, true); }
#else
		protected virtual DevExpress.Utils.AppearanceObject CreateAppearanceCore() { return new DevExpress.Utils.AppearanceObject(); }
#endif
		internal void ResetNormal() { Normal.Reset(); }
		internal bool ShouldSerializeNormal() { return appearance != null && Normal.ShouldSerialize(); }
		[ Description("Specifies appearance settings used to paint a TileItem in its regular visual state."), Category("Appearance"), 
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public virtual DevExpress.Utils.AppearanceObject Normal { get { return appearance; } }
		internal void ResetHovered() { Hovered.Reset(); }
		internal bool ShouldSerializeHovered() { return appearanceHovered != null && Hovered.ShouldSerialize(); }
		[ Description("Specifies appearance settings used to paint a TileItem when it is hovered."), Category("Appearance"), 
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public virtual DevExpress.Utils.AppearanceObject Hovered { get { return appearanceHovered; } }
		internal void ResetSelected() { Selected.Reset(); }
		internal bool ShouldSerializeSelected() { return appearanceSelected != null && Selected.ShouldSerialize(); }
		[ Description("Specifies appearance settings used to paint a TileItem when it is selected."), Category("Appearance"), 
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public virtual DevExpress.Utils.AppearanceObject Selected { get { return appearanceSelected; } }
		internal void ResetPressed() { Pressed.Reset(); }
		internal bool ShouldSerializePressed() { return appearancePressed != null && Pressed.ShouldSerialize(); }
		[ Description("Specifies appearance settings used to paint a TileItem when an end-user clicks this item and does not release it."), Category("Appearance"), 
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public virtual DevExpress.Utils.AppearanceObject Pressed { get { return appearancePressed; } }
		internal void ResetDisabled() { Disabled.Reset(); }
		internal bool ShouldSerializeDisabled() { return appearanceDisabled != null && Disabled.ShouldSerialize(); }
		[ Description(""), Category("Appearance"), 
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public virtual DevExpress.Utils.AppearanceObject Disabled { get { return appearanceDisabled; } }
#if !DX_STANDIN
		protected override void OnResetCore() {
			foreach(DevExpress.Utils.AppearanceObject obj in Names.Values) {
				obj.Reset();
			}
	   }
		public override void Dispose() {
			base.Dispose();
			foreach(DevExpress.Utils.AppearanceObject obj in Names.Values) {
				DestroyAppearance(obj);
			}
			Names.Clear();
		}
		public override string ToString() {
			return DevExpress.Utils.Controls.OptionsHelper.GetObjectText(this);
		}
		/// <summary>
		/// Writes one entry per named appearance, keyed by its name, and skips any appearance with
		/// nothing to write, so unchanged states add nothing to the layout.
		/// </summary>
		XtraPropertyInfo[] IXtraSerializable2.Serialize() {
			List<XtraPropertyInfo> list = new List<XtraPropertyInfo>(Names.Count);
			var helper = new SerializeHelper();
			foreach(DictionaryEntry entry in Names) {
				string key = entry.Key as string;
				IXtraPropertyCollection infos = helper.SerializeObject(entry.Value, XtraSerializationFlags.DefaultValue, DevExpress.Utils.OptionsLayoutBase.FullLayout);
				if(infos.Count > 0) {
					XtraPropertyInfo info = new XtraPropertyInfo(key, typeof(string), key, true);
					info.ChildProperties.AddRange(infos);
					list.Add(info);
				}
			}
			return list.ToArray();
		}
		/// <summary>
		/// Resets every state before applying saved values, so a state absent from the saved layout
		/// returns to its defaults instead of keeping current settings; BeginUpdate/EndUpdate
		/// collapse the changes into one notification.
		/// </summary>
		void IXtraSerializable2.Deserialize(System.Collections.IList list) {
			BeginUpdate();
			try {
				Reset();
				foreach(XtraPropertyInfo info in list) {
					DeserializeCore(info);
				}
			}
			finally {
				EndUpdate();
			}
		}
		protected virtual void DeserializeCore(XtraPropertyInfo info) {
			var appearance = GetAppearance(info.Name);
			if(appearance != null) {
				var helper = new DeserializeHelper();
				helper.DeserializeObject(appearance, info.ChildProperties, DevExpress.Utils.OptionsLayoutBase.FullLayout);
			}
		}
		/// <summary>
		/// For an unknown name this returns a new detached AppearanceObject rather than null, so
		/// the null check in DeserializeCore never skips, and saved data under an unknown name goes
		/// into a throwaway object.
		/// </summary>
#endif
		public virtual DevExpress.Utils.AppearanceObject GetAppearance(string name) {
			DevExpress.Utils.AppearanceObject app = Names[name] as DevExpress.Utils.AppearanceObject;
			return app != null ? app : new DevExpress.Utils.AppearanceObject();
		}
	}
}

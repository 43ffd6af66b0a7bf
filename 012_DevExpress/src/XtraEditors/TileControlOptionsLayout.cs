/*
 * Holds layout-persistence options for the tile control: whether tile content is restored, whether
 * appearances are stored, and a layout version string. The two booleans raise PropertyChanged when
 * changed, while LayoutVersion never does and turns null into an empty string. Assign writes
 * fields directly and so raises no events. Combine fills only booleans still at their defaults,
 * and ShouldSerialize and Reset compare against true, false and empty.
 */
using System;
using System.ComponentModel;
using DevExpress.Utils.Controls;
namespace DevExpress.XtraEditors {
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class TileControlOptionsLayout : ICloneable, INotifyPropertyChanged {
		private bool restoreTileContent;
		private const bool restoreTileContentDefault = true;
		private const bool storeAppearanceDefault = false;
		private string layoutVersion;
		private bool storeAppearance;
		[Browsable(false)]
		public event PropertyChangedEventHandler PropertyChanged;
		public TileControlOptionsLayout() {
			restoreTileContent = restoreTileContentDefault;
			layoutVersion = string.Empty;
			storeAppearance = storeAppearanceDefault;
		}
		[DefaultValue(restoreTileContentDefault)]
		public bool RestoreTileContent {
			get {
				return restoreTileContent;
			}
			set {
				if(restoreTileContent == value)
					return;
				restoreTileContent = value;
				OnChanged("RestoreTileContent");
			}
		}
		[DefaultValue("")]
		public string LayoutVersion {
			get {
				return layoutVersion;
			}
			set {
				// Normalizing null to empty keeps the string.Empty comparison in ShouldSerialize
				// and the "" DefaultValue consistent.
				if(value == null)
					value = string.Empty;
				layoutVersion = value;
			}
		}
		[DefaultValue(storeAppearanceDefault)]
		public bool StoreAppearance {
			get {
				return storeAppearance;
			}
			set {
				if(storeAppearance == value)
					return;
				storeAppearance = value;
				OnChanged("StoreAppearance");
			}
		}
		object ICloneable.Clone() { return CloneCore(); }
		TileControlOptionsLayout CloneCore() {
			TileControlOptionsLayout result = new TileControlOptionsLayout();
			result.Assign(this);
			return result;
		}
		public void Assign(TileControlOptionsLayout src) {
			if(src == null)
				return;
			// Writing fields rather than properties means copying options never raises
			// PropertyChanged, even when values differ.
			this.restoreTileContent = src.RestoreTileContent;
			this.layoutVersion = src.LayoutVersion;
			this.storeAppearance = src.StoreAppearance;
		}
		public void Combine(TileControlOptionsLayout options) {
			if(options == null) return;
			// A default true here takes the other value, so true combined with false gives false.
			// A false set here is kept.
			if(this.restoreTileContent == restoreTileContentDefault)
				this.restoreTileContent = options.restoreTileContent;
			if(this.storeAppearance == storeAppearanceDefault)
				this.storeAppearance = options.storeAppearance;
		}
		public bool ShouldSerialize() {
			// Any non-default value makes the object worth saving, for example RestoreTileContent
			// false or LayoutVersion set to "2".
			return !RestoreTileContent || LayoutVersion!=string.Empty || StoreAppearance;
		}
		public void Reset() {
			RestoreTileContent = restoreTileContentDefault;
			// The LayoutVersion setter raises no event, so Reset notifies at most for the two
			// boolean properties.
			LayoutVersion = string.Empty;
			StoreAppearance = storeAppearanceDefault;
		}
		void OnChanged(string propertyName) {
			if(PropertyChanged != null)
				PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
		}
		public override string ToString() {
			return OptionsHelper.GetObjectText(this);
		}
	}
}

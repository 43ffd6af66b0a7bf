/*
 * Holds two adaptive-layout settings for a tile control, the minimum item size and the scroll
 * mode, and raises PropertyChanged only when a setter really changes a value. Assign copies
 * through the public setters, so it notifies. Combine writes fields directly, with no events.
 * ShouldSerialize and Reset both measure against the static defaults of 120x120 and pixel
 * scrolling.
 */
using DevExpress.Utils.Controls;
using System;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraEditors {
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class TileControlAdaptiveLayoutOptions:ICloneable,INotifyPropertyChanged {
		static Size defaultItemMinSize = new Size(120, 120);
		static TileControlAdaptiveLayoutScrollMode defaultScrollMode = TileControlAdaptiveLayoutScrollMode.PixelScrolling;
		Size _minSize;
		TileControlAdaptiveLayoutScrollMode _scrollMode;
		public TileControlAdaptiveLayoutOptions() { 
			_minSize=defaultItemMinSize;
			_scrollMode=defaultScrollMode;
		}
		[Browsable(false)]
		public event PropertyChangedEventHandler PropertyChanged;
		void OnChanged(string propertyName) {
			if(PropertyChanged != null)
				PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
		}
		[ DefaultValue(typeof(Size), "120, 120")]
		public Size ItemMinSize {
			get { return _minSize; }
			set {
				// Returning early on an equal value keeps repeated assignments from raising
				// duplicate PropertyChanged events.
				if(value == _minSize)
					return;
				_minSize = value;
				OnChanged("ItemMinSize");
			}
		}
		[DefaultValue(TileControlAdaptiveLayoutScrollMode.PixelScrolling)]
		public TileControlAdaptiveLayoutScrollMode ScrollMode {
			get { return _scrollMode; }
			set {
				if(_scrollMode == value)
					return;
				_scrollMode = value;
				OnChanged("ScrollMode");
			}
		}
		object ICloneable.Clone() { return CloneCore(); }
		TileControlAdaptiveLayoutOptions CloneCore() {
			TileControlAdaptiveLayoutOptions result = new TileControlAdaptiveLayoutOptions();
			result.Assign(this);
			return result;
		}
		public void Assign(TileControlAdaptiveLayoutOptions src) {
			if(src == null)
				return;
			// Going through the setters means each value that actually differs raises its own
			// PropertyChanged.
			ItemMinSize = src.ItemMinSize;
			ScrollMode = src.ScrollMode;
		}
		public void Combine(TileControlAdaptiveLayoutOptions options) {
			if(options == null) return;
			// Only fields still at their default take the other value. For example, 120x120 here
			// and 200x150 there gives 200x150, while 90x90 here stays. A value explicitly set to
			// the default is indistinguishable and gets replaced.
			if(_minSize == defaultItemMinSize) _minSize = options._minSize;
			if(_scrollMode == defaultScrollMode ) _scrollMode = options._scrollMode;
		}
		public bool ShouldSerialize() {
			// True as soon as either value differs from its default, so one changed setting is
			// enough to persist the object.
			return ItemMinSize != defaultItemMinSize || ScrollMode!=defaultScrollMode;
		}
		public void Reset() {
			ItemMinSize = defaultItemMinSize;
			ScrollMode=defaultScrollMode;
		}
		public override string ToString() {
			return OptionsHelper.GetObjectText(this);
		}
	}
}

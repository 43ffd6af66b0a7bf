/*
 * Defines three pieces used for conditional formatting of editors: an appearance snapshot that can
 * report whether it changes anything, a rule that fits when a data value is updated, and plain
 * holders describing the column a rule targets. The data-update rule asks a value provider for an
 * old/new value pair and compares them according to its trigger. It also exposes its icon as a
 * context image, passing a state object from QueryState to GetContextImageFromState. The column
 * info and menu options classes carry no logic of their own.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DevExpress.Utils.Controls;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Menu;
using DevExpress.Utils.Commands;
using DevExpress.Utils.Diagnostics;
using DevExpress.Utils.Serializing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Helpers;
namespace DevExpress.XtraEditors {
	public class RuleAppearanceState {
		public AppearanceObject TargetAppearance;
		public AppearanceObject StartAppearance;
		public override bool Equals(object obj) {
			RuleAppearanceState state = obj as RuleAppearanceState;
			if(state == null) {
				return false;
			}
			// Equality looks only at TargetAppearance; two states with different StartAppearance
			// values still compare equal.
			return TargetAppearance.IsEqual(state.TargetAppearance);
		}
		public override int GetHashCode() {
			return base.GetHashCode();
		}
		/// <summary>
		/// True only when the target appearance sets no border, back, fore or second back color,
		/// keeps the default font and has none of the text, image or border-color option flags on.
		/// </summary>
		public bool IsEmpty {
			get {
				if(TargetAppearance.GetBorderColor() != Color.Empty) {
					return false;
				}
				if(TargetAppearance.GetBackColor() != Color.Empty) {
					return false;
				}
				if(TargetAppearance.GetForeColor() != Color.Empty) {
					return false;
				}
				if(TargetAppearance.GetBackColor2() != Color.Empty) {
					return false;
				}
				// Either condition alone makes the state non-empty: UseFont being on, or the
				// resolved font differing from AppearanceObject.DefaultFont.
				if(TargetAppearance.Options.UseFont || !TargetAppearance.GetFont().Equals(AppearanceObject.DefaultFont)) {
					return false;
				}
				if(TargetAppearance.Options.UseTextOptions || TargetAppearance.Options.UseImage || TargetAppearance.Options.UseBorderColor) {
					return false;
				}
				return true;
			}
		}
	}
}
namespace DevExpress.XtraEditors {
	/// <summary>
	/// Carries the values the data-update rule compares; the rule reads only OldValue and NewValue,
	/// not Reference.
	/// </summary>
	public class FormatConditionRuleDataUpdateValues {
		public object OldValue {
			get;
			set;
		}
		public object NewValue {
			get;
			set;
		}
		public object Reference {
			get;
			set;
		}
	}
	public class FormatConditionRuleDataUpdate : FormatConditionRuleAppearanceBase, DevExpress.XtraEditors.Helpers.IFormatRuleContextImage {
		FormatConditionIcon icon;
		FormatConditionDataUpdateTrigger trigger = FormatConditionDataUpdateTrigger.ValueChanged;
		int highlightTime = 500;
		public FormatConditionRuleDataUpdate()
			: base() {
			// The icon is created once here and owned by this rule; Icon has no setter, so this
			// instance lasts for the rule's lifetime.
			this.icon = new FormatConditionIcon();
			icon.Owner = this;
		}
		protected override bool IsFitCore(DevExpress.XtraEditors.Helpers.IFormatConditionRuleValueProvider valueProvider) {
			if(valueProvider == null) return false;
			object val = valueProvider.GetValue(this);
			// A provider that returns the rule itself signals a match without any value
			// comparison.
			if(val == this) return true;
			FormatConditionRuleDataUpdateValues values = val as FormatConditionRuleDataUpdateValues;
			if(values == null) return false;
			// A custom trigger skips the comparison entirely and leaves the decision to the
			// provider.
			if(Trigger == FormatConditionDataUpdateTrigger.Custom) return OnCustomTrigger(valueProvider, values);
			// A negative result counts as an increase and a positive one as a decrease, so with
			// old 5 and new 7 a negative result fits ValueIncreased and ValueChanged but not
			// ValueDecreased.
			int compareValuesResult = CompareValues(values.OldValue, values.NewValue);
			if(Trigger == FormatConditionDataUpdateTrigger.ValueChanged && compareValuesResult != 0) return true;
			if(Trigger == FormatConditionDataUpdateTrigger.ValueIncreased && compareValuesResult < 0) return true;
			if(Trigger == FormatConditionDataUpdateTrigger.ValueDecreased && compareValuesResult > 0) return true;
			return false;
		}
		protected virtual bool OnCustomTrigger(DevExpress.XtraEditors.Helpers.IFormatConditionRuleValueProvider valueProvider, FormatConditionRuleDataUpdateValues actualValues) {
			// If the provider does not implement the trigger owner interface, a custom trigger
			// never fits.
			IFormatConditionRuleDataUpdateTriggerOwner owner = valueProvider as IFormatConditionRuleDataUpdateTriggerOwner;
			return owner != null && owner.OnCustomTrigger(this, actualValues);
		}
		#region Properties
		[DefaultValue(500), XtraSerializableProperty, DXCategory("Behavior")]
		public int HighlightTime {
			get { return highlightTime; }
			set {
				// Values below 100 are clamped before the equality check, so setting 50 gives 100,
				// and setting 50 when already at 100 raises no change.
				if(value < 100) value = 100;
				if(HighlightTime == value) return;
				highlightTime = value;
				OnModified(FormatConditionRuleChangeType.UI);
			}
		}
		[DefaultValue(FormatConditionDataUpdateTrigger.ValueChanged), 
		XtraSerializableProperty, DXCategory("Behavior")]
		public FormatConditionDataUpdateTrigger Trigger {
			get { return trigger; }
			set {
				if(Trigger == value) return;
				trigger = value;
				// Changing the trigger is reported as a data change because it alters which values
				// fit, while HighlightTime is reported as a UI change.
				OnModified(FormatConditionRuleChangeType.Data);
			}
		}
		[DXCategory("Appearance"),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(Utils.Design.UniversalTypeConverterEx)), 
		XtraSerializableProperty(XtraSerializationVisibility.Content)]
		public FormatConditionIcon Icon { get { return icon; } }
		#endregion
		/// <summary>
		/// Copies the trigger, the icon contents and the highlight time through the property
		/// setters, so the clamp and change notifications apply; a rule of another type only gets
		/// the base part.
		/// </summary>
		protected override void AssignCore(FormatConditionRuleBase rule) {
			base.AssignCore(rule);
			FormatConditionRuleDataUpdate update = rule as FormatConditionRuleDataUpdate;
			if(update == null) return;
			Trigger = update.Trigger;
			Icon.Assign(update.Icon);
			HighlightTime = update.HighlightTime;
		}
		public override FormatConditionRuleBase CreateInstance() {
			return new FormatConditionRuleDataUpdate();
		}
		protected internal override void ResetVisualCache() {
			base.ResetVisualCache();
			icon.ResetVisualCache();
		}
		#region IFormatRuleContextImage Members
		/// <summary>
		/// Returns null when the rule has no usable icon, so nothing is drawn.
		/// </summary>
		DevExpress.XtraEditors.ViewInfo.TextEditViewInfoContextImageContainer Helpers.IFormatRuleContextImage.GetContextImage(Helpers.FormatRuleDrawArgs e) {
			var icon = GetIcon();
			if(icon == null) return null;
			return new XtraEditors.ViewInfo.TextEditViewInfoContextImageContainer(icon.GetIcon(), icon.GetSvgBitmapIcon(), Size.Empty, e.AnimationInfo);
		}
		/// <summary>
		/// Uses the icon-set rule's state type, which QueryState produces; any other state, or one
		/// without an icon, yields no image.
		/// </summary>
		DevExpress.XtraEditors.ViewInfo.TextEditViewInfoContextImageContainer Helpers.IFormatRuleContextImage.GetContextImageFromState(object state) {
			FormatConditionRuleIconSet.RuleIconSetState actualState = state as FormatConditionRuleIconSet.RuleIconSetState;
			if(actualState == null || actualState.CurrentIcon == null) return null;
			else return new XtraEditors.ViewInfo.TextEditViewInfoContextImageContainer(actualState.CurrentIcon.GetIcon(), actualState.CurrentIcon.GetSvgBitmapIcon(), Size.Empty, null);
		}
		object Helpers.IFormatRuleContextImage.QueryState(Helpers.IFormatConditionRuleValueProvider valueProvider) {
			return new FormatConditionRuleIconSet.RuleIconSetState() { CurrentIcon = GetIcon() };
		}
		#endregion
		/// <summary>
		/// Treats an icon that is empty or has no image as absent, so callers only need a null
		/// check.
		/// </summary>
		FormatConditionIcon GetIcon() {
			FormatConditionIcon result = Icon;
			if(result == null || result.IsEmpty || result.GetIcon() == null)
				return null;
			else return result;
		}
	}
}
namespace DevExpress.XtraEditors {
	public class FormatRuleColumnInfo {
		public string Name { get; set; }
		public Type ColumnType { get; set; }
		public RepositoryItem RepositoryItem { get; set; }
		public ISupportLookAndFeel OwnerControl { get; set; }
		public IDXMenuManager MenuManager { get; set; }
		public bool IsServerMode { get; set; }
		public DevExpress.XtraGrid.ColumnFilterMode FilterMode { get; set; }
		public bool AllowDataUpdateRules { get; set; }
	}
	public class FormatRuleMenuOptions {
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public static FilterEditorViewMode FilterEditorViewMode = FilterEditorViewMode.Visual;
	}
}

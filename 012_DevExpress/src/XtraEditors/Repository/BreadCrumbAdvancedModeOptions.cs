/*
 * Makes the text-edit advanced-mode options usable for a breadcrumb editor by re-declaring the
 * three label members with new. Each one forwards to the base member, so behavior is unchanged.
 * The attributes hide them from the property grid, IntelliSense and designer serialization.
 */
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Filtering;
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Container;
using DevExpress.Accessibility;
using DevExpress.Data.Access;
namespace DevExpress.XtraEditors.Repository {
	public class BreadCrumbAdvancedModeOptions : TextEditAdvancedModeOptions {
		public BreadCrumbAdvancedModeOptions(RepositoryItemTextEdit owner) : base(owner) { }
		/// <summary>
		/// Label still reads and writes the base value, so code that sets it still takes effect
		/// even though designers no longer show it.
		/// </summary>
		[DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DXCategory(CategoryName.Appearance), DXBrowsable(false), Browsable(false), EditorBrowsable(EditorBrowsableState.Never), Description(""), Localizable(true)]
		public new string Label { get { return base.Label; } set { base.Label = value; } }
		/// <summary>
		/// Only getters are redeclared, and they return the base appearance objects, so changes
		/// made through them reach the base options.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DXBrowsable(false), Browsable(false), Description("")]
		public new DevExpress.Utils.AppearanceObject LabelAppearance { get { return base.LabelAppearance; } }
		[EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DXBrowsable(false), Browsable(false), Description("")]
		public new DevExpress.Utils.AppearanceObject ShiftedLabelAppearance { get { return base.ShiftedLabelAppearance; } }
	}
}

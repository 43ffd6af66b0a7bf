/*
 * Smart-tag filters that hide members the HTML text box does not support. The two classes differ
 * only in that the mask variant keeps the EditMask action visible; HtmlTextBoxBase's
 * SmartTagFilter attribute names the variant without the mask. Methods and properties named in a
 * set are rejected, and all others are decided by ControlFilter.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Internal {
	public partial class HtmlTextBoxBase {
		public class HtmlTextBoxBaseFilter : ControlFilter, ISmartTagFilter2, ISmartTagFilter {
			/// <summary>
			/// Action method names removed from the smart tag.
			/// </summary>
			readonly HashSet<string> hiddenActions = new HashSet<string>() {
				"EditMask",
				"EditBehavior",
			};
			readonly HashSet<string> hiddenProperties = new HashSet<string>() {
				nameof(Control.Text),
				"Buttons",
			};
			readonly HashSet<string> hiddenActionProperties = new HashSet<string>() {
				"EditorType",
			};
			public override bool FilterMethod(string methodName, object actionMethodItem) {
				if(hiddenActions.Contains(methodName)) return false;
				return base.FilterMethod(methodName, actionMethodItem);
			}
			public override bool FilterProperty(MemberDescriptor pd) {
				if(hiddenProperties.Contains(pd.Name)) return false;
				return base.FilterProperty(pd);
			}
			/// <summary>
			/// Action-list properties are judged only by the EditorType exclusion; everything else
			/// passes without consulting the base filter.
			/// </summary>
			public bool FilterProperty(MemberDescriptor descriptor, object actionPropertyItem) {
				return !hiddenActionProperties.Contains(descriptor.Name);
			}
		}

		public class HtmlTextBoxBaseFilterWithMask : ControlFilter, ISmartTagFilter2, ISmartTagFilter {
			readonly HashSet<string> hiddenActions = new HashSet<string>() {
				"EditBehavior",
			};
			readonly HashSet<string> hiddenProperties = new HashSet<string>() {
				"Text",
				"Buttons",
			};
			readonly HashSet<string> hiddenActionProperties = new HashSet<string>() {
				"EditorType",
			};
			public override bool FilterMethod(string methodName, object actionMethodItem) {
				if(hiddenActions.Contains(methodName)) return false;
				return base.FilterMethod(methodName, actionMethodItem);
			}
			public override bool FilterProperty(MemberDescriptor pd) {
				if(hiddenProperties.Contains(pd.Name)) return false;
				return base.FilterProperty(pd);
			}
			public bool FilterProperty(MemberDescriptor descriptor, object actionPropertyItem) {
				return !hiddenActionProperties.Contains(descriptor.Name);
			}
		}
	}
}

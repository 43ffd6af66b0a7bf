/*
 * A time span editor view info that shows editor buttons only while days, hours, minutes or
 * seconds may be edited.
 */
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.ViewInfo {
	public class TimeSpanEditViewInfo : TimeEditViewInfo {
		RepositoryItemTimeSpanEdit properties;
		public TimeSpanEditViewInfo(RepositoryItem item) :
			base(item) {
			properties = (RepositoryItemTimeSpanEdit)item;
		}
		protected override bool CanDisplayButton(EditorButton btn) {
			return properties.AllowEditDays || properties.AllowEditHours || properties.AllowEditMinutes || properties.AllowEditSeconds;
		}
		/// <summary>
		/// Returns false for any subclass, because the type check is exact.
		/// </summary>
		protected override bool IsTryGetThreadSafeFuncValid => GetType() == typeof(TimeSpanEditViewInfo);
	}
}

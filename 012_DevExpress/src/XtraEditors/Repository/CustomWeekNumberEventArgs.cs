using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors.Repository {
	public class CustomWeekNumberEventArgs : EventArgs {
		/// <summary>
		/// Gets the target date.
		/// </summary>
		/// <value>The target date.</value>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public System.DateTime Date { get; internal set; }
		/// <summary>
		/// Public alias for Date, which is hidden from the designer and code completion.
		/// </summary>
		public System.DateTime DateTime { get { return Date; } }
		/// <summary>
		/// Date with its time of day dropped.
		/// </summary>
		public System.DateOnly DateOnly { get { return System.DateOnly.FromDateTime(DateTime); } }

		/// <summary>
		/// Gets the ordinal number of the specified week. 
		/// </summary>
		/// <value>The week number.</value>
		public int? WeekNumber { get; set; }
	}
}

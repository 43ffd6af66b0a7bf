#if !SL
using DevExpress.Utils.Internal;
#endif
using System;
using System.Collections;
using System.Collections.Generic;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Repository;
using DevExpress.Utils;
namespace DevExpress.XtraEditors.Controls {
	public class CalendarCollection : CollectionBase {
		public CalendarObjectViewInfo this[int index] {
			get { return (CalendarObjectViewInfo)InnerList[index]; }
		}
		public int Add(CalendarObjectViewInfo val) {
			if(!InnerList.Contains(val)) return InnerList.Add(val);
			return InnerList.IndexOf(val);
		}
		public int IndexOf(CalendarObjectViewInfo val) { return InnerList.IndexOf(val); }
		public void Remove(CalendarObjectViewInfo val) {
			InnerList.Remove(val);
		}
		public bool IsFirstCalendar(int index) {
			return index == 0;
		}
		public bool IsLastCalendar(int index) {
			return index == Count - 1;
		}
		public bool IsFirstCalendar(CalendarObjectViewInfo calendar) {
			return IsFirstCalendar(IndexOf(calendar));
		}
		public bool IsLastCalendar(CalendarObjectViewInfo calendar) {
			return IsLastCalendar(IndexOf(calendar));
		}
	}
}

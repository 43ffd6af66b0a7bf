/*
 * Supplies the year and month pickers of a touch calendar: BaseCalendarItemsProvider converts a
 * value range into item indexes scaled by Increment, and the painters draw each pick item from its
 * zero-based index. Each painter's Draw forwards to its DrawCore. Months appear as numbers when
 * the owning calendar shows time, and as culture month names otherwise.
 */
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using System.ComponentModel;
using DevExpress.XtraEditors.NavigationControls;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Internal;
namespace DevExpress.XtraEditors.Popups {
	[ToolboxItem(false)]
	public class BaseCalendarItemsProvider {
		/// <summary>
		/// Lowest and highest allowed item indexes; both stay -1 until SetMinMaxValue runs.
		/// </summary>
		protected internal int minIndex;
		protected internal int maxIndex;
		int increment;
		public BaseCalendarItemsProvider() {
			minIndex = maxIndex = -1;
			increment = 1;
		}
		protected internal int Increment {
			get { return increment; }
			set { increment = value; }
		}
		/// <summary>
		/// Divides by Increment, rounding the minimum up when it leaves a positive remainder. With
		/// Increment 10, min 5 and max 23 give indexes 1..2. With min 5 and max 8 the minimum would
		/// be 1 and the maximum 0, so the minimum is clamped to 0.
		/// </summary>
		public void SetMinMaxValue(int min, int max) {
			int newMinIndex = min / Increment;
			int newMaxIndex = max / Increment;
			if(min % Increment > 0)
				newMinIndex++;
			if(newMinIndex > newMaxIndex)
				newMinIndex = newMaxIndex;
			maxIndex = newMaxIndex;
			minIndex = newMinIndex;
		}
		protected internal bool MinMaxChanged {
			get { return minIndex != -1 && minIndex != -1; }
		}
	}
	#region ItemsCalculatorBase, ItemPainterBase
	[ToolboxItem(false)]
	public abstract class ItemsCalculatorBase : IItemCalculator {
		/// <summary>
		/// Empty, so year and month items get no extra calculation.
		/// </summary>
		void IItemCalculator.Calculate(GraphicsInfo gInfo, PickItemInfo info, object itemData) {
		}
	}
	public abstract class ItemPainterBase : IItemPainter {
		protected ITouchCalendarControl GetCalendar(PickItemInfo info) {
			return info.Panel.Container.Owner as ITouchCalendarControl;
		}
		protected abstract int StringLength { get; }
		protected abstract void DrawCore(GraphicsCache cache, PickItemInfo info, IPickItemsContainerDrawInfo drawInfo);
		protected internal abstract string GetAccessibleText(PickItemInfo info);
		void IItemPainter.Draw(GraphicsCache cache, PickItemInfo info, IPickItemsContainerDrawInfo drawInfo) {
			DrawCore(cache, info, drawInfo);
		}
	}
	#endregion ItemsCalculatorBase, ItemPainterBase
	#region YearItemsCalculator
	[ToolboxItem(false)]
	public class YearItemsCalculator : ItemsCalculatorBase {
	}
	#endregion YearItemsCalculator
	#region YearItemsPainter
	[ToolboxItem(false)]
	public class YearItemsPainter : ItemPainterBase {
		protected override void DrawCore(GraphicsCache cache, PickItemInfo info, IPickItemsContainerDrawInfo drawInfo) {
			PickItemsPainter painter = new PickItemsPainter();
			// ItemIndex is zero-based, so index 0 is shown as 1, and the accessible text adds the
			// same 1.
			string text = painter.ConvertIntToString(info.ItemIndex + 1, StringLength);
			painter.DrawItem(cache, drawInfo, info, text, string.Empty);
		}
		protected override int StringLength { get { return 4; } }
		protected internal override string GetAccessibleText(PickItemInfo info) {
			return (info.ItemIndex + 1).ToString();
		}
	}
	#endregion YearItemsPainter
	#region MonthItemsCalculator
	[ToolboxItem(false)]
	public class MonthItemsCalculator : ItemsCalculatorBase {
	}
	#endregion MonthItemsCalculator
	#region MonthItemsPainter
	[ToolboxItem(false)]
	public class MonthItemsPainter : ItemPainterBase {
		protected override void DrawCore(GraphicsCache cache, PickItemInfo info, IPickItemsContainerDrawInfo drawInfo) {
			PickItemsPainter painter = new PickItemsPainter();
			bool showTime = GetCalendar(info).Handler.ShowTime();
			// With time shown, the month is drawn as its number with length 2. Otherwise it is the
			// preferred culture's abbreviated name at the zero-based index.
			string text = GetCalendar(info).Handler.ShowTime() ? painter.ConvertIntToString(info.ItemIndex + 1, StringLength) : CalendarControlBase.GetPreferredCulture().DateTimeFormat.AbbreviatedMonthNames[info.ItemIndex];
			// The full month name is added as detail text only in the numeric layout, and only
			// when the painter asks for a description.
			string detailText = showTime && painter.ShouldDrawDescription(info) ? GetAccessibleText(info) : string.Empty;
			painter.DrawItem(cache, drawInfo, info, text, detailText);
		}
		protected override int StringLength { get { return 2; } }
		protected internal override string GetAccessibleText(PickItemInfo info) {
			return CalendarControlBase.GetPreferredCulture().DateTimeFormat.MonthNames[info.ItemIndex];
		}
	}
	#endregion MonthItemsPainter
}

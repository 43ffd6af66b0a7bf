/*
 * Carries the data for custom drawing of one list box cell: the cell info, its paint appearance,
 * and a default-draw callback, plus the view info that the HTML drawing paths read the look and
 * feel from.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Drawing;
namespace DevExpress.XtraEditors {
	public class MultiColumnListBoxCustomDrawCellEventArgs : BaseEditCustomDrawArgs {
		MultiColumnListBoxViewInfo viewInfo;
		public MultiColumnListBoxCustomDrawCellEventArgs(GraphicsCache cache, MultiColumnListBoxCellInfo cellInfo)
			: base(cache) {
			this.CellInfo = cellInfo;
		}
		public MultiColumnListBoxCellInfo CellInfo { get; private set; }
		public object GetRow() {
			return CellInfo.RowIndex;
		}
		public AppearanceObject Appearance { get { return CellInfo.PaintAppearance; } }
		/// <summary>
		/// Wraps the parameterless default-draw callback for the base class and stores the view
		/// info. DrawHtmlText and ToHtmlPainterArgs read viewInfo.Form, so they need this call
		/// first.
		/// </summary>
		internal void SetDefaultDraw(System.Action defaultDraw, MultiColumnListBoxViewInfo viewInfo) {
			this.SetDefaultDraw(new System.Action<BaseEditCustomDrawArgs>((x) => { defaultDraw(); }));
			this.viewInfo = viewInfo;
		}
		public void DrawHtmlText(string htmlText) {
			var linkColor = ViewInfo.BaseControlViewInfo.GetLinkColorCore(System.Drawing.Color.Empty, viewInfo.Form.LookAndFeel);
			var stringInfo = StringPainter.Default.Calculate(Cache, Appearance, linkColor, htmlText, CellInfo.ValueBounds);
			StringPainter.Default.DrawString(Cache, stringInfo);
		}
		protected override DxHtmlPainterArgs ToHtmlPainterArgs() {
			return new DxHtmlPainterArgs() {
				Cache = Cache,
				Appearance = Appearance,
				LookAndFeel = viewInfo.Form.LookAndFeel,
				Bounds = CellInfo.Bounds
			};
		}
	}
}

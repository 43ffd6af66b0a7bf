using System;
using System.Linq;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils;
using System.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Text;
using System.Drawing.Text;
namespace DevExpress.XtraEditors.Filtering.Repository {
	/// <summary>
	/// Sets up layout for the container editor. It turns off the focus rectangle, asks for the
	/// parent background to be painted, uses transparent default colors, and makes the content at
	/// least as large as the owner editor's template.
	/// </summary>
	public class RepositoryItemCustomUIFiltersContainerEditViewInfo : BaseEditViewInfo {
		public RepositoryItemCustomUIFiltersContainerEditViewInfo(DevExpress.XtraEditors.Repository.RepositoryItem item) : base(item) {
		}
		public new CustomUIFiltersContainerEdit OwnerEdit { get { return base.OwnerEdit as CustomUIFiltersContainerEdit; } }
		public new RepositoryItemCustomUIFiltersContainerEdit Item { get { return base.Item as RepositoryItemCustomUIFiltersContainerEdit; } }
		public override bool AllowDrawFocusRect { get { return false; } set { } }
		protected internal override bool AllowDrawParentBackground { get { return true; } }
		protected override AppearanceDefault CreateDefaultAppearance() {
			return new AppearanceDefault(Color.Transparent, Color.Transparent, GetDefaultFont());
		}
		protected override Size CalcContentSize(Graphics g) {
			Size contentSize = base.CalcContentSize(g);
			// With no container editor attached, the base size is returned unchanged.
			if(OwnerEdit == null) return contentSize;
			Size templateSize = OwnerEdit.GetTemplateSize();
			// Each dimension takes the larger value on its own. For example, a base size of 100x20
			// and a template of 80x40 give 100x40.
			contentSize.Height = Math.Max(templateSize.Height, contentSize.Height);
			contentSize.Width = Math.Max(templateSize.Width, contentSize.Width);
			return contentSize;
		}
	}
}

namespace DevExpress.XtraEditors {
	using DevExpress.Accessibility;
	using DevExpress.Utils;
	using DevExpress.Utils.Behaviors;
	using DevExpress.Utils.Internal;
	using DevExpress.Utils.Localization;
	using DevExpress.Utils.Svg;
	using DevExpress.Utils.ViewInfo;
	using DevExpress.Utils.DirectXPaint;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.Drawing;
	using DevExpress.XtraEditors.Internal;
	using DevExpress.XtraEditors.Repository;
}

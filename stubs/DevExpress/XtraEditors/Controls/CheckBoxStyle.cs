// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CheckBoxStyle.


namespace DevExpress.XtraEditors.Controls
{
    public enum CheckBoxStyle { Default, Standard, SvgCheckBox1, SvgRadio, SvgToggle1, SvgStar1, SvgHeart1, SvgThumb1, SvgLock1, SvgFlag1, SvgFlag2, SvgYesNo1, Custom, Radio, CheckBox }
}

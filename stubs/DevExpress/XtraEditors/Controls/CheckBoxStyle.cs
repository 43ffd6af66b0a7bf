// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CheckBoxStyle.


namespace DevExpress.XtraEditors.Controls
{
    public enum CheckBoxStyle { Default, Standard, SvgCheckBox1, SvgRadio, SvgToggle1, SvgStar1, SvgHeart1, SvgThumb1, SvgLock1, SvgFlag1, SvgFlag2, SvgYesNo1, Custom, Radio, CheckBox, SvgCheckBox2, SvgHeart, SvgLock, SvgRadio1, SvgRadio2, SvgRadio3, SvgStar2, SvgThumb, SvgToggle2, SvgToggle3 }
}

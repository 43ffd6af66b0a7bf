// Stand-in for the DevExpress library: DevExpress.XtraEditors.Mask.MaskProperties.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Mask
{
    public class MaskProperties
    {
        public string EditMask { get; set; } = "";
        public DevExpress.XtraEditors.Mask.MaskType MaskType { get; set; }
        public bool BeepOnError { get; set; }
        public bool ShowPlaceHolders { get; set; }
        public bool UseMaskAsDisplayFormat { get; set; }
        public DevExpress.XtraEditors.Mask.AutoCompleteType AutoComplete { get; set; }
    }
}

// Stand-in for the DevExpress library: DevExpress.Utils.AppearanceOptions.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class AppearanceOptions
    {
        /// <summary>
        /// Setting appearance values leaves these false here, unlike the library.
        /// </summary>
        public bool UseFont { get; set; }
        public bool UseImage { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBackColor { get; set; }
        public bool UseBorderColor { get; set; }
        public bool UseTextOptions { get; set; }
        public bool UseImageAlign { get; set; }
    }
}

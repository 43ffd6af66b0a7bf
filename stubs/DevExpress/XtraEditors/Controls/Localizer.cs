// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.Localizer.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public class Localizer
    {
        static Localizer active = new Localizer();
        /// <summary>The localizer asked for the editors' texts; a program may set its own.</summary>
        public static Localizer Active { get { return active; } set { active = value ?? new Localizer(); } }
        /// <summary>
        /// Only five ids give a real text here, in English, and any other id gives its enum name,
        /// where the library gives a readable caption.
        /// </summary>
        public virtual string GetLocalizedString(StringId id)
        {
            switch (id)
            {
                case StringId.XtraMessageBoxOkButtonText: return "OK";
                case StringId.XtraMessageBoxCancelButtonText: return "Cancel";
                case StringId.XtraMessageBoxYesButtonText: return "Yes";
                case StringId.XtraMessageBoxNoButtonText: return "No";
                case StringId.LookUpColumnDefaultName: return "Column";
                default: return id.ToString();
            }
        }
    }
}

// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemDateEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemDateEdit : RepositoryItemPopupBase
    {
        public DateTime MinValue { get; set; } = DateTime.MinValue;
        public DateTime MaxValue { get; set; } = DateTime.MaxValue;
        public bool ShowWeekNumbers { get; set; }
        public DevExpress.Utils.DefaultBoolean CalendarTimeEditing { get; set; }
        public RepositoryItemTimeEdit CalendarTimeProperties { get; } = new RepositoryItemTimeEdit();
        public DevExpress.Utils.AppearanceObject AppearanceWeekNumber { get; } = new DevExpress.Utils.AppearanceObject();
    }
}

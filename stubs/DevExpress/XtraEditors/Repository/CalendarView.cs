// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.CalendarView.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public enum CalendarView
    {
        Default, Classic, Vista, TouchUI, Fluent
    }
}

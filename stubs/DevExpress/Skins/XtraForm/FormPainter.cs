// Stand-in for the DevExpress library: DevExpress.Skins.XtraForm.FormPainter.
using System;
using System.Windows.Forms;
using DevExpress.XtraBars.Docking2010.Views.Widget;

namespace DevExpress.Skins.XtraForm
{
    /// <summary>Posts a window system command; to a widget document's container, maximize and restore raise the document's events.</summary>
    public static class FormPainter
    {
        const int ScMaximize = 0xF030, ScRestore = 0xF120;

        public static void PostSysCommand(Control form, IntPtr handle, int command)
        {
            var doc = (Control.FromHandle(handle) as WidgetContainer)?.Document;
            if (doc == null) return;
            if (command == ScMaximize) doc.RaiseMaximized();
            else if (command == ScRestore) doc.RaiseRestored();
        }
    }
}

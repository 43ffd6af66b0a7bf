// Stand-in for the DevExpress library: DevExpress.Utils.MVVM.Services.NavigationService.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.Mvvm;
using DevExpress.XtraBars.Navigation;

namespace DevExpress.Utils.MVVM.Services
{
    /// <summary>Shows views in a navigation frame: Navigate makes the user control whose class is named viewType, hands the
    /// parameter to its view model (ISupportParameter) and this service to its MVVM context, and shows it as the frame's
    /// page; GoBack shows the page before (a page not saved to the journal is left out of it).</summary>
    public class NavigationService : INavigationService
    {
        readonly NavigationFrame frame;
        readonly List<NavigationPage> journal = new List<NavigationPage>();
        NavigationPage current;
        NavigationService(NavigationFrame frame) { this.frame = frame; }
        public static NavigationService Create(IDocumentAdapterFactory factory) { return new NavigationService(factory as NavigationFrame); }

        public void Navigate(string viewType, object parameter, object parentViewModel) { Navigate(viewType, parameter, parentViewModel, true); }
        public void Navigate(string viewType, object parameter, object parentViewModel, bool saveToJournal)
        {
            var type = AppDomain.CurrentDomain.GetAssemblies().Where(a => !a.IsDynamic).SelectMany(a => { try { return a.GetTypes(); } catch (ReflectionTypeLoadException e) { return e.Types.Where(t => t != null); } })
                .FirstOrDefault(t => t.Name == viewType && typeof(Control).IsAssignableFrom(t));
            if (type == null || frame == null) return;
            var view = (Control)Activator.CreateInstance(type);
            foreach (var f in type.GetFields(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Where(f => f.FieldType == typeof(MVVMContext)))
            {
                var context = (MVVMContext)f.GetValue(view);
                if (context == null) continue;
                context.RegisterService(this);
                if (context.ViewModel is ISupportParameter p) p.Parameter = parameter;
            }
            if (current != null && saveToJournal && current.Tag as string != "nojournal") journal.Add(current);
            var page = new NavigationPage { Caption = viewType, Tag = saveToJournal ? null : "nojournal" };
            view.Dock = DockStyle.Fill;
            page.Controls.Add(view);
            frame.Controls.Add(page);
            frame.Pages.Add(page);
            Show(page);
        }
        void Show(NavigationPage page) { current = page; frame.SelectedPage = page; }
        public bool CanGoBack => journal.Count > 0;
        public void GoBack()
        {
            if (!CanGoBack) return;
            var back = journal[journal.Count - 1];
            journal.RemoveAt(journal.Count - 1);
            Show(back);
        }
        /// <summary>The shown view as a document; closing it removes its page.</summary>
        public object Current => current == null ? null : new PageDocument(frame, current);

        sealed class PageDocument : IDocument
        {
            readonly NavigationFrame frame; readonly NavigationPage page;
            public PageDocument(NavigationFrame frame, NavigationPage page) { this.frame = frame; this.page = page; }
            public object Content => page.Controls.Count > 0 ? page.Controls[0] : null;
            public object Title { get { return page.Caption; } set { page.Caption = Convert.ToString(value); } }
            public void Show() { frame.SelectedPage = page; }
            public void Close(bool force = true) { if (frame.SelectedPage == page) return; frame.Pages.Remove(page); frame.Controls.Remove(page); page.Dispose(); }
        }
    }
}

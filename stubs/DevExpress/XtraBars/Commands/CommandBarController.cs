// Stand-in for the DevExpress library: DevExpress.XtraBars.Commands.CommandBarController.
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.ComponentModel;

namespace DevExpress.XtraBars.Commands
{
    /// <summary>Holds the bar items of a control's ribbon; a click on one of them goes to OnItemClick.</summary>
    public class CommandBarController : Component, ISupportInitialize
    {
        public CommandBarController()
        {
            BarItems.CollectionChanged += (s, e) =>
            {
                if (e.Action == NotifyCollectionChangedAction.Add)
                    foreach (BarItem item in e.NewItems) item.ItemClick += (o, a) => OnItemClick(item);
            };
        }
        public CommandBarController(IContainer container) : this() { container?.Add(this); }
        public ObservableCollection<BarItem> BarItems { get; } = new ObservableCollection<BarItem>();
        protected virtual void OnItemClick(BarItem item) { }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

// Stand-in for the DevExpress library: DevExpress.Utils.Menu.IDXMenuManager (what an editor's MenuManager names).


namespace DevExpress.Utils.Menu
{
    public interface IDXMenuManager { }
}

// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Card.CardOptionsView.
namespace DevExpress.XtraGrid.Views.Card
{
    public class CardOptionsView
    {
        public DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum ShowButtonMode { get; set; }
        public bool ShowCardExpandButton { get; set; } = true;
    }
}

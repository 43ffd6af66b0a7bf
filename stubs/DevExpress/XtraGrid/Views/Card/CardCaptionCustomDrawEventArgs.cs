// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Card.CardCaptionCustomDrawEventArgs.
namespace DevExpress.XtraGrid.Views.Card
{
    public class CardCaptionCustomDrawEventArgs : System.EventArgs
    {
        public CardCaptionCustomDrawEventArgs(int rowHandle, string caption) { RowHandle = rowHandle; CardCaption = caption; }
        public int RowHandle { get; }
        public string CardCaption { get; set; }
    }
}

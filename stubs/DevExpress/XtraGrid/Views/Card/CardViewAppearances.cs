// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Card.CardViewAppearances.
namespace DevExpress.XtraGrid.Views.Card
{
    public class CardViewAppearances
    {
        public DevExpress.Utils.AppearanceObject FieldValue { get; } = new DevExpress.Utils.AppearanceObject();
    }
}

// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Card.CardView.
using System;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Views.Card
{
    /// <summary>A view of records as cards; CustomDrawCardCaption asks for the focused card's caption when the focus moves.</summary>
    public class CardView : ColumnView
    {
        public CardView() { FocusedRowChanged += (s, e) => GetCardCaption(FocusedRowHandle); }
        public CardViewAppearances Appearance { get; } = new CardViewAppearances();
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        public GridOptionsFilter OptionsFilter { get; } = new GridOptionsFilter();
        public GridOptionsFind OptionsFind { get; } = new GridOptionsFind();
        public CardOptionsView OptionsView { get; } = new CardOptionsView();
        public int MaximumCardColumns { get; set; }
        public int MaximumCardRows { get; set; }
        public ScrollVisibility VertScrollVisibility { get; set; }
        public event EventHandler<CardCaptionCustomDrawEventArgs> CustomDrawCardCaption;

        /// <summary>The caption of a card, as the CustomDrawCardCaption handler sets it.</summary>
        public string GetCardCaption(int rowHandle)
        {
            var e = new CardCaptionCustomDrawEventArgs(rowHandle, "");
            if (IsValidRowHandle(rowHandle)) CustomDrawCardCaption?.Invoke(this, e);
            return e.CardCaption;
        }

        /// <summary>The first row from startRowHandle whose display text in the column equals text, or InvalidRowHandle.</summary>
        public int LocateByDisplayText(int startRowHandle, GridColumn column, string text)
        {
            for (int i = Math.Max(0, startRowHandle); i < RowCount; i++)
                if (GetRowCellDisplayText(i, column) == text) return i;
            return GridControl.InvalidRowHandle;
        }
    }
}

// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsView.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsView
    {
        public bool ShowColumns { get; set; } = true;
        public bool ShowSummaryFooter { get; set; }
        public bool ShowHorzLines { get; set; } = true;
        public bool ShowVertLines { get; set; } = true;
        public bool ShowIndicator { get; set; } = true;
        public bool ShowRoot { get; set; } = true;
        public bool AutoWidth { get; set; } = true;
        public bool ShowButtons { get; set; } = true;
        public bool ShowFooter { get; set; }
        public bool ShowPreview { get; set; }
        public bool ShowAutoFilterRow { get; set; }
        /// <summary>The tree whose nodes show check boxes when ShowCheckBoxes is set or CheckBoxStyle is not Default.</summary>
        internal TreeList Owner;
        bool showCheckBoxes;
        DefaultNodeCheckBoxStyle checkBoxStyle;
        public bool ShowCheckBoxes { get { return showCheckBoxes; } set { showCheckBoxes = value; Owner?.UpdateCheckBoxes(); } }
        public DefaultNodeCheckBoxStyle CheckBoxStyle { get { return checkBoxStyle; } set { checkBoxStyle = value; Owner?.UpdateCheckBoxes(); } }
        public DrawFocusRectStyle FocusRectStyle { get; set; }
        public ShowFilterPanelMode ShowFilterPanelMode { get; set; }
    }
}

// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditControlOptions.
using System.ComponentModel;
namespace DevExpress.XtraRichEdit
{
    /// <summary>The settings of a rich edit control (kept; the stand-in shows no rulers).</summary>
    public class RichEditControlOptions
    {
        /// <summary>
        /// This stub carries only these nine option groups; DevExpress's RichEditControlOptions
        /// also has groups such as VerticalScrollbar, DocumentCapabilities, Fields and Hyperlinks.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BookmarkOptions Bookmarks { get; } = new BookmarkOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public DocumentSaveOptions DocumentSaveOptions { get; } = new DocumentSaveOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public HorizontalRulerOptions HorizontalRuler { get; } = new HorizontalRulerOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public VerticalRulerOptions VerticalRuler { get; } = new VerticalRulerOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public HorizontalScrollbarOptions HorizontalScrollbar { get; } = new HorizontalScrollbarOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public PrintingOptions Printing { get; } = new PrintingOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public DevExpress.XtraRichEdit.Export.RichEditDocumentExportOptions Export { get; } = new DevExpress.XtraRichEdit.Export.RichEditDocumentExportOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RichEditMailMergeOptions MailMerge { get; } = new RichEditMailMergeOptions();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RichEditBehaviorOptions Behavior { get; } = new RichEditBehaviorOptions();
    }
}

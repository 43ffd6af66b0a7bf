// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Commands.RichEditCommandId.
namespace DevExpress.XtraRichEdit.Commands
{
    /// <summary>Names a rich edit command.</summary>
    public struct RichEditCommandId
    {
        public RichEditCommandId(string name) { Name = name ?? ""; }
        public string Name { get; }
        public static readonly RichEditCommandId FileSave = new RichEditCommandId("FileSave");
        /// <summary>Shows fields' results rather than their codes; the stand-in always shows results.</summary>
        public static readonly RichEditCommandId ShowAllFieldResults = new RichEditCommandId("ShowAllFieldResults");
        public static bool operator ==(RichEditCommandId a, RichEditCommandId b) { return a.Name == b.Name; }
        public static bool operator !=(RichEditCommandId a, RichEditCommandId b) { return a.Name != b.Name; }
        public override bool Equals(object obj) { return obj is RichEditCommandId other && other.Name == Name; }
        public override int GetHashCode() { return (Name ?? "").GetHashCode(); }
        public override string ToString() { return Name; }
    }
}

// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRRichText.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    /// <summary>Keeps its RTF; Text is the plain text of it (read by the framework's RichTextBox), with its embedded fields.</summary>
    public class XRRichText : XRFieldEmbeddableControl, ISupportInitialize
    {
        private string rtf;
        public string Rtf
        {
            get { return rtf; }
            set
            {
                rtf = value;
                try { using (var box = new System.Windows.Forms.RichTextBox()) { box.Rtf = value; base.Text = box.Text; } }
                catch (ArgumentException) { base.Text = value; }
            }
        }
        public string Html { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
        public string SerializableRtfString { get { return Rtf; } set { Rtf = value; } }
        public void LoadFile(string path) { Rtf = System.IO.File.ReadAllText(path); }
        public void LoadFile(System.IO.Stream stream, DevExpress.XtraReports.UI.XRRichTextStreamType type) { using (var r = new System.IO.StreamReader(stream)) { if (type == XRRichTextStreamType.RtfText) Rtf = r.ReadToEnd(); else Text = r.ReadToEnd(); } }
    }
}

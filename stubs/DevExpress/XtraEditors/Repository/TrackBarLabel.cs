// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.TrackBarLabel.
using System;

namespace DevExpress.XtraEditors.Repository
{
    public class TrackBarLabel
    {
        public TrackBarLabel() { Visible = true; }
        public int Value { get; set; }
        public string Label { get; set; }
        public bool Visible { get; set; }
    }
}

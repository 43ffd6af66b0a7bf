// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTrackBar.
using System;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Range and labels of a TrackBarControl; Minimum, Maximum and Orientation go to the control.</summary>
    public class RepositoryItemTrackBar : RepositoryItem
    {
        readonly TrackBar owner;
        int min, max = 10;
        Orientation orientation;
        public RepositoryItemTrackBar() : this(null) { }
        /// <summary>
        /// In this stub, Minimum, Maximum, Orientation and the change and tick settings are written
        /// straight to the WinForms TrackBar passed here, or only kept when it is null; DevExpress
        /// has no such constructor.
        /// </summary>
        public RepositoryItemTrackBar(TrackBar owner)
        {
            this.owner = owner;
            Labels = new TrackBarLabelCollection();
            Appearance = new AppearanceObject(); AppearanceDisabled = new AppearanceObject();
            AppearanceFocused = new AppearanceObject(); AppearanceReadOnly = new AppearanceObject(); LabelAppearance = new AppearanceObject();
        }
        public int Minimum { get { return min; } set { min = value; if (owner != null) owner.Minimum = value; } }
        public int Maximum { get { return max; } set { max = value; if (owner != null) owner.Maximum = value; } }
        public Orientation Orientation { get { return orientation; } set { orientation = value; if (owner != null) owner.Orientation = value; } }
        public int SmallChange { get { return owner != null ? owner.SmallChange : small; } set { small = value; if (owner != null) owner.SmallChange = value; } }
        public int LargeChange { get { return owner != null ? owner.LargeChange : large; } set { large = value; if (owner != null) owner.LargeChange = value; } }
        public int TickFrequency { get { return owner != null ? owner.TickFrequency : tick; } set { tick = value; if (owner != null) owner.TickFrequency = value; } }
        int small = 1, large = 5, tick = 1;
        public bool ShowLabels { get; set; }
        public bool AutoSize { get; set; }
        public TrackBarLabelCollection Labels { get; private set; }
        public AppearanceObject Appearance { get; private set; }
        public AppearanceObject AppearanceDisabled { get; private set; }
        public AppearanceObject AppearanceFocused { get; private set; }
        public AppearanceObject AppearanceReadOnly { get; private set; }
        public AppearanceObject LabelAppearance { get; private set; }
    }
}

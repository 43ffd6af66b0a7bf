/*
 * Context-button options for the camera control that start from their own defaults: half opacity
 * in the normal state and a 5-pixel padding on the top and bottom panels. The properties are
 * redeclared here only so that this class can state its own defaults to the designer. The
 * Reset/ShouldSerialize pairs follow the Windows Forms naming convention that the designer looks
 * up by reflection.
 */
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Camera {
    public class CameraContextButtonOptions : ContextItemCollectionOptions {
        public CameraContextButtonOptions() : this(null) { }
        /// <summary>
        /// Defaults assigned in the constructor. The Reset and ShouldSerialize methods compare
        /// against these same fields, so a change here moves all three together.
        /// </summary>
        float defaultNormalOpacity = 0.5f;
        Padding defaultTopPanelPadding = new Padding(5);
        Padding defaultBottomPanelPadding = new Padding(5);
        public CameraContextButtonOptions(IContextItemCollectionOptionsOwner owner)
            : base(owner) {
            NormalStateOpacity = defaultNormalOpacity;
            TopPanelPadding = defaultTopPanelPadding;
            BottomPanelPadding = defaultBottomPanelPadding;
        }
        /// <summary>
        /// Must stay equal to defaultNormalOpacity, otherwise the designer would treat the
        /// constructor's value as changed and serialize it.
        /// </summary>
        [DefaultValue(0.5f)]
        public new float NormalStateOpacity {
            get { return base.NormalStateOpacity; }
            set { base.NormalStateOpacity = value; }
        }
        void ResetTopPanelPadding() {
            TopPanelPadding = defaultTopPanelPadding;
        }
        /// <summary>
        /// Padding is a struct, so the comparison is by value. For example, a padding of 5 on every
        /// side is not written out, while a padding of 6 is.
        /// </summary>
        bool ShouldSerializeTopPanelPadding() {
            return TopPanelPadding != defaultTopPanelPadding;
        }
        public new Padding TopPanelPadding {
            get { return base.TopPanelPadding; }
            set { base.TopPanelPadding = value; }
        }
        void ResetBottomPanelPadding() {
            BottomPanelPadding = defaultBottomPanelPadding;
        }
        bool ShouldSerializeBottomPanelPadding() {
            return BottomPanelPadding != defaultBottomPanelPadding;
        }
        public new Padding BottomPanelPadding {
            get { return base.BottomPanelPadding; }
            set { base.BottomPanelPadding = value; }
        }
    }
}

/*
 * Holds the appearance settings of a check box: a style, three SVG glyph colors for the checked,
 * unchecked and grayed states, and an SVG image size, each defaulting to its empty or Default
 * value. Each public setter ignores a value equal to the current one and otherwise raises the
 * internal Changed event, so a subscriber hears only about real changes. Assign copies all five
 * fields directly and raises nothing, while Reset goes through the setters. The ShouldSerialize
 * and Reset pairs let designer serialization skip default values, and the
 * ISupportDXSkinColorsSerialization members report that skin colors are serialized and name the
 * three color properties as suppressed localizable properties.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Drawing.Design;
using DevExpress.Utils;
using DevExpress.Utils.Colors;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors {
    [
    TypeConverter(typeof(ExpandableObjectConverter)),
    DesignerSerializer("DevExpress.Utils.Design.DXSkinColorsCodeDomSerializer, " + AssemblyInfo.SRAssemblyDesign, "Microsoft.DotNet.DesignTools.Serialization.CodeDomSerializer, Microsoft.DotNet.DesignTools.Server")
    ]
    public class CheckBoxOptions : ISupportDXSkinColorsSerialization {
        CheckBoxStyle style;
        Color svgColorChecked, svgColorUnchecked, svgColorGrayed;
        Size svgImageSize;  
      
        /// <summary>
        /// These defaults match the DefaultValue attribute and the ShouldSerialize checks, so a new
        /// instance counts as having nothing to serialize.
        /// </summary>
        public CheckBoxOptions() {
            style = CheckBoxStyle.Default;
            svgColorUnchecked = svgColorChecked = svgColorGrayed = Color.Empty;
            svgImageSize = Size.Empty;
        }

        
        [
        DXCategory(CategoryName.Appearance), DefaultValue(CheckBoxStyle.Default),
        Description("")
        ]
        public CheckBoxStyle Style {
            get { return style; }
            set {
                // Equal values return early so that Changed fires only on a real change; the same
                // guard appears in every setter below.
                if(Style == value)
                    return;
                style = value;
                OnPropertyChanged();
            }
        }
        /// <summary>
        /// WinForms serialization finds ShouldSerializeX and ResetX methods by name through
        /// reflection, so these private pairs drive whether the property is written and what the
        /// property grid's Reset does.
        /// </summary>
        bool ShouldSerializeSvgColorChecked() {
            return SvgColorChecked != Color.Empty;
        }
        void ResetSvgColorChecked() {
            SvgColorChecked = Color.Empty;
        }
        [
        DXCategory(CategoryName.Appearance),
        TypeConverter(typeof(DXSkinColorConverter)),
        Editor("DevExpress.Utils.Design.DXForeSkinColorEditor, " + AssemblyInfo.SRAssemblyDesign, typeof(UITypeEditor)),
        Description("")
        ]
        public Color SvgColorChecked {
            get { return svgColorChecked; }
            set {
                if(SvgColorChecked == value)
                    return;
                svgColorChecked = value;
                OnPropertyChanged();
            }
        }
        bool ShouldSerializeSvgColorUnchecked() {
            return SvgColorUnchecked != Color.Empty;
        }
        void ResetSvgColorUnchecked() {
            SvgColorUnchecked = Color.Empty;
        }
        [
        DXCategory(CategoryName.Appearance),
        TypeConverter(typeof(DXSkinColorConverter)),
        Editor("DevExpress.Utils.Design.DXForeSkinColorEditor, " + AssemblyInfo.SRAssemblyDesign, typeof(UITypeEditor)),
        Description("")
        ]
        public Color SvgColorUnchecked {
            get { return svgColorUnchecked; }
            set {
                if(SvgColorUnchecked == value)
                    return;
                svgColorUnchecked = value;
                OnPropertyChanged();
            }
        }
        bool ShouldSerializeSvgColorGrayed() {
            return SvgColorGrayed != Color.Empty;
        }
        void ResetSvgColorGrayed() {
            SvgColorGrayed = Color.Empty;
        }
        [
        DXCategory(CategoryName.Appearance),
        TypeConverter(typeof(DXSkinColorConverter)),
        Editor("DevExpress.Utils.Design.DXForeSkinColorEditor, " + AssemblyInfo.SRAssemblyDesign, typeof(UITypeEditor)),
        Description("")
        ]
        public Color SvgColorGrayed {
            get { return svgColorGrayed; }
            set {
                if(SvgColorGrayed == value)
                    return;
                svgColorGrayed = value;
                OnPropertyChanged();
            }
        }
        bool ShouldSerializeSvgImageSize() {
            return SvgImageSize != Size.Empty;
        }
        void ResetSvgImageSize() {
            SvgImageSize = Size.Empty;
        }
        [
        DXCategory(CategoryName.Appearance),
        Description("")
        ]
        public Size SvgImageSize {
            get { return svgImageSize; }
            set {
                if(SvgImageSize == value)
                    return;
                svgImageSize = value;
                OnPropertyChanged();
            }
        }
        /// <summary>
        /// A virtual hook behind the explicit interface property; by default it always asks for
        /// skin colors to be serialized.
        /// </summary>
        protected virtual bool ShouldSerializeDXSkinColors() {
            return true;
        }
        protected virtual string[] GetSuppressedLocalizableProperties() {
            return new string[] { "SvgColorChecked", "SvgColorUnchecked", "SvgColorGrayed" };
        }
        bool ISupportDXSkinColorsSerialization.ShouldSerialize { get { return ShouldSerializeDXSkinColors(); } }
        string[] ISupportDXSkinColorsSerialization.SuppressedLocalizableProperties { get { return GetSuppressedLocalizableProperties(); } }

        internal event EventHandler Changed;
       
        /// <summary>
        /// A null source is ignored. Fields are written directly, so no Changed event is raised,
        /// and a caller that needs a repaint must trigger it itself.
        /// </summary>
        public void Assign(CheckBoxOptions options) {
            if(options == null)
                return;
            style = options.Style;
            svgColorChecked = options.SvgColorChecked;
            svgColorUnchecked = options.SvgColorUnchecked;
            svgColorGrayed = options.SvgColorGrayed;
            svgImageSize = options.SvgImageSize;
        }
        void OnPropertyChanged() {
            if(Changed != null)
                Changed(this, EventArgs.Empty);
        }
        /// <summary>
        /// Returning an empty string leaves the text blank where this expandable object is shown as
        /// a single value.
        /// </summary>
        public override string ToString() {
            return string.Empty;
        }
        /// <summary>
        /// True as soon as any one value differs from its default, for example when only
        /// SvgImageSize is set to 16x16 and everything else is left empty.
        /// </summary>
        internal bool ShouldSerialize() {
            return Style != CheckBoxStyle.Default || ShouldSerializeSvgColorChecked() || ShouldSerializeSvgColorUnchecked() || ShouldSerializeSvgColorGrayed() || ShouldSerializeSvgImageSize();
        }
        /// <summary>
        /// Each step goes through a setter, so Changed is raised once for every value that was not
        /// already at its default, and not at all when everything was already default.
        /// </summary>
        internal void Reset() {
            Style = CheckBoxStyle.Default;
            ResetSvgColorChecked();
            ResetSvgColorGrayed();
            ResetSvgColorUnchecked();
            ResetSvgImageSize();
        }
    }
}

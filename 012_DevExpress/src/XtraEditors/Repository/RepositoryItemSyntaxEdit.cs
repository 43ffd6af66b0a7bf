/*
 * Provides a syntax-highlighting memo editor's repository item and a property-grid converter for
 * time-span editor items. The syntax item gives every instance one shared monospaced default font
 * and its own view info and appearance objects. It rewrites line breaks in incoming string edit
 * values to CRLF, and creates its scroll-annotation options on first access. The converter hides a
 * fixed set of time-part properties when the item's mask is a time-span mask.
 */
using DevExpress.Utils;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Repository.Native;
using DevExpress.XtraEditors.SpellChecker;
using DevExpress.XtraEditors.SyntaxEditor;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Linq;

namespace DevExpress.XtraEditors.Repository
{
    [ToolboxItem(false)]
    public class RepositoryItemSyntaxEdit : RepositoryItemMemoEdit, IAppearanceOwner, IAppearanceDefaultFontProvider
    {
        /// <summary>
        /// Static, so all syntax items share this one Font object.
        /// </summary>
        internal static readonly Font defaultFont = new Font("Consolas", 10f);
        Font IAppearanceDefaultFontProvider.DefaultFont
        {
            get { return defaultFont; }
            // The setter ignores its value, so this default cannot be replaced through the
            // interface.
            set { }
        }

        public override BaseEditViewInfo CreateViewInfo()
        {
            return new SyntaxEditViewInfo(this);
        }

        protected override DevExpress.Utils.AppearanceObject CreateAppearanceCore(string name)
        {
            return new AppearanceObject(this, null, name);
        }

        SyntaxEdit OwnerEditCore
        {
            get { return OwnerEdit as SyntaxEdit; }
        }

        /// <summary>
        /// Non-string values go to the base parser unchanged.
        /// </summary>
        protected internal override object DoParseEditValue(object val, out bool handled)
        {
            string str = val as string;
            if (str == null)
                return base.DoParseEditValue(val, out handled);
            // Conversion is skipped when there is no SyntaxEdit owner or while that owner updates
            // its mask box internally.
            if (OwnerEditCore != null && !OwnerEditCore.IsMaskBoxUpdateInternal && LineBreakConverter.Default.ShouldConvertToCRLF(str))
                str = LineBreakConverter.Default.ConvertToCRLF(str);
            return base.DoParseEditValue(str, out handled);
        }

        /// <summary>
        /// The designer finds this pair by naming convention; the owner passed in may be null.
        /// </summary>
        bool ShouldSerializeScrollAnnotationsOptions()
        {
            return ScrollAnnotationsOptions.ShouldSerializeInternal(OwnerEditCore);
        }
        void ResetScrollAnnotationsOptions()
        {
            ScrollAnnotationsOptions.Reset();
        }

        /// <summary>
        /// Stays null until ScrollAnnotationsOptions is first read.
        /// </summary>
        SyntaxEditScrollAnnotationsOptions scrollAnnotationsOptions;

        [DXCategory(CategoryName.Appearance), Description("")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public SyntaxEditScrollAnnotationsOptions ScrollAnnotationsOptions
        {
            get
            {
                // Lazy creation gives each item its own options bound to it.
                if (scrollAnnotationsOptions == null)
                    scrollAnnotationsOptions = CreateScrollAnnotationsOptions();
                return scrollAnnotationsOptions;
            }
        }

        /// <summary>
        /// Virtual, so derived items can return a subclass.
        /// </summary>
        protected virtual SyntaxEditScrollAnnotationsOptions CreateScrollAnnotationsOptions()
        {
            return new SyntaxEditScrollAnnotationsOptions(this);
        }
    }

    public class RepositoryItemTimeSpanEditConverter : ExpandableObjectConverter
    {
        public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes)
        {

            // The value must be a RepositoryItemTimeSpanEdit, or this cast throws.
            RepositoryItemTimeSpanEdit te = (RepositoryItemTimeSpanEdit)value;
            PropertyDescriptorCollection baseCollection = base.GetProperties(context, value, attributes);

            // For example, with a TimeSpan mask the grid loses MaxHours, while any other mask
            // keeps the full base list.
            if (te.Mask.MaskType == DevExpress.XtraEditors.Mask.MaskType.TimeSpan || te.Mask.MaskType == DevExpress.XtraEditors.Mask.MaskType.TimeSpanAdvancingCaret)
            {
                PropertyDescriptorCollection col = new PropertyDescriptorCollection(null, false);
                foreach (PropertyDescriptor prop in baseCollection)
                {
                    // Matching is by DisplayName, exact and case-sensitive.
                    if (!IgnoredProperties.Contains(prop.DisplayName))
                        col.Add(prop);
                }
                return col;
            }

            return baseCollection;
        }
        private string[] IgnoredProperties =
        {
            "AllowEditDays"        , "AllowEditHours"        , "AllowEditMinutes"        , "AllowEditSeconds"          , "AllowEditMilliseconds",
            "MaxDays"              , "MaxHours"              , "MaxMinutes"              , "MaxSeconds"                , "MaxMilliseconds",
            "MinDays"              , "MinHours"              , "MinMinutes"              , "MinSeconds"                , "MinMilliseconds",
            "TimeEditStyle"
        };
    }

}

/*
 * Holds file upload limits and filters, exposed to the designer and through IFileUploadSettings.
 * The defaults are a maximum size of 15000000 and a maximum of 3 files. Both string lists are
 * created on first access, so they never read as null. Their Reset methods empty the lists in
 * place rather than replacing them.
 */
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.AIIntegration.Blazor.Chat.Internal;
using DevExpress.Utils.Controls;

namespace DevExpress.AIIntegration.WinForms.Chat
{
    public class OptionsFileUpload : BaseOptions, IFileUploadSettings
    {
        /// <summary>
        /// Used by both the initializer and DefaultValue, so the designer sees the starting value
        /// as the default and does not serialize it.
        /// </summary>
        const int DefaultMaxFileSize = 15000000;
        const int DefaultMaxFileCount = 3;
        /// <summary>
        /// Stays null until AllowedFileExtensions is first read.
        /// </summary>
        List<string> allowedFileExtensions;
        List<string> fileTypeFilter;

        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.OptionsFileUpload,MaxFileSize")]
        [DefaultValue(DefaultMaxFileSize)]
        public int MaxFileSize { get; set; } = DefaultMaxFileSize;

        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.OptionsFileUpload,MaxFileCount")]
        [DefaultValue(DefaultMaxFileCount)]
        public int MaxFileCount { get; set; } = DefaultMaxFileCount;

        /// <summary>
        /// Content serialization makes the designer add items to the existing list, which a
        /// get-only property needs.
        /// </summary>
        [Editor(typeof(DevExpress.Utils.Design.DXStringCollectionEditor), typeof(System.Drawing.Design.UITypeEditor))]
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.OptionsFileUpload,AllowedFileExtensions")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public List<string> AllowedFileExtensions => allowedFileExtensions ?? (allowedFileExtensions = new List<string>());

        /// <summary>
        /// The ResetX naming lets the property grid's Reset command find this method and clear the
        /// list.
        /// </summary>
        void ResetAllowedFileExtensions() { AllowedFileExtensions.Clear(); }
        [Editor(typeof(DevExpress.Utils.Design.DXStringCollectionEditor), typeof(System.Drawing.Design.UITypeEditor))]
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.OptionsFileUpload,FileTypeFilter")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public List<string> FileTypeFilter => fileTypeFilter ?? (fileTypeFilter = new List<string>());
        void ResetFileTypeFilter() { FileTypeFilter.Clear(); }

        /// <summary>
        /// Exposes the base ShouldSerialize result to other code in the assembly and to derived
        /// types.
        /// </summary>
        protected internal bool ShouldSerializeCore() { return base.ShouldSerialize(); }
    }
}

/*
 * Describes an item type that a collection editor can offer, with an optional display name and
 * image. The type comes either directly or from a "TypeName, AssemblyName" string, and
 * GetItemTypeInfo packages the type, resolved image and name into an ItemTypeInfo.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using DevExpress.Data.Internal;
using DevExpress.Utils.Design;

namespace DevExpress.Utils.Design {
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Property, AllowMultiple = true)]
    public class DXCollectionEditorItemInfoAttribute : Attribute {
        public DXCollectionEditorItemInfoAttribute(Type itemType) {
            Type = itemType;
        }
        public DXCollectionEditorItemInfoAttribute(string itemTypeQualifiedName) {
            Type = Parse(itemTypeQualifiedName, (a, typeName) => SafeTypeResolver.GetKnownType(a, typeName, false));
        }
        public Type Type { get; private set; }
        /// <summary>
        /// Keying TypeId on the type's full name lets several instances on one target, each for a
        /// different type, coexist instead of being merged as duplicates.
        /// </summary>
        public override object TypeId { get { return Type != null ? (object)Type.FullName : base.TypeId; } }
        public string Image { get; set; }
        public string ImageUri { get; set; }
        public string DisplayName { get; set; }
        public DXCollectionEditorBase.ItemTypeInfo GetItemTypeInfo() {
            Image image = null;
            // ImageUri wins over Image, and if both are empty the image stays null.
            if(!string.IsNullOrEmpty(ImageUri)) {
                DxImageUri uri = new DxImageUri(ImageUri);
                image = uri.GetImage();
            } else if(!string.IsNullOrEmpty(Image)) {
                image = Parse(Image, (a, imageName) => DevExpress.Utils.ResourceImageHelperCore.CreateImageFromResources(imageName, a));
            }
            return new DXCollectionEditorBase.ItemTypeInfo() { Type = Type, Image = image, DisplayName = DisplayName };
        }
        static readonly char[] splitChars = new char[] { ',' };
        /// <summary>
        /// For example, "MyNs.Item, MyAsm" yields object name "MyNs.Item" and assembly "MyAsm".
        /// Text with no comma throws, and any parts after the second are ignored.
        /// </summary>
        static T Parse<T>(string path, Func<Assembly, string, T> getObject) {
            var parsed = path.Split(splitChars, StringSplitOptions.RemoveEmptyEntries);
            var objectName = parsed[0].Trim();
            var assemblyName = parsed[1].Trim();
            var assembly = SafeTypeResolver.GetOrLoadAssembly(assemblyName, false);
            return getObject(assembly, objectName);
        }
    }
}

/*
 * Holds the mask designer's catalog, read from XML, with one entry per mask manager type giving
 * its description, help links, standard specifiers and custom placeholders. GetMaskManagerInfo
 * finds an entry by the manager type's short name, turns its help names into link markup through
 * Prepare, and caches it per type. Merge folds entries loaded from user files into this catalog.
 * Non-empty user text overrides the built-in text, and user specifiers and placeholders are
 * appended and tagged with the DesignInfo they came from. GetSpecifiers and GetPlaceholders turn
 * entries into the editor's StandardMaskSpecifier and CustomPlaceholder objects, and each
 * specifier's Values string drives the preview text built in GetPreviews.
 */
#nullable disable
using DevExpress.Data.Mask;
using DevExpress.Data.Mask.MaskManager.ManagerInfo;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using System.Xml;
using System.Xml.Serialization;

namespace DevExpress.XtraEditors.Mask.Design {
    public partial class MaskSettingsForm {
        /// <summary>The mask design info.</summary>
        public sealed class DesignInfo {
            /// <summary>
            /// Known types handed to the XML serializer along with DesignInfo whenever a catalog is
            /// read or written.
            /// </summary>
            [XmlIgnore]
            internal static Type[] ExtraTypes = new Type[] {
                typeof(MaskManagerInfo), typeof(MaskManagerInfo.Element), typeof(MaskManagerInfo.Placeholder), typeof(MaskManagerInfo.Specifier)
            };

            /// <summary>
            /// Cache keyed by mask manager type and filled lazily by GetMaskManagerInfo; it belongs
            /// to this DesignInfo instance and is not serialized.
            /// </summary>
            [XmlIgnore]
            readonly Dictionary<Type, MaskManagerInfo> managerInfos = new Dictionary<Type, MaskManagerInfo>();

            /// <summary>The mask manager info.</summary>
            public sealed class MaskManagerInfo {
                /// <summary>
                /// Visible text of every hyperlink that MakeLink produces.
                /// </summary>
                const string helpLinkDisplayName = "Learn more online";

                /// <summary>
                /// Matched against the short Type.Name of a mask manager type, not its full name,
                /// both in lookups and in merges.
                /// </summary>
                [XmlAttribute]
                public string Type;
                [XmlAttribute]
                public string Description;
                [XmlAttribute]
                public string Help;
                [XmlAttribute]
                public string StandardSpecifiersHelp;
                [XmlAttribute]
                public string CustomPlaceholdersHelp;
                [XmlAttribute]
                public string AdvancedSettingsHelp;
                /// <summary>
                /// Standard specifiers; after a merge the built-in items come first and the user
                /// items follow them.
                /// </summary>
                [XmlArray, XmlArrayItem(typeof(Specifier))]
                public Specifier[] Specifiers;
                [XmlArray, XmlArrayItem(typeof(Placeholder))]
                public Placeholder[] Placeholders;

                /// <summary>
                /// Fallback for placeholders whose IsMaskPart attribute is missing or is not a
                /// valid boolean; GetPlaceholders reads it.
                /// </summary>
                [DefaultValue(false)]
                [XmlAttribute]
                public bool DefaultIsMaskPart;

                /// <summary>
                /// Turns raw help topic names into hyperlink markup. It is called once per entry
                /// through the cache in GetMaskManagerInfo, and on user entries when merging, so
                /// values that are already markup are left as they are.
                /// </summary>
                internal MaskManagerInfo Prepare() {
                    Help = MakeLink(Help);
                    StandardSpecifiersHelp = MakeLink(StandardSpecifiersHelp);
                    CustomPlaceholdersHelp = MakeLink(CustomPlaceholdersHelp);
                    AdvancedSettingsHelp = MakeLink(AdvancedSettingsHelp);
                    return this;
                }

                /// <summary>
                /// Overlays a user entry of the same Type onto this one. Each text field is
                /// replaced only when the user value is non-empty, so a user file can omit fields
                /// and keep the built-in ones. Specifier and placeholder arrays are concatenated
                /// rather than replaced. When the user entry brings items, this entry's own array
                /// must not be null, because its Length is read.
                /// </summary>
                internal void Merge(MaskManagerInfo userInfo, DesignInfo userDesignInfo) {
                    Description = string.IsNullOrEmpty(userInfo.Description) ? Description : userInfo.Description;
                    Help = string.IsNullOrEmpty(userInfo.Help) ? Help : userInfo.Help;
                    StandardSpecifiersHelp = string.IsNullOrEmpty(userInfo.StandardSpecifiersHelp) ? StandardSpecifiersHelp : userInfo.StandardSpecifiersHelp;
                    CustomPlaceholdersHelp = string.IsNullOrEmpty(userInfo.CustomPlaceholdersHelp) ? CustomPlaceholdersHelp : userInfo.CustomPlaceholdersHelp;
                    AdvancedSettingsHelp = string.IsNullOrEmpty(userInfo.AdvancedSettingsHelp) ? AdvancedSettingsHelp : userInfo.AdvancedSettingsHelp;

                    // Example: 3 built-in and 2 user specifiers give a new array of 5, with the
                    // user items at indexes 3 and 4. Each user item is given userDesignInfo so
                    // that later saves and deletes know which file it belongs to.
                    if (userInfo.Specifiers != null && userInfo.Specifiers.Length != 0) {
                        Specifier[] specifiers = new Specifier[Specifiers.Length + userInfo.Specifiers.Length];
                        for (int i = 0; i < Specifiers.Length; i++)
                            specifiers[i] = Specifiers[i];
                        for (int i = 0; i < userInfo.Specifiers.Length; i++) {
                            userInfo.Specifiers[i].UserDesignInfo = userDesignInfo;
                            specifiers[i + Specifiers.Length] = userInfo.Specifiers[i];
                        }
                        Specifiers = specifiers;
                    }

                    // Same concatenation and tagging for placeholders.
                    if (userInfo.Placeholders != null && userInfo.Placeholders.Length != 0) {
                        Placeholder[] placeholders = new Placeholder[Placeholders.Length + userInfo.Placeholders.Length];
                        for (int i = 0; i < Placeholders.Length; i++)
                            placeholders[i] = Placeholders[i];
                        for (int i = 0; i < userInfo.Placeholders.Length; i++) {
                            userInfo.Placeholders[i].UserDesignInfo = userDesignInfo;
                            placeholders[i + Placeholders.Length] = userInfo.Placeholders[i];
                        }
                        Placeholders = placeholders;
                    }
                }

                /// <summary>
                /// Wraps each specifier for the editor and computes its preview text right away.
                /// The Tag tuple pairs the owning user DesignInfo with the source Specifier. That
                /// owner is null for items read straight from the built-in catalog, because
                /// UserDesignInfo is not serialized. DistinctSpecifiers and the save and delete
                /// paths read the tuple back. Specifiers must be non-null here.
                /// </summary>
                internal StandardMaskSpecifier[] GetSpecifiers() {
                    StandardMaskSpecifier[] specifiers = new StandardMaskSpecifier[Specifiers.Length];
                    for (int i = 0; i < specifiers.Length; i++) {
                        var spec = Specifiers[i];
                        specifiers[i] = new StandardMaskSpecifier(
                            null,
                            spec.Name, spec.Value, spec.GetPreviews()) {
                            Tag = new Tuple<DesignInfo, Specifier>(spec.UserDesignInfo, spec)
                        };
                    }
                    return specifiers;
                }

                /// <summary>
                /// Returns null rather than an empty array when there are no placeholders.
                /// </summary>
                internal CustomPlaceholder[] GetPlaceholders() {
                    if (Placeholders == null || Placeholders.Length == 0)
                        return null;

                    CustomPlaceholder[] placeholders = new CustomPlaceholder[Placeholders.Length];

                    for (int i = 0; i < placeholders.Length; i++) {
                        var spec = Placeholders[i];
                        // A placeholder's own IsMaskPart wins; otherwise the entry-wide
                        // DefaultIsMaskPart applies.
                        var isMaskPart = spec.IsMaskPart.GetValueOrDefault(DefaultIsMaskPart);
                        placeholders[i] = new CustomPlaceholder(
                            null,
                            spec.Name, spec.Value, isMaskPart) {
                            Tag = spec
                        };
                    }
                    return placeholders;
                }

                /// <summary>
                /// Turns a help topic name into link markup. Names with a known prefix replace the
                /// topic id in the base address with a type-specific id. The first StartsWith test
                /// that matches decides the result, so the order of the checks matters.
                /// </summary>
                static string MakeLink(string link) {
                    const string helpLinkPrefix = "https://docs.devexpress.com/WindowsForms/1498/controls-and-libraries/editors-and-simple-controls/common-editor-features-and-concepts/masks/mask-type-";
                    const string helpTopicId = "1498";

                    // Empty values, full https URLs and finished link markup are passed through
                    // unchanged.
                    if (string.IsNullOrEmpty(link) || link.StartsWith("https://") || link.StartsWith("<href="))
                        return link;

                    if (link.StartsWith("date-time"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "1497") + link + @">" + helpLinkDisplayName + @"</href>";
                    if (link.StartsWith("date-time-offset"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "1497") + link + @">" + helpLinkDisplayName + @"</href>";
                    if (link.StartsWith("date-only"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "1497") + link + @">" + helpLinkDisplayName + @"</href>";
                    if (link.StartsWith("time-only"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "1497") + link + @">" + helpLinkDisplayName + @"</href>";
                    if (link.StartsWith("simplefied-regular"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "1499") + link + @">" + helpLinkDisplayName + @"</href>";
                    if (link.StartsWith("simple"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "1500") + link + @">" + helpLinkDisplayName + @"</href>";
                    if (link.StartsWith("extended-regular"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "1501") + link + @">" + helpLinkDisplayName + @"</href>";
                    if (link.StartsWith("timespan"))
                        return @"<href=" + helpLinkPrefix.Replace(helpTopicId, "401199") + link + @">" + helpLinkDisplayName + @"</href>";
                    // Names that match none of the prefixes are appended to the base address with
                    // its topic id unchanged.
                    return @"<href=" + helpLinkPrefix + link + @">" + helpLinkDisplayName + @"</href>";
                }

                /// <summary>Represents a base class for mask specifier and placeholder items.</summary>
                public abstract class Element {
                    /// <summary>
                    /// Display name of the item; together with Value and, for specifiers, Values,
                    /// it decides specifier equality.
                    /// </summary>
                    [XmlAttribute]
                    public string Name;
                    /// <summary>
                    /// Mask text of the item; GetPreviews also uses it as the format when no
                    /// per-entry format is given.
                    /// </summary>
                    [XmlAttribute]
                    public string Value;

                    /// <summary>
                    /// The user DesignInfo the item was merged from or created in; it stays null
                    /// for items read from the built-in catalog because it is never serialized.
                    /// </summary>
                    [XmlIgnore]
                    internal DesignInfo UserDesignInfo;
                }

                /// <summary>Represents the custom mask placeholder item. (Inherits from <see cref="T:DevExpress.XtraEditors.Mask.Design.MaskSettingsForm.DesignInfo.MaskManagerInfo.Element" />.)</summary>
                public sealed class Placeholder : Element, IXmlSerializable {
                    /// <summary>
                    /// Defaults to Value when the attribute is absent (see ReadXml).
                    /// </summary>
                    [XmlAttribute]
                    public string Variants;

                    /// <summary>
                    /// Stays null unless the XML has a parsable IsMaskPart attribute, so that
                    /// GetPlaceholders can fall back to DefaultIsMaskPart; for that reason ReadXml
                    /// reads it by hand instead of mapping it as an attribute.
                    /// </summary>
                    [XmlIgnore]
                    public bool? IsMaskPart;
                    [XmlAttribute]
                    public string Type;

                    #region IXmlSerializable Members
                    System.Xml.Schema.XmlSchema IXmlSerializable.GetSchema() { return null; }

                    /// <summary>
                    /// Reads the element's attributes by hand and applies defaults: Variants falls
                    /// back to Value and Type to "Metacharacter". The final Read moves the reader
                    /// past the current node so the array deserializer continues with the next
                    /// item.
                    /// </summary>
                    void IXmlSerializable.ReadXml(XmlReader reader) {
                        Name = reader.GetAttribute("Name");
                        Value = reader.GetAttribute("Value");
                        Variants = reader.GetAttribute("Variants") ?? Value;
                        Type = reader.GetAttribute("Type") ?? "Metacharacter";
                        string isMaskPart = reader.GetAttribute("IsMaskPart");
                        if (!string.IsNullOrEmpty(isMaskPart) && bool.TryParse(isMaskPart, out bool flag))
                            IsMaskPart = flag;
                        reader.Read();
                    }

                    /// <summary>
                    /// Writing is not supported, so placeholders can be loaded from XML but the
                    /// serializer cannot write them back.
                    /// </summary>
                    void IXmlSerializable.WriteXml(XmlWriter writer) { throw new NotSupportedException(); }
                    #endregion
                }

                /// <summary>Represents the mask specifier item. (Inherits from <see cref="T:DevExpress.XtraEditors.Mask.Design.MaskSettingsForm.DesignInfo.MaskManagerInfo.Element" />.)</summary>
                public sealed class Specifier : Element, IEquatable<Specifier> {
                    /// <summary>
                    /// Semicolon-separated formats, matched by position to the entries of Values;
                    /// when absent, every preview uses Value as its format.
                    /// </summary>
                    [XmlAttribute]
                    public string Formats;
                    [XmlAttribute]
                    public string Values;
                    [XmlAttribute]
                    public string MetacharacterType;
                    [XmlAttribute]
                    public string Variants;

                    public Specifier() { }

                    #region Methods
                    [XmlIgnore]
                    static readonly char[] splitChars = new[] { ';' };

                    internal string GetPreviews() {
                        string[] values = Values.Split(splitChars, StringSplitOptions.RemoveEmptyEntries);
                        // Without Formats, an array of nulls of the same length makes every lookup
                        // fall back to Value.
                        string[] formats = !string.IsNullOrEmpty(Formats) ? Formats.Split(splitChars, StringSplitOptions.RemoveEmptyEntries) : new string[values.Length];
                        for (int i = 0; i < values.Length; i++) {
                            string expression = values[i];
                            if (string.IsNullOrEmpty(expression) || expression.Length < 2)
                                values[i] = string.Empty;
                            else {
                                char preview = expression[0];
                                // Drops the type letter and the separator character that follows
                                // it.
                                expression = expression.Substring(2, expression.Length - 2);
                                if ((string.IsNullOrEmpty(expression) ? defaulMap : map).TryGetValue(preview, out Func<string, string, string> func))
                                    values[i] = func(expression, formats[i] ?? Value);
                            }
                        }
                        return string.Join(Environment.NewLine, values);
                    }

                    /// <summary>
                    /// Returns the sample text of the first entry only, without its two-character
                    /// prefix: "s@abc;s@def" gives "abc". No entries, or a first entry that is too
                    /// short, give an empty string.
                    /// </summary>
                    internal string GetStringValue() {
                        string[] values = Values.Split(splitChars, StringSplitOptions.RemoveEmptyEntries);
                        if (values.Length == 0)
                            return string.Empty;

                        string value = values[0];
                        if (string.IsNullOrEmpty(value) || value.Length < 2)
                            return string.Empty;

                        return value.Substring(2, value.Length - 2);
                    }

                    /// <summary>
                    /// Parsers keyed by type code, for entries that carry sample text. All parsing
                    /// uses the invariant culture, so sample numbers and dates in the XML do not
                    /// depend on culture, while the mask managers format with the current culture.
                    /// </summary>
                    [XmlIgnore]
                    static readonly Dictionary<char, Func<string, string, string>> map = new Dictionary<char, Func<string, string, string>> {
                        { 's', (x, f) => x},
                        { 'B', (x, f) => GetPreview(Convert.ToBoolean(x, CultureInfo.InvariantCulture), f, (v) => v.ToString()) },
                        { 'b', (x, f) => GetPreview(Convert.ToByte(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'i', (x, f) => GetPreview(Convert.ToInt32(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'l', (x, f) => GetPreview(Convert.ToInt64(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'd', (x, f) => GetPreview(Convert.ToDouble(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'f', (x, f) => GetPreview(Convert.ToSingle(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'm', (x, f) => GetPreview(Convert.ToDecimal(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'D', (x, f) => GetPreview(DateTime.Parse(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'T', (x, f) => GetPreview(TimeSpan.Parse(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'K', (x, f) => GetPreview(DateTimeOffset.Parse(x, CultureInfo.InvariantCulture), f, (v) => v.ToString(f)) },
                        { 'X', (x, f) => GetPreview(DateOnly.Parse(x, CultureInfo.InvariantCulture, DateTimeStyles.None), f, (v) => v.ToString(f)) },
                        { 'Y', (x, f) => GetPreview(TimeOnly.Parse(x, CultureInfo.InvariantCulture, DateTimeStyles.None), f, (v) => v.ToString(f)) }
                    };

                    /// <summary>
                    /// Used when an entry has a code but no sample text. The preview value comes
                    /// from the form's fixed Preview fields, so only the date and time codes are
                    /// covered.
                    /// </summary>
                    [XmlIgnore]
                    static readonly Dictionary<char, Func<string, string, string>> defaulMap = new Dictionary<char, Func<string, string, string>> {
                        { 'T', (x, f) => GetPreview(PreviewTimeSpan, f, (v) => v.ToString(f)) },
                        { 'D', (x, f) => GetPreview(PreviewDateTime, f, (v) => v.ToString(f)) },
                        { 'K', (x, f) => GetPreview(PreviewDateTimeOffset, f, (v) => v.ToString(f)) },
                        { 'X', (x, f) => GetPreview(PreviewDateOnly, f, (v) => v.ToString(f)) },
                        { 'Y', (x, f) => GetPreview(PreviewTimeOnly, f, (v) => v.ToString(f)) }
                    };

                    /// <summary>
                    /// Formats a value through a real mask manager when one is registered for its
                    /// type, so the preview matches what an editor would show; all numeric types
                    /// share the int entry. If no manager applies, or the manager yields empty
                    /// text, the plain ToString fallback is used. Any exception from either path
                    /// gives an empty preview.
                    /// </summary>
                    static string GetPreview<TValue>(TValue value, string mask, Func<TValue, string> getDefaultFormat) {
                        try {
                            if (value != null) {
                                var valueType = Nullable.GetUnderlyingType(typeof(TValue)) ?? typeof(TValue);
                                if (DefaultEditorsRepository.IsNumeric(valueType, out _)) 
                                    valueType = typeof(int);

                                string displayText = GetMaskManagerDisplayText(value, mask, valueType);
                                if (!string.IsNullOrEmpty(displayText))
                                    return displayText;
                            }

                            return getDefaultFormat(value);
                        } catch {
                            return string.Empty;
                        }
                    }

                    /// <summary>
                    /// Creates a new mask manager for the mask, seeds it with the value and reads
                    /// its display text. An unregistered type or a manager that throws gives an
                    /// empty string, which makes GetPreview use its fallback.
                    /// </summary>
                    static string GetMaskManagerDisplayText<TValue>(TValue value, string mask, Type valueType) {
                        string displayText;
                        if (maskManagersMap.TryGetValue(valueType, out var maskProvider)) {
                            try {
                                var maskManager = maskProvider(mask);
                                maskManager.SetInitialEditValue(value);
                                displayText = maskManager.DisplayText;
                            } catch {
                                displayText = string.Empty;
                            }
                        } else {
                            return string.Empty;
                        }
                        return displayText;
                    }

                    /// <summary>
                    /// Factories keyed by value type; each call builds a fresh manager for the
                    /// given mask.
                    /// </summary>
                    [XmlIgnore]
                    static readonly Dictionary<Type, Func<string, MaskManager>> maskManagersMap = new Dictionary<Type, Func<string, MaskManager>> {
                        { typeof(int), (mask) => new NumericMaskManager(mask, CultureInfo.CurrentCulture, true) },
                        { typeof(TimeSpan), (mask) => new TimeSpanMaskManager(mask, default(bool?), new TimeSpanCultureInfo(), true, false, true, TimeSpanMaskInputMode.Unrestricted, true, default(TimeSpanMaskPart?), true, default(bool?), default(TimeSpan)) },
                        { typeof(DateTime), (mask) => new DateTimeMaskManager(mask, default(bool?), CultureInfo.CurrentCulture, true, default(bool?), default(DateTime?)) },
                        { typeof(DateOnly), (mask) => new DateOnlyMaskManager(mask, default(bool?), CultureInfo.CurrentCulture, true, default(bool?)) },
                        { typeof(TimeOnly), (mask) => new TimeOnlyMaskManager(mask, default(bool?), CultureInfo.CurrentCulture, true, default(bool?)) },
                        { typeof(DateTimeOffset), (mask) => new DateTimeOffsetMaskManager(mask, default(bool?), CultureInfo.CurrentCulture, true, default(bool?)) }
                    };
                    #endregion

                    #region IEquatable<Specifier> Members
                    /// <summary>
                    /// Compares Value, Name and Values only; Formats, MetacharacterType, Variants
                    /// and UserDesignInfo are ignored. The form's Remove helper and its delete path
                    /// find specifiers through this comparison.
                    /// </summary>
                    public bool Equals(Specifier specifier) {
                        if (specifier == this) return true;
                        if (specifier == null) return false;
                        return Value == specifier.Value && Name == specifier.Name && Values == specifier.Values;
                    }

                    public override bool Equals(object obj) {
                        return Equals(obj as Specifier);
                    }

                    public override int GetHashCode() {
                        return base.GetHashCode();
                    }
                    #endregion

                    /// <summary>
                    /// Used when a user creates a specifier; initValue becomes the Values preview
                    /// string built by the form's GetValue.
                    /// </summary>
                    public Specifier(DesignInfo designInfo, string name, string value, string initValue) {
                        this.UserDesignInfo = designInfo;
                        this.Name = name;
                        this.Value = value;
                        this.Values = initValue;
                    }
                }
            }

            /// <summary>Gets the path to user settings.</summary>
            /// <value>The path to user settings.</value>
            [XmlIgnore]
            public string PathToUserSettings { get; internal set; }

            /// <summary>Gets the mask manager's information.</summary>
            /// <param name="maskManagerType">The mask manager type.</param>
            /// <returns>The mask manager’s information.</returns>
            public MaskManagerInfo GetMaskManagerInfo(Type maskManagerType) {
                // On a cache miss, the catalog entry is matched by the type's short name and
                // prepared once.
                if (!managerInfos.TryGetValue(maskManagerType, out MaskManagerInfo info)) {
                    info = Items.FirstOrDefault(x => x.Type == maskManagerType.Name);
                    managerInfos.Add(maskManagerType, info.Prepare());
                }
                return info;
            }

            /// <summary>
            /// Folds a loaded user catalog into this one. Items is rebuilt from a list so that new
            /// types can be appended, while existing entries are merged in place. The user catalog
            /// records the file path it came from, and SaveDesignInfo later writes to that path. A
            /// null user catalog changes nothing.
            /// </summary>
            internal void Merge(DesignInfo userDesignInfo, string path) {
                if (userDesignInfo == null) return;

                var infos = new List<MaskManagerInfo>(Items);
                userDesignInfo.PathToUserSettings = path;
                for (int i = 0; i < userDesignInfo.Items.Length; i++) {
                    // Prepare runs on the user entry before merging, so its help names become
                    // markup just like the built-in ones.
                    var userInfo = userDesignInfo.Items[i].Prepare();
                    var info = infos.FirstOrDefault(x => x.Type == userInfo.Type);
                    if (info == null)
                        infos.Add(userInfo);
                    else
                        info.Merge(userInfo, userDesignInfo);
                }
                Items = infos.ToArray();
            }

            // Specifiers
            [XmlIgnore]
            public static readonly IEqualityComparer<StandardMaskSpecifier> DistinctSpecifiers = new DistinctSpecifiersImpl();

            /// <summary>
            /// Comparer used to drop repeated specifiers when the combined list is built. Both tags
            /// must be the tuples set by GetSpecifiers; two items are equal when their Specifier
            /// objects are equal by value.
            /// </summary>
            sealed class DistinctSpecifiersImpl : IEqualityComparer<StandardMaskSpecifier> {
                public bool Equals(StandardMaskSpecifier x, StandardMaskSpecifier y) {
                    var xDesignInfo = x.Tag as Tuple<DesignInfo, MaskManagerInfo.Specifier>;
                    var yDesignInfo = y.Tag as Tuple<DesignInfo, MaskManagerInfo.Specifier>;

                    return xDesignInfo.Item2 != null && yDesignInfo.Item2 != null
                        && xDesignInfo.Item2.Equals(yDesignInfo.Item2);
                }

                /// <summary>
                /// The hash combines the owning DesignInfo and the Specifier. An item seen through
                /// both the built-in catalog and its user catalog is the same object with the same
                /// owner, so both copies hash alike.
                /// </summary>
                public int GetHashCode(StandardMaskSpecifier obj) {
                    var designInfo = obj.Tag as Tuple<DesignInfo, MaskManagerInfo.Specifier>;
                    return HashCodeHelper.CalculateGeneric(designInfo.Item1, designInfo.Item2);
                }
            }

            /// <summary>
            /// Catalog entries, one per mask manager type name.
            /// </summary>
            [XmlArray, XmlArrayItem(typeof(MaskManagerInfo))]
            public MaskManagerInfo[] Items;
        }
    }
}

/*
 * Hosts the custom mask editor dialog and the expression box inside it. Assigning ViewModel binds
 * the controls to CustomMaskSpecifiersEditorViewModel through the MVVM context. Placeholder clicks
 * in the list are forwarded to the view model's add command, and the preview box switches between
 * masked input and error display when HasError changes. PlaceholdersBox tokenizes the expression:
 * Placeholders and SelectedSpecifier produce an ordered Metacharacter array, BuildBlocks splits
 * the text into (metacharacter, start, length) spans, and each span becomes a block drawn as a
 * skinned token, an attached quantifier or plain text.
 */
namespace DevExpress.XtraEditors.Mask.Design
{
    using DevExpress.Accessibility;
    using DevExpress.Data.Mask;
    using DevExpress.Data.Mask.Internal;
    using DevExpress.Data.Mask.MaskManager.ManagerInfo;
    using DevExpress.Data.Utils;
    using DevExpress.LookAndFeel;
    using DevExpress.Skins;
    using DevExpress.Utils;
    using DevExpress.Utils.Controls;
    using DevExpress.Utils.Design;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Layout;
    using DevExpress.Utils.MVVM;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.XtraEditors.Popup;
    using DevExpress.XtraEditors.TextEditController;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Diagnostics.CodeAnalysis;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;
    
    [
    ToolboxItem(false),
    DXBrowsableAttribute(false),
    EditorBrowsable(EditorBrowsableState.Never)
    ]
    
    public partial class CustomMaskSpecifiersEditor : XtraForm
    {
        /// <summary>
        /// Kept from InitializeBindings so OnHasErrorChanged can push the bound test mask
        /// expression into the preview again after replacing its mask settings.
        /// </summary>
        IPropertyBinding maskExpressionBinding;

        public CustomMaskSpecifiersEditor()
        {
            InitializeComponent();
        }

        /// <summary>
        /// At design time the corners are rounded only on Windows 11; at run time the base decision
        /// stands.
        /// </summary>
        protected override bool GetAllowRoundedWindowCorners()
        {
            var result = base.GetAllowRoundedWindowCorners();
            if(!DesignTimeTools.IsDesignMode)
                return result;
            return WindowsVersionProvider.IsWindows11;
        }

        protected override bool ShouldShowShadowInDesignMode { get { return DesignTimeTools.IsDesignMode; } }

        protected override bool ForceShowThickBorder { get { return DesignTimeTools.IsDesignMode; } }

        protected override FormShowMode ShowMode { get { return FormShowMode.AfterInitialization; } }

        /// <summary>
        /// Opens the link carried by the click event through SafeProcess rather than starting a
        /// process directly.
        /// </summary>
        void OnHyperLinkDetailsClick(object sender, HyperlinkClickEventArgs e)
        {
            SafeProcess.Start(e.Link);
        }

        [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false)
        ]
        public CustomMaskSpecifiersEditorViewModel ViewModel
        {
            // Returns null until the context has created a view model, so reading it never creates
            // one.
            get { return mvvmContext.IsViewModelCreated ? mvvmContext.GetViewModel<CustomMaskSpecifiersEditorViewModel>() : null; }
            set
            {
                // In design mode the assignment is ignored and no bindings are made.
                if(mvvmContext.IsDesignMode)
                    return;
                // The view model must be set before bindings are made, because InitializeBindings
                // reads fluentAPI.ViewModel for the preview's mask settings.
                InitializeViewModel(value);
                InitializeBindings();
            }
        }

        void InitializeViewModel(CustomMaskSpecifiersEditorViewModel value)
        {
            mvvmContext.SetViewModel(typeof(CustomMaskSpecifiersEditorViewModel), value);
        }

        void InitializeBindings()
        {
            var fluentAPI = mvvmContext.OfType<CustomMaskSpecifiersEditorViewModel>();
            fluentAPI.SetBinding(this, frm => frm.Text, x => x.Title);
            fluentAPI.SetBinding(btnCreate, btn => btn.Text, x => x.CreateButtonTitle);
            fluentAPI.SetBinding(nbName, te => te.ReadOnly, x => x.NameReadOnly);
            fluentAPI.SetBinding(nbName, te => te.EditValue, x => x.Name);
            fluentAPI.SetBinding(pbExpression, pb => pb.Placeholders, x => x.Placeholders);
            fluentAPI.SetBinding(pbExpression, pb => pb.SelectedSpecifier, x => x.SelectedSpecifier);
            fluentAPI.SetBinding(pbExpression, pb => pb.CursorPosition, x => x.CursorPosition);
            fluentAPI.SetBinding(pbExpression, pb => pb.EditValue, x => x.MaskExpression);
            fluentAPI.SetBinding(bsPlaceholders, bs => bs.DataSource, x => x.Placeholders);
            fluentAPI.SetBinding(lnkDetails, lnk => lnk.Text, x => x.HelpLink);

            // The preview's mask settings are copied from the view model before the preview
            // bindings. The mask-expression binding then overrides the copied expression with
            // TestInputMaskExpression, and InitialValue is bound last.
            teTestInput.Properties.MaskSettings.Assign(fluentAPI.ViewModel.MaskSettings);
            fluentAPI.SetBinding(teTestInput, te => te.Text, x => x.Preview);
            maskExpressionBinding = fluentAPI.SetBinding(teTestInput.Properties.MaskSettings, ms => ms.MaskExpression, x => x.TestInputMaskExpression);
            fluentAPI.SetBinding(teTestInput, te => te.EditValue, x => x.InitialValue);

            // Each PlaceholderClick from the list runs AddPlaceholderToExpression with the clicked
            // placeholder as the parameter.
            fluentAPI.WithEvent<PlaceholdersListBox.PlaceholderClickEventArgs>(lbPlaceholders, "PlaceholderClick").
                EventToCommand((CustomMaskSpecifiersEditorViewModel x) => x.AddPlaceholderToExpression, (PlaceholdersListBox.PlaceholderClickEventArgs args) => args.Placeholder);
            fluentAPI.BindCommand(btnCreate, x => x.Save);
            // OnHasErrorChanged runs each time the view model's HasError changes.
            fluentAPI.SetTrigger(x => x.HasError, OnHasErrorChanged);
        }

        /// <summary>
        /// Switches the preview between two modes inside one BeginUpdate/EndUpdate pair. On error
        /// it becomes read-only, drops its mask so the raw error text can be shown, and turns
        /// critical-colored. Otherwise it gets the view model's mask settings again, re-applies the
        /// bound test expression, and goes back to normal text color.
        /// </summary>
        void OnHasErrorChanged(bool hasError)
        {
            var fluentAPI = mvvmContext.OfType<CustomMaskSpecifiersEditorViewModel>();
            teTestInput.Properties.BeginUpdate();
            teTestInput.Properties.ReadOnly = hasError;
            if(hasError)
            {
                teTestInput.Properties.MaskSettings.Reset();
                teTestInput.EditValue = fluentAPI.ViewModel.Error;
                teTestInput.Properties.Appearance.ForeColor = DXSkinColors.ForeColors.Critical;
            }
            else
            {
                teTestInput.Properties.MaskSettings.Assign(fluentAPI.ViewModel.MaskSettings);
                // Assign replaces the whole settings object state, so the binding target is
                // refreshed to put TestInputMaskExpression back.
                maskExpressionBinding.UpdateTarget();
                teTestInput.Properties.Appearance.ForeColor = DXSkinColors.ForeColors.ControlText;
            }
            teTestInput.Properties.EndUpdate();
        }

        /// <summary>
        /// Stops the default invalid-value exception handling and shows only the editor's error
        /// text, so the test input never raises a message box.
        /// </summary>
        void teTestInput_InvalidValue(object sender, DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs e)
        {
            e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore;
            teTestInput.ErrorText = e.ErrorText;
        }
    }

    public partial class CustomMaskSpecifiersEditor
    {
        [ToolboxItem(false)]
        internal class PlaceholdersBox : TextEditAdv
        {
            /// <summary>
            /// Events key for CursorPositionChanged, shared by all instances.
            /// </summary>
            static readonly object cursorPositionChanged = new object();

            /// <summary>
            /// Block for a placeholder or metacharacter drawn as a skinned token. It is marked
            /// qualified when a quantifier block directly follows it.
            /// </summary>
            sealed class Token : TextEdit.Block
            {
                public Token(int start, int length, Padding margin) : base(start, length) 
                {
                    this.Padding = margin;
                }

                public bool IsQualified { get; private set; }
                internal void MarkAsQualified() => IsQualified = true;
            }
            /// <summary>
            /// Block for a quantifier. It is marked attached when it directly follows a Token, so
            /// the two are drawn joined.
            /// </summary>
            sealed class TokenQualifier : TextEdit.Block
            {
                public TokenQualifier(int start, int length, Padding margin) : base(start, length) 
                {
                    this.Padding = margin;
                }

                public bool IsAttached { get; private set; }
                internal void MarkAsAttached() => IsAttached = true;
            }
            /// <summary>
            /// Block for whitespace or literal text. It keeps only the vertical token margin, so
            /// plain text lines up with tokens without extra horizontal space.
            /// </summary>
            sealed class PlainText : TextEdit.Block
            {
                public PlainText(int start, int length, Padding margin) : base(start, length)
                {
                    this.Padding = new Padding(0, margin.Top, 0, margin.Bottom);
                }
            }
            /// <summary>
            /// Recognizes one kind of expression element within a span of the text. The base type
            /// matches any span that begins with Basis and turns the match into a Token block.
            /// </summary>
            class Metacharacter
            {
                protected internal readonly string Basis;
                public Metacharacter(string basis) => Basis = basis;

                public virtual bool Match(string text, int start, int length) => StartsWith(text, Basis, start, length);
                /// <summary>
                /// When true, the scanner keeps growing a matched span while the same metacharacter
                /// still matches, instead of closing the block at the first match.
                /// </summary>
                public virtual bool IsBackTracking { get { return false; } }

                public override string ToString()
                {
                    return GetType().Name + "(" + Basis + ")";
                }

                public virtual TextEdit.Block CreateBlock(int start, int length, Padding margin)
                {
                    return new Token(start, length, margin);
                }

                /// <summary>
                /// True when the span starting at start and length characters long begins with
                /// basis. A shorter span never matches, while a longer one does; for example, basis
                /// "ab" matches span "abc".
                /// </summary>
                public static bool StartsWith(string text, string basis, int start, int length)
                {
                    if(length < basis.Length)
                        return false;
                    for(int i = 0; i < basis.Length; i++)
                    {
                        if(text[i + start] != basis[i])
                            return false;
                    }
                    return true;
                }
                /// <summary>
                /// True when every character after the basis inside the span is a digit. With basis
                /// "x", the span "x12" passes and "x1a" fails; a span of just the basis also
                /// passes.
                /// </summary>
                public static bool MatchPrecision(string basis, string text, int start, int length)
                {
                    for(int i = start + basis.Length; i < start + length; i++)
                    {
                        if(!Char.IsDigit(text[i]))
                            return false;
                    }
                    return true;
                }
                public readonly static char[] trailingDigits = new[] { '0', '1', '2', '3', '4', '5', '6', '7', '8', '9' };

                /// <summary>
                /// Maps a placeholder type name to a matcher. WhiteSpace, QuantifierGroup and
                /// Literal return shared singletons, which the scanner compares by reference.
                /// QuotedString takes the first character of value, and CharacterGroup takes the
                /// first and last. Unknown names throw NotSupportedException.
                /// </summary>
                public static Metacharacter Create(string type, string value, string variants)
                {
                    switch(type)
                    {
                        case "WhiteSpace":
                            return WhiteSpace.Default;
                        case "Metacharacter":
                            return new Metacharacter(value);
                        case "ExtendedMetacharacter":
                            return new ExtendedMetacharacter(value);
                        case "MetacharacterVariants":
                            return new MetacharacterVariants(value, variants);
                        case "MetacharacterWithPrecision":
                            return new MetacharacterWithPrecision(value);
                        case "MetacharacterVariantsWithPrecision":
                            return new MetacharacterVariantsWithPrecision(value, variants);
                        case "Quantifier":
                            return new Quantifier(value);
                        case "QuantifierGroup":
                            return PlaceholdersBox.QuantifierGroup.Default;
                        case "QuotedString":
                            return new QuotedString(value[0]);
                        case "CharacterGroup":
                            return new CharacterGroup(value[0], value[value.Length - 1]);
                        case "Literal":
                            return Literal.Default;
                        default:
                            throw new NotSupportedException(type);
                    }
                }
            }
            /// <summary>
            /// A multi-character metacharacter that TryExtend may use to merge repeated
            /// neighbouring blocks; Length is the basis length.
            /// </summary>
            class ExtendedMetacharacter : Metacharacter
            {
                public readonly int Length;
                public ExtendedMetacharacter(string basis) : base(basis) => Length = basis.Length;
            }
            /// <summary>
            /// Matches when the span begins with the value or any variant from the ';'-separated
            /// list. Empty entries are dropped and duplicates collapse through the set.
            /// </summary>
            class MetacharacterVariants : Metacharacter
            {
                static readonly char[] variantsSeparator = new char[] { ';' };

                protected readonly string[] Basises;

                public MetacharacterVariants(string value, string variants) : base(value)
                {
                    var src = variants.Split(variantsSeparator, StringSplitOptions.RemoveEmptyEntries);

                    var set = new HashSet<string>();
                    set.Add(Basis);
                    for(int i = 0; i < src.Length; i++)
                    {
                        set.Add(src[i]);
                    }
                    Basises = set.ToArray();
                }
                /// <summary>
                /// Same as the public constructor, but it can strip trailing digits from the value
                /// and every variant first, so that precision digits are matched by MatchPrecision
                /// instead.
                /// </summary>
                protected MetacharacterVariants(string value, string variants, bool trimTrailingDigits) : base(trimTrailingDigits ? value.TrimEnd(trailingDigits) : value)
                {
                    var src = variants.Split(variantsSeparator, StringSplitOptions.RemoveEmptyEntries);

                    var set = new HashSet<string>();
                    set.Add(Basis);
                    for(int i = 0; i < src.Length; i++)
                    {
                        set.Add(trimTrailingDigits ? src[i].TrimEnd(trailingDigits) : src[i]);
                    }
                    Basises = set.ToArray();
                }

                public override bool Match(string text, int start, int length)
                {
                    for(int i = 0; i < Basises.Length; i++)
                    {
                        if(MatchCore(Basises[i], text, start, length))
                            return true;
                    }
                    return false;
                }
                protected virtual bool MatchCore(string basis, string text, int start, int length)
                {
                    return StartsWith(text, basis, start, length);
                }
            }
            /// <summary>
            /// Basis without its trailing digits, followed by any number of digits. Since it
            /// backtracks, the scanner grows "x", "x1", "x12" and emits "x12" as one block once the
            /// next character stops matching.
            /// </summary>
            sealed class MetacharacterWithPrecision : Metacharacter
            {
                public MetacharacterWithPrecision(string basis) : base(basis.TrimEnd(trailingDigits)) { }

                public override bool IsBackTracking { get { return true; } }

                public override bool Match(string text, int start, int length)
                {
                    if(!base.Match(text, start, length))
                        return false;
                    return MatchPrecision(Basis, text, start, length);
                }
            }
            sealed class MetacharacterVariantsWithPrecision : MetacharacterVariants
            {
                public MetacharacterVariantsWithPrecision(string value, string variants) : base(value, variants, true) { }

                public override bool IsBackTracking { get { return true; } }

                /// <summary>
                /// A variant must both prefix the span and be followed only by digits.
                /// </summary>
                protected override bool MatchCore(string basis, string text, int start, int length)
                {
                    return base.MatchCore(basis, text, start, length) && MatchPrecision(basis, text, start, length);
                }
            }
            class Quantifier : Metacharacter
            {
                public Quantifier(string quantifier) : base(quantifier) { }

                public override TextEdit.Block CreateBlock(int start, int length, Padding margin)
                {
                    return new TokenQualifier(start, length, margin);
                }
            }
            /// <summary>
            /// Matches a brace quantifier such as "{2}" or "{2,5}": at least three characters, a
            /// digit right after the opening brace, and only digits, at most one comma and
            /// whitespace before the closing brace. "{2,5,6}" fails on the second comma.
            /// </summary>
            sealed class QuantifierGroup : Quantifier
            {
                public static readonly QuantifierGroup Default = new QuantifierGroup();

                QuantifierGroup() : base(string.Empty) { }

                public override bool Match(string text, int start, int length)
                {
                    if(length < 3 || text[start] != '{' || text[start + length - 1] != '}' || !Char.IsDigit(text[start + 1]))
                        return false;

                    var countOfcommas = 0;
                    for(int i = start + 2; i < start + length - 1; i++)
                    {
                        var c = text[i];
                        if(Char.IsDigit(c))
                            continue;

                        if(c == ',')
                        {
                            if(++countOfcommas <= 1)
                                continue;
                            else
                                return false;
                        }

                        if(!Char.IsWhiteSpace(c))
                            return false;
                    }

                    return true;
                }

                public override TextEdit.Block CreateBlock(int start, int length, Padding margin)
                {
                    return new TokenQualifier(start, length, margin);
                }
            }
            /// <summary>
            /// Matches a span of at least two characters that begins and ends with the quote
            /// character. A quote at any index the loop below checks rejects the span.
            /// </summary>
            sealed class QuotedString : Metacharacter
            {
                public QuotedString(char quoteChar) : base(quoteChar.ToString())
                {
                }
                public override bool Match(string text, int start, int length)
                {
                    var quoteChar = Basis[0];

                    if(text.Length < 2 || length < 2 || text[start] != quoteChar || text[start + length - 1] != quoteChar)
                        return false;

                    for(int i = start + 2; i < start + length - 1; i++)
                    {
                        if(text[i] == quoteChar)
                            return false;
                    }

                    return true;
                }
            }
            /// <summary>
            /// Matches a span that opens with the first basis character and closes with the second.
            /// An opener or closer at any index the loop below checks rejects the span.
            /// </summary>
            sealed class CharacterGroup : Metacharacter
            {
                public CharacterGroup(char openChar, char closeChar)
                    : base(openChar.ToString() + closeChar.ToString())
                {
                }
                public override bool Match(string text, int start, int length)
                {
                    var open = Basis[0];
                    var close = Basis[1];
                    if(length < 2 || text[start] != open || text[start + length - 1] != close)
                        return false;

                    for(int i = start + 2; i < start + length - 1; i++)
                    {
                        if(text[i] == open || text[i] == close)
                            return false;
                    }

                    return true;
                }
            }
            /// <summary>
            /// Matches a non-empty run of whitespace. Since it backtracks, consecutive spaces grow
            /// into one plain-text block.
            /// </summary>
            sealed class WhiteSpace : Metacharacter
            {
                public static readonly WhiteSpace Default = new WhiteSpace();

                WhiteSpace() : base(string.Empty)
                {
                }

                public override bool IsBackTracking { get { return true; } }

                public override bool Match(string text, int start, int length)
                {
                    if(length == 0)
                        return false;
                    for(int i = start; i < start + length; i++)
                    {
                        if(!Char.IsWhiteSpace(text[i]))
                            return false;
                    }
                    return true;
                }

                public override TextEdit.Block CreateBlock(int start, int length, Padding margin)
                {
                    return new PlainText(start, length, margin);
                }
            }
            /// <summary>
            /// Marks text that no other metacharacter covers. Its inherited Match requires an empty
            /// basis, which every span begins with, but the scanner only assigns it as the pending
            /// block and emits it as plain text.
            /// </summary>
            sealed class Literal : Metacharacter
            {
                public static readonly Literal Default = new Literal();

                Literal() : base(string.Empty)
                {
                }

                public override bool IsBackTracking { get { return true; } }

                public override TextEdit.Block CreateBlock(int start, int length, Padding margin)
                {
                    return new PlainText(start, length, margin);
                }
            }

            IReadOnlyCollection<CustomPlaceholder> placeholdersCore;

            StandardMaskSpecifier selectedSpecifierCore;

            Metacharacter[] metacharactersCore;

            /// <summary>
            /// Splits text into spans and returns each as (metacharacter, start, length) relative
            /// to the full text. For each QuotedString in turn, the first pair of that quote
            /// character is cut out as one block; the text before it is scanned normally and the
            /// scan continues after it. For example, with '"' and the text a"bc"d, "a" is scanned,
            /// the quote block starts at 1 with length 4, and "d" is scanned at offset 5.
            /// </summary>
            static IEnumerable<Tuple<Metacharacter, int, int>> BuildBlocks(string text, Metacharacter[] metacharacters)
            {
                var offset = 0;

                var quotes =
                    metacharacters.Where((x) => x is QuotedString).ToArray();

                if(quotes.Length > 0)
                {
                    for(int i = 0; i < quotes.Length; i++)
                    {
                        var quoteChar = quotes[i].Basis[0];

                        var startQuote = text.IndexOf(quoteChar);
                        if(startQuote >= 0)
                        {
                            var endQuote = text.IndexOf(quoteChar, startQuote + 1);
                            if(endQuote > startQuote)
                            {
                                if(startQuote > 0)
                                {
                                    foreach(var b in BuildBlocksCore(text.Substring(0, startQuote), metacharacters))
                                    {
                                        yield return Tuple.Create(b.Item1, b.Item2 + offset, b.Item3);
                                    }
                                }
                                yield return Tuple.Create(quotes[i], offset + startQuote, endQuote - startQuote + 1);

                                // A closing quote at the very end leaves nothing more to scan.
                                if(endQuote + 1 == text.Length)
                                    yield break;

                                // Later positions are relative to the shortened text, so offset
                                // holds how much has been cut off.
                                offset += endQuote + 1;
                                text = text.Substring(endQuote + 1);
                            }
                        }
                    }
                }

                foreach(var b in BuildBlocksCore(text, metacharacters))
                {
                    yield return Tuple.Create(b.Item1, b.Item2 + offset, b.Item3);
                }
            }
            /// <summary>
            /// Left-to-right scanner. start marks the open span and i its last character; Matches
            /// tests the whole span start..i, and the first metacharacter in array order wins.
            /// backTrack holds a backtracking match, or Literal, that is still growing. For
            /// example, with "d" and a quantifier "+", the text "d+" gives (d, 0, 1) and then (+,
            /// 1, 1).
            /// </summary>
            static IEnumerable<Tuple<Metacharacter, int, int>> BuildBlocksCore(string text, Metacharacter[] metacharacters)
            {
                var backTrack = default(Metacharacter);

                var start = 0;
                for(int i = 0; i < text.Length; i++)
                {
                    int length;
                    var matchAtCurrent = Matches(metacharacters, text, start, i).FirstOrDefault();
                    if(matchAtCurrent == null)
                    {
                        // The growing match stopped matching at i, so the block is closed before
                        // i, and i is examined again as the start of a new span.
                        if(backTrack != null && backTrack != Literal.Default)
                        {
                            yield return Tuple.Create(backTrack, start, i - start);
                            start = i;
                            backTrack = null;
                            i--;
                        }
                        else
                        {
                            // Looks ahead for a block starting at the next character. If one
                            // exists, the text up to and including i becomes literal and that
                            // block is emitted right after it.
                            var next = Next(metacharacters, text, i + 1, out length);
                            if(next != null)
                            {
                                yield return Tuple.Create<Metacharacter, int, int>(Literal.Default, start, i + 1 - start);
                                yield return Tuple.Create(next, i + 1, length);

                                start = i + length + 1;
                                i += length;
                            }
                            else
                            {
                                // Keeps start where it is, so later iterations test ever longer
                                // spans from start; this is how "{2}" is found once i reaches the
                                // closing brace.
                                backTrack = Literal.Default;
                            }
                        }
                    }
                    else if(!matchAtCurrent.IsBackTracking || CanBeExtended(text, start, i))
                    {
                        backTrack = null;

                        // A single repeated character, such as "dd", may merge into a longer
                        // ExtendedMetacharacter placed after the match in the array.
                        var extendedMetacharacter = TryExtend(metacharacters, text, i, matchAtCurrent);
                        if(extendedMetacharacter != null)
                        {
                            yield return Tuple.Create<Metacharacter, int, int>(extendedMetacharacter, start, i + extendedMetacharacter.Length - start);

                            start = i + extendedMetacharacter.Length;
                            // i lands on the last character of the extended block, so the loop's
                            // increment moves past it.
                            i += extendedMetacharacter.Length - 1;
                        }
                        else
                        {
                            yield return Tuple.Create(matchAtCurrent, start, i + 1 - start);
                            start = i + 1;
                        }
                    }
                    else if(backTrack == null || backTrack == matchAtCurrent)
                    {
                        backTrack = matchAtCurrent;
                    }
                    else
                    {
                        yield return Tuple.Create(matchAtCurrent, start, i + 1 - start);
                        start = i + 1;
                    }
                }
                // Flushes a block still growing when the text ends, for example literal text with
                // no metacharacters, which becomes one Literal block.
                if(backTrack != null && text.Length - start > 0)
                    yield return Tuple.Create(backTrack, start, text.Length - start);
            }
            /// <summary>
            /// True when the span is one character and the next character is the same, as in "dd".
            /// </summary>
            static bool CanBeExtended(string text, int start, int currentIndex)
            {
                return
                    currentIndex - start == 0 &&
                    text.Length > currentIndex + 1 &&
                    text[currentIndex] == text[currentIndex + 1];
            }
            /// <summary>
            /// Keeps merging following blocks of the same metacharacter while some
            /// ExtendedMetacharacter later in the array matches the combined span, and returns the
            /// longest one found, or null. For example, with "d" and then an extended "dd", the
            /// text "dd" yields the extended "dd" covering both characters.
            /// </summary>
            static ExtendedMetacharacter TryExtend(Metacharacter[] metacharacters, string text, int currentIndex, Metacharacter match)
            {
                var offset = currentIndex + 1;

                var backTrack = default(ExtendedMetacharacter);

                while(match == Next(metacharacters, text, offset, out int length, true))
                {
                    var extended = Extended(metacharacters, match, text, currentIndex, offset + length).LastOrDefault();
                    if(extended == null)
                        break;

                    backTrack = extended;
                    offset += length;
                }

                return backTrack;
            }
            /// <summary>
            /// Only entries after the match in the array are candidates. The last parameter is the
            /// span length passed to Match, and a candidate must also fit inside the text.
            /// </summary>
            static IEnumerable<ExtendedMetacharacter> Extended(Metacharacter[] metacharacters, Metacharacter match, string text, int currentIndex, int offset)
            {
                var index = Array.IndexOf(metacharacters, match);
                for(int i = index + 1; i < metacharacters.Length; i++)
                {
                    if(metacharacters[i] is ExtendedMetacharacter e && e.Length + currentIndex <= text.Length && e.Match(text, currentIndex, offset))
                        yield return e;
                }
            }
            static IEnumerable<Metacharacter> Matches(Metacharacter[] metacharacters, string text, int start, int currentIndex)
            {
                for(int i = 0; i < metacharacters.Length; i++)
                {
                    if(metacharacters[i].Match(text, start, currentIndex + 1 - start))
                        yield return metacharacters[i];
                }
            }
            /// <summary>
            /// Returns the first block that starts exactly at start, with its length in length,
            /// using the same growing rules as BuildBlocksCore. A position with no match does not
            /// stop the scan, because a longer span may still match. When nothing matches at all,
            /// it returns null with length set to the rest of the text.
            /// </summary>
            static Metacharacter Next(Metacharacter[] metacharacters, string text, int start, out int length, bool tryExtend = false)
            {
                var backTrack = default(Metacharacter);

                for(int i = start; i < text.Length; i++)
                {
                    var matchAtCurrent = Matches(metacharacters, text, start, i).FirstOrDefault();
                    if(matchAtCurrent == null)
                    {
                        if(backTrack != null)
                        {
                            length = i - start;
                            return backTrack;
                        }
                    }
                    else if(!matchAtCurrent.IsBackTracking || tryExtend && CanBeExtended(text, start, i))
                    {
                        length = i + 1 - start;
                        return matchAtCurrent;
                    }
                    else if(backTrack == null || backTrack == matchAtCurrent)
                    {
                        backTrack = matchAtCurrent;
                    }
                    else
                    {
                        length = i + 1 - start;
                        return matchAtCurrent;
                    }
                }
                length = text.Length - start;
                return backTrack;
            }

            /// <summary>
            /// Builds the matcher array in priority order: whitespace at index 0, then the selected
            /// specifier when it is a metacharacter, then every placeholder in collection order.
            /// Order matters because the first match wins and Extended only looks forward.
            /// Placeholders must be set before any text is tokenized.
            /// </summary>
            Metacharacter[] BuildMetacharacters()
            {
                Metacharacter[] metacharacters;

                var offset = 1;
                if(StandardMaskSpecifiersEditorViewModel.IsMetacharacter(SelectedSpecifier))
                {
                    metacharacters = new Metacharacter[Placeholders.Count + 2];
                    var tag = (SelectedSpecifier.Tag as Tuple<MaskSettingsForm.DesignInfo, MaskSettingsForm.DesignInfo.MaskManagerInfo.Specifier>);

                    string type = tag.Item2.MetacharacterType;
                    string variants = tag.Item2.Variants;

                    metacharacters[offset++] = Metacharacter.Create(type, SelectedSpecifier.Specifier, variants);
                }
                else
                {
                    metacharacters = new Metacharacter[Placeholders.Count + 1];
                }

                foreach(var placeholder in Placeholders)
                {
                    var tag = placeholder.Tag as MaskSettingsForm.DesignInfo.MaskManagerInfo.Placeholder;
                    metacharacters[offset++] = Metacharacter.Create(tag.Type, tag.Value, tag.Variants);
                }

                metacharacters[0] = WhiteSpace.Default;

                return metacharacters;
            }
            /// <summary>
            /// True only for placeholders whose design tag type is Quantifier or QuantifierGroup; a
            /// null placeholder or tag gives false.
            /// </summary>
            public static bool IsQuantifier(DevExpress.Data.Mask.MaskManager.ManagerInfo.CustomPlaceholder placeholder)
            {
                var type = (placeholder?.Tag as MaskSettingsForm.DesignInfo.MaskManagerInfo.Placeholder)?.Type;
                return type == "Quantifier" || type == "QuantifierGroup";
            }

            public PlaceholdersBox()
            {
                // Tokenizing happens in the highlight callback, so every text change gets new
                // blocks; the handler is removed in Dispose.
                this.Properties.CustomHighlightText += OnCustomTextHighlight;
            }
            protected override void Dispose(bool disposing)
            {
                if(disposing)
                    this.Properties.CustomHighlightText -= OnCustomTextHighlight;
                base.Dispose(disposing);
            }

            public sealed override string EditorTypeName { get { return "PlaceholdersBox"; } }

            protected sealed override void CreateRepositoryItem()
            {
                fProperties = new PlaceholdersBoxRepositoryItem();
                fProperties.SetOwnerEdit(this);
            }

            protected internal override void OnLoaded()
            {
                base.OnLoaded();
                // Raised after load and after handle creation so subscribers can read the caret
                // position once an edit controller exists.
                RaiseCursorPositionChanged();
            }

            protected override void OnHandleCreated(EventArgs e)
            {
                base.OnHandleCreated(e);
                if(EditController != null)
                    RaiseCursorPositionChanged();
            }

            /// <summary>
            /// The caret's leading character index, or -1 before an edit controller exists.
            /// </summary>
            public int CursorPosition
            {
                get
                {
                    if(EditController == null)
                        return -1;
                    return EditController.Caret.State.GetLeadingCharIndex();
                }
            }

            public event EventHandler CursorPositionChanged
            {
                add { this.Events.AddHandler(cursorPositionChanged, value); }
                remove { this.Events.RemoveHandler(cursorPositionChanged, value); }
            }

            protected internal void RaiseCursorPositionChanged()
            {
                (this.Events[cursorPositionChanged] as EventHandler)?.Invoke(this, EventArgs.Empty);
            }

            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public IReadOnlyCollection<CustomPlaceholder> Placeholders 
            {
                get
                {
                    return placeholdersCore;
                } 
                set
                {
                    // Assigning the same collection instance keeps the cached matchers; any other
                    // value drops them so they are rebuilt on next use.
                    if(placeholdersCore == value)
                        return;
                    placeholdersCore = value;

                    metacharactersCore = null;
                }
            }
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public StandardMaskSpecifier SelectedSpecifier 
            {
                get
                {
                    return selectedSpecifierCore;
                }
                set
                {
                    // Compared by reference, like Placeholders, and a change drops the cached
                    // matchers.
                    if(object.ReferenceEquals(selectedSpecifierCore, value))
                        return;

                    selectedSpecifierCore = value;

                    metacharactersCore = null;
                }
            } 

            /// <summary>
            /// Built lazily from the current Placeholders and SelectedSpecifier, and cached until
            /// either of them changes.
            /// </summary>
            Metacharacter[] Metacharacters
            {
                get
                {
                    if(metacharactersCore == null)
                    {
                        metacharactersCore = BuildMetacharacters();
                    }
                    return metacharactersCore;
                }
            }

            /// <summary>
            /// Converts the text into painted blocks, or null for null or empty text. A quantifier
            /// block that directly follows a token block marks both, so they are drawn joined.
            /// </summary>
            List<TextEdit.Block> GetTokens(string text)
            {
                if(string.IsNullOrEmpty(text))
                    return null;

                var margin = ((TokenBoxViewInfoBase)ViewInfo).GetTokenMargin();

                var blocks = new List<TextEdit.Block>();
                foreach(var t in BuildBlocks(text, Metacharacters))
                {
                    var previousBlock = blocks.LastOrDefault();

                    var currentBlock = t.Item1.CreateBlock(t.Item2, t.Item3, margin);
                    blocks.Add(currentBlock);

                    if(currentBlock is TokenQualifier && previousBlock is Token)
                    {
                        ((Token)previousBlock).MarkAsQualified();
                        ((TokenQualifier)currentBlock).MarkAsAttached();
                    }
                }
                return blocks;
            }

            protected sealed override TextEditController CreateEditControllerInstance()
            {
                return new PlaceholdersBoxController(this);
            }

            void OnCustomTextHighlight(object sender, TextEditCustomHighlightTextEventArgs e)
            {
                // With no tokens the default highlighting is left alone; otherwise every block
                // gets the shared token painter.
                var tokens = GetTokens(e.Text);
                if(tokens == null)
                    return;
                foreach(var token in tokens)
                    token.Painter = PlaceholdersBlockPainter.Instance;
                e.SetBlocks(tokens);
            }

            sealed class PlaceholdersBoxController : TextEditController
            {
                public PlaceholdersBoxController(PlaceholdersBox owner) : base(owner) { }

                protected override TextEditControllerPainter CreatePainter() => new PlaceholdersControllerPainter();

                /// <summary>
                /// Any caret move is reported as CursorPositionChanged.
                /// </summary>
                internal override void OnCharIndexChanged(int previousIndex, int currentIndex)
                {
                    ((PlaceholdersBox)Owner).RaiseCursorPositionChanged();
                }

                /// <summary>
                /// Replaces the text while keeping the caret in front of the same trailing text.
                /// For example, with "ab|cd" changed to "abXcd", the suffix "cd" is still at the
                /// end, so the caret moves to 3, right after the inserted X. If the suffix is empty
                /// or gone, the caret goes to the end.
                /// </summary>
                protected override void SetDocumentText(string value)
                {
                    var caret = this.Caret.State;
                    var documentString = this.Document.ToString();

                    var leadingCharIndex = caret.GetLeadingCharIndex();
                    caret.ClearSelection();

                    this.Document.SetText(value, true, true);

                    var substring = documentString.Substring(leadingCharIndex);
                    if(value.EndsWith(substring) && !string.IsNullOrEmpty(substring))
                        caret.CharIndex = value.Length - substring.Length;
                    else
                        caret.SetCaretToTextEnd();
                }
            }
            sealed class PlaceholdersControllerPainter : TextEditControllerPainter
            {
                protected override void DrawBlocksBackground(GraphicsCache cache, TextEditControllerViewInfo viewInfo, bool useClipping)
                {
                    // The active skin must be set on the cache before the block painter looks up
                    // skin elements, and block backgrounds are drawn without clipping.
                    cache.SetActiveSkinInfo(viewInfo.LookAndFeel);

                    base.DrawBlocksBackground(cache, viewInfo, false);
                }
            }

            sealed class PlaceholdersBlockPainter : TextEdit.TextEditBlockPainter
            {
                public static readonly PlaceholdersBlockPainter Instance = new PlaceholdersBlockPainter();

                PlaceholdersBlockPainter() { }

                /// <summary>
                /// Only the first segment of a block is painted. Blocks with no segments are
                /// skipped, and true is returned in every case.
                /// </summary>
                public override bool DrawBackground(TextEdit.Block block)
                {
                    if(block.Segments.Length == 0)
                        return true;

                    if(block is Token)
                        DrawToken(Cache, (Token)block, block.Segments[0].Bounds);

                    if(block is TokenQualifier)
                        DrawTokenQualifier(Cache, (TokenQualifier)block, block.Segments[0].Bounds);

                    return true;
                }

                void DrawToken(GraphicsCache cache, Token token, Rectangle bounds)
                {
                    var skin = CommonSkins.GetSkin(cache)[CommonSkins.SkinFilterPanelName];
                    if(skin != null)
                    {
                        var scale = cache.ScaleDPI.ScaleHorizontal(1);
                        // The token is inset by one scaled pixel on each side. A qualified token
                        // keeps its left inset but reaches its right edge, so it meets the
                        // quantifier drawn next to it.
                        var skinInfo = new SkinElementInfo(skin, Rectangle.Inflate(bounds, -scale, 0));

                        if(token.IsQualified)
                        {
                            skinInfo.AllowedParts = (SkinImagePart)219;
                            skinInfo.Bounds = new Rectangle(bounds.Left + scale, bounds.Top, bounds.Width - scale, bounds.Height);
                        }

                        ObjectPainter.DrawObject(cache, SkinElementPainter.Default, skinInfo);
                    }
                }
                void DrawTokenQualifier(GraphicsCache cache, TokenQualifier qualifier, Rectangle bounds)
                {
                    var skin = CommonSkins.GetSkin(cache)[CommonSkins.SkinFilterPanelValue];
                    if(skin != null)
                    {
                        var scale = cache.ScaleDPI.ScaleHorizontal(1);
                        // An attached quantifier loses its left inset so it touches the token
                        // before it, while its right inset stays.
                        var skinInfo = new SkinElementInfo(skin, Rectangle.Inflate(bounds, -scale, 0));

                        if(qualifier.IsAttached)
                        {
                            skinInfo.AllowedParts = (SkinImagePart)438;
                            skinInfo.Bounds = new Rectangle(bounds.Left, bounds.Top, bounds.Width - scale, bounds.Height);
                        }

                        ObjectPainter.DrawObject(cache, SkinElementPainter.Default, skinInfo);
                    }
                }
            }
        }
        /// <summary>
        /// A TextEdit that always runs in advanced mode. An explicit True or False from the query
        /// is passed through, and only Default becomes True.
        /// </summary>
        internal class TextEditAdv : TextEdit
        {
            protected internal override bool AdvancedMode { get { return true; } }

            protected override DevExpress.Utils.DefaultBoolean RaiseQueryAdvancedMode(DevExpress.Utils.DefaultBoolean useAdvancedMode)
            {
                if(useAdvancedMode == DefaultBoolean.Default)
                    return DefaultBoolean.True;

                return useAdvancedMode;
            }
        }
    }
}

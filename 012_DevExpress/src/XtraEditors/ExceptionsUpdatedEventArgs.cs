/*
 * Connects HTML input elements to XtraEditors repository items so they can be measured, painted
 * and edited in place. DxHtmlRepositoryProvider resolves a repository item for each input element
 * and stores it under an integer id; later measuring, painting and editor calls look it up by
 * element.RepositoryId. View infos are cached under the same id and recalculated on each Draw with
 * the last hot point and mouse buttons that OnMouseMove recorded. ShowEditor records the active
 * input. Draw and UpdateActiveEditorBounds use it to keep the open editor aligned with its
 * element. CloseEditor clears it. The file also holds event arguments carrying HTML and CSS
 * exception lists, and a container helper that forwards editor validation to HtmlContentControl.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.ViewInfo;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Container;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    [EditorBrowsable(EditorBrowsableState.Never)]
    public class ExceptionsUpdatedEventArgs : EventArgs {
        /// <summary>
        /// Both sequences are stored as passed, without copying, and null is accepted.
        /// </summary>
        public ExceptionsUpdatedEventArgs(IEnumerable<DxHtmlException> htmlExceptions, IEnumerable<DxHtmlException> cssExceptions) {
            HtmlExceptions = htmlExceptions;
            CssExceptions = cssExceptions;
        }

        public IEnumerable<DxHtmlException> HtmlExceptions { get; }

        public IEnumerable<DxHtmlException> CssExceptions { get; }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    public class HtmlContentControlContainerHelper : EditorContainerHelper {
        public HtmlContentControlContainerHelper(HtmlContentControl owner) : base(owner) {}

        public override InplaceType InplaceContainerType => InplaceType.Layout;
        /// <summary>
        /// Casts the base owner back to HtmlContentControl; it is null if the base owner is some
        /// other type.
        /// </summary>
        protected HtmlContentControl Owner => base.Owner as HtmlContentControl;

        /// <summary>
        /// Empty override, so invalid-value exceptions from in-place editors are discarded instead
        /// of being raised.
        /// </summary>
        protected override void RaiseInvalidValueException(InvalidValueExceptionEventArgs e) { }
        /// <summary>
        /// Validation of the in-place editor is handled by the owning control.
        /// </summary>
        protected override void RaiseValidatingEditor(BaseContainerValidateEditorEventArgs va) => Owner.RaiseValidatingEditor(va);
    }
}
namespace DevExpress.XtraEditors {
    public class DxHtmlRepositoryProvider : IDxHtmlEditorContainerHelper {
        private IDxHtmlRepositoryOwner owner;
        /// <summary>
        /// (-1, -1) stands for no hot point until OnMouseMove reports one; Draw passes it to
        /// CalcViewInfo.
        /// </summary>
        Point actualHotPoint = new Point(-1, -1);
        MouseButtons actualMouseButtons;
        /// <summary>
        /// Id-to-repository map. CreateRepositoryItem reuses an existing key when the resolved
        /// repository is already present, so each repository instance has at most one id.
        /// </summary>
        internal Dictionary<int, RepositoryItem> cacheRepository = new Dictionary<int, RepositoryItem>();
        /// <summary>
        /// View infos keyed by the same ids as cacheRepository, created lazily by
        /// GetOrCreateViewInfo and kept for reuse in Draw.
        /// </summary>
        internal Dictionary<int, BaseEditViewInfo> cacheRepositoryInfo = new Dictionary<int, BaseEditViewInfo>();
        EditorContainerHelper containerHelper;

        public DxHtmlRepositoryProvider(IDxHtmlRepositoryOwner owner, EditorContainerHelper containerHelper) {
            this.owner = owner;
            this.containerHelper = containerHelper;
        }
        /// <summary>
        /// Typed fields get ids counting up from 0, untyped ones ids counting down from -1, so the
        /// two ranges never overlap.
        /// </summary>
        int bindedRepositoryIndex;
        int releasedRepositoryIndex = -1;
        /// <summary>
        /// int.MinValue means no previously hot editor is waiting to be repainted.
        /// </summary>
        int prevDirtyRepositoryId = int.MinValue;

        /// <summary>
        /// Resolution order is the named repository item, then the column repository, then a
        /// default for the field type (string when the type is unknown), and finally any custom
        /// override. Example: the first two typed elements with distinct repositories get 0 and 1,
        /// and the first untyped one gets -1.
        /// </summary>
        int IDxHtmlEditorContainerHelper.CreateRepositoryItem(DxHtmlInputElement element) {
            RepositoryItem repository = owner.RepositoryItems[element.Name];
            if(repository == null) repository = owner.GetColumnRepository(element);
            Type type = owner.GetFieldType(element.FieldName);

            if(repository == null)
                repository = containerHelper.DefaultRepository.GetRepositoryItem(type != null? type : typeof(string));

            RepositoryItem custom = owner.GetCustomRepository(element, repository);
            if(custom != null) repository = custom;
            // A repository already in the cache returns its existing id, even if it was first
            // registered under the other id range.
            if(cacheRepository.ContainsValue(repository)) {
                var keyValue = cacheRepository.First(x => x.Value == repository);
                return keyValue.Key;
            }
            int index = type == null ? releasedRepositoryIndex-- : bindedRepositoryIndex++;
            cacheRepository.Add(index, repository);
            return index;
        }

        private BaseEditViewInfo GetOrCreateViewInfo(Graphics g, RepositoryItem repository, int id, Rectangle bounds) {
            BaseEditViewInfo viewInfo;
            // On first use the view info is created; it is laid out only when a Graphics is
            // supplied, so the call from ShowEditor (g == null) leaves it unlaid-out.
            if(!cacheRepositoryInfo.TryGetValue(id, out viewInfo)) {
                viewInfo = repository.CreateViewInfo();
                cacheRepositoryInfo.Add(id, viewInfo);
                if(g != null)
                    viewInfo.CalcViewInfo(g, MouseButtons.None, new Point(-1, -1), bounds);
            }
            return viewInfo;
        }

        private RepositoryItem GetRepositoryItem(int id) {
            RepositoryItem repository;
            // An unknown id yields null rather than throwing.
            if(!cacheRepository.TryGetValue(id, out repository)) return null;
            return repository;
        }

        /// <summary>
        /// Untyped fields use the element's own value; typed fields are read through the root
        /// element's client.
        /// </summary>
        object GetValue(DxHtmlInputElement element, string fieldName) { 
            if(owner.GetFieldType(fieldName) == null)
                return element.Value;
            return element.RootElement.Client.GetValue(fieldName, element);
        }

        /// <summary>
        /// Measures with a fresh view info, not the cached one, and returns Size.Empty when the
        /// element's id is not in the cache.
        /// </summary>
        Size IDxHtmlEditorContainerHelper.CalcMinSize(IGraphicsCache cache, DxHtmlInputElement element, string fieldName) {
            RepositoryItem repository = GetRepositoryItem(element.RepositoryId);
            if(repository == null) return Size.Empty;
            BaseEditViewInfo viewInfo = repository.CreateViewInfo();
            if(cache is DevExpress.Utils.Drawing.GraphicsCacheDxHtmlWrapper ) {
                var graphics = ((DevExpress.Utils.Drawing.GraphicsCacheDxHtmlWrapper)cache).GraphicsCache;
                viewInfo.GInfo.EnsureGraphicsCacheDPI(graphics.ScaleDPI);
            }
            viewInfo.EditValue = GetValue(element, fieldName);
            // Exact type match, so subclasses of TextEditViewInfo are not affected. The first-line
            // flag is set only around CalcBestFit and reset right after it.
            var textEditViewInfo = viewInfo.GetType() == typeof(TextEditViewInfo) 
                ? viewInfo as TextEditViewInfo 
                : null;
            if(textEditViewInfo != null)
                textEditViewInfo.UseFirstLineForCalcBestFit = true;
            viewInfo.PaintAppearance = GetAppearance(element.ViewInfo);
            var size = viewInfo.CalcBestFit(cache.Graphics);
            if(textEditViewInfo != null) 
                textEditViewInfo.UseFirstLineForCalcBestFit = false;
            return size;
        }
        void IDxHtmlEditorContainerHelper.Draw(IGraphicsCache cache, DxHtmlInputElement element, Rectangle bounds, string fieldName) {
            var graphics = (GraphicsCache)cache;
            RepositoryItem repository = GetRepositoryItem(element.RepositoryId);
            BaseEditViewInfo viewInfo = GetOrCreateViewInfo(cache.Graphics, repository, element.RepositoryId, bounds);
            viewInfo.EditValue = GetValue(element, fieldName);
            var scaleDPI = cache is GraphicsCache ? ((GraphicsCache)cache).ScaleDPI : DevExpress.Utils.DPI.ScaleHelper.NoScale;
            // A pending previous hot editor is recalculated with the current hot point and
            // repainted at its own stored bounds. The sentinel is then reset, so this happens once
            // per OnMouseMove change.
            if(prevDirtyRepositoryId != int.MinValue) {
                RepositoryItem repositoryPrev = GetRepositoryItem(prevDirtyRepositoryId);
                BaseEditViewInfo viewInfoPrev = GetOrCreateViewInfo(cache.Graphics, repositoryPrev, prevDirtyRepositoryId, Rectangle.Empty);
                viewInfoPrev.GInfo.EnsureGraphicsCacheDPI(scaleDPI);
                viewInfoPrev.PaintAppearance = GetAppearance(element.ViewInfo);
                viewInfoPrev.CalcViewInfo(cache.Graphics, actualMouseButtons, actualHotPoint, viewInfoPrev.Bounds);
                containerHelper.DrawCellEdit(new GraphicsInfoArgs(graphics, viewInfoPrev.Bounds), repositoryPrev, viewInfoPrev);
                prevDirtyRepositoryId = int.MinValue;
            }
            viewInfo.GInfo.EnsureGraphicsCacheDPI(scaleDPI);
            viewInfo.PaintAppearance = GetAppearance(element.ViewInfo);
            viewInfo.CalcViewInfo(cache.Graphics, actualMouseButtons, actualHotPoint, bounds);
            
            // While an editor is open, the active input is re-resolved against the possibly
            // rebuilt element tree. If it is gone, the editor is closed with focusLeave false. If
            // this element is still the active one, the editor is moved to the new bounds.
            if(activeInput != null) {
                activeInput = CheckUpdateInputInfo(activeInput);
                if (activeInput == null)
                    owner.CloseEditor(false);
                if (containerHelper.ActiveEditor != null && activeInput == element)
                    UpdateActiveEditorBounds(bounds, containerHelper.ActiveEditor.Bounds);
            }
            if (viewInfo is PictureEditViewInfo)
                (viewInfo as PictureEditViewInfo).UseIntersectingClipping = true;
            containerHelper.DrawCellEdit(new GraphicsInfoArgs(graphics, bounds), repository, viewInfo);
        }

        private AppearanceObject GetAppearance(DxHtmlInputElementInfo info) {
            // The owner's appearance, frozen, is combined with the element's original colors, font
            // and alignment.
            var natural = new FrozenAppearance(owner.GetAppearance(info));
            var part = new FrozenAppearance() {
                BackColor = info.OriginalBackColor,
                Font = info.OriginalFont,
                ForeColor = info.OriginalForeColor,
                TextOptions = {
                    HAlignment = info.GetHAlignment(),
                    VAlignment = info.GetVAlignment()
                }
            };
            natural.Combine(part);
            return natural;

        }

        /// <summary>
        /// The same reference from the owner means nothing changed. A new root is searched for the
        /// old element by reference. Any other result gives null.
        /// </summary>
        DxHtmlInputElement CheckUpdateInputInfo(DxHtmlInputElement oldElement) {
            var newElement = owner.CheckUpdateInput(activeInput);
            if (oldElement == newElement)
                return (DxHtmlInputElement)newElement;
            DxHtmlRootElement root = newElement as DxHtmlRootElement;
            if (root == null)
                return null;
            return FindInputElement(root, info => CheckEqualInput(info, oldElement));
        }
        /// <summary>
        /// Iterative pre-order depth-first search. The stack holds each ancestor's child index, and
        /// only childless elements are tested. Returns the first match in document order, or null
        /// at once when the root has no children.
        /// </summary>
        internal static DxHtmlInputElement FindInputElement(DxHtmlRootElement root, Func<DxHtmlInputElement, bool> predicate) {
            Stack<int> stack = new Stack<int>();
            DxHtmlElement current = root;
            int child = 0;
            while (stack.Count > 0 || child < current.Children.Length) {
                if (current.Children.Length == 0) {
                    if (current is DxHtmlInputElement && predicate((DxHtmlInputElement)current))
                        return (DxHtmlInputElement)current;
                    // Going back up: pop this element's index in its parent and advance to the
                    // next sibling.
                    child = stack.Pop();
                    child++;
                    current = current.ParentElement;
                }
                else if (current.Children.Length == child) {
                    child = stack.Pop();
                    child++;
                    current = current.ParentElement;
                }
                else {
                    current = current.Children[child];
                    stack.Push(child);
                    child = 0;
                }
            }
            return null;
        }
        bool CheckEqualInput(DxHtmlElement left, DxHtmlElement right) {
            return left == right;
        }
        void UpdateActiveEditorBounds(Rectangle bounds, Rectangle oldBounds) {
            BaseEdit editor = containerHelper.ActiveEditor;
            // Acts only when the editor still sits at oldBounds. Example: bounds.X 120 with the
            // editor at X 100 gives offset 20, and an open popup form is shifted by the same 20.
            if(editor != null && editor.Bounds == oldBounds) {
                var bs = BoundsSpecified.None;
                var offset = new System.Drawing.Point(bounds.X - editor.Location.X, bounds.Y - editor.Location.Y);
                if (!offset.IsEmpty) {
                    bs |= BoundsSpecified.Location;
                    PopupBaseEdit popupEditor = editor as PopupBaseEdit;
                    if (popupEditor != null && popupEditor.IsPopupOpen)
                        popupEditor.PopupForm.Location = new System.Drawing.Point(popupEditor.PopupForm.Location.X + offset.X, popupEditor.PopupForm.Location.Y + offset.Y);
                }
                if (bounds.Size != oldBounds.Size)
                    bs |= BoundsSpecified.Size;
                // Only the changed aspects are flagged, so an unchanged size or location is not
                // reapplied.
                editor.SetBounds(bounds.X, bounds.Y, bounds.Width, bounds.Height, bs);
            }
        }
        int dirtyRepositoryId = int.MinValue;

        /// <summary>
        /// Ignored until some repository is cached. The current dirty id becomes the previous one
        /// so the next Draw repaints the editor the pointer left. With forceInvalidate, only the
        /// cached view info's bounds are invalidated.
        /// </summary>
        void IDxHtmlEditorContainerHelper.OnMouseMove(int repositoryId, Point actualHotPoint, MouseButtons actualMouseButtons, bool forceInvalidate) {
            if(cacheRepository.Count == 0) return;
            if(this.dirtyRepositoryId != int.MinValue) {
                this.prevDirtyRepositoryId = this.dirtyRepositoryId;
            }
            this.dirtyRepositoryId = repositoryId;
            this.actualHotPoint = actualHotPoint;
            this.actualMouseButtons = actualMouseButtons;
            BaseEditViewInfo viewInfo;
            if(forceInvalidate && cacheRepositoryInfo.TryGetValue(repositoryId, out viewInfo)) {
                this.owner.Invalidate(viewInfo.Bounds);
            }
        }
        DxHtmlInputElement activeInput;

        /// <summary>
        /// Acts only for cached ids. activeInput is set before the owner opens the editor, at the
        /// element's absolute offset and client size.
        /// </summary>
        void IDxHtmlEditorContainerHelper.ShowEditor(DxHtmlInputElement element, string fieldName, bool shouldSendMouseEvent) {
            RepositoryItem repository;
            if(cacheRepository.TryGetValue(element.RepositoryId, out repository)) {
                BaseEditViewInfo viewInfo = GetOrCreateViewInfo(null, repository, element.RepositoryId, Rectangle.Empty);
                if(viewInfo == null) return;
                activeInput = element;
                owner.ShowEditor(repository, viewInfo, fieldName, GetValue(element, fieldName), new Rectangle(CalcOffset(element.ViewInfo), element.ViewInfo.ClientRectangle.Size), GetAppearance(element.ViewInfo), shouldSendMouseEvent);
            }
        }
        /// <summary>
        /// Adds the element's own Location and every ancestor's onto ClientLocation. Example:
        /// client (2,3), element at (10,0) and parent at (5,5) give (17,8).
        /// </summary>
        private System.Drawing.Point CalcOffset(DxHtmlElementInfoBase info) {
            var point = info.ClientLocation;
            for (; info != null; info = info.ParentElementInfo)
                point.Offset(info.Location);
            return point;
        }
        bool IDxHtmlEditorContainerHelper.CloseEditor(bool focusLeave) {
            // Cleared before delegating, so Draw stops tracking the element whatever the owner
            // returns.
            activeInput = null;
            return owner.CloseEditor(focusLeave);
        }
        void IDxHtmlEditorContainerHelper.UpdateActiveEditorBounds(Rectangle bounds, DxHtmlInputElement element) {
            // Only the active input's editor is repositioned; the comparison is against the cached
            // view info bounds.
            if (element != activeInput)
                return;
            BaseEditViewInfo viewInfo;
            if(cacheRepositoryInfo.TryGetValue(element.RepositoryId, out viewInfo)) {
                var oldBounds = viewInfo.Bounds;
                if (bounds != oldBounds)
                    UpdateActiveEditorBounds(bounds, oldBounds);
            }
        }
    }
}

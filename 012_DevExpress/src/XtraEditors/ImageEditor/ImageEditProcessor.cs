/*
 * Holds the edited image as an original plus an ordered list of operations, and builds the result
 * by replaying that list on a copy of the original. Undo and Redo move operations between
 * Operations and RedoStack and then replay. DoOperation appends an operation, drops the redo
 * branch, trims the list to MaxUndoCount and replays, unless a BeginUpdate/EndUpdate pair defers
 * the replay. Operations derived from BaseCachedGraphicOperation leave a copy of their output in a
 * cache keyed by Key, so a replay can start from the latest cached step. The three exposed images
 * are owned here, and each setter disposes the image it replaces.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;

namespace DevExpress.XtraEditors.ImageEditor {
    public class ImageEditProcessor : IDisposable {
        Image initialImage;
        Image displayImage;
        Image resultImage;
        /// <summary>
        /// Nesting depth of BeginUpdate calls; DoOperation does not replay while this is above
        /// zero.
        /// </summary>
        int lockUpdate;
        List<BaseGraphicOperation> operations = new List<BaseGraphicOperation>();
        Stack<BaseGraphicOperation> redoStack = new Stack<BaseGraphicOperation>();

        /// <summary>
        /// Images keyed by BaseCachedGraphicOperation.Key. Each entry is owned by this cache and is
        /// disposed when it is replaced or removed.
        /// </summary>
        Dictionary<int, Image> cachedImages = new Dictionary<int, Image>();

        public ImageEditProcessor() {
            // A negative value makes TrimUndoStack do nothing, so by default the operation list
            // grows without limit.
            this.MaxUndoCount = -1;
        }

        public event EventHandler DisplayImageChanged;
        public event EventHandler ResultImageChanged;

        void RaiseDisplayImageChanged() {
            if(DisplayImageChanged != null)
                DisplayImageChanged(this, EventArgs.Empty);
        }
        void RaiseResultImageChanged() {
            if(ResultImageChanged != null)
                ResultImageChanged(this, EventArgs.Empty);
        }

        /// <summary>
        /// Discards all history and cached images, then stores three separate copies of the image
        /// so that disposing one never affects the others. A null image clears all three. Both
        /// change events fire in either case.
        /// </summary>
        public void SetInitialImage(Image image) {
            this.ClearImageCache(Operations);
            this.Operations.Clear();
            this.ClearImageCache(this.RedoStack.ToList());
            this.RedoStack.Clear();
            if(image != null) {
                this.InitialImage = new Bitmap(image);
                this.DisplayImage = new Bitmap(image);
                this.ResultImage = new Bitmap(image);
            }
            else {
                this.InitialImage = null;
                this.DisplayImage = null;
                this.ResultImage = null;
            }
            this.RaiseDisplayImageChanged();
            this.RaiseResultImageChanged();
        }

        /// <summary>
        /// The returned image stays owned by this object and is disposed on the next assignment, so
        /// a reference kept past an update becomes unusable.
        /// </summary>
        public Image InitialImage {
            get { return initialImage; }
            protected set {
                if(this.initialImage != null)
                    this.initialImage.Dispose();
                initialImage = value;
            }
        }
        public Image DisplayImage {
            get { return displayImage; }
            protected set {
                if(this.displayImage != null)
                    this.displayImage.Dispose();
                this.displayImage = value;
            }
        }
        public Image ResultImage {
            get { return resultImage; }
            protected set {
                if(this.resultImage != null)
                    this.resultImage.Dispose();
                this.resultImage = value;
            }
        }

        public List<BaseGraphicOperation> Operations { get { return operations; } }
        public Stack<BaseGraphicOperation> RedoStack { get { return redoStack; } }

        public int MaxUndoCount { get; set; }

        public void Dispose() {
            // Cache entries of both undo and redo operations are released here.
            this.ClearImageCache(Operations);
            this.ClearImageCache(this.RedoStack.ToList());
            this.DisplayImage = null;
            this.InitialImage = null;
            this.ResultImage = null;
        }

        /// <summary>
        /// Moves the newest operation onto the redo stack and replays the remaining ones from
        /// InitialImage. Operations already merged by TrimUndoStack are part of InitialImage and
        /// cannot be undone.
        /// </summary>
        public void Undo() {
            if(Operations.Count > 0) {
                BaseGraphicOperation last = Operations[Operations.Count - 1];
                Operations.RemoveAt(Operations.Count - 1);
                RedoStack.Push(last);
                ApplyOperations();
            }
        }

        public void Redo() {
            if(RedoStack.Count > 0) {
                BaseGraphicOperation operation = RedoStack.Pop();
                Operations.Add(operation);
                ApplyOperations();
            }
        }
        public void BeginUpdate() {
            lockUpdate++;
        }
        public void CancelUpdate() {
            if(lockUpdate > 0)
                lockUpdate--;
        }
        /// <summary>
        /// Lowers the nesting count and replays once it reaches zero; a call made while the count
        /// is already zero still replays. CancelUpdate lowers the count without replaying, so
        /// pending operations stay unapplied until some later replay.
        /// </summary>
        public void EndUpdate() {
            CancelUpdate();
            if(lockUpdate == 0)
                ApplyOperations();
        }

        /// <summary>
        /// Merges the oldest operations into InitialImage when the list is longer than
        /// MaxUndoCount. Example: MaxUndoCount 3 with 5 operations gives toMerge 2. Operations 0
        /// and 1 are removed, replayed onto the original, and their cache entries released; the
        /// output becomes the new InitialImage, whose setter disposes the old one.
        /// </summary>
        void TrimUndoStack() {
            if(MaxUndoCount >= 0 && Operations.Count > MaxUndoCount) {
                int toMerge = Operations.Count - MaxUndoCount;
                var mergeOps = new List<BaseGraphicOperation>();
                for(int i = 0; i < toMerge; i++) {
                    mergeOps.Add(Operations[i]);
                }
                foreach(var mop in mergeOps) {
                    Operations.Remove(mop);
                }
                Image newOriginalImage = ApplyOperations(InitialImage, mergeOps);
                this.ClearImageCache(mergeOps);
                InitialImage = newOriginalImage;
            }
        }

        /// <summary>
        /// Replaces the entry for the operation's key and disposes the image it held. Passing null
        /// only removes the entry, which is how ClearImageCache releases operations.
        /// </summary>
        private void CacheImage(BaseCachedGraphicOperation cop, Image newImage) {
            Image oldImage = null;
            if(cachedImages.TryGetValue(cop.Key, out oldImage)) {
                if(oldImage != null) {
                    oldImage.Dispose();
                }
                cachedImages.Remove(cop.Key);
            }
            if(newImage != null)
                cachedImages.Add(cop.Key, newImage);
        }

        /// <summary>
        /// Walks the list from the end and stops at the last operation that has a cached image. The
        /// image passed in is disposed and replaced by a copy of the cached one, so the cache keeps
        /// its own bitmap, and cachedOpIndex returns that position. When nothing is cached, the
        /// index stays -1 and the passed-in image comes back untouched.
        /// </summary>
        private Image GetLastCachedImage(Image defaultImage, List<BaseGraphicOperation> opList, out int cachedOpIndex) {
            cachedOpIndex = -1;
            if(opList != null && opList.Count > 0) {
                for(int i = opList.Count - 1; i >= 0; i--) {
                    Image newDefImage = null;
                    if(opList[i] is BaseCachedGraphicOperation cop) {
                        if(cachedImages.TryGetValue(cop.Key, out newDefImage)) {
                            if(defaultImage != null) {
                                defaultImage.Dispose();
                            }
                            defaultImage = new Bitmap(newDefImage);
                            cachedOpIndex = i;
                            break;
                        }
                    }
                }
            }
            return defaultImage;
        }

        private void ClearImageCache(List<BaseGraphicOperation> opList) {
            foreach(BaseGraphicOperation op in opList) {
                if(op is BaseCachedGraphicOperation cop) {
                    this.CacheImage(cop, null);
                }
            }
        }

        /// <summary>
        /// A new operation invalidates the redo branch, so redo entries and their cached images are
        /// discarded before trimming.
        /// </summary>
        public void DoOperation(BaseGraphicOperation operation) {
            Operations.Add(operation);
            this.ClearImageCache(this.RedoStack.ToList());
            RedoStack.Clear();
            TrimUndoStack();
            if(lockUpdate == 0)
                ApplyOperations();
        }

        /// <summary>
        /// The result and display images get separate copies of the replayed image; the temporary
        /// image is disposed only after both copies exist.
        /// </summary>
        void ApplyOperations() {
            Image img = ApplyOperations(InitialImage, Operations);
            ResultImage = new Bitmap(img);
            DisplayImage = new Bitmap(img);
            img.Dispose();
            RaiseDisplayImageChanged();
            RaiseResultImageChanged();
        }

        /// <summary>
        /// Applies one operation on top of the committed result and shows it without adding it to
        /// history. Its cache entry is removed at once so a preview leaves no cached image behind,
        /// and ResultImage is left as it was.
        /// </summary>
        public void PreviewOperation(BaseGraphicOperation operation) {
            var ops = new List<BaseGraphicOperation>() { operation };
            Image newImage = ApplyOperations(ResultImage, ops);
            this.ClearImageCache(ops);
            DisplayImage = new Bitmap(newImage);
            newImage.Dispose();
            RaiseDisplayImageChanged();
        }

        public void CancelPreviewOperation() {
            if(ResultImage != null) {
                DisplayImage = new Bitmap(ResultImage);
                RaiseDisplayImageChanged();
            }
        }

        /// <summary>
        /// Example: with five operations where index 2 has a cached image, the replay starts from a
        /// copy of that image and the index becomes 3, so only operations 3 and 4 are cloned and
        /// applied. Optimizing and applying work on these clones, not on the stored history
        /// objects.
        /// </summary>
        Image ApplyOperations(Image originalImage, List<BaseGraphicOperation> opList) {
            int cachedOpIndex = -1;
            Image img = new Bitmap(originalImage);

            img = GetLastCachedImage(img, opList, out cachedOpIndex);
            cachedOpIndex++;
            opList = this.CloneOperationChain(opList, cachedOpIndex);

            opList = OptimizeOperationChain(opList);

            // Each step disposes its input image once the operation has produced the next one. A
            // cached operation also stores a separate copy, so the cache owns its own bitmap.
            foreach(var op in opList) {
                Image tempImg = null;
                try {
                    tempImg = op.Apply(img);
                }
                finally { 
                    img.Dispose();
                    img = tempImg;
                }

                if(op is BaseCachedGraphicOperation) {
                    this.CacheImage((BaseCachedGraphicOperation)op, new Bitmap(tempImg));
                }
            }
            return img;
        }

        /// <summary>
        /// Drops an operation when the one after it accepts it through Combine. Example: for A, B,
        /// C where B.Combine(A) returns true, the result is B, C. The last operation is always
        /// kept.
        /// </summary>
        List<BaseGraphicOperation> OptimizeOperationChain(List<BaseGraphicOperation> opList) {
            var result = new List<BaseGraphicOperation>();
            if(opList != null && opList.Count > 0) {
                for(int i = 0; i < opList.Count; i++) {
                    var op = opList[i];
                    if(i < opList.Count - 1 && opList[i + 1].Combine(op)) {
                        continue;
                    }
                    result.Add(op);
                }
            }
            return result;
        }
        List<BaseGraphicOperation> CloneOperationChain(List<BaseGraphicOperation> src, int start = 0) {
            var dest = new List<BaseGraphicOperation>();
            for(int i = start; i < src.Count; i++) {
                dest.Add(src[i].Clone());
            }
            return dest;
        }
    }
}

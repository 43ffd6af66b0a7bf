using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Design;
using System.Linq;
using System.Threading.Tasks;
using System.Windows.Forms;
using DevExpress.AIIntegration.Blazor.Chat;
using DevExpress.AIIntegration.Blazor.Chat.WebView;
using DevExpress.AIIntegration.WinForms.Chat;
#if !DX_STANDIN
using DevExpress.Blazor.Internal;
using DevExpress.Licensing;
#endif
using DevExpress.Utils;
using DevExpress.XtraEditors;
#if DX_STANDIN
using IAIChat = DevExpress.AIIntegration.WinForms.Chat.ChatView;
using IChatUIWrapper = DevExpress.AIIntegration.WinForms.Chat.ChatView;
#else
using Microsoft.AspNetCore.Components;
using Microsoft.AspNetCore.Components.WebView.WindowsForms;
using Microsoft.Extensions.DependencyInjection;
#endif
using Microsoft.Extensions.AI;

namespace DevExpress.AIIntegration.WinForms.Chat {
#if !DX_STANDIN
    [DXToolboxItem(true)]
    [System.Drawing.ToolboxBitmap(typeof(ToolboxIcon.ToolboxIconsRootNS), "AIChatControl.bmp")]
    [TypeConverter(typeof(AIChatControlConverter))]
    [DXLicenseWinForms]
#endif
    public class AIChatControl : XtraUserControl, ISupportInitialize {
        static readonly object initialized = new object();
        static readonly object markdownConvert = new object();
        static readonly object messageSent = new object();
        static readonly object responseReceived = new object();

        bool isInitialized;
        DesignModeContent designModeContent;
#if DX_STANDIN
        ChatView chatView;
        protected virtual IChatUIWrapper Chat => chatView;
#else
        DxChatIncapsulationService incapsulationService;
        ChatBlazorWebView blazorWebView;
        RootComponent blazorChatComponent;

#endif
        float? temperature;
        int? maxTokens;
        float? frequencyPenalty;
#if !DX_STANDIN
        OptionsFileUpload optionsFileUpload;
#endif
        string chatClientServiceKey;
        string headerText;

        IEnumerable<PromptSuggestion> promptSuggestions;
        IEnumerable<BlazorChatMessage> messages;
#if !DX_STANDIN
        IEnumerable<AIChatResource> resources;

        RenderFragment emptyMessageAreaTemplate;
        RenderFragment<BlazorChatMessage> messageTemplate;
        RenderFragment<BlazorChatMessage> messageContentTemplate;
        RenderFragment<IPromptSuggestion> promptSuggestionContentTemplate;
        RenderFragment<AIChatResource> resourceItemTemplate;
        RenderFragment<BlazorChatMessage> functionCallInfoContentTemplate;

        protected virtual IChatUIWrapper Chat => incapsulationService?.DxChatUI;
#endif


        /// <summary>
        /// Each setter returns early on an unchanged value, so assigning the same value never
        /// triggers Chat.Update.
        /// </summary>
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,UseStreaming"), DefaultValue(DefaultBoolean.Default)]
        public DefaultBoolean UseStreaming {
            get => useStreaming;
            set {
                if(useStreaming == value) return;
                useStreaming = value;
                if(Chat != null) {
                    Chat.UseStreaming = GetUseStreaming();
                    Chat.Update();
                }
            }
        }
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,ContentFormat"), DefaultValue(Blazor.Chat.ResponseContentFormat.PlainText)]
        public Blazor.Chat.ResponseContentFormat ContentFormat {
            get => contentFormat;
            set {
                if(contentFormat == value) return;
                contentFormat = value;
                if(Chat != null) {
                    Chat.ResponseContentFormat = contentFormat;
                    Chat.SetMarkdownConvertCallback(contentFormat == Blazor.Chat.ResponseContentFormat.Markdown ? new MarkdownConvertCallback(RaiseMarkdownConvert) : null);
                    Chat.Update();
                }
            }
        }
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,EmptyStateText"), DefaultValue("")]
        public string EmptyStateText {
            get => emptyStateText;
            set {
                if(emptyStateText == value) return;
                emptyStateText = value;
                if(Chat != null) {
                    Chat.SetEmptyStateText(emptyStateText);
                    Chat.Update();
                }
            }
        }
        /// <summary>
        /// Temperature, MaxTokens, FrequencyPenalty and ChatClientServiceKey only set the wrapper
        /// value without calling Update, because nothing shown on screen depends on them.
        /// </summary>
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,Temperature"), DefaultValue(null)]
        public float? Temperature {
            get => temperature;
            set {
                if(temperature == value) return;
                temperature = value;
                if(Chat != null) {
                    Chat.Temperature = temperature;
                }
            }
        }
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,MaxTokens"), DefaultValue(null)]
        public int? MaxTokens {
            get => maxTokens;
            set {
                if(maxTokens == value) return;
                maxTokens = value;
                if(Chat != null) {
                    Chat.MaxTokens = maxTokens;
                }
            }
        }
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,FrequencyPenalty"), DefaultValue(null)]
        public float? FrequencyPenalty {
            get => frequencyPenalty;
            set {
                if(frequencyPenalty == value) return;
                frequencyPenalty = value;
                if(Chat != null) {
                    Chat.FrequencyPenalty = frequencyPenalty;
                }
            }
        }

        [Browsable(false)]
        public bool IsInitialized => isInitialized && (DesignMode || Chat != null);

        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,FileUploadEnabled"), DefaultValue(DefaultBoolean.Default)]
        public DefaultBoolean FileUploadEnabled {
            get => fileUploadEnabled;
            set {
                if(fileUploadEnabled == value) return;
                fileUploadEnabled = value;
                if(Chat != null) {
                    Chat.FileUploadEnabled = GetFileUploadEnabled();
                    Chat.Update();
                }
            }
        }
#if !DX_STANDIN
        /// <summary>
        /// Serialized as content, so the designer writes the option values into the form code
        /// instead of assigning a new object. That is why this property has no setter.
        /// </summary>
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,FileUploadEnabled"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public OptionsFileUpload OptionsFileUpload {
            // Created lazily on first read, so ShouldSerialize and Reset can always use it.
            get {
                if(optionsFileUpload == null)
                    optionsFileUpload = CreateOptionsFileUpload();
                return optionsFileUpload;
            }
        }

        private bool ShouldSerializeOptionsFileUpload() {
            return OptionsFileUpload.ShouldSerializeCore();
        }

        private void ResetOptionsFileUpload() {
            OptionsFileUpload.Reset();
        }

        protected virtual OptionsFileUpload CreateOptionsFileUpload() {
            return new OptionsFileUpload();
        }

#endif
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,AllowResizeInput"), DefaultValue(DefaultBoolean.Default)]
        public DefaultBoolean AllowResizeInput {
            get => allowResizeInput;
            set {
                if(allowResizeInput == value) return;
                allowResizeInput = value;
                if(Chat != null) {
                    Chat.AllowResizeInput = GetAllowResizeInput();
                    Chat.Update();
                }
            }
        }
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,ChatClientServiceKey"), DefaultValue(null)]
        public string ChatClientServiceKey {
            get => chatClientServiceKey;
            set {
                if(chatClientServiceKey == value) return;
                chatClientServiceKey = value;
                if(Chat != null) {
                    Chat.ChatClientServiceKey = chatClientServiceKey;
                }
            }
        }

        /// <summary>
        /// Only a non-empty key is written to the form code. An empty string is treated the same as
        /// null.
        /// </summary>
        private bool ShouldSerializeChatClientServiceKey() {
            return !string.IsNullOrEmpty(ChatClientServiceKey);
        }

        private void ResetChatClientServiceKey() {
            ChatClientServiceKey = null;
        }


        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,IncludeFunctionCallInfo"), DefaultValue(DefaultBoolean.Default)]
        public DefaultBoolean IncludeFunctionCallInfo {
            get => includeFunctionCallInfo;
            set {
                if(includeFunctionCallInfo == value) return;
                includeFunctionCallInfo = value;
                if(Chat != null) {
                    Chat.IncludeFunctionCallInfo = GetAllowIncludeFunctionCallInfo();
                    Chat.Update();
                }
            }
        }

        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,ShowHeader"), DefaultValue(DefaultBoolean.Default)]
        public DefaultBoolean ShowHeader {
            get => showHeader;
            set {
                if(showHeader == value) return;
                showHeader = value;
                if(Chat != null) {
                    Chat.ShowHeader = GetShowHeader();
                    Chat.Update();
                }
            }
        }

        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,HeaderText"), DefaultValue(null)]
        public string HeaderText {
            get => headerText;
            set {
                if(headerText == value) return;
                headerText = value;
                if(Chat != null) {
                    Chat.HeaderText = headerText;
                    Chat.Update();
                }
            }
        }

        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,Initialized"), DXCategory("Events")]
        public event EventHandler<AIChatControlInitializedEventArgs> Initialized {
            add { Events.AddHandler(initialized, value); }
            remove { Events.RemoveHandler(initialized, value); }
        }

        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,MarkdownConvert"), DXCategory("Events")]
        public event EventHandler<AIChatControlMarkdownConvertEventArgs> MarkdownConvert {
            add { Events.AddHandler(markdownConvert, value); }
            remove { Events.RemoveHandler(markdownConvert, value); }
        }

#if !DX_STANDIN
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,MessageSent"), DXCategory("Events")]
        public event EventHandler<AIChatControlMessageSentEventArgs> MessageSent {
            // The wrapper callback is set only when the first handler is added, and cleared in
            // remove once the last one is gone. While Chat is null nothing is set here;
            // OnInitialized attaches it later if handlers exist by then.
            add {
                if(Events[messageSent] == null && Chat != null) {
                    Chat.SetMessageSentCallback(RaiseMessageSent);
                }
                Events.AddHandler(messageSent, value);
            }
            remove {
                Events.RemoveHandler(messageSent, value);
                if(Events[messageSent] == null && Chat != null) {
                    Chat.SetMessageSentCallback(null);
                }
            }
        }

#endif
        [DXDescription("DevExpress.AIIntegration.WinForms.Chat.AIChatControl,ResponseReceived"), DXCategory("Events")]
        public event EventHandler<AIChatControlResponseReceivedEventArgs> ResponseReceived {
            // Same first-handler and last-handler rule as MessageSent, applied to the response
            // callback.
            add {
                if(Events[responseReceived] == null && Chat != null) {
                    Chat.SetResponseReceivedCallback(RaiseResponseReceived);
                }
                Events.AddHandler(responseReceived, value);
            }
            remove {
                Events.RemoveHandler(responseReceived, value);
                if(Events[responseReceived] == null && Chat != null) {
                    Chat.SetResponseReceivedCallback(null);
                }
            }
        }

        void RaiseInitialized(IAIChat chat) {
            if(Events[initialized] is EventHandler<AIChatControlInitializedEventArgs> handler) {
                handler(this, new AIChatControlInitializedEventArgs(chat));
            }
        }

#if !DX_STANDIN
        void RaiseMessageSent(MessageSentEventArgs args) {
            if(Events[messageSent] is EventHandler<AIChatControlMessageSentEventArgs> handler) {
                handler(this, new AIChatControlMessageSentEventArgs(Chat, args.Content, args.Files, args.CancellationToken));
            }
        }

#endif
        void RaiseResponseReceived(ResponseReceivedEventArgs args) {
            if(Events[responseReceived] is EventHandler<AIChatControlResponseReceivedEventArgs> handler) {
                handler(this, new AIChatControlResponseReceivedEventArgs(args.Chat, args.Message));
            }
        }

        /// <summary>
        /// With no MarkdownConvert handler this returns a default MarkupString. The same happens
        /// when a handler leaves HtmlText unset.
        /// </summary>
#if DX_STANDIN
        string RaiseMarkdownConvert(string text) {
#else
        MarkupString RaiseMarkdownConvert(string text) {
#endif
            if(Events[markdownConvert] is EventHandler<AIChatControlMarkdownConvertEventArgs> handler) {
                var args = new AIChatControlMarkdownConvertEventArgs(text);
                handler(this, args);
#if DX_STANDIN
                return args.HtmlText;
#else
                return args.HtmlText.GetValueOrDefault();
#endif
            }
            return default;
        }

        protected override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            EnsureInitialized();
        }

        #region ISupportInitialize
        public void BeginInit() {

        }
        public void EndInit() {
            EnsureInitialized();
        }
        #endregion

        /// <summary>
        /// Both OnHandleCreated and EndInit call this, and the isInitialized check makes the second
        /// call do nothing, so the web view or design notice is built only once. DesignMode decides
        /// between them, and the choice is never revisited.
        /// </summary>
        void EnsureInitialized() {
            if(isInitialized) return;
            if(DesignMode) {
                InitDesignModeContent();
            }
            else {
                InitRuntimeContent();
            }
            // Subscribed in both modes; Dispose unsubscribes it.
            LookAndFeel.StyleChanged += LookAndFeelStyleChanged;
            isInitialized = true;
        }

        void InitDesignModeContent() {
#if !DX_STANDIN
            Appearance.BackColor = ChatSkinHelper.GetBackColor(LookAndFeel);
#endif
            designModeContent = new DesignModeContent(this);
            Controls.Add(designModeContent);
        }

        void InitRuntimeContent() {
#if DX_STANDIN
            chatView = new ChatView(GetAIServiceProvider()) { Dock = DockStyle.Fill };
            Controls.Add(chatView);
            OnInitialized(chatView);
#else
            blazorWebView = new ChatBlazorWebView {
                Dock = DockStyle.Fill,
                BackColor = ChatSkinHelper.GetBackColor(LookAndFeel),
            };
            ConfigureBlazorWebView(blazorWebView);
            Controls.Add(blazorWebView);
#endif
        }

#if !DX_STANDIN
        /// <summary>
        /// Chat reads DxChatIncapsulationService, so it stays null until the wrapper is reached
        /// through that service, which happens after OnInitialized.
        /// </summary>
        void ConfigureBlazorWebView(BlazorWebView blazorWebView) {
            incapsulationService = new DxChatIncapsulationService();
            blazorWebView.Services = GetServiceProvider(incapsulationService);
            blazorWebView.HostPage = "index.html";
            // ChatClientServiceKey is passed as a parameter as it stands when the web view is
            // configured. OnInitialized and the setter keep the wrapper in step after that.
            blazorWebView.RootComponents.Add<ChatUIWrapper>("#app", new Dictionary<string, object>
            {
                { "Initialized", new EventCallback<IAIChat>(null, new Action<IAIChat>(OnInitialized)) },
                { "ChatClientServiceKey", ChatClientServiceKey },
            });
            blazorChatComponent = blazorWebView.RootComponents.FirstOrDefault();
        }

        protected virtual IServiceProvider GetServiceProvider(DxChatIncapsulationService incapsulationService) {
            var aiServiceProvider = GetAIServiceProvider();
            return ServiceProviderBuildHelper.BuildServiceProvider(incapsulationService, s => {
                s.AddWindowsFormsBlazorWebView();
            }, aiServiceProvider);
        }

#endif
        protected virtual IServiceProvider GetAIServiceProvider() {
            // A provider given by a query handler wins. If the handler gives nothing, or gives
            // something that is not an IServiceProvider, the shared Default container is used.
#if DX_STANDIN
            IServiceProvider aiServiceProvider = null;
#else
            IServiceProvider aiServiceProvider = AIExtensionsContainerDesktop.RaiseQueryIAIExtensionsContainer<object>(this, this) as IServiceProvider;
#endif
            return aiServiceProvider ?? AIExtensionsContainerDesktop.Default;
        }

        /// <summary>
        /// Runs once the ChatUIWrapper root component reports back through its Initialized
        /// callback. Until then Chat is null, so every setter and Set method only stores its value,
        /// and this method is the single place those stored values reach the wrapper.
        /// </summary>
        protected virtual void OnInitialized(IAIChat chat) {
            if(chat is not IChatUIWrapper wrapper) return;
            wrapper.UseStreaming = GetUseStreaming();
            wrapper.ResponseContentFormat = ContentFormat;
            wrapper.SetEmptyStateText(EmptyStateText);
            wrapper.Temperature = Temperature;
            wrapper.FrequencyPenalty = FrequencyPenalty;
            wrapper.MaxTokens = MaxTokens;
            wrapper.AllowResizeInput = GetAllowResizeInput();
            wrapper.FileUploadEnabled = GetFileUploadEnabled();
#if !DX_STANDIN
            wrapper.FileUploadSettings = OptionsFileUpload;
#endif
            wrapper.ChatClientServiceKey = ChatClientServiceKey;
            wrapper.IncludeFunctionCallInfo = GetAllowIncludeFunctionCallInfo();
            wrapper.ShowHeader = GetShowHeader();
            wrapper.HeaderText = HeaderText;
            // Pending collections and templates are handed over once and then cleared, so later
            // calls go straight to Chat instead of being replayed from these fields.
            if(promptSuggestions != null) {
                wrapper.SetPromptSuggestions(promptSuggestions);
                promptSuggestions = null;
            }
#if !DX_STANDIN
            if(resources != null) {
                wrapper.SetResources(resources);
                resources = null;
            }
            if(emptyMessageAreaTemplate != null) {
                wrapper.SetEmptyMessageAreaTemplate(emptyMessageAreaTemplate);
                emptyMessageAreaTemplate = null;
            }
            if(messageTemplate != null) {
                wrapper.SetMessageTemplate(messageTemplate);
                messageTemplate = null;
            }
            if(messageContentTemplate != null) {
                wrapper.SetMessageContentTemplate(messageContentTemplate);
                messageContentTemplate = null;
            }
            if(promptSuggestionContentTemplate != null) {
                wrapper.SetPromptSuggestionContentTemplate(promptSuggestionContentTemplate);
                promptSuggestionContentTemplate = null;
            }
            if(resourceItemTemplate != null) {
                wrapper.SetResourceItemTemplate(resourceItemTemplate);
                resourceItemTemplate = null;
            }
            if(functionCallInfoContentTemplate != null) {
                wrapper.SetFunctionCallInfoContentTemplate(functionCallInfoContentTemplate);
                functionCallInfoContentTemplate = null;
            }
#endif
            if(messages != null) {
                wrapper.LoadMessages(messages);
                messages = null;
            }

            // Callbacks are attached only when handlers already exist. A handler added while Chat
            // was null could not attach its callback, so it is attached here.
#if !DX_STANDIN
            if(Events[messageSent] != null) {
                wrapper.SetMessageSentCallback(RaiseMessageSent);
            }
#endif
            if(Events[responseReceived] != null) {
                wrapper.SetResponseReceivedCallback(RaiseResponseReceived);
            }

            // The markdown callback is registered only for Markdown format. The ContentFormat
            // setter keeps it in step by setting or clearing it whenever the format changes.
            if(ContentFormat == Blazor.Chat.ResponseContentFormat.Markdown) {
                wrapper.SetMarkdownConvertCallback(RaiseMarkdownConvert);
            }
#if !DX_STANDIN
            ChatSkinHelper.UpdateColors(wrapper.Colors, LookAndFeel);
#endif

            // Raised last, so Initialized handlers see a chat that already holds every stored
            // setting, template and message.
            RaiseInitialized(chat);
        }

        public void SetPromptSuggestions(IEnumerable<PromptSuggestion> promptSuggestions) {
            if(Chat != null) {
                Chat.SetPromptSuggestions(promptSuggestions);
                Chat.Update();
            }
            else {
                this.promptSuggestions = promptSuggestions;
            }
        }
#if !DX_STANDIN
        public void SetResources(IEnumerable<AIChatResource> resources) {
            if(Chat != null) {
                Chat.SetResources(resources);
                Chat.Update();
            }
            else {
                this.resources = resources;
            }
        }

#endif
        /// <summary>
        /// Does nothing and completes at once while Chat is null. Unlike the Set methods, the
        /// message is not queued for later.
        /// </summary>
#if DX_STANDIN
        public async Task SendMessage(string text, ChatRole role) {
            if(Chat == null) return;
            await Chat.SendMessage(text, role);
#else
        public async Task SendMessage(string text, ChatRole role, List<AIChatUploadFileInfo> files = null) {
            if(Chat == null) return;
            await Chat.SendMessage(text, role, files);
#endif
            Chat.Update();
        }

        /// <summary>
        /// Returns an empty sequence, never null, when the chat is not ready yet.
        /// </summary>
        public IEnumerable<BlazorChatMessage> SaveMessages() {
            return Chat?.SaveMessages() ?? Enumerable.Empty<BlazorChatMessage>();
        }
        /// <summary>
        /// Before initialization only the last sequence passed is kept. It is loaded once in
        /// OnInitialized.
        /// </summary>
        public void LoadMessages(IEnumerable<BlazorChatMessage> messages) {
            if(Chat != null) {
                Chat.LoadMessages(messages);
                Chat.Update();
            }
            else {
                this.messages = messages;
            }
        }

        /// <summary>
        /// DefaultBoolean.Default counts as false here and in the Get methods below, so each of
        /// these features is off unless it is set to True.
        /// </summary>
        public bool GetUseStreaming() {
            return UseStreaming == DefaultBoolean.True;
        }
        public bool GetFileUploadEnabled() {
            return FileUploadEnabled == DefaultBoolean.True;
        }
        internal bool GetAllowResizeInput() {
            return AllowResizeInput == DefaultBoolean.True;
        }
        internal bool GetAllowIncludeFunctionCallInfo() {
            return IncludeFunctionCallInfo == DefaultBoolean.True;
        }
        internal bool GetShowHeader() {
            return ShowHeader == DefaultBoolean.True;
        }


#if !DX_STANDIN
        public void SetEmptyMessageAreaTemplate(RenderFragment template) {
            if(Chat != null) {
                Chat.SetEmptyMessageAreaTemplate(template);
                Chat.Update();
            }
            else {
                emptyMessageAreaTemplate = template;
            }
        }
        public void SetMessageTemplate(RenderFragment<BlazorChatMessage> template) {
            if(Chat != null) {
                Chat.SetMessageTemplate(template);
                Chat.Update();
            }
            else {
                messageTemplate = template;
            }
        }
        public void SetMessageContentTemplate(RenderFragment<BlazorChatMessage> template) {
            if(Chat != null) {
                Chat.SetMessageContentTemplate(template);
                Chat.Update();
            }
            else {
                messageContentTemplate = template;
            }
        }
        public void SetPromptSuggestionContentTemplate(RenderFragment<IPromptSuggestion> template) {
            if(Chat != null) {
                Chat.SetPromptSuggestionContentTemplate(template);
                Chat.Update();
            }
            else {
                promptSuggestionContentTemplate = template;
            }
        }
        public void SetResourceItemTemplate(RenderFragment<AIChatResource> template) {
            if(Chat != null) {
                Chat.SetResourceItemTemplate(template);
                Chat.Update();
            }
            else {
                resourceItemTemplate = template;
            }
        }

        public void SetFunctionCallInfoContentTemplate(RenderFragment<BlazorChatMessage> template) {
            if(Chat != null) {
                Chat.SetFunctionCallInfoContentTemplate(template);
                Chat.Update();
            }
            else {
                functionCallInfoContentTemplate = template;
            }
        }

#endif
        /// <summary>
        /// Updates both the Blazor colors and the WinForms back color, so the web view's own
        /// background matches the skin while it loads or resizes.
        /// </summary>
        void LookAndFeelStyleChanged(object sender, EventArgs e) {
#if !DX_STANDIN
            if(Chat != null) {
                ChatSkinHelper.UpdateColors(Chat.Colors, LookAndFeel);
                Chat.Update();
            }
            var backColor = ChatSkinHelper.GetBackColor(LookAndFeel);
            Appearance.BackColor = backColor;
            if(blazorWebView != null) {
                blazorWebView.BackColor = backColor;
            }
#endif
        }

        /// <summary>
        /// Unsubscribing from StyleChanged keeps a disposed control from handling skin changes
        /// later.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if(disposing) {
                if(LookAndFeel != null) {
                    LookAndFeel.StyleChanged -= LookAndFeelStyleChanged;
                }
#if DX_STANDIN
                chatView?.Dispose();
#else
                blazorWebView?.Dispose();
#endif
                designModeContent?.Dispose();
            }
            base.Dispose(disposing);
        }

        DefaultBoolean useStreaming = DefaultBoolean.Default;
        Blazor.Chat.ResponseContentFormat contentFormat = Blazor.Chat.ResponseContentFormat.PlainText;
        string emptyStateText = string.Empty;
        DefaultBoolean fileUploadEnabled = DefaultBoolean.Default;
        DefaultBoolean allowResizeInput = DefaultBoolean.Default;
        DefaultBoolean includeFunctionCallInfo = DefaultBoolean.Default;
        DefaultBoolean showHeader = DefaultBoolean.Default;

        class DesignModeContent : LabelControl {
            const int padding = 5;
            readonly Control owner;
            public DesignModeContent(Control owner) {
                this.owner = owner;
                Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
                AllowHtmlString = true;
                Text = "The AIChatControl does not support design-time rendering.\n<b>Note:</b> Set the project SDK to 'Microsoft.NET.Sdk.Razor' to use the AIChatControl at runtime.";
                AutoSizeMode = LabelAutoSizeMode.Vertical;
                AlightCenter();

                owner.Resize += Owner_Resize;
            }

            /// <summary>
            /// Centers the label vertically and leaves a padding of 5 on each side. For example, a
            /// 300x200 owner gives a width of 290 and a top of (200 - Height) / 2.
            /// </summary>
            void AlightCenter() {
                Width = owner.Width - padding * 2;
                Location = new System.Drawing.Point(padding, (owner.Height - Height) / 2);
            }
            void Owner_Resize(object sender, EventArgs e) {
                AlightCenter();
            }
            /// <summary>
            /// Detaches from the owner's Resize event, so a resize after disposal no longer moves
            /// this label.
            /// </summary>
            protected override void Dispose(bool disposing) {
                base.Dispose(disposing);
                owner.Resize -= Owner_Resize;
            }
        }
    }
}

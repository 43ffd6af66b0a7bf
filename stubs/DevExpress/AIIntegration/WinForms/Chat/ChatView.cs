// Stand-in for the DevExpress library: the chat surface of DevExpress.AIIntegration.WinForms.Chat.AIChatControl
// (the vendor's Blazor web view can't run here): a message list, prompt suggestions, an input box and a send button.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using System.Windows.Forms;
using DevExpress.AIIntegration.Blazor.Chat;
using DevExpress.AIIntegration.Blazor.Chat.WebView;
using Microsoft.Extensions.AI;

namespace DevExpress.AIIntegration.WinForms.Chat
{
    public class ChatView : UserControl
    {
        readonly IServiceProvider services;
        readonly List<BlazorChatMessage> messages = new List<BlazorChatMessage>();
        readonly Label header = new Label { Dock = DockStyle.Top, Visible = false, AutoSize = false, Height = 24 };
        readonly TextBox history = new TextBox { Dock = DockStyle.Fill, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical };
        readonly FlowLayoutPanel suggestionPanel = new FlowLayoutPanel { Dock = DockStyle.Bottom, AutoSize = true };
        readonly TextBox input = new TextBox { Dock = DockStyle.Fill, Multiline = true };
        readonly Button send = new Button { Dock = DockStyle.Right, Text = "Send", Width = 80 };
        string emptyStateText = "";
        MarkdownConvertCallback markdownConvert;
        Action<ResponseReceivedEventArgs> responseReceived;
        string assistantId, threadId;

        public ChatView(IServiceProvider services)
        {
            this.services = services;
            var inputPanel = new Panel { Dock = DockStyle.Bottom, Height = 60 };
            inputPanel.Controls.Add(input);
            inputPanel.Controls.Add(send);
            Controls.Add(history);
            Controls.Add(suggestionPanel);
            Controls.Add(inputPanel);
            Controls.Add(header);
            send.Click += async (s, e) => await SendInput();
            input.KeyDown += async (s, e) => { if (e.KeyCode == Keys.Enter && !e.Shift) { e.SuppressKeyPress = true; await SendInput(); } };
        }

        /// <summary>
        /// Stored only: the answer always arrives whole in this stub, while AIChatControl shows a
        /// streamed answer as its parts arrive.
        /// </summary>
        public bool UseStreaming { get; set; }
        public ResponseContentFormat ResponseContentFormat { get; set; }
        public float? Temperature { get; set; }
        public int? MaxTokens { get; set; }
        public float? FrequencyPenalty { get; set; }
        /// <summary>
        /// Stored only: no file can be attached in this stub, unlike AIChatControl, which lets the
        /// user attach files when this is set.
        /// </summary>
        public bool FileUploadEnabled { get; set; }
        public bool AllowResizeInput { get; set; }
        public string ChatClientServiceKey { get; set; }
        public bool IncludeFunctionCallInfo { get; set; }
        public bool ShowHeader { get; set; }
        public string HeaderText { get; set; }
        public bool IsBusy { get; private set; }

        public void SetEmptyStateText(string text) { emptyStateText = text ?? ""; }
        public void SetMarkdownConvertCallback(MarkdownConvertCallback callback) { markdownConvert = callback; }
        public void SetResponseReceivedCallback(Action<ResponseReceivedEventArgs> callback) { responseReceived = callback; }

        public void SetPromptSuggestions(IEnumerable<PromptSuggestion> suggestions)
        {
            suggestionPanel.Controls.Clear();
            foreach (var p in suggestions ?? Enumerable.Empty<PromptSuggestion>())
            {
                var b = new Button { Text = p.Title, AutoSize = true, Tag = p };
                new ToolTip().SetToolTip(b, p.Text);
                b.Click += async (s, e) => { if (p.SendImmediately) await SendMessage(p.PromptMessage, ChatRole.User); else input.Text = p.PromptMessage; };
                suggestionPanel.Controls.Add(b);
            }
        }

        public void LoadMessages(IEnumerable<BlazorChatMessage> loaded) { messages.Clear(); messages.AddRange(loaded ?? Enumerable.Empty<BlazorChatMessage>()); }
        public IEnumerable<BlazorChatMessage> SaveMessages() { return messages.ToList(); }

        /// <summary>Shows the stored settings and messages (system messages are not shown; suggestions only while no message is shown).</summary>
        public new void Update()
        {
            header.Visible = ShowHeader;
            header.Text = HeaderText ?? "";
            var shown = messages.Where(m => m.Role != ChatRole.System).ToList();
            suggestionPanel.Visible = shown.Count == 0;
            send.Enabled = !IsBusy;
            if (shown.Count == 0) { history.Text = emptyStateText; return; }
            history.Text = string.Join(Environment.NewLine + Environment.NewLine, shown.Select(Show));
            history.SelectionStart = history.TextLength;
            history.ScrollToCaret();
        }

        string Show(BlazorChatMessage m)
        {
            string text = m.Content ?? "";
            if (m.Role == ChatRole.Assistant && !m.IsError && ResponseContentFormat == ResponseContentFormat.Markdown && markdownConvert != null)
            {
                string html = markdownConvert(text);
                // The converted HTML has its tags stripped and is shown as plain text, whereas
                // AIChatControl's web view renders the HTML.
                if (!string.IsNullOrEmpty(html)) text = System.Text.RegularExpressions.Regex.Replace(html, "<[^>]+>", "");
            }
            if (IncludeFunctionCallInfo)
                foreach (var f in m.FunctionCalls)
                    text += Environment.NewLine + "  [" + f.Request.Name + "(" + string.Join(", ", (f.Request.Arguments ?? new Dictionary<string, object>()).Select(a => a.Key + "=" + a.Value)) + ")]";
            return (m.Role == ChatRole.User ? "> " : "") + text;
        }

        async Task SendInput()
        {
            string text = input.Text.Trim();
            if (text.Length == 0 || IsBusy) return;
            input.Clear();
            await SendMessage(text, ChatRole.User);
        }

        /// <summary>Adds the message; a user message goes to the assistant (when set up) or the registered chat client, whose answer
        /// is added and reported through the response callback. A failure is shown as an error message.</summary>
        public async Task SendMessage(string text, ChatRole role)
        {
            messages.Add(new BlazorChatMessage(role, text, null));
            if (role != ChatRole.User) { Update(); return; }
            IsBusy = true;
            Update();
            BlazorChatMessage answer;
            try
            {
                answer = assistantId != null ? await AskAssistantAsync(text) : await AskChatClientAsync();
            }
            catch (Exception ex)
            {
                answer = new BlazorChatMessage(ChatRole.Assistant, ex.Message, null) { IsError = true };
            }
            messages.Add(answer);
            IsBusy = false;
            if (!answer.IsError) responseReceived?.Invoke(new ResponseReceivedEventArgs(this, answer));
            Update();
        }

        async Task<BlazorChatMessage> AskChatClientAsync()
        {
            var client = services?.GetService(typeof(IChatClient)) as IChatClient;
            if (client == null) throw new InvalidOperationException("No AI chat client is registered.");
            var options = new ChatOptions { Temperature = Temperature, MaxOutputTokens = MaxTokens, FrequencyPenalty = FrequencyPenalty };
            var tools = (services as AIExtensionsContainerDesktop)?.GetTools();
            if (tools != null && tools.Count > 0) options.Tools = tools;
            var request = messages.Where(m => !m.IsError).Select(m => new ChatMessage(m.Role, m.Content)).ToList();
            var response = await client.GetResponseAsync(request, options);
            var contents = response.Messages.SelectMany(m => m.Contents).ToList();
            var results = contents.OfType<FunctionResultContent>().ToList();
            var calls = contents.OfType<FunctionCallContent>().Select(c => new FunctionCallInfo(c, results.FirstOrDefault(r => r.CallId == c.CallId))).ToList();
            return new BlazorChatMessage(ChatRole.Assistant, response.Text, calls);
        }

        public Task SetupAssistantAsync(string assistantId, string threadId)
        {
            this.assistantId = assistantId;
            this.threadId = threadId;
            return Task.FromResult(0);
        }

#pragma warning disable OPENAI001
        /// <summary>One turn with the assistant of the registered assistants client: the message goes into the thread, a run answers it.</summary>
        async Task<BlazorChatMessage> AskAssistantAsync(string text)
        {
            var container = services as AIExtensionsContainerDesktop;
            if (container?.AssistantsClient == null) throw new InvalidOperationException("No AI assistants client is registered.");
            var client = container.AssistantsClient.GetAssistantClient();
            if (threadId == null) threadId = (await client.CreateThreadAsync()).Value.Id;
            await client.CreateMessageAsync(threadId, OpenAI.Assistants.MessageRole.User, new[] { OpenAI.Assistants.MessageContent.FromText(text) });
            var run = (await client.CreateRunAsync(threadId, assistantId)).Value;
            while (!run.Status.IsTerminal)
            {
                await Task.Delay(500);
                run = (await client.GetRunAsync(threadId, run.Id)).Value;
            }
            if (run.Status != OpenAI.Assistants.RunStatus.Completed) throw new InvalidOperationException("The assistant's run ended: " + run.Status + " " + run.LastError?.Message);
            var answer = "";
            await foreach (var m in client.GetMessagesAsync(threadId, new OpenAI.Assistants.MessageCollectionOptions { Order = OpenAI.Assistants.MessageCollectionOrder.Descending }))
            {
                if (m.Role == OpenAI.Assistants.MessageRole.Assistant && m.RunId == run.Id)
                    answer = string.Concat(m.Content.Select(c => c.Text)) + answer;
                else break;
            }
            return new BlazorChatMessage(ChatRole.Assistant, answer, null);
        }
#pragma warning restore OPENAI001
    }
}

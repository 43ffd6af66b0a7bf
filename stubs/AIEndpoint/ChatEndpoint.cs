// Stand-in for the AI chat services that the setting AI_ENDPOINT names (chat completions at
// v1/chat/completions, messages at v1/messages). No model runs here: the endpoint listens on
// 127.0.0.1 (a free port, or the one given to its start) and answers each request from what it holds, in the wire format of its path. When the request offers tools and the last
// user message names one of them, it answers with a call of that tool (arguments: the JSON object
// that follows the name in the message, else {}); after tool results it answers with them; otherwise
// it answers with a summary of the last user message. A request without its key (Bearer / x-api-key) gets 401.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace AIEndpoint
{
    public sealed class ChatEndpoint : IDisposable
    {
        private readonly HttpListener _listener = new HttpListener();
        private int _callNr;

        /// <summary>The address to put into AI_ENDPOINT, e.g. http://127.0.0.1:41234/.</summary>
        public string Url { get; }

        /// <summary>The number of chat requests answered so far.</summary>
        public int Requests;

        public ChatEndpoint() : this(0) { }

        /// <summary>Serves on 127.0.0.1 at the port given (0: a free one).</summary>
        public ChatEndpoint(int port)
        {
            Url = "http://127.0.0.1:" + LocalHost.Port(port) + "/";
            LocalHost.Serve(_listener, Url, ctx =>
            {
                try { Answer(ctx); }
                catch (Exception ex) { Write(ctx.Response, 500, Error(true, ex.Message, "server_error")); }
            });
        }

        /// <summary>The start a user runs: <c>mono AIEndpoint.exe [PORT]</c>; prints the address for AI_ENDPOINT.</summary>
        public static void Main(string[] args)
        {
            var endpoint = new ChatEndpoint(LocalHost.PortArgument(args));
            LocalHost.RunUntilStopped(endpoint.Url);
        }

        private void Answer(HttpListenerContext ctx)
        {
            var req = ctx.Request;
            string path = req.Url.AbsolutePath.TrimEnd('/');
            bool chat = path.EndsWith("chat/completions"), messages = path.EndsWith("/messages");
            if (req.HttpMethod != "POST" || !(chat || messages))
            {
                Write(ctx.Response, 404, Error(chat, "Unknown path " + req.Url.AbsolutePath, "invalid_request_error"));
                return;
            }
            string key = chat ? (req.Headers["Authorization"] ?? "").Replace("Bearer", "").Trim() : (req.Headers["x-api-key"] ?? "").Trim();
            if (key == "")
            {
                Write(ctx.Response, 401, Error(chat, "No API key provided.", "authentication_error", "invalid_api_key"));
                return;
            }
            string body = LocalHost.Body(req);
            JObject request = JObject.Parse(body);
            Interlocked.Increment(ref Requests);
            Write(ctx.Response, 200, chat ? CompleteChat(request, body.Length) : CompleteMessages(request, body.Length));
        }

        /// <summary>The reply: a text, or a call of the tool named in Tool with its arguments.</summary>
        private sealed class Reply
        {
            public string Text, Tool, Arguments, CallId;
        }

        // results: (tool name, content) of the trailing tool results, or null when the last message is the user's text.
        private Reply Decide(List<Tuple<string, string>> results, string userText, IEnumerable<string> tools)
        {
            if (results != null)
                return new Reply { Text = string.Join("\n\n", results.Select(t => "**" + t.Item1 + "**: " + t.Item2)) };
            string tool = tools.Where(n => !string.IsNullOrEmpty(n) && IndexOfWord(userText, n) >= 0)
                .OrderBy(n => IndexOfWord(userText, n)).FirstOrDefault();
            if (tool != null)
                return new Reply { Tool = tool, Arguments = ArgumentsAfter(userText, IndexOfWord(userText, tool) + tool.Length), CallId = "call_" + Interlocked.Increment(ref _callNr) };
            string summary = (userText ?? "").Trim();
            if (summary.Length > 200) summary = summary.Substring(0, 200) + "…";
            return new Reply { Text = "Ihre Nachricht: " + summary };
        }

        // Chat completions: messages with roles system/user/assistant/tool, tools as {type:function, function:{name}}.
        private JObject CompleteChat(JObject request, int requestChars)
        {
            var messages = (request["messages"] as JArray) ?? new JArray();
            var tools = ((request["tools"] as JArray) ?? new JArray()).Select(t => t["function"]?["name"]?.ToString());
            var last = messages.LastOrDefault();
            List<Tuple<string, string>> results = null;
            if (last?["role"]?.ToString() == "tool")
            {
                results = new List<Tuple<string, string>>();
                for (int i = messages.Count - 1; i >= 0 && messages[i]["role"]?.ToString() == "tool"; i--)
                {
                    string id = messages[i]["tool_call_id"]?.ToString();
                    string name = messages.Take(i).SelectMany(m => (m["tool_calls"] as JArray) ?? new JArray())
                        .Where(tc => tc["id"]?.ToString() == id).Select(tc => tc["function"]?["name"]?.ToString()).LastOrDefault() ?? "?";
                    results.Insert(0, Tuple.Create(name, messages[i]["content"]?.ToString() ?? ""));
                }
            }
            var reply = Decide(results, last?["role"]?.ToString() == "user" ? TextOf(last["content"]) : "", tools);
            var message = new JObject { ["role"] = "assistant", ["content"] = reply.Text };
            if (reply.Tool != null)
                message["tool_calls"] = new JArray(new JObject
                {
                    ["id"] = reply.CallId,
                    ["type"] = "function",
                    ["function"] = new JObject { ["name"] = reply.Tool, ["arguments"] = reply.Arguments }
                });
            int promptTokens = Math.Max(1, requestChars / 4), completionTokens = Math.Max(1, message.ToString(Formatting.None).Length / 4);
            return new JObject
            {
                ["id"] = "chatcmpl-" + Guid.NewGuid().ToString("N"),
                ["object"] = "chat.completion",
                ["created"] = (long)(DateTime.UtcNow - new DateTime(1970, 1, 1)).TotalSeconds,
                ["model"] = request["model"]?.ToString() ?? "",
                ["choices"] = new JArray(new JObject { ["index"] = 0, ["message"] = message, ["finish_reason"] = reply.Tool != null ? "tool_calls" : "stop" }),
                ["usage"] = new JObject { ["prompt_tokens"] = promptTokens, ["completion_tokens"] = completionTokens, ["total_tokens"] = promptTokens + completionTokens }
            };
        }

        // Messages: content a string or blocks (text, tool_use, tool_result), tools as {name, input_schema}.
        private JObject CompleteMessages(JObject request, int requestChars)
        {
            var messages = (request["messages"] as JArray) ?? new JArray();
            var tools = ((request["tools"] as JArray) ?? new JArray()).Select(t => t["name"]?.ToString());
            var last = messages.LastOrDefault();
            var blocks = last?["content"] as JArray;
            List<Tuple<string, string>> results = null;
            if (blocks != null && blocks.Any(b => b["type"]?.ToString() == "tool_result"))
            {
                var uses = messages.SelectMany(m => (m["content"] as JArray) ?? new JArray()).Where(b => b["type"]?.ToString() == "tool_use");
                results = blocks.Where(b => b["type"]?.ToString() == "tool_result").Select(b => Tuple.Create(
                    uses.Where(u => u["id"]?.ToString() == b["tool_use_id"]?.ToString()).Select(u => u["name"]?.ToString()).LastOrDefault() ?? "?",
                    TextOf(b["content"]))).ToList();
            }
            var reply = Decide(results, last?["role"]?.ToString() == "user" ? TextOf(last["content"]) : "", tools);
            var content = new JArray();
            if (reply.Text != null) content.Add(new JObject { ["type"] = "text", ["text"] = reply.Text });
            if (reply.Tool != null)
                content.Add(new JObject { ["type"] = "tool_use", ["id"] = reply.CallId, ["name"] = reply.Tool, ["input"] = JObject.Parse(reply.Arguments) });
            int inputTokens = Math.Max(1, requestChars / 4), outputTokens = Math.Max(1, content.ToString(Formatting.None).Length / 4);
            return new JObject
            {
                ["id"] = "msg_" + Guid.NewGuid().ToString("N"),
                ["type"] = "message",
                ["role"] = "assistant",
                ["model"] = request["model"]?.ToString() ?? "",
                ["content"] = content,
                ["stop_reason"] = reply.Tool != null ? "tool_use" : "end_turn",
                ["usage"] = new JObject { ["input_tokens"] = inputTokens, ["output_tokens"] = outputTokens }
            };
        }

        // Content given as a string, or as parts: the text of its text parts.
        private static string TextOf(JToken content)
        {
            if (content is JArray parts)
                return string.Join("\n", parts.Where(p => p["type"]?.ToString() == "text").Select(p => p["text"]?.ToString()));
            return content?.ToString() ?? "";
        }

        private static int IndexOfWord(string text, string word)
        {
            if (string.IsNullOrEmpty(text)) return -1;
            int i = text.IndexOf(word, StringComparison.Ordinal);
            while (i >= 0)
            {
                bool before = i == 0 || !(char.IsLetterOrDigit(text[i - 1]) || text[i - 1] == '_');
                int end = i + word.Length;
                bool after = end >= text.Length || !(char.IsLetterOrDigit(text[end]) || text[end] == '_');
                if (before && after) return i;
                i = text.IndexOf(word, i + 1, StringComparison.Ordinal);
            }
            return -1;
        }

        // The JSON object that follows the tool's name in the message, or {}.
        private static string ArgumentsAfter(string text, int start)
        {
            int brace = text.IndexOf('{', start);
            if (brace < 0) return "{}";
            try
            {
                using (var reader = new JsonTextReader(new StringReader(text.Substring(brace))))
                    return JObject.Load(reader).ToString(Formatting.None);
            }
            catch (JsonException) { return "{}"; }
        }

        private static JObject Error(bool chat, string message, string type, string code = null)
        {
            var e = new JObject { ["message"] = message, ["type"] = type };
            if (chat && code != null) e["code"] = code;
            var root = new JObject { ["error"] = e };
            if (!chat) root["type"] = "error";
            return root;
        }

        private static void Write(HttpListenerResponse response, int status, JObject json)
        {
            LocalHost.Write(response, status, "application/json", json.ToString(Formatting.None));
        }

        public void Dispose()
        {
            try { _listener.Stop(); _listener.Close(); } catch (Exception) { }
        }
    }
}

// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.BlazorChatMessage.
using System.Collections.Generic;
using Microsoft.Extensions.AI;

namespace DevExpress.AIIntegration.Blazor.Chat
{
    /// <summary>One message of the chat; an answer carries the tool calls the model made for it.</summary>
    public class BlazorChatMessage
    {
        public BlazorChatMessage(ChatRole role, string content, List<FunctionCallInfo> functionCalls)
        {
            Role = role; Content = content; FunctionCalls = functionCalls ?? new List<FunctionCallInfo>();
        }
        public ChatRole Role { get; }
        public string Content { get; set; }
        public List<FunctionCallInfo> FunctionCalls { get; }
        /// <summary>An error shown in the chat; it is not sent back to the model.</summary>
        public bool IsError { get; set; }
    }
}

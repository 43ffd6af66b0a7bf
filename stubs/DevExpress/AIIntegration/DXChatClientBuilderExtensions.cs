// Stand-in for the DevExpress library: the UseDXTools extension of a chat client builder (DevExpress.AIIntegration).
using Microsoft.Extensions.AI;

namespace DevExpress.AIIntegration
{
    public static class DXChatClientBuilderExtensions
    {
        /// <summary>The vendor's tool calls on the UI are not had: the builder is handed on as it is.</summary>
        public static ChatClientBuilder UseDXTools(this ChatClientBuilder builder) { return builder; }
    }
}

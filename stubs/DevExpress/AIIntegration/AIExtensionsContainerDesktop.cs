// Stand-in for the DevExpress library: DevExpress.AIIntegration.AIExtensionsContainerDesktop.
using System;
using System.Collections.Generic;
using Microsoft.Extensions.AI;

namespace DevExpress.AIIntegration
{
    /// <summary>The application's AI services: the registered chat client and the tool contexts; a service provider for chat client builders.</summary>
    public class AIExtensionsContainerDesktop : IServiceProvider
    {
        public static AIExtensionsContainerDesktop Default { get; } = new AIExtensionsContainerDesktop();
        public IChatClient ChatClient { get; private set; }
        public OpenAI.OpenAIClient AssistantsClient { get; set; }
        public string AssistantsModel { get; set; }
        public static void RegisterChatClient(AIExtensionsContainerDesktop container, IChatClient client) { container.ChatClient = client; }
        readonly List<Tools.AIToolsContext> toolsContexts = new List<Tools.AIToolsContext>();
        /// <summary>The tools of this context go with every chat request (until the context is disposed).</summary>
        public void AddAIToolsContext(Tools.AIToolsContext context) { if (!toolsContexts.Contains(context)) toolsContexts.Add(context); }
        public void RemoveAIToolsContext(Tools.AIToolsContext context) { toolsContexts.Remove(context); }
        public IList<AITool> GetTools() { var l = new List<AITool>(); foreach (var c in toolsContexts) l.AddRange(c.Tools); return l; }
        public object GetService(Type serviceType) { return serviceType == typeof(IChatClient) ? ChatClient : null; }
    }
}

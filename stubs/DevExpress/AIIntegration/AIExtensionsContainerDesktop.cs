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
        public object GetService(Type serviceType) { return serviceType == typeof(IChatClient) ? ChatClient : null; }
    }
}

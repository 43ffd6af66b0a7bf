// Stand-in for the DevExpress library: DevExpress.AIIntegration.DXOpenAIExtensions.
using OpenAI;

namespace DevExpress.AIIntegration
{
    public static class DXOpenAIExtensions
    {
        /// <summary>Keeps the OpenAI client and model for assistants of the container (the vendor's assistant chat is not had).</summary>
        public static void RegisterOpenAIAssistants(AIExtensionsContainerDesktop container, OpenAIClient client, string model)
        {
            container.AssistantsClient = client;
            container.AssistantsModel = model;
        }
    }
}

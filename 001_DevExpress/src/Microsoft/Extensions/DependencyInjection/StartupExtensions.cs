using System;
using DevExpress.AIIntegration.Web.Configuration;
#if !NETFRAMEWORK
using Microsoft.Extensions.DependencyInjection;
using Microsoft.Extensions.DependencyInjection.Extensions;
#endif
using DevExpress.AIIntegration.Tools;
using DevExpress.AIIntegration;
using DevExpress.AIIntegration.Web.Internal;
using DevExpress.AIIntegration.Services.Assistant;
namespace Microsoft.Extensions.DependencyInjection {
    public static class StartupExtensions {
        public static IServiceCollection AddDevExpressAI(this IServiceCollection collection, Action<AIWebSettings> configure = null) {
            collection.TryAddScoped<IAIAssistantFactory, AIAssistantFactoryDefault>();
            collection.TryAddScoped<IAIExceptionHandler, AIExceptionHandlerDefault>();
            collection.TryAddScoped<IAIExtensionsContainer, AIExtensionsContainerDefault>();
            collection.TryAddScoped<AIToolsContextContainer, AIToolsContextContainer>();

            configure?.Invoke(new AIWebSettings(collection));
            return collection;
        }
    }
}

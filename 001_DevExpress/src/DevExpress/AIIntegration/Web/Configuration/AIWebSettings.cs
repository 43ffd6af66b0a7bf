/*
 * Web-side AI settings that hand a service collection to the inherited container settings.
 */
using DevExpress.AIIntegration.Services.Common;
using Microsoft.Extensions.DependencyInjection;
namespace DevExpress.AIIntegration.Web.Configuration {
    public sealed class AIWebSettings : AIExtensionsContainerSettings {
        internal AIWebSettings(IServiceCollection services) : base(services) {
        }
    }
}

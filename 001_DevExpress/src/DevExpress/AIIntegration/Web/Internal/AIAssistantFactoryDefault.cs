/*
 * Fallback assistant factory whose two methods both throw, reporting that no assistant was
 * registered.
 */
using System;
using System.Threading.Tasks;
using DevExpress.AIIntegration.Services.Assistant;
namespace DevExpress.AIIntegration.Web.Internal {
    public class AIAssistantFactoryDefault : IAIAssistantFactory {
        [Obsolete]
        public Task<IAIAssistant> CreateAssistant(string assistantName) {
            throw new NotImplementedException("Please register AIAssistant into AddDevExpressAI");
        }
        /// <summary>
        /// The exception is thrown synchronously, not returned as a faulted task, so callers get it
        /// at the call itself.
        /// </summary>
        public Task<IAIAssistant> GetAssistant(string assistantId, string threadId) {
            throw new NotImplementedException("Please register AIAssistant into AddDevExpressAI");
        }
    }
}

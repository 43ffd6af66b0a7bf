/*
 * Default handler that swaps the caught exception for a generic message, keeping the original as
 * inner exception.
 */
using System;
namespace DevExpress.AIIntegration.Web.Internal {
    public class AIExceptionHandlerDefault : IAIExceptionHandler {
        public void ProcessException(AIExceptionArgs args) {
            args.Exception = new Exception("Something went wrong. Please try again in a few moments.", args.Exception);
        }
    }
}

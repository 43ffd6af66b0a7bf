// Stand-in for the DevExpress library: a tool call of an answer (DevExpress.AIIntegration.Blazor.Chat).
using Microsoft.Extensions.AI;

namespace DevExpress.AIIntegration.Blazor.Chat
{
    public class FunctionCallInfo
    {
        public FunctionCallInfo(FunctionCallContent request, FunctionResultContent result) { Request = request; Result = result; }
        public FunctionCallContent Request { get; }
        public FunctionResultContent Result { get; }
    }
}

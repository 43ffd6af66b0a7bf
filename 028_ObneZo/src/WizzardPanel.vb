''' <summary>
''' Handler signatures for wizard step events, with a completion flag.
''' </summary>
Public Delegate Sub WizzardGoNextStepEventHandler(isComplete As Boolean)
Public Delegate Sub WizzardStepEventHandler(uc As UserControl, isComplete As Boolean)

''' <summary>
''' Represents a method that handles the event when a tooltip's <c>IsAlwaysVisible</c> value changes.
''' </summary>
''' <param name="isAlwaysVisible">Indicates whether the tooltip is always visible (<c>True</c>) or visible only on hover (<c>False</c>).</param>
Public Delegate Sub TooltipVisibilityChanged(isAlwaysVisible As Boolean)

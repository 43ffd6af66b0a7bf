''' <summary>
''' Change-tracking states for plan items; As_Is aliases Unchanged.
''' </summary>
Public Enum PlanItemState As Integer
    Unchanged = 0
    As_Is = Unchanged
    New_ = 1
    Modified = 2
    Deleted = 3
End Enum

''' <summary>
''' The loop a page opens on; the value is the loop's tab index (Loop A = 0, Loop B = 1).
''' </summary>
Public Enum FeedbackLoops
    LoopA
    LoopB
End Enum

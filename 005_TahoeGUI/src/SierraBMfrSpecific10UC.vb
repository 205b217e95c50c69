''' <summary>
''' Designer limits: acquisition window 0-7, alert threshold 0-1023; Unmask starts checked.
''' </summary>
Public Class SierraBMfrSpecific10UC

End Class

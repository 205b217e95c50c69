' Declares Register_Tool as a public class in the MilaTia namespace, with no members of its own.
Imports TahoeGUI
Namespace Global.MilaTia
Public Class Register_Tool

End Class
End Namespace

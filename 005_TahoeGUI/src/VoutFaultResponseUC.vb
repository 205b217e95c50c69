' Declares a public class with no members of its own, importing Windows Forms.
Imports System.Windows.Forms
Public Class VoutFaultResponseUC

End Class

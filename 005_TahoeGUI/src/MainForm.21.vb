Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports PowerTools
Imports TahoeGUI.Common
Imports TahoeGUI.CommonSharedWindows
Imports LegacyTypeWrapper
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.ComponentModel.INotifyPropertyChanged

#Region "Designer Variable declarations"
#End Region

End Class

''' <summary>
''' Dialog asking whether to read from the board devices or write the GUI's state to them. Each
''' button sets ReadFromDevice and the shared GlobalVariables.DoThisforAllDevices flag, then closes.
''' </summary>
Public Class GuiDeviceSync
    ''' <summary>
    ''' Defaults to True, so closing the form without pressing a button leaves a read choice.
    ''' </summary>
    Public ReadFromDevice As Boolean = True

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ReadFromDevice = True
        If chkDoThisForAll.Checked Then
            ' DoThisforAllDevices holds 1 for read-for-all, 2 for write-for-all, and 0 when the
            ' choice covers only this prompt.
            GlobalVariables.DoThisforAllDevices = 1
        Else
            GlobalVariables.DoThisforAllDevices = 0
        End If
        Me.Close()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ReadFromDevice = False
        If chkDoThisForAll.Checked Then
            GlobalVariables.DoThisforAllDevices = 2
        Else
            GlobalVariables.DoThisforAllDevices = 0
        End If
        Me.Close()
    End Sub

    Private Sub GuiDeviceSync_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "GUI is trying to sync with the board devices. You can choose to" & vbCrLf &
                        "read from the board devices or" & vbCrLf &
                        "write GUI to the board devices."
    End Sub

End Class

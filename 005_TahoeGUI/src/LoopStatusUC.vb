' Shows one loop's status in a user control. Write-only properties copy caller-supplied text, a
' color and an image straight into labels and a button, and keep no state of their own. A fault
' string becomes the tooltip on the title label. Popup and Draw handlers size and render that
' tooltip in a larger bold font.
Imports System.Windows.Forms
Imports System.Drawing

Public Class LoopStatusUC

    ''' <summary>
    ''' Popup and Draw both use this font, so the measured size matches the drawn text; changing it
    ''' in one place only would clip or pad the tooltip.
    ''' </summary>
    Dim ToolTipFont As New Font("Arial", 12, FontStyle.Bold)

#Region "Properties"


    Public WriteOnly Property Title As String
        Set(value As String)
            Me.lblTitle.Text = value
        End Set
    End Property

    Public WriteOnly Property TitleColor As Color
        Set(value As Color)
            Me.lblTitle.BackColor = value

        End Set
    End Property

    Public WriteOnly Property Vin As String
        Set(value As String)
            Me.lblVin.Text = value
        End Set
    End Property

    Public WriteOnly Property Iin As String
        Set(value As String)
            Me.lblIin.Text = value
        End Set
    End Property

    Public WriteOnly Property Vout As String
        Set(value As String)
            Me.lblVout.Text = value
        End Set
    End Property

    Public WriteOnly Property Iout As String
        Set(value As String)
            Me.lblIout.Text = value
        End Set
    End Property

    Public WriteOnly Property Vcc As String
        Set(value As String)
            Me.lblVcc.Text = value
        End Set
    End Property

    Public WriteOnly Property Temp As String
        Set(value As String)
            Me.lblTemp.Text = value
        End Set
    End Property

    Public WriteOnly Property PowerImage As Image
        Set(value As Image)
            Me.btnPower.Image = value
        End Set
    End Property

    ''' <summary>
    ''' The fault text shows only as the title's hover tooltip, and setting it replaces the previous
    ''' text.
    ''' </summary>
    Public WriteOnly Property Fault As String
        Set(value As String)
            ToolTip1.SetToolTip(lblTitle, value)
        End Set
    End Property

#End Region

#Region "Methods"
    Private Sub ToolTip1_Draw(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTip1.Draw
        e.DrawBackground()
        e.DrawBorder()
        TextRenderer.DrawText(e.Graphics, e.ToolTipText, ToolTipFont, e.Bounds, Color.Black, TextFormatFlags.Default)
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        ' Measures the associated control's tooltip text in the custom font, replacing the size
        ' computed for the default font.
        e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), ToolTipFont)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

End Class

Imports System.Windows.Forms

''' <summary>
''' Grid cell of a NumericUpDownColumn: it holds a Decimal and edits it with the hex spinner.
''' </summary>
Public Class NumericUpDownCell
    Inherits DataGridViewTextBoxCell

    ''' <summary>
    ''' The base call has the grid set up its editing control, of the type EditType names, before
    ''' the cast. That cast works only while EditType stays NumericUpDownEditingControl.
    ''' </summary>
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim ctl As NumericUpDownEditingControl = CType(DataGridView.EditingControl, NumericUpDownEditingControl)
        ' Bound data can hold DBNull.Value instead of Nothing for an empty cell. Either case
        ' starts the spinner at DefaultNewRowValue, 0.
        If Me.Value Is Nothing OrElse IsDBNull(Me.Value) Then
            ctl.Value = CType(Me.DefaultNewRowValue, Decimal)
        Else
            ' A stored boxed number such as Integer 5 converts to 5D. A value CType cannot convert
            ' to Decimal throws here.
            ctl.Value = CType(Me.Value, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' Must name the same control type that InitializeEditingControl casts to.
    ''' </summary>
    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(NumericUpDownEditingControl)
        End Get
    End Property

    ''' <summary>
    ''' Makes the grid parse and format this cell's values as Decimal.
    ''' </summary>
    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(Decimal)
        End Get
    End Property

    ''' <summary>
    ''' Serves both as the new-row value and as the spinner's starting value for an empty cell.
    ''' </summary>
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            Return 0D
        End Get
    End Property
End Class

' Lets a user mark individual positions by clicking labels: sixteen labels in two groups of eight,
' loop A and loop B, each numbered 7 down to 0. Each label keeps its own on/off state in its Text
' property, where an empty string means clear and "x" means set. Each click handler changes only
' the label it handles, so the positions are independent and no field ties them together. Labels
' can be toggled in any order, and repeated clicks on one label alternate its state.
#Region " Namespaces "


#End Region

#Region " StatusByteUC Class "

''' <summary>
''' The state lives only in the label texts, and no field duplicates it.
''' </summary>
Public Class StatusByteUC

#Region " User-Defined Events "

    ''' <summary>
    ''' Toggles loop A position 7. Only an empty label becomes "x", and any other text, not just
    ''' "x", counts as set and is cleared. For example, a label preset to "1" turns blank on its
    ''' first click.
    ''' </summary>
    Private Sub lblLoopAbyte7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte7.Click
        If lblLoopAbyte7.Text = "" Then
            lblLoopAbyte7.Text = "x"
        Else
            lblLoopAbyte7.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' This is the same toggle for position 6. Two clicks restore the starting text only when that
    ''' text was "" or "x".
    ''' </summary>
    Private Sub lblLoopAbyte6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte6.Click
        If lblLoopAbyte6.Text = "" Then
            lblLoopAbyte6.Text = "x"
        Else
            lblLoopAbyte6.Text = ""
        End If
    End Sub
    Private Sub lblLoopAbyte5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte5.Click
        If lblLoopAbyte5.Text = "" Then
            lblLoopAbyte5.Text = "x"
        Else
            lblLoopAbyte5.Text = ""
        End If
    End Sub
    Private Sub lblLoopAbyte4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte4.Click
        If lblLoopAbyte4.Text = "" Then
            lblLoopAbyte4.Text = "x"
        Else
            lblLoopAbyte4.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Position 3 follows the same empty-versus-anything-else rule as the other handlers.
    ''' </summary>
    Private Sub lblLoopAbyte3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte3.Click
        If lblLoopAbyte3.Text = "" Then
            lblLoopAbyte3.Text = "x"
        Else
            lblLoopAbyte3.Text = ""
        End If
    End Sub
    Private Sub lblLoopAbyte2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte2.Click
        If lblLoopAbyte2.Text = "" Then
            lblLoopAbyte2.Text = "x"
        Else
            lblLoopAbyte2.Text = ""
        End If
    End Sub
    Private Sub lblLoopAbyte1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte1.Click
        If lblLoopAbyte1.Text = "" Then
            lblLoopAbyte1.Text = "x"
        Else
            lblLoopAbyte1.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Position 0 ends loop A's row.
    ''' </summary>
    Private Sub lblLoopAbyte0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopAbyte0.Click
        If lblLoopAbyte0.Text = "" Then
            lblLoopAbyte0.Text = "x"
        Else
            lblLoopAbyte0.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Loop B handlers mirror loop A one for one. Changing the marker character means editing all
    ''' sixteen handlers alike, since each one compares and writes the literals itself.
    ''' </summary>
    Private Sub lblLoopBbyte7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte7.Click
        If lblLoopBbyte7.Text = "" Then
            lblLoopBbyte7.Text = "x"
        Else
            lblLoopBbyte7.Text = ""
        End If
    End Sub
    Private Sub lblLoopBbyte6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte6.Click
        If lblLoopBbyte6.Text = "" Then
            lblLoopBbyte6.Text = "x"
        Else
            lblLoopBbyte6.Text = ""
        End If
    End Sub
    Private Sub lblLoopBbyte5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte5.Click
        If lblLoopBbyte5.Text = "" Then
            lblLoopBbyte5.Text = "x"
        Else
            lblLoopBbyte5.Text = ""
        End If
    End Sub
    Private Sub lblLoopBbyte4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte4.Click
        If lblLoopBbyte4.Text = "" Then
            lblLoopBbyte4.Text = "x"
        Else
            lblLoopBbyte4.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Position 3 of loop B is independent of loop A's position 3.
    ''' </summary>
    Private Sub lblLoopBbyte3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte3.Click
        If lblLoopBbyte3.Text = "" Then
            lblLoopBbyte3.Text = "x"
        Else
            lblLoopBbyte3.Text = ""
        End If
    End Sub
    Private Sub lblLoopBbyte2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte2.Click
        If lblLoopBbyte2.Text = "" Then
            lblLoopBbyte2.Text = "x"
        Else
            lblLoopBbyte2.Text = ""
        End If
    End Sub
    Private Sub lblLoopBbyte1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte1.Click
        If lblLoopBbyte1.Text = "" Then
            lblLoopBbyte1.Text = "x"
        Else
            lblLoopBbyte1.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Position 0 ends loop B's row and completes the sixteen toggles.
    ''' </summary>
    Private Sub lblLoopBbyte0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoopBbyte0.Click
        If lblLoopBbyte0.Text = "" Then
            lblLoopBbyte0.Text = "x"
        Else
            lblLoopBbyte0.Text = ""
        End If
    End Sub

#End Region

End Class

#End Region

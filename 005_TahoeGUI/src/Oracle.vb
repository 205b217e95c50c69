''' <summary>
''' Handles a button that works through every device in every group of Board. For each device it
''' stages &amp;HED59 in TRIM_PASSWORD and writes that register, then stages a SPARE_EXTRA_TRIM5
''' value chosen by part number (&amp;H86, &amp;H87 or &amp;H88) and writes it. A part number not
''' listed still has SPARE_EXTRA_TRIM5 written, but with no new value staged. CheckBoardStatus is
''' turned off and ForceI2cPMBusOk on for the loop, and both are restored after it.
''' </summary>
Public Class Oracle

    Private Sub btnFxiProductID_Click(sender As Object, e As EventArgs) Handles btnFxiProductID.Click
        Dim oldCheckBoardStatus = CheckBoardStatus
        Dim oldForceI2cPMBusOk = ForceI2cPMBusOk

        CheckBoardStatus = False
        ForceI2cPMBusOk = True

        For IRNum = 0 To Board.Group.Count - 1
            For GangNum = 0 To Board.Group(IRNum).Device.Count - 1
                UpdateRegisterValue(IRNum, GangNum, Sequoia.TRIM_PASSWORD.PageIndex, Sequoia.TRIM_PASSWORD.Address, &HED59)
                WriteRegister(IRNum, GangNum, Sequoia.TRIM_PASSWORD.PageIndex, Sequoia.TRIM_PASSWORD.Address)
                Select Case Board.Group(IRNum).Device(GangNum).PartNumber()
                    Case "XDPE14283A", "XDPE18287A"
                        UpdateRegisterValue(IRNum, GangNum, Sequoia.SPARE_EXTRA_TRIM5.PageIndex, Sequoia.SPARE_EXTRA_TRIM5.Address, &H86)
                    Case "XDPE14284A", "XDPE18284A"
                        UpdateRegisterValue(IRNum, GangNum, Sequoia.SPARE_EXTRA_TRIM5.PageIndex, Sequoia.SPARE_EXTRA_TRIM5.Address, &H87)
                    Case "XDPE14286A"
                        UpdateRegisterValue(IRNum, GangNum, Sequoia.SPARE_EXTRA_TRIM5.PageIndex, Sequoia.SPARE_EXTRA_TRIM5.Address, &H88)
                End Select
                WriteRegister(IRNum, GangNum, Sequoia.SPARE_EXTRA_TRIM5.PageIndex, Sequoia.SPARE_EXTRA_TRIM5.Address)
            Next
        Next
        ForceI2cPMBusOk = oldForceI2cPMBusOk
        CheckBoardStatus = oldCheckBoardStatus
    End Sub
End Class

' Builds a grid with one row per board device. Each row shows a checksum computed from the
' device's configuration next to the two CRC registers read back from the device. The grid is
' rebuilt when the form loads, when it becomes visible again after loading, and when the main form
' reports a change to one of the listed families. A user close only hides the form, so the same
' instance is reused.
Imports System.ComponentModel

Public Class RegisterCRCForm
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' This flag is set only after Load has done its own refresh, so VisibleChanged refreshes only
    ''' after loading.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' WithEvents on the main form lets the handler below subscribe to its PropertyChanged event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain 'Form containing the updated register

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Other property names are ignored. A "Malibu" notice rebuilds the whole grid, but Malibu
        ' devices still fall into Case Else below.
        If e.PropertyName = "Tahoe" Or e.PropertyName = "Sierra" Or e.PropertyName = "SierraB" Or e.PropertyName = "Opus" Or e.PropertyName = "Sequoia" Or e.PropertyName = "Malibu" Then
            Call RefreshForm()
        End If
    End Sub

    Private Sub RegisterCRCForm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            Call RefreshForm()
        End If
    End Sub

    Private Sub RegisterCRCForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call RefreshForm()
        FormLoaded = True
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only a Windows shutdown, an Application.Exit call or the owner closing may really close
        ' the form. Any other close is cancelled, and Hide then runs in every case.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)

        Me.Hide()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams

            cp.ExStyle = (cp.ExStyle Or &H2000000)

            Return cp
        End Get
    End Property

    Private Sub RefreshForm()

        Dim registerValue1, registerValue0 As Integer
        Dim rowIndex As Integer
        Dim row As DataGridViewRow
        Dim CRCTempList As New List(Of String)

        ' Rows are cleared first so each refresh rebuilds the grid from scratch rather than
        ' appending.
        dgvRegisterCRC.Rows.Clear()

        ' Any exception ends the refresh silently. Rows already added stay in the grid, and later
        ' rows are not built.
        Try
            ' Only the first three columns get the bold centred header style.
            For i As Integer = 0 To 2
                dgvRegisterCRC.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
                dgvRegisterCRC.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next

            For groupIndex As Integer = 0 To Board.Group.Count - 1
                
                For deviceIndex As Integer = 0 To Board.Group(groupIndex).Device.Count - 1
                    CRCTempList.Clear()
                    ' The row is added before the family is checked, so an unsupported device
                    ' still gets a row showing just its name and address.
                    rowIndex = dgvRegisterCRC.Rows.Add
                    row = dgvRegisterCRC.Rows(rowIndex)

                    ' In 8-bit mode the address is shown shifted left one bit, so 0x50 appears as
                    ' 0xA0.
                    If Use8BitAddress Then
                        row.Cells(0).Value = Board.Group(groupIndex).Device(deviceIndex).DeviceText & " - 0x" & Byte2Hex(Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2)
                    Else
                        row.Cells(0).Value = Board.Group(groupIndex).Device(deviceIndex).DeviceText & " - 0x" & Byte2Hex(Board.Group(groupIndex).Device(deviceIndex).i2cAddress)
                    End If

                    Select Case Board.Group(groupIndex).Device(deviceIndex).Family
                        Case "Tahoe"
                            ' For each family, CRC_1 and then CRC_0 are each passed to
                            ' ReadRegister before their values are fetched with GetRegisterValue.
                            Call ReadRegister(groupIndex, deviceIndex, TahoeRegisterModule.Tahoe.DOWNLOAD_CONFIG_0_CRC_1)
                            registerValue1 = GetRegisterValue(groupIndex, deviceIndex, TahoeRegisterModule.Tahoe.DOWNLOAD_CONFIG_0_CRC_1)
                            Call ReadRegister(groupIndex, deviceIndex, TahoeRegisterModule.Tahoe.DOWNLOAD_CONFIG_0_CRC_0)
                            registerValue0 = GetRegisterValue(groupIndex, deviceIndex, TahoeRegisterModule.Tahoe.DOWNLOAD_CONFIG_0_CRC_0)
                            CRCTempList.AddRange(GenerateTahoeChecksumArray(groupIndex, deviceIndex, 2))
                        Case "Sierra"
                            Call ReadRegister(groupIndex, deviceIndex, SierraRegisterModule.Sierra.DOWNLOAD_CONFIG_0_CRC_1)
                            registerValue1 = GetRegisterValue(groupIndex, deviceIndex, SierraRegisterModule.Sierra.DOWNLOAD_CONFIG_0_CRC_1)
                            Call ReadRegister(groupIndex, deviceIndex, SierraRegisterModule.Sierra.DOWNLOAD_CONFIG_0_CRC_0)
                            registerValue0 = GetRegisterValue(groupIndex, deviceIndex, SierraRegisterModule.Sierra.DOWNLOAD_CONFIG_0_CRC_0)
                            CRCTempList.AddRange(GenerateSierraChecksumArray(groupIndex, deviceIndex, 2))
                        Case "SierraB"
                            Call ReadRegister(groupIndex, deviceIndex, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_1)
                            registerValue1 = GetRegisterValue(groupIndex, deviceIndex, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_1)
                            Call ReadRegister(groupIndex, deviceIndex, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_0)
                            registerValue0 = GetRegisterValue(groupIndex, deviceIndex, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_0)
                            CRCTempList.AddRange(GenerateSierraBChecksumArray(groupIndex, deviceIndex, 2))
                        Case "Sequoia"
                            Call ReadRegister(groupIndex, deviceIndex, SequoiaRegisterModule.Sequoia.DOWNLOAD_CONFIG_0_CRC_1)
                            registerValue1 = GetRegisterValue(groupIndex, deviceIndex, SequoiaRegisterModule.Sequoia.DOWNLOAD_CONFIG_0_CRC_1)
                            Call ReadRegister(groupIndex, deviceIndex, SequoiaRegisterModule.Sequoia.DOWNLOAD_CONFIG_0_CRC_0)
                            registerValue0 = GetRegisterValue(groupIndex, deviceIndex, SequoiaRegisterModule.Sequoia.DOWNLOAD_CONFIG_0_CRC_0)
                            CRCTempList.AddRange(GenerateSequoiaChecksumArray(groupIndex, deviceIndex, 2))
                        Case "Opus"
                            Call ReadRegister(groupIndex, deviceIndex, OpusRegisterModule.Opus.DOWNLOAD_CONFIG_0_CRC_1)
                            registerValue1 = GetRegisterValue(groupIndex, deviceIndex, OpusRegisterModule.Opus.DOWNLOAD_CONFIG_0_CRC_1)
                            Call ReadRegister(groupIndex, deviceIndex, OpusRegisterModule.Opus.DOWNLOAD_CONFIG_0_CRC_0)
                            registerValue0 = GetRegisterValue(groupIndex, deviceIndex, OpusRegisterModule.Opus.DOWNLOAD_CONFIG_0_CRC_0)
                            CRCTempList.AddRange(GenerateOpusChecksumArray(groupIndex, deviceIndex, 2))
                        Case Else
                            ' No registers are read for this family, so its CRC cells stay empty.
                            Continue For
                    End Select


                    ' Cell 1 holds the checksum of the generated list. Cell 2 joins the hex text
                    ' of CRC_1 followed by CRC_0, so the CRC_1 register comes first in the string.
                    row.Cells(1).Value = Checksum(CRCTempList)
                    row.Cells(2).Value = Int2Hex(registerValue1) & Int2Hex(registerValue0)
                    dgvRegisterCRC.Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                Next
            Next

            ' Row headers are numbered from 1 in grid order, so they count skipped-family rows
            ' too.
            rowIndex = 0
            For Each r As DataGridViewRow In dgvRegisterCRC.Rows
                dgvRegisterCRC.Rows(rowIndex).HeaderCell.Value = (rowIndex + 1).ToString
                rowIndex += 1
            Next

            ' Clearing the selection stops the first new row from appearing highlighted after the
            ' rebuild.
            dgvRegisterCRC.ClearSelection()

        Catch ex As Exception

        End Try
    End Sub

End Class

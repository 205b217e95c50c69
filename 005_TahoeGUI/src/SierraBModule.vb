''' <summary>
''' Holds the tables and routines for Sierra B devices on the board: fault text, user property
''' names, and password constants, plus code that writes the register password, moves a device's I2C
''' address, reads and writes whole register pages, and turns raw register values into display text.
''' Shared state is the per-device register cache, read through GetRegisterValue and changed through
''' UpdateRegisterValue. Each device also has a PageBuffer of four-hex-digit words and an i2cAddress
''' that later traffic relies on. Decoding and APC work on the device picked by selectedGroupIndex
''' and selectedDeviceIndex. The bulk read and write routines wait until usbBusy clears and stop the
''' USB timer before touching devices, then restart it afterward.
''' </summary>
Module SierraBModule
	''' <summary>
	''' Public table of fourteen bytes; the routines below address pages by small PageIndex numbers
	''' (0 to 11) and do not read this table.
	''' </summary>
	Public SierraBPages() As Byte = New Byte() {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70, &H0, &H1}

    'Sierra B Fault Strings
	Public SierraBFaults1() As String = New String() {"Invaild register password", "?", "CRC error on trim space", "CRC error on config space", "?", "?", "?", "?", "No more Multi-Config Section in NVM", "Multi-Config selection error", "?", "VDD UVLO", "?", "?", "?", "Invaild Loop Mode Setting", _
																					"?", "NVM Upload Related fault", "?", "NVM Full", "?", "?", "?", "Input UVP", "Input OVP", "Input OC Waring", "Input Power Warning PIN_ALRT#", "Input Over Power Protection", "PI Sense level shifter out of range", "?", "?", "?", "VR_HOT (Temp Alert)", "Over Temperature Protection", "Inst. OCP Protection", "Avg OCP Protection", _
																					"Avg OCP Warning", "Ph1 P2CL", "Ph2 P2CL ", "Ph3 P2CL ", "Ph4 P2CL ", "Ph5 P2CL ", "Ph6 P2CL ", "Ph7 P2CL", "Ph8 P2CL", "?", "PWM_VID Frequency out of range", "Fixed OOVP", "Tracking OOVP", "Fixed OUVP", "Tracking OUVP", "Ph1 High Side Short", "Ph2 High Side Short", "Ph3 High Side Short", "Ph4 High Side Short", "Ph5 High Side Short", _
																					"Ph6 High Side Short", "Ph7 High Side Short", "Ph8 High Side Short", "CatFault", "?", "?", "?", "?", "?", "?", "?", "?", "Driver is not Ready - PWM", "Vout over Vout_Max", "Ch1 Phase Fault", "Ch2 Phase Fault", "Ch3 Phase Fault", "Ch4 Phase Fault", "Ch5 Phase Fault", "Ch6 Phase Fault", "Ch7 Phase Fault", _
																					"Ch8 Phase Fault", "Driver is not Ready - Tmon", "PWM short to GND", "PWM Open Fault", "Driver Fault", "Vaux UVP", "Missing Middle Driver/PowerStage", "?", "Fast OC Warning PCC)", "Missing Driver/PowerStage", "Open/Short Sense Protection", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?"}
	''' <summary>
	''' Each position holds the text for one fault, with "?" where a position has no name. It
	''' matches SierraBFaults1 except that the PIN_ALRT# input power warning entry is "?" here and
	''' the PCC warning text has both brackets.
	''' </summary>
	Public SierraBFaults2() As String = New String() {"Invaild register password", "?", "CRC error on trim space", "CRC error on config space", "?", "?", "?", "?", "No more Multi-Config Section in NVM", "Multi-Config selection error", "?", "VDD UVLO", "?", "?", "?", "Invaild Loop Mode Setting", _
																					"?", "NVM Upload Related fault", "?", "NVM Full", "?", "?", "?", "Input UVP", "Input OVP", "Input OC Waring", "?", "Input Over Power Protection", "PI Sense level shifter out of range", "?", "?", "?", "VR_HOT (Temp Alert)", "Over Temperature Protection", "Inst. OCP Protection", "Avg OCP Protection", _
																					"Avg OCP Warning", "Ph1 P2CL", "Ph2 P2CL ", "Ph3 P2CL ", "Ph4 P2CL ", "Ph5 P2CL ", "Ph6 P2CL ", "Ph7 P2CL", "Ph8 P2CL", "?", "PWM_VID Frequency out of range", "Fixed OOVP", "Tracking OOVP", "Fixed OUVP", "Tracking OUVP", "Ph1 High Side Short", "Ph2 High Side Short", "Ph3 High Side Short", "Ph4 High Side Short", "Ph5 High Side Short", _
																					"Ph6 High Side Short", "Ph7 High Side Short", "Ph8 High Side Short", "CatFault", "?", "?", "?", "?", "?", "?", "?", "?", "Driver is not Ready - PWM", "Vout over Vout_Max", "Ch1 Phase Fault", "Ch2 Phase Fault", "Ch3 Phase Fault", "Ch4 Phase Fault", "Ch5 Phase Fault", "Ch6 Phase Fault", "Ch7 Phase Fault", _
																					"Ch8 Phase Fault", "Driver is not Ready - Tmon", "PWM short to GND", "PWM Open Fault", "Driver Fault", "Vaux UVP", "Missing Middle Driver/PowerStage", "?", "Fast OC Warning (PCC)", "Missing Driver/PowerStage", "Open/Short Sense Protection", "?", "?", "?", "?", "?", "?", "?", "?", "?", "?"}

	''' <summary>
	''' Names of user-entered properties: the PID loop A set (input and output voltage, RL2/L2,
	''' external Rfb/Cfb, buck inductor and DCR, four capacitor banks), the same set for loop B, the
	''' loop A and B compensation values, and the two resistor pairs for Vin and Vaux sensing.
	''' </summary>
	Public SierraBUserProperties() As String = New String() {"PidLoopAVinNormal", "PidLoopAVout", "PidLoopARL2", "PidLoopAL2", "PidLoopAExtRfb", "PidLoopAExtCfb", "PidLoopALbuckDCR", "PidLoopALbuck", "PidLoopABank1Ncap", "PidLoopABank1RC1", "PidLoopABank1C1", "PidLoopABank2Ncap", "PidLoopABank2RC1", "PidLoopABank2C1", "PidLoopABank3Ncap", "PidLoopABank3RC1", "PidLoopABank3C1", "PidLoopABank4Ncap", "PidLoopABank4RC1", _
															 "PidLoopABank4C1", "PidLoopBVinNormal", "PidLoopBVout", "PidLoopBRL2", "PidLoopBL2", "PidLoopBExtRfb", "PidLoopBExtCfb", "PidLoopBLbuckDCR", "PidLoopBLbuck", "PidLoopBBank1Ncap", "PidLoopBBank1RC1", "PidLoopBBank1C1", "PidLoopBBank2Ncap", "PidLoopBBank2RC1", "PidLoopBBank2C1", "PidLoopBBank3Ncap", "PidLoopBBank3RC1", "PidLoopBBank3C1", _
															 "PidLoopBBank4Ncap", "PidLoopBBank4RC1", "PidLoopBBank4C1", "LoopAUseRc", "LoopARb", "LoopARc", "LoopACb", "LoopAMismatch", "LoopBUseRc", "LoopBRb", "LoopBRc", "LoopBCb", "LoopBMismatch", "VinSenseR1", "VinSenseR2", "VauxSenseR1", "VauxSenseR2"}



	''' <summary>Passwords for first stage I2C communication</summary>
	Public Const SIERRAB_REG_PASSWORD As Integer = &H742B

	''' <summary>Passwords for second stage I2C communication for Trim_Space</summary>
	Public Const SIERRAB_TRIM_PASSWORD As Integer = &HED59

	''' <summary>Passwords for second stage I2C communication for NVM_Write_Read</summary>
	Public Const SIERRAB_NVM_PASSWORD As Integer = &H8A1

	''' <summary>
	''' The write call takes no value, so UpdateRegisterValue must come first to put the password
	''' into the cache that WriteRegister sends. Each device in each group gets the same password,
	''' and write results are not checked.
	''' </summary>
	Public Sub SierraBSetUserPassword()
		For group As Integer = 0 To Board.Group.Count - 1
			For device As Integer = 0 To Board.Group(group).NumberOfDevices - 1
				UpdateRegisterValue(group, device, SierraB.REG_PASSWORD, SIERRAB_REG_PASSWORD)
				WriteRegister(group, device, SierraB.REG_PASSWORD.PageIndex, SierraB.REG_PASSWORD.Address)
			Next
		Next
	End Sub

	''' <summary>
	''' Single-device form of the loop above, with the same update-then-write order and no check of
	''' the write result.
	''' </summary>
	Public Sub SierraBSetUserPassword(ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
		UpdateRegisterValue(groupIndex, deviceIndex, SierraB.REG_PASSWORD, SIERRAB_REG_PASSWORD)
		WriteRegister(groupIndex, deviceIndex, SierraB.REG_PASSWORD.PageIndex, SierraB.REG_PASSWORD.Address)
	End Sub

	''' <summary>
	''' Moves one device to the I2C address implied by the settings the user has edited in the
	''' cache, and records that address in Board's i2cAddress. Returns False if a read or write
	''' fails, or if the decode select would change while XV_MODE is 2. Returns True once the new
	''' address is stored.
	''' </summary>
	Public Function SierraBConfigureI2cAddress(groupIndex As Integer, deviceIndex As Integer) As Boolean
		Dim tempI2cAddress As Integer
		Dim xv_decodeSel As Integer
		Dim nvm_pmb_addr As Integer
		Dim xv_saddr_ovrd As Integer
		Dim saddr_base As Integer
		Dim useTrimXvSaddr As Integer
		Dim xv_mode As Integer
		Dim current_xv_saddr_base_trim As Integer
		Dim current_xv_decodeSel As Integer
		Dim current_xv_saddr As Integer
		Dim current_saddr_base As Integer
		Dim current_xv_saddr_ovrd As Integer
		Dim current_useTrimXvSaddr As Integer
		Dim offsetAddr As Integer

		Dim regList As New List(Of RegisterClass)

		' These reads must come before ReadRegisterList, which replaces the cached values with
		' what the device holds. After that call, these locals are the only copy of the user's
		' wanted settings.
		xv_decodeSel = GetRegisterValue(groupIndex, deviceIndex, SierraB.XV_DECODE_SEL)
		nvm_pmb_addr = GetRegisterValue(groupIndex, deviceIndex, SierraB.NVM_PMB_SADDR)
		xv_saddr_ovrd = GetRegisterValue(groupIndex, deviceIndex, SierraB.XV_SADDR_OVERRIDE)
		saddr_base = GetRegisterValue(groupIndex, deviceIndex, SierraB.SADDR_BASE)
		useTrimXvSaddr = GetRegisterValue(groupIndex, deviceIndex, SierraB.USE_TRIM_XV_SADDR)
		xv_mode = GetRegisterValue(groupIndex, deviceIndex, SierraB.XV_MODE)

		regList.Clear()
		regList.Add(SierraB.XV_SADDR_BASE_TRIM)
		regList.Add(SierraB.XV_DECODE_SEL)
		regList.Add(SierraB.NVM_PMB_SADDR)
		regList.Add(SierraB.XV_SADDR)
		regList.Add(SierraB.SADDR_BASE)
		regList.Add(SierraB.XV_SADDR_OVERRIDE)
		regList.Add(SierraB.USE_TRIM_XV_SADDR)
		' A nonzero result means the read failed; nothing has been written yet, so bailing out
		' leaves the device unchanged.
		If ReadRegisterList(groupIndex, deviceIndex, regList) <> 0 Then Return False

		' From here on, the cache reflects the device, so the current_ values describe the address
		' setup the device is using now.
		current_xv_saddr_base_trim = GetRegisterValue(groupIndex, deviceIndex, SierraB.XV_SADDR_BASE_TRIM)
		current_xv_decodeSel = GetRegisterValue(groupIndex, deviceIndex, SierraB.XV_DECODE_SEL)
		current_xv_saddr = GetRegisterValue(groupIndex, deviceIndex, SierraB.XV_SADDR)
		current_saddr_base = GetRegisterValue(groupIndex, deviceIndex, SierraB.SADDR_BASE)
		current_xv_saddr_ovrd = GetRegisterValue(groupIndex, deviceIndex, SierraB.XV_SADDR_OVERRIDE)
		current_useTrimXvSaddr = GetRegisterValue(groupIndex, deviceIndex, SierraB.USE_TRIM_XV_SADDR)

		regList.Clear()

		' The branch follows the override state the device has now; the inner test follows the
		' override the user wants.
		If current_xv_saddr_ovrd = 1 Then
			If xv_saddr_ovrd = 1 Then
				' The read overwrote the cached NVM_PMB_SADDR, so the user's value is put back
				' before the write.
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.NVM_PMB_SADDR, nvm_pmb_addr)
				regList.Add(SierraB.NVM_PMB_SADDR)
				If WriteRegisterList(groupIndex, deviceIndex, regList) <> 0 Then Return False
				' The device now answers at nvm_pmb_addr, so later traffic must use it.
				Board.Group(groupIndex).Device(deviceIndex).i2cAddress = nvm_pmb_addr
				Return True
			Else
				' A change of decode select is refused while XV_MODE is 2; False is returned
				' before anything is written.
				If ((current_xv_decodeSel <> xv_decodeSel) And (xv_mode = 2)) Then Return False
				' The offset is the device's position above its base. With decode select 0,
				' addresses step by two, so the difference is halved. Example: XV_SADDR 0x44 and
				' base 0x40 give (4)/2 = 2. Assigning "/" to an Integer rounds, and halves go to
				' the even neighbour.
				If current_xv_decodeSel = 0 Then
					If current_useTrimXvSaddr = 1 Then
						offsetAddr = (current_xv_saddr - current_xv_saddr_base_trim) / 2
					Else
						offsetAddr = (current_xv_saddr - current_saddr_base) / 2
					End If
				Else
					If current_useTrimXvSaddr = 1 Then
						offsetAddr = (current_xv_saddr - current_xv_saddr_base_trim)
					Else
						offsetAddr = (current_xv_saddr - current_saddr_base)
					End If
				End If
				' The user's wanted values go back into the cache, replacing the device values
				' loaded by the read, so that WriteRegisterList sends them.
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.XV_DECODE_SEL, xv_decodeSel)
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.SADDR_BASE, saddr_base)
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.USE_TRIM_XV_SADDR, useTrimXvSaddr)
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.XV_SADDR_OVERRIDE, xv_saddr_ovrd)

				regList.Add(SierraB.XV_DECODE_SEL)
				regList.Add(SierraB.SADDR_BASE)
				regList.Add(SierraB.USE_TRIM_XV_SADDR)
				regList.Add(SierraB.XV_SADDR_OVERRIDE)

				' On success the new address keeps the same offset under the new settings.
				' Example: offset 2, new decode select 0 (offset doubled to 4), not using trim,
				' new base 0x50, gives 0x54. With decode select 1 the result would be 0x52.
				If WriteRegisterList(groupIndex, deviceIndex, regList) = 0 Then
					If xv_decodeSel = 0 Then
						offsetAddr = offsetAddr * 2
					End If
					If useTrimXvSaddr = 1 Then
						' The trim base comes from the device read, because it is not among the
						' values the user changes here.
						tempI2cAddress = offsetAddr + current_xv_saddr_base_trim
					Else
						tempI2cAddress = offsetAddr + saddr_base
					End If
					Board.Group(groupIndex).Device(deviceIndex).i2cAddress = tempI2cAddress
					Return True
				Else
					Return False
				End If
			End If
		Else
			' The device is not in override now; if the user wants override, only NVM_PMB_SADDR is
			' written in this branch.
			If xv_saddr_ovrd = 1 Then
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.NVM_PMB_SADDR, nvm_pmb_addr)
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.XV_SADDR_OVERRIDE, xv_saddr_ovrd)
				If WriteRegister(groupIndex, deviceIndex, SierraB.NVM_PMB_SADDR) = 0 Then
					Board.Group(groupIndex).Device(deviceIndex).i2cAddress = nvm_pmb_addr
					Return True
				Else
					Return False
				End If
			Else
				' Same refusal rule as the override branch: no decode-select change while XV_MODE
				' is 2.
				If ((current_xv_decodeSel <> xv_decodeSel) And (xv_mode = 2)) Then Return False
				If current_xv_decodeSel = 0 Then
					If current_useTrimXvSaddr = 1 Then
						offsetAddr = (current_xv_saddr - current_xv_saddr_base_trim) / 2
					Else
						offsetAddr = (current_xv_saddr - current_saddr_base) / 2
					End If
				Else
					If current_useTrimXvSaddr = 1 Then
						offsetAddr = (current_xv_saddr - current_xv_saddr_base_trim)
					Else
						offsetAddr = (current_xv_saddr - current_saddr_base)
					End If
				End If
				' Non-override path writes one register per stage, in this order: SADDR_BASE,
				' USE_TRIM_XV_SADDR, then XV_DECODE_SEL. Each stage stores its computed address in
				' i2cAddress before the next write. Any failed stage returns False and leaves the
				' earlier stages applied.
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.SADDR_BASE, saddr_base)
				If WriteRegister(groupIndex, deviceIndex, SierraB.SADDR_BASE) = 0 Then
					If current_useTrimXvSaddr = 1 Then
						' When the trim base is in use, a new SADDR_BASE does not move the device.
						' Otherwise the address shifts by the change in base. Example: XV_SADDR
						' 0x44, old base 0x40, new base 0x50 gives 0x54.
						tempI2cAddress = current_xv_saddr
					Else
						tempI2cAddress = (current_xv_saddr - current_saddr_base) + saddr_base
					End If
				Else
					Return False
				End If
				Board.Group(groupIndex).Device(deviceIndex).i2cAddress = tempI2cAddress
				' Second stage: apply the user's choice of trim base against the SADDR_BASE
				' written above.
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.USE_TRIM_XV_SADDR, useTrimXvSaddr)
				If WriteRegister(groupIndex, deviceIndex, SierraB.USE_TRIM_XV_SADDR) = 0 Then
					If useTrimXvSaddr = 1 Then
						tempI2cAddress = offsetAddr + current_xv_saddr_base_trim
					Else
						tempI2cAddress = offsetAddr + saddr_base
					End If
					If current_xv_decodeSel = 0 Then
						tempI2cAddress = tempI2cAddress + offsetAddr
					End If
				Else
					Return False
				End If
				Board.Group(groupIndex).Device(deviceIndex).i2cAddress = tempI2cAddress
				UpdateRegisterValue(groupIndex, deviceIndex, SierraB.XV_DECODE_SEL, xv_decodeSel)
				' Last stage: the final address is the offset, doubled when the new decode select
				' is 0, added to the base chosen by the new trim selection, using the same formula
				' as the override branch.
				If WriteRegister(groupIndex, deviceIndex, SierraB.XV_DECODE_SEL) = 0 Then
					If xv_decodeSel = 0 Then
						offsetAddr = offsetAddr * 2
					End If
					If useTrimXvSaddr = 1 Then
						tempI2cAddress = offsetAddr + current_xv_saddr_base_trim
					Else
						tempI2cAddress = offsetAddr + saddr_base
					End If
				Else
					Return False
				End If
				Board.Group(groupIndex).Device(deviceIndex).i2cAddress = tempI2cAddress
				Return True
			End If
		End If
	End Function

	''' <summary>
	''' Pumps the message loop while another USB transfer is running, so the UI stays responsive. It
	''' then stops the USB timer so polling cannot interleave with the reads, reads every device in
	''' every group, and restarts the timer.
	''' </summary>
	Public Sub ReadSierraBDevices()
		While usbBusy
			Application.DoEvents()
		End While

		StopUsbTimer()

		For group As Integer = 0 To Board.Group.Count - 1
			For device As Integer = 0 To Board.Group(group).NumberOfDevices - 1
				ReadSierraB(group, device)
			Next
		Next

		StartUsbTimer()
	End Sub

	''' <summary>
	''' Refreshes one device by sending ReadBufferList five batches of page/address entries. Most
	''' pages include the word pair at 0xFC and 0xFD. Each entry carries the bytes from the device's
	''' cached PageBuffer, and read results are ignored. The writePassword flag is passed only with
	''' the last batch; the earlier batches pass False.
	''' </summary>
	Public Sub ReadSierraB(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, Optional ByVal writePassword As Boolean = False)
		Dim bufferList As New List(Of BufferClass)
		Dim tempBuffer As BufferClass

		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 1 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		bufferList.Clear()

		For address As Integer = &H1 To &H58
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 0
			tempBuffer.Address = address
			' PageBuffer holds each 16-bit register as four hex characters. The first two form the
			' high byte and the next two the low byte. The "&H" prefix lets VB convert the text to
			' a number on assignment. Example: "1A2B" gives HighByte 26 and LowByte 43. Each entry
			' must have at least four characters or Substring throws.
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 0
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 1 page 1
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H58
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 1
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 1
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		' First batch: page indices 0 and 1, each covering addresses 1 to 0x58 plus 0xFC and 0xFD.
		ReadBufferList(groupIndex, deviceIndex, bufferList, True, False)
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 2 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		bufferList.Clear()

		For address As Integer = &H1 To &H5E
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 2
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 2
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 2 page 1
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H38
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 3
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 3
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 3 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H38
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 4
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 4
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		' Second batch: page index 2 (addresses 1 to 0x5E), then indices 3 and 4 (1 to 0x38), each
		' with 0xFC and 0xFD.
		ReadBufferList(groupIndex, deviceIndex, bufferList, True, False)
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 4 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		bufferList.Clear()

		For address As Integer = &H1 To &H48
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 5
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 5
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 5 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H2E
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 6
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 6
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		''Pass 6 page 0
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H1E
			''Create a new buffer instance
			tempBuffer = New BufferClass
			' Page index 7 is split across batches: addresses 1 to 0x1E go here without 0xFC and
			' 0xFD, and 0x80 to 0xE0 go in the next batch with them.
			tempBuffer.PageIndex = 7
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		' Third batch: page indices 5 (1 to 0x48), 6 (1 to 0x2E) and the low part of 7.
		ReadBufferList(groupIndex, deviceIndex, bufferList, True, False)
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		''Pass 7 page 0
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		bufferList.Clear()
		For address As Integer = &H80 To &HE0
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 7
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 7
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		''Pass 8 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H2F
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 8
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 8
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		' Fourth batch: upper part of page index 7 and page index 8 (1 to 0x2F).
		ReadBufferList(groupIndex, deviceIndex, bufferList, True, False)
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		''Pass 9 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		bufferList.Clear()
		For address As Integer = &H1 To &H2F
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 9
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 9
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		''Pass 10 page 0
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H6A
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 10
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 10
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		''Pass 11 page 0
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &HF
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 11
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		For address As Integer = &HFC To &HFD
			''Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 11
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		' Last batch: page indices 9 (1 to 0x2F), 10 (1 to 0x6A) and 11 (1 to 0xF). Only this call
		' passes writePassword on.
		ReadBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)
	End Sub

	''' <summary>
	''' Same wait, stop, loop, restart pattern as ReadSierraBDevices, writing every device in every
	''' group. The codes returned by WriteSierraB are not checked.
	''' </summary>
	Public Sub WriteSierraBDevices()
		While usbBusy
			Application.DoEvents()
		End While

		StopUsbTimer()

		For group As Integer = 0 To Board.Group.Count - 1
			For device As Integer = 0 To Board.Group(group).NumberOfDevices - 1
				WriteSierraB(group, device)
			Next
		Next

		StartUsbTimer()
	End Sub

	''' <summary>
	''' Writes the cached pages back in two batches with the trim_load word around them. The first
	''' batch sets trim_load, then writes page indices 0 and 1 (addresses 1 to 0x58). The second
	''' writes page index 2 (1 to 0x5E) and then clears trim_load. Returns 0 on success, or the
	''' first nonzero code from WriteBufferList.
	''' </summary>
	Public Function WriteSierraB(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, Optional ByVal writePassword As Boolean = False) As Integer
		Dim nvmLoad As Integer
		Dim currentAddr As Byte
		Dim bufferList As New List(Of BufferClass)
		Dim tempBuffer As BufferClass

		' Stored as a Byte, so a cached address above 255 would raise an overflow here.
		currentAddr = Board.Group(groupIndex).Device(deviceIndex).i2cAddress

		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'First need to set the trim_load bit to allow the writing to start
		tempBuffer = New BufferClass
		tempBuffer.PageIndex = 5
		tempBuffer.Address = &H2F
		tempBuffer.HighByte = 0
		' The low byte is the address shifted left one place with bit 0 set. Example: i2cAddress
		' 0x40 gives 0x81 (129).
		tempBuffer.LowByte = ((currentAddr * 2) + 1)

		bufferList.Add(tempBuffer)
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 1 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H58
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 0
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 1 page 1
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		For address As Integer = &H1 To &H58
			'Create a new buffer instance
			tempBuffer = New BufferClass
			tempBuffer.PageIndex = 1
			tempBuffer.Address = address
			tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, address).Substring(0, 2)
			tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, address).Substring(2, 2)
			bufferList.Add(tempBuffer)
		Next
		' A nonzero code ends the method at once, so the second batch, including the trim_load
		' clear, is not sent.
		nvmLoad = WriteBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)
		If nvmLoad <> 0 Then
			Return nvmLoad
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Pass 2 page 0
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		Else
			bufferList.Clear()
			For address As Integer = &H1 To &H5E
				'Create a new buffer instance
				tempBuffer = New BufferClass
				tempBuffer.PageIndex = 2
				tempBuffer.Address = address
				tempBuffer.HighByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(0, 2)
				tempBuffer.LowByte = "&H" & Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address).Substring(2, 2)
				bufferList.Add(tempBuffer)
			Next
			'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			'Trim load bit to zero
			'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			tempBuffer = New BufferClass
			' Added last so the clearing of trim_load follows all of the page 2 data in the list.
			tempBuffer.PageIndex = 5
			tempBuffer.Address = &H2F
			tempBuffer.HighByte = 0
			tempBuffer.LowByte = 0
			bufferList.Add(tempBuffer)

			nvmLoad = WriteBufferList(groupIndex, deviceIndex, bufferList, True, writePassword)
			Return nvmLoad
		End If
	End Function

	''' <summary>
	''' Returns the average APC of the phases in one loop of the selected device, scaled by 1/512
	''' (0.001953125). Loop 0 sums CH1 upward for LP0_NPH_MAX phases. Loop 1 sums downward from CH8
	''' or from CH5, depending on LOOP_MODE. Example: two phases at 512 and 1024 give sum 1536,
	''' average 768, result 1.5.
	''' </summary>
	Public Function SierraBCalculateAPC(ByVal LoopNumber As Integer) As Single
		Dim sum As Integer = 0
		Dim NumPhasesOn As Integer
		Dim LoopMode As Integer
		Dim APC As Single
		Dim apcRegs As New List(Of RegisterClass)
		Dim count As Integer

		LoopMode = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LOOP_MODE)
		Select Case LoopNumber

			Case 0
				apcRegs.Add(SierraB.CH1_APC)
				apcRegs.Add(SierraB.CH2_APC)
				apcRegs.Add(SierraB.CH3_APC)
				apcRegs.Add(SierraB.CH4_APC)
				apcRegs.Add(SierraB.CH5_APC)
				apcRegs.Add(SierraB.CH6_APC)
				apcRegs.Add(SierraB.CH7_APC)
				apcRegs.Add(SierraB.CH8_APC)
				NumPhasesOn = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP0_NPH_MAX)
				' Phase count is taken as at most 8; a larger LP0_NPH_MAX indexes past the list
				' and throws.
				For count = 0 To NumPhasesOn - 1
					sum = sum + GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, apcRegs(count))
				Next count

			Case 1
				apcRegs.Add(SierraB.CH1_APC)
				apcRegs.Add(SierraB.CH2_APC)
				apcRegs.Add(SierraB.CH3_APC)
				apcRegs.Add(SierraB.CH4_APC)
				apcRegs.Add(SierraB.CH5_APC)
				apcRegs.Add(SierraB.CH6_APC)
				apcRegs.Add(SierraB.CH7_APC)
				apcRegs.Add(SierraB.CH8_APC)
				NumPhasesOn = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP1_NPH_MAX)
				' For loop modes 0, 2, 4 and 5, loop 1 counts down from CH8. Example: 3 phases sum
				' CH8, CH7 and CH6.
				If (LoopMode = 2 Or LoopMode = 5 Or LoopMode = 0 Or LoopMode = 4) Then
					For count = 0 To NumPhasesOn - 1
						sum = sum + GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, apcRegs(7 - count))
					Next count
				ElseIf (LoopMode = 7 Or LoopMode = 3) Then
					For count = 0 To NumPhasesOn - 1
						sum = sum + GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, apcRegs(4 - count))
					Next count
				Else
					' Any other loop mode gives no loop 1 phases, which falls into the sum-of-zero
					' case below.
					sum = 0
				End If

		End Select

		' A zero sum, including a LoopNumber other than 0 or 1, never divides by NumPhasesOn.
		' Instead APC becomes 1, so the result is 1/512 rather than 0.
		If sum = 0 Then
			APC = 1
		Else
			APC = sum / NumPhasesOn
		End If

		Return 0.001953125F * APC

	End Function

	''' <summary>
	''' Looks up the switching frequency for a phase count of 1 to 8 and an osRate in the matching
	''' dictPhaseNFsw table. Any exception from the lookup, such as a missing osRate key, returns 0,
	''' and so does a phase count outside 1 to 8.
	''' </summary>
	Public Function SierraBFsw(ByVal numberOfPhases As Integer, ByVal osRate As Integer) As Integer
		Dim value As Integer = 0

		Select Case numberOfPhases
			Case 1
				Try
					value = dictPhase1Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			Case 2
				Try
					value = dictPhase2Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			Case 3
				Try
					value = dictPhase3Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			Case 4
				Try
					value = dictPhase4Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			Case 5
				Try
					value = dictPhase5Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			Case 6
				Try
					value = dictPhase6Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			Case 7
				Try
					value = dictPhase7Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			Case 8
				Try
					value = dictPhase8Fsw.Item(osRate)
				Catch ex As Exception
					value = 0
				End Try
			' Phase counts of 0, negative, or above 8 have no table.
			Case Else
				value = 0

		End Select
		Return value
	End Function

    ''' <summary>
    ''' Turns a raw register value into display text for the selected device. A set of named
    ''' registers use special formulas or lookup tables, and the rest fall through to the linear
    ''' Delta/Offset rule. The loop phase counts, oversample rates and filter settings are read from
    ''' the cache on every call, before the Nothing check.
    ''' </summary>
    Public Function SierraBRegisterDecoder(ByVal register As RegisterClass, ByVal value As Integer) As String
        Dim LP0_Fast_Comp_Filt_Index As Integer
        Dim LP1_Fast_Comp_Filt_Index As Integer
        Dim LP0_Fast_Filt_Num_Avg As Integer
        Dim LP1_Fast_Filt_Num_Avg As Integer
        Dim Fast_Filt_Num_Avg As Integer
        Dim decodedValue As String
        Dim fn As Single
        Dim nc As Single
        Dim exp As Integer
        Dim digit As Integer
        Dim loop0NPhase As Integer
        Dim loop1NPhase As Integer
		Dim LP0_osRate As Integer
		Dim LP1_osRate As Integer
		Dim LP0_ICC_Max_Scale As Integer
		Dim LP1_ICC_Max_Scale As Integer

		LP0_Fast_Comp_Filt_Index = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP0_KFP_SLOW_INDEX)
		LP1_Fast_Comp_Filt_Index = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP1_KFP_SLOW_INDEX)
		LP0_Fast_Filt_Num_Avg = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP0_FAST_NUM_AVG)
		LP1_Fast_Filt_Num_Avg = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP1_FAST_NUM_AVG)
		Fast_Filt_Num_Avg = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.FAST_NUM_AVG)
		loop0NPhase = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP0_NPH_MAX)
        loop1NPhase = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP1_NPH_MAX)
        LP0_osRate = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP0_OSRATE)
		LP1_osRate = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP1_OSRATE)

		' A missing register gives empty text rather than an exception.
		If register Is Nothing Then
			Return ""
		End If

        ' process register decoding.
        Select Case register.Register
            ' process exception conditions first such as registers that require
            ' more than one register value to be read and decoded or macro state
            ' registers that require a look-up table to be read and decoded.
            Case "lp0_kfp_slow_index"
                ' fn is 50000 divided by phase count times oversample rate. Example: 4 phases and
                ' rate 1 give 12500. A zero in either factor makes fn infinite rather than
                ' throwing.
                fn = 50000 / (loop0NPhase * LP0_osRate)
                ' Calculate nc or current phase active
                If ((value \ 4) And 7) = 0 Then
                    nc = (value And 3) / 1024
                Else
                    exp = (value \ 4) And 7
                    nc = (4 + (value Mod 4)) * (2 ^ (exp - 1)) / 1024
                End If
                ' The filter corner comes from an arccos of a function of nc, divided by 2π
                ' (6.28318) and multiplied by fn.
                decodedValue = Format(fn / 6.28318 * System.Math.Acos(((4 * (1 - nc)) - (1 - nc) ^ 2 - 1) / (2 * (1 - nc))), "0.0000 KHz")

            Case "lp1_kfp_slow_index"
                ' Same decoding as loop 0, but using loop 1's phase count and oversample rate.
                fn = 50000 / (loop1NPhase * LP1_osRate)
                ' Calculate nc or current phase active
                If ((value \ 4) And 7) = 0 Then
                    nc = (value And 3) / 1024
                Else
                    exp = (value \ 4) And 7
                    nc = (4 + (value Mod 4)) * (2 ^ (exp - 1)) / 1024
                End If
                decodedValue = Format(fn / 6.28318 * System.Math.Acos(((4 * (1 - nc)) - (1 - nc) ^ 2 - 1) / (2 * (1 - nc))), "0.0000 KHz")

            Case "lp0_fast_num_avg"
                fn = 50000 / (loop0NPhase * LP0_osRate)
                ' The averaging window is 8 × 2^value divided by fn. Example: value 2 with fn
                ' 12500 gives 32/12500 = 0.0026 ms.
                decodedValue = Format((8 * (2 ^ value) / fn), "0.0000 ms")

            Case "lp1_fast_num_avg"
                fn = 50000 / (loop1NPhase * LP1_osRate)
                decodedValue = Format((8 * (2 ^ value) / fn), "0.0000 ms")

            Case "fast_num_avg"
                ' Uses a fixed 250 in place of fn. Example: value 3 gives 64/250, shown as "0.256
                ' ms".
                decodedValue = Format(8 * (2 ^ value) / 250, "0.000 ms")

            Case "lp0_ibal_nfsw_cycle_detect"
                ' The field counts from two: raw 0 shows as "2 Fsw cycles".
                decodedValue = (value + 2).ToString() & " Fsw cycles"

            Case "lp0_ki_delta_nl_pos_thr", "lp1_ki_delta_nl_pos_thr"
                decodedValue = (value * register.Delta + register.Offset).ToString() & " mV"

            Case "lp0_ki_delta_nl_neg_thr", "lp1_ki_delta_nl_neg_thr"
                ' The field stores the magnitude only; the minus sign is added as text.
                decodedValue = "-" & (value * register.Delta + register.Offset).ToString() & " mV"

            Case "lp0_fatr1_tmax", "lp1_fatr1_tmax",
                 "lp0_fatr2_tmax", "lp1_fatr2_tmax"
                ' The high part of the value is an exponent and the low nibble a digit. Example:
                ' 0x23 gives exponent 2 and digit 3, so 1000000 / (40 × 19 × 4) ≈ 328.947, shown
                ' as "328.947KHz".
                exp = value \ 16
                digit = value Mod 16
                decodedValue = Format(1000000 / ((40 * (digit + 16)) * (2 ^ exp)), "0.000KHz")

            Case "lp0_atrlz_ton", "lp1_atrlz_ton"
                ' These tables are indexed directly by the raw value, so a value outside their
                ' range throws instead of returning text.
                decodedValue = New String() {"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"}(value)

            Case "lp0_atrlz_toff", "lp1_atrlz_toff"
                decodedValue = New String() {"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"}(value)

            Case "lp0_atrl_hiz_imin_ph", "lp1_atrl_hiz_imin_ph"
                decodedValue = New String() {"0 A", "2 A", "4 A", "6 A", "8 A", "10 A", "12 A", "15 A"}(value)

            Case "lp0_atrh3_toff", "lp1_atrh3_toff"
                decodedValue = New String() {"300nS", "400nS", "450nS", "500nS", "550nS", "600nS", "800nS", "1000nS"}(value)

            Case "lp0_oovp_track_thr", "lp1_oovp_track_thr"
                ' This table has only four entries, so only raw values 0 to 3 decode.
                decodedValue = New String() {"0.2V", "0.3V", "0.4V", "0.5V"}(value)

            Case "lp0_oovp_fixed_thr", "lp1_oovp_fixed_thr"
                decodedValue = New String() {"1.2V", "1.5V", "1.8V", "2.1V", "2.4V", "2.8V", "3.1V", "3.45V"}(value)

            Case "lp0_pd_add_hyst", "lp1_pd_add_hyst"
                decodedValue = New String() {"1A", "2A", "3A", "4A", "6A", "8A", "10A", "12A"}(value)

            Case "lp3_pin_slow"
                ' Only the low 14 bits hold the reading. Example: 0x7FFF becomes 0x3FFF before
                ' scaling.
                value = value And &H3FFF
                ' Text is produced only when register.Max differs from Nothing, the default of its
                ' type; otherwise the result is empty.
                If (register.Max <> Nothing) Then
                    decodedValue = (register.Delta * value + register.Offset) & " " & register.Unit
                Else
                    decodedValue = ""
                End If

            Case "lp0_icc_max"
                LP0_ICC_Max_Scale = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP0_ICC_MAX_SCALE)
                ' The stored value is scaled by 2 to the power LP0_ICC_MAX_SCALE. Example: 10 with
                ' scale 2 shows 40. The Double from ^ is rounded back into the Integer value.
                value = value * (2 ^ LP0_ICC_Max_Scale)
				decodedValue = value & " " & register.Unit

			Case "lp1_icc_max"
				LP1_ICC_Max_Scale = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, SierraB.LP1_ICC_MAX_SCALE)
				' Same scaling, using loop 1's scale register.
				value = value * (2 ^ LP1_ICC_Max_Scale)
				decodedValue = value & " " & register.Unit

            Case "lp0_ton_delay", "lp1_ton_delay", "lp0_toff_delay", "lp1_toff_delay"
                ' Same mantissa and exponent packing as the KFP index. Example: value 9 gives
                ' digit 1 and exponent 2, so 0.2 × 5 × 2 = "2.0 ms". Values 0 to 3 are linear: 2
                ' gives "0.4 ms".
                digit = value And 3
                exp = (value \ 4) And 7
                If (value > 3) Then
                    decodedValue = Format(0.2 * (4 + digit) * (2 ^ (exp - 1)), "0.0") & " ms"
                Else
                    decodedValue = Format(0.2 * digit, "0.0") & " ms"
                End If
            Case "lp0_ncl_ilimit", "lp1_ncl_ilimit"
                decodedValue = "-" & (value * register.Delta + register.Offset).ToString() & " " & register.Unit
            Case "lp0_traveler", "lp1_traveler"
                decodedValue = value & " " & register.Unit
            Case "lp0_ouvp_track_thr", "lp1_ouvp_track_thr"
                ' Values 0 to 3 map to 0.2 to 0.5 V; any other value shows "0 V" instead of
                ' throwing like the table-based cases.
                If (value = 0) Then
                    decodedValue = "0.2 V"
                ElseIf (value = 1) Then
                    decodedValue = "0.3 V"
                ElseIf (value = 2) Then
                    decodedValue = "0.4 V"
                ElseIf (value = 3) Then
                    decodedValue = "0.5 V"
                Else
                    decodedValue = "0 V"
                End If

            Case Else
                ' Signed fields are first converted with UInt2Int, using the register's bit
                ' length, then scaled linearly; unsigned fields are scaled directly.
                If (register.Signed) Then
                    decodedValue = (UInt2Int(value, register.Length) * register.Delta + register.Offset).ToString() & " " & register.Unit
                Else
                    decodedValue = (value * register.Delta + register.Offset).ToString() & " " & register.Unit
                End If
		End Select

        Return decodedValue
    End Function


	''' <summary>
	''' Collects the cached page words for page indices 0, 1 and 2 as the list used for a checksum,
	''' with MCFG_EN temporarily set to mcfgEn. The result has 88 + 88 + 94 = 270 hex strings in
	''' page-then-address order.
	''' </summary>
	Public Function GenerateSierraBChecksumArray(groupIndex As Integer, deviceIndex As Integer, mcfgEn As Integer) As List(Of String)
		Dim checksumArray As New List(Of String)
		Dim oldMcfg As Integer
		Dim address As Integer


		'Save the current mcfgEn value so that we can change the mcfg section without a 
		'new register read
		oldMcfg = GetRegisterValue(groupIndex, deviceIndex, SierraB.MCFG_EN)

		' An mcfgEn of 2 means the current MCFG_EN setting is kept and nothing is changed or
		' restored.
		If mcfgEn <> 2 Then
			UpdateRegisterValue(groupIndex, deviceIndex, SierraB.MCFG_EN, mcfgEn)
		End If

		'Get buffer for page 0
		For address = &H1 To &H58
			' Entries are the raw four-character hex words, not numbers; their order defines the
			' checksum input.
			checksumArray.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(0, address))
		Next

		'Get buffer for page 1
		For address = &H1 To &H58
			checksumArray.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(1, address))
		Next

		'Get buffer for page 2
		For address = &H1 To &H5E
			checksumArray.Add(Board.Group(groupIndex).Device(deviceIndex).PageBuffer(2, address))
		Next

		If mcfgEn <> 2 Then
			' Puts the saved setting back so callers see the register cache as it was before the
			' call.
			UpdateRegisterValue(groupIndex, deviceIndex, SierraB.MCFG_EN, oldMcfg)
		End If

		Return checksumArray

	End Function

End Module

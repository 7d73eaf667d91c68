' Reads device registers through ReadRegister and reflects their bits and values into controls on
' the Device form, and writes a few settings back with WriteRegister. Each register reply arrives
' as a hex string. It is parsed either by prefixing "&H" or with Long.Parse and HexNumber, then
' masked bit by bit into check boxes, split into nibbles for combo indexes, or scaled to volts and
' formatted. RestoreUIfromEEPROM is the broad entry point: it reads customer and factory entries,
' then calls the decoders, ShowAUX_OVUV_Val and updateAUXSamplePeriod in turn. sampleTimeAUX takes
' the reverse path, packing the eight AUX combo indexes into one 4-byte write whose nibble layout
' updateAUXSamplePeriod reads back. Some reads pass -1 as the board address while others pass the
' selected address.
Partial Module Support

    ''' <summary>Get GPIO Status from Device</summary>
    ''' <param name="brdAdd"></param>
    ''' <remarks></remarks>
    Public Sub GetGPIOStatus(ByVal brdAdd As Integer)
        ' Five one-byte registers are read in turn (&H78, &H79, &H7A, &H7B, &H7D), and bits 0 to 5
        ' of each map to GPIO0 to GPIO5. For example, a reply of "2A" gives &H2A, so bits 1, 3 and
        ' 5 are set.
        Dim msg As String
        Dim reg As Byte

        'read GPIO Direction Register
        msg = ReadRegister(&H78, 1, brdAdd)
        ' Prefixing "&H" makes CByte parse the reply as hex, so the reply must be hex digits whose
        ' value fits in a byte or the conversion throws.
        msg = "&H" & msg
        reg = CByte(msg)
        ' The direction boxes are inverted relative to the other groups: bit n set (an output)
        ' clears the box of GPIOn.
        If reg And &H1 Then
            ' Example: with reg = &H05, Dir0 and Dir2 are cleared and Dir1, Dir3, Dir4 and Dir5
            ' are checked.
            Device.ckGPIO_Dir0.Checked = False
        Else
            Device.ckGPIO_Dir0.Checked = True
        End If

        If reg And &H2 Then
            Device.ckGPIO_Dir1.Checked = False
        Else
            Device.ckGPIO_Dir1.Checked = True
        End If

        If reg And &H4 Then
            Device.ckGPIO_Dir2.Checked = False
        Else
            Device.ckGPIO_Dir2.Checked = True
        End If

        If reg And &H8 Then
            Device.ckGPIO_Dir3.Checked = False
        Else
            Device.ckGPIO_Dir3.Checked = True
        End If

        If reg And &H10 Then
            Device.ckGPIO_Dir4.Checked = False
        Else
            Device.ckGPIO_Dir4.Checked = True
        End If

        If reg And &H20 Then
            Device.ckGPIO_Dir5.Checked = False
        Else
            Device.ckGPIO_Dir5.Checked = True
        End If

        'read GPIO Level Register
        msg = ReadRegister(&H79, 1, brdAdd)
        msg = "&H" & msg
        reg = CByte(msg)
        ' Unlike the direction group, the level register maps straight across: a set bit checks
        ' the box.
        If reg And &H1 Then
            Device.ckGPIO0_OutOn.Checked = True
        Else
            Device.ckGPIO0_OutOn.Checked = False
        End If

        If reg And &H2 Then
            Device.ckGPIO1_OutOn.Checked = True
        Else
            Device.ckGPIO1_OutOn.Checked = False
        End If

        If reg And &H4 Then
            Device.ckGPIO2_OutOn.Checked = True
        Else
            Device.ckGPIO2_OutOn.Checked = False
        End If

        If reg And &H8 Then
            Device.ckGPIO3_OutOn.Checked = True
        Else
            Device.ckGPIO3_OutOn.Checked = False
        End If

        If reg And &H10 Then
            Device.ckGPIO4_OutOn.Checked = True
        Else
            Device.ckGPIO4_OutOn.Checked = False
        End If

        If reg And &H20 Then
            Device.ckGPIO5_OutOn.Checked = True
        Else
            Device.ckGPIO5_OutOn.Checked = False
        End If

        'read GPIO Pull Up ON Register
        msg = ReadRegister(&H7A, 1, brdAdd)
        msg = "&H" & msg
        reg = CByte(msg)
        ' Pull-up bits map directly, one bit per GPIO as in the level register.
        If reg And &H1 Then
            Device.ckGPIOPullUp0.Checked = True
        Else
            Device.ckGPIOPullUp0.Checked = False
        End If

        If reg And &H2 Then
            Device.ckGPIOPullUp1.Checked = True
        Else
            Device.ckGPIOPullUp1.Checked = False
        End If

        If reg And &H4 Then
            Device.ckGPIOPullUp2.Checked = True
        Else
            Device.ckGPIOPullUp2.Checked = False
        End If

        If reg And &H8 Then
            Device.ckGPIOPullUp3.Checked = True
        Else
            Device.ckGPIOPullUp3.Checked = False
        End If

        If reg And &H10 Then
            Device.ckGPIOPullUp4.Checked = True
        Else
            Device.ckGPIOPullUp4.Checked = False
        End If

        If reg And &H20 Then
            Device.ckGPIOPullUp5.Checked = True
        Else
            Device.ckGPIOPullUp5.Checked = False
        End If

        'read GPIO Pull Down Register
        msg = ReadRegister(&H7B, 1, brdAdd)
        msg = "&H" & msg
        reg = CByte(msg)
        ' Pull-down bits map directly in the same layout as the pull-up register.
        If reg And &H1 Then
            Device.ckGPIOPullDn0.Checked = True
        Else
            Device.ckGPIOPullDn0.Checked = False
        End If

        If reg And &H2 Then
            Device.ckGPIOPullDn1.Checked = True
        Else
            Device.ckGPIOPullDn1.Checked = False
        End If

        If reg And &H4 Then
            Device.ckGPIOPullDn2.Checked = True
        Else
            Device.ckGPIOPullDn2.Checked = False
        End If

        If reg And &H8 Then
            Device.ckGPIOPullDn3.Checked = True
        Else
            Device.ckGPIOPullDn3.Checked = False
        End If

        If reg And &H10 Then
            Device.ckGPIOPullDn4.Checked = True
        Else
            Device.ckGPIOPullDn4.Checked = False
        End If

        If reg And &H20 Then
            Device.ckGPIOPullDn5.Checked = True
        Else
            Device.ckGPIOPullDn5.Checked = False
        End If

        'read GPI Fault and Fault interrupt configuration Register
        msg = ReadRegister(&H7D, 1, brdAdd)
        msg = "&H" & msg
        reg = CByte(msg)
        ' Bits 0 to 5 of &H7D are per-input fault enables, and bit 6 of the same byte is reused
        ' just below for the active level.
        If reg And &H1 Then
            Device.ckGPIFault0.Checked = True
        Else
            Device.ckGPIFault0.Checked = False
        End If

        If reg And &H2 Then
            Device.ckGPIFault1.Checked = True
        Else
            Device.ckGPIFault1.Checked = False
        End If

        If reg And &H4 Then
            Device.ckGPIFault2.Checked = True
        Else
            Device.ckGPIFault2.Checked = False
        End If

        If reg And &H8 Then
            Device.ckGPIFault3.Checked = True
        Else
            Device.ckGPIFault3.Checked = False
        End If

        If reg And &H10 Then
            Device.ckGPIFault4.Checked = True
        Else
            Device.ckGPIFault4.Checked = False
        End If

        If reg And &H20 Then
            Device.ckGPIFault5.Checked = True
        Else
            Device.ckGPIFault5.Checked = False
        End If

        ' Exactly one of the two active-level buttons is checked, following bit 6 (&H40), the
        ' level bit the active-high handler writes.
        If reg And &H40 Then
            Device.rbGPIFaultActiveHi.Checked = True
            Device.rbGPIFaultActiveLo.Checked = False
        Else
            Device.rbGPIFaultActiveHi.Checked = False
            Device.rbGPIFaultActiveLo.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Packs the eight AUX sample-period combo indexes into one 32-bit value with one hex nibble
    ''' per channel, AUX0 in the top nibble and AUX7 in the lowest. Example: indexes 1,0,0,0,0,0,0,3
    ''' give &amp;H10000003, which is written as "10000003". Each index has to stay within 0 to 15,
    ''' or it spills into the neighbouring nibble.
    ''' </summary>
    Public Sub sampleTimeAUX()
        Dim regval As Long
        Dim temp As Long
        Dim templong As Long

        ' The shared CANCEL flag is cleared and pending UI messages are processed before the link
        ' check.
        CANCEL = False
        Application.DoEvents()

        ' Nothing is written when CheckCommLink reports no link.
        If CheckCommLink() = False Then
            Exit Sub
        End If

        'calculate the bit representation for each trhipair
        regval = 0
        temp = Device.cbosampleperiodAUX0.SelectedIndex
        ' The arithmetic is done in Long because the top nibble can reach 15 × &H10000000 =
        ' &HF0000000 (4026531840), which is beyond Int32.
        templong = temp * CLng(&H10000000)
        regval += templong
        temp = Device.cbosampleperiodAUX1.SelectedIndex
        templong = temp * CLng(&H1000000)
        regval += templong
        temp = Device.cbosampleperiodAUX2.SelectedIndex
        templong = temp * CLng(&H100000)
        regval += templong
        temp = Device.cbosampleperiodAUX3.SelectedIndex
        templong = temp * CLng(&H10000)
        regval += templong
        temp = Device.cbosampleperiodAUX4.SelectedIndex
        templong = temp * CLng(&H1000)
        regval += templong
        temp = Device.cbosampleperiodAUX5.SelectedIndex
        templong = temp * CLng(&H100)
        regval += templong
        temp = Device.cbosampleperiodAUX6.SelectedIndex
        templong = temp * CLng(&H10)
        regval += templong
        temp = Device.cbosampleperiodAUX7.SelectedIndex
        templong = temp * CLng(&H1)
        regval += templong
        ' PadLeft keeps exactly eight hex digits, so a zero index for AUX0 still occupies the
        ' first position that updateAUXSamplePeriod reads back by offset.
        WriteRegister(&H3F, 4, Hex(regval).PadLeft(8, "0"c), -1, True)

        Dim msg_read As String
        msg_read = ReadRegister(&H3F, 4, -1)
    End Sub

    ''' <summary>
    ''' Read-modify-write of one byte at FACTORY_ENTRIES_REVC: only bit 4 (&amp;H10) is set and all
    ''' other bits are kept. Example: "A3" becomes &amp;HA3 Or &amp;H10 = &amp;HB3, which is written
    ''' as "B3". Because bit 4 is always set, the value is at least &amp;H10, so Hex yields two
    ''' digits.
    ''' </summary>
    Public Sub maskIntTempFault(ByVal brdAdd As Integer)
        'Read Factory Entries
        Dim msg As String

        Dim val As Integer

        'Mask IntTemp - Overtemp faults and warnings
        msg = ReadRegister(FACTORY_ENTRIES_REVC, 1, brdAdd)
        val = CInt("&H" & msg)
        msg = Hex(val Or &H10)
        WriteRegister(FACTORY_ENTRIES_REVC, 1, msg, brdAdd, True)
    End Sub

    ''' <summary>
    ''' Shows OV, UV Cell voltage values.
    ''' </summary>
    ''' <remarks>
    ''' ReadRegister function only reads one Register for now
    ''' </remarks>
    Public Sub ShowCell_OVUV_Val(ByVal brdAdd As Integer)
        Dim msg As String
        Dim rawval As Integer

        ' The comparator thresholds are single-byte registers converted by the DeviceCode 7-bit
        ' helpers. Val returns a Double, hence the CInt. These are shown with three decimals.
        rawval = CInt(Val("&H" & ReadRegister(&H8D, 1, brdAdd)))
        Device.txtcomparatorovthreshold.Text = Format(DeviceCode.Convert_Register7bitVal_toVolts_OV(rawval), "0.000")

        rawval = CInt(Val("&H" & ReadRegister(&H8C, 1, brdAdd)))
        Device.txtcomparatoruvthreshold.Text = Format(DeviceCode.Convert_Register7bitVal_toVolts_UV(rawval), "0.000")

        ' The cell thresholds are two-byte registers, with OV at &H90 and UV two addresses below
        ' at &H8E. Each four-digit hex reply goes through Convert_RegisterVal_to_Volts and is
        ' shown with four decimals.
        msg = ReadRegister(&H90, 2, brdAdd)
        Device.txtcellovthreshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&H8E, 2, brdAdd)
        Device.txtcelluvthreshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

    End Sub

    ''' <summary>
    ''' Each AUX channel n has a two-byte UV register at &amp;H92 + 4n and an OV register two above
    ''' it. For example, AUX3 has UV at &amp;H92 + 12 = &amp;H9E and OV at &amp;HA0, and AUX7 has UV
    ''' at &amp;HAE and OV at &amp;HB0.
    ''' </summary>
    Public Sub ShowAUX_OVUV_Val(ByVal brdAdd As Integer)
        Dim msg As String

        msg = ReadRegister(&H94, 2, brdAdd)
        Device.txtaux0_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&H92, 2, brdAdd)
        Device.txtaux0_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&H98, 2, brdAdd)
        Device.txtaux1_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&H96, 2, brdAdd)
        Device.txtaux1_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&H9C, 2, brdAdd)
        Device.txtaux2_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&H9A, 2, brdAdd)
        Device.txtaux2_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&HA0, 2, brdAdd)
        Device.txtaux3_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&H9E, 2, brdAdd)
        Device.txtaux3_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&HA4, 2, brdAdd)
        Device.txtaux4_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&HA2, 2, brdAdd)
        Device.txtaux4_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&HA8, 2, brdAdd)
        Device.txtaux5_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&HA6, 2, brdAdd)
        Device.txtaux5_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&HAC, 2, brdAdd)
        Device.txtaux6_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&HAA, 2, brdAdd)
        Device.txtaux6_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

        msg = ReadRegister(&HB0, 2, brdAdd)
        Device.txtaux7_OV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&HAE, 2, brdAdd)
        Device.txtaux7_UV_threshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")

    End Sub

    ''' <summary>
    ''' The board address comes from the selected combo item. Customer and factory entries are read
    ''' first, then individual registers are decoded onto the form. Only the &amp;HE charge-pump
    ''' read and the helper calls use that address; the other reads pass -1.
    ''' </summary>
    Public Sub RestoreUIfromEEPROM()
        Dim brdaddress As Integer
        Dim msg As String
        Dim longval As Long
        Dim regval As Byte

        brdaddress = CInt(Device.ComboNumBrdAdd.SelectedItem)

        'Read Customer entries from EEPROM
        ReadCustomer(brdaddress, -1)

        'Read Factory Entries at EEPROM
        ReadFactory(brdaddress, -1)

        'Device Status data.
        'Command status word
        msg = ReadRegister(&H3, 4, -1)
        ' Long.Parse with HexNumber takes bare hex digits without the "&H" prefix. A 4-byte reply
        ' of up to eight digits fits in a Long. The shared field is assigned before the matching
        ' Show routine is called.
        longval = Long.Parse(msg, Globalization.NumberStyles.HexNumber)
        CommandStatusWord = longval
        ShowCommandChanSelect()
        'Auto Monitor Channel select
        msg = ReadRegister(&H33, 4, -1)
        longval = Long.Parse(msg, Globalization.NumberStyles.HexNumber)
        AutoMtrChanSelect = longval
        ShowAutoMtrChanSelect()

        'User data
        'Check OvsampleByte, MUX Delay time
        msg = ReadRegister(&H37, 1, -1)
        longval = Long.Parse(msg, Globalization.NumberStyles.HexNumber)
        DeviceCode.ShowOverSampleByte(CInt(longval))
        'Read Auto monitor period
        msg = ReadRegister(&H32, 1, -1)
        longval = Long.Parse(msg, Globalization.NumberStyles.HexNumber)
        Device.combo_auto_monitor_period.SelectedIndex = CInt(longval)
        'check charge pump status from EEPROM 
        msg = ReadRegister(&H37, 1, -1)
        longval = Long.Parse(msg, Globalization.NumberStyles.HexNumber)
        msg = ReadRegister(&HE, 1, brdaddress)
        Device.rb_chargePump_on.Checked = False
        Device.rb_chargePump_off.Checked = False
        Device.rb_chargePump_auto.Checked = False
        regval = CByte("&H" & msg)
        ' Bits 7 and 6 of &HE select the charge-pump mode: 00 gives on, 01 (&H40) gives off, and
        ' 10 or 11 gives auto. All three buttons are cleared above so exactly one ends up checked.
        regval = regval And &HC0
        If regval = 0 Then
            Device.rb_chargePump_on.Checked = True
        ElseIf regval = &H40 Then
            Device.rb_chargePump_off.Checked = True
        Else
            Device.rb_chargePump_auto.Checked = True
        End If
        'check offset delay value from EEPROM 
        'OVERSAMPLEMENT, INIT_MUX_DELAY, DLY_LDO_H, DLY_LDO_MUX
        ReadInitialMuxDelay(brdaddress)

        'Read OV UV threshold
        msg = ReadRegister(&H90, 2, -1)
        ' These are the same cell OV/UV conversions as ShowCell_OVUV_Val, but read with -1 and
        ' without the comparator thresholds.
        Device.txtcellovthreshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        msg = ReadRegister(&H8E, 2, -1)
        Device.txtcelluvthreshold.Text = Format(Convert_RegisterVal_to_Volts(CLng("&H" & msg)), "0.0000")
        ShowAUX_OVUV_Val(brdaddress)

        'Check Comm Timeout threshol
        msg = ReadRegister(&H28, 1, -1)
        ' The comm-timeout combo accepts indexes 0 to 8. A larger value shows a message box and
        ' leaves the current selection untouched.
        If Val("&H" & msg) > 8 Then
            MsgBox("Comm timeout index value out of range: " & CStr(Val("&H" & msg)))
        Else
            Device.Combo_comm_timeout.SelectedIndex = CInt(Val("&H" & msg))
        End If

        'display the current device configuration from the eeprom
        msg = ReadRegister(&HE, 1, -1)
        ' DEV_CONFIG is read again from &HE, this time with -1, and only bits 4, 6 and 7 are
        ' shown.
        DecodeDevConfig(msg)

        'check and display sample rate for the devices in the stack
        msg = ReadRegister(&H3E, 1, -1)
        longval = Long.Parse(msg, Globalization.NumberStyles.HexNumber)
        ' The &H3E byte holds two indexes: the high nibble selects the sample period and the low
        ' nibble selects the temperature period. Example: "53" gives 5 and 3.
        Device.cbosampleperiod.SelectedIndex = (longval And &HF0) >> 4
        Device.cbosampleperiodtemp.SelectedIndex = CInt(longval And &HF)

        updateAUXSamplePeriod(brdaddress)
    End Sub

    Public Sub updateAUXSamplePeriod(ByVal brdAdd As Integer)
        Dim msg As String

        ' The 4-byte reply is expected as eight hex characters. Character n (1-based Mid) sets
        ' AUXn-1, so "10000003" gives AUX0 = 1, AUX7 = 3 and zero for the rest. A shorter reply
        ' would shift every channel.
        msg = ReadRegister(&H3F, 4, brdAdd)
        ' stGUIinitDone is held False while the combos are assigned, then restored to its previous
        ' value rather than forced True.
        Dim bOldState As Boolean = stGUIinitDone
        stGUIinitDone = False
        Device.cbosampleperiodAUX0.SelectedIndex = CInt(Long.Parse(Mid(msg, 1, 1), Globalization.NumberStyles.HexNumber))
        Device.cbosampleperiodAUX1.SelectedIndex = CInt(Long.Parse(Mid(msg, 2, 1), Globalization.NumberStyles.HexNumber))
        Device.cbosampleperiodAUX2.SelectedIndex = CInt(Long.Parse(Mid(msg, 3, 1), Globalization.NumberStyles.HexNumber))
        Device.cbosampleperiodAUX3.SelectedIndex = CInt(Long.Parse(Mid(msg, 4, 1), Globalization.NumberStyles.HexNumber))
        Device.cbosampleperiodAUX4.SelectedIndex = CInt(Long.Parse(Mid(msg, 5, 1), Globalization.NumberStyles.HexNumber))
        Device.cbosampleperiodAUX5.SelectedIndex = CInt(Long.Parse(Mid(msg, 6, 1), Globalization.NumberStyles.HexNumber))
        Device.cbosampleperiodAUX6.SelectedIndex = CInt(Long.Parse(Mid(msg, 7, 1), Globalization.NumberStyles.HexNumber))
        Device.cbosampleperiodAUX7.SelectedIndex = CInt(Long.Parse(Mid(msg, 8, 1), Globalization.NumberStyles.HexNumber))
        stGUIinitDone = bOldState
    End Sub

    ''' <summary>decodes the value of the DEV_CONFIG register to show on the GUI</summary>
    ''' <param name="msg">value of the DEV_CONFIG register</param>
    ''' <remarks></remarks>
    Public Sub DecodeDevConfig(ByVal msg As String)

        'check comp1_enable bit, bit4 of dev_config register
        If (CInt("&H" & msg) And &H10) = &H10 Then
            ' The reply is parsed separately for each test. Example: "D0" = &HD0 has bits 7, 6 and
            ' 4 set, so all three boxes get checked. Bits 0 to 3 and bit 5 are ignored.
            Device.ckdevconfig_fault_Enable.Checked = True
        Else
            Device.ckdevconfig_fault_Enable.Checked = False
        End If
        'check comp_enable bit, bit6 of dev_config register
        If (CInt("&H" & msg) And &H40) = &H40 Then
            Device.ckdevconfig_comp_enable.Checked = True
        Else
            Device.ckdevconfig_comp_enable.Checked = False
        End If
        'check monitor_enable bit, bit7 of dev_config register
        If (CInt("&H" & msg) And &H80) = &H80 Then
            Device.ckdevconfig_monitor_enable.Checked = True
        Else
            Device.ckdevconfig_monitor_enable.Checked = False
        End If

    End Sub

    Public Sub DecodeLEDNibble(ByVal ledval As String)
        ' Only the low four bits of the hex value are used, with bit n checking LED n.
        ' GetLEDSWState builds the same value back from the boxes.
        If (CInt("&H" & ledval) And 1) = 1 Then
            Device.Ckled0.Checked = True
        Else
            Device.Ckled0.Checked = False
        End If
        If (CInt("&H" & ledval) And 2) = 2 Then
            Device.ckled1.Checked = True
        Else
            Device.ckled1.Checked = False
        End If
        If (CInt("&H" & ledval) And 4) = 4 Then
            Device.ckled2.Checked = True
        Else
            Device.ckled2.Checked = False
        End If
        If (CInt("&H" & ledval) And 8) = 8 Then
            Device.ckled3.Checked = True
        Else
            Device.ckled3.Checked = False
        End If

    End Sub

    Public Function GetLEDSWState() As Integer
        ' currState starts at 0 by default, and the weights are LED0 = 1, LED1 = 2, LED2 = 4 and
        ' LED3 = 8, giving a result from 0 to 15. Example: LED0 and LED2 checked return 5, and
        ' DecodeLEDNibble(Hex(5)) restores the same boxes.
        Dim currState As Integer

        If Device.Ckled0.Checked = True Then
            currState = 1
        End If

        If Device.ckled1.Checked = True Then
            currState = currState + 2
        End If

        If Device.ckled2.Checked = True Then
            currState = currState + 4
        End If

        If Device.ckled3.Checked = True Then
            currState = currState + 8
        End If

        Return (currState)
    End Function

End Module

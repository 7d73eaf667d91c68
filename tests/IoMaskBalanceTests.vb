' Aux and I/O (GPIO 120..123, GPI 125), Fault Mask (110, 107, 106, 104) and Balancing (19, 20) tabs:
' each box writes board 0's register, and a board reselect reads it back into the form.
Public Class IoMaskBalanceTests

    ' Board 1, then board 0 again, as the user picks them in ComboNumBrdAdd.
    Private Shared Sub Reselect()
        ' Selecting board 1 first makes the return to board 0 a real change of index, because
        ' setting SelectedIndex to the value it already has raises no SelectedIndexChanged in
        ' WinForms, and so nothing would be read back.
        MainForm.ComboNumBrdAdd.SelectedIndex = 1
        MainForm.ComboNumBrdAdd.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reads each address on board 0 and joins the hex replies with spaces. Registers 104, 107, 110
    ''' and 20 are read as 2 bytes and all others as 1, so Regs(110, 107, 106, 104) gives
    ''' four-digit, four-digit, two-digit and four-digit text, such as "FF80 0000 16 0000".
    ''' </summary>
    Private Shared Function Regs(ParamArray addrs() As Integer) As String
        Return String.Join(" ", addrs.Select(Function(a) ReadRegister(a, If(a = 104 OrElse a = 107 OrElse a = 110 OrElse a = 20, 2, 1), 0)))
    End Function

    <Fact>
    Public Sub GpioBoxesWriteTheirBitAndComeBackAfterReselect()
        StartProgram()
        OnUi(Sub()
                 With MainForm
                     ' Each box below sets one bit. Dir0 unchecked sets bit 0 of 78h (01), OutOn2
                     ' sets bit 2 of 79h (04), PullUp3 sets bit 3 of 7Ah (08) and PullDn4 sets bit
                     ' 4 of 7Bh (10). Fault5 sets bit 5 of 7Dh (20), and active-high adds bit 6
                     ' (40), so 7Dh becomes 60.
                     .ckGPIO_Dir0.Checked = False
                     .ckGPIO2_OutOn.Checked = True
                     .ckGPIOPullUp3.Checked = True
                     .ckGPIOPullDn4.Checked = True
                     .ckGPIFault5.Checked = True
                     .rbGPIFaultActiveHi.Checked = True
                     Assert.Equal("01 04 08 10 60", Regs(&H78, &H79, &H7A, &H7B, &H7D))
                     ' The values must be unchanged after the reselect, so loading them back into
                     ' the boxes writes nothing different to the board.
                     Reselect()
                     Assert.Equal("01 04 08 10 60", Regs(&H78, &H79, &H7A, &H7B, &H7D))
                     ' Only Dir0 comes back unchecked, which shows the other direction boxes were
                     ' checked before the test and their bits are clear.
                     Assert.Equal({False, True, True, True, True, True}, {.ckGPIO_Dir0.Checked, .ckGPIO_Dir1.Checked, .ckGPIO_Dir2.Checked, .ckGPIO_Dir3.Checked, .ckGPIO_Dir4.Checked, .ckGPIO_Dir5.Checked})
                     Assert.Equal({True, True, True, True, True}, {.ckGPIO2_OutOn.Checked, .ckGPIOPullUp3.Checked, .ckGPIOPullDn4.Checked, .ckGPIFault5.Checked, .rbGPIFaultActiveHi.Checked})
                     ' Undoes every change so the registers return to zero for later tests, which
                     ' share this program.
                     .ckGPIO_Dir0.Checked = True
                     .ckGPIO2_OutOn.Checked = False
                     .ckGPIOPullUp3.Checked = False
                     .ckGPIOPullDn4.Checked = False
                     .ckGPIFault5.Checked = False
                     .rbGPIFaultActiveLo.Checked = True
                     Assert.Equal("00 00 00 00 00", Regs(&H78, &H79, &H7A, &H7B, &H7D))
                 End With
             End Sub)
    End Sub

    ' Bit n of 120..123 and 125 is the box of GPIOn (direction inverted: a set bit is an output);
    ' bit 6 of 125 is the active-high level. Reading them in rewrites nothing.
    <Fact>
    Public Sub GetGPIOStatusShowsEachBoxFromItsOwnBit()
        StartProgram()
        OnUi(Sub()
                 With MainForm
                     Dim dirs = {.ckGPIO_Dir0, .ckGPIO_Dir1, .ckGPIO_Dir2, .ckGPIO_Dir3, .ckGPIO_Dir4, .ckGPIO_Dir5}
                     Dim outs = {.ckGPIO0_OutOn, .ckGPIO1_OutOn, .ckGPIO2_OutOn, .ckGPIO3_OutOn, .ckGPIO4_OutOn, .ckGPIO5_OutOn}
                     Dim ups = {.ckGPIOPullUp0, .ckGPIOPullUp1, .ckGPIOPullUp2, .ckGPIOPullUp3, .ckGPIOPullUp4, .ckGPIOPullUp5}
                     Dim dns = {.ckGPIOPullDn0, .ckGPIOPullDn1, .ckGPIOPullDn2, .ckGPIOPullDn3, .ckGPIOPullDn4, .ckGPIOPullDn5}
                     Dim flts = {.ckGPIFault0, .ckGPIFault1, .ckGPIFault2, .ckGPIFault3, .ckGPIFault4, .ckGPIFault5}
                     For n = 0 To 5
                         ' For n = 3, bit is "08" and fault is 08h Or 40h = "48". For n = 2, fault
                         ' is only "04", so active-high is set on odd n alone. Or binds looser
                         ' than *, so the 40h is added after the multiply.
                         Dim bit = Hex(1 << n).PadLeft(2, "0"c), fault = Hex((1 << n) Or (n Mod 2) * &H40).PadLeft(2, "0"c)
                         ' Sets the same bit in all four GPIO registers of board 0, so every box
                         ' group is tested against a single bit position at once.
                         For Each a In {&H78, &H79, &H7A, &H7B} : WriteRegister(a, 1, bit, 0, True) : Next
                         WriteRegister(&H7D, 1, fault, 0, True)
                         GetGPIOStatus(0)
                         For k = 0 To 5
                             ' Direction is inverted, so only box n, whose bit is set and which is
                             ' therefore an output, is unchecked.
                             Assert.Equal(k <> n, dirs(k).Checked)
                             Assert.Equal({k = n, k = n, k = n, k = n}, {outs(k).Checked, ups(k).Checked, dns(k).Checked, flts(k).Checked})
                         Next
                         Assert.Equal(n Mod 2 = 1, .rbGPIFaultActiveHi.Checked)
                         ' The registers still hold exactly what was written, so updating the
                         ' boxes in GetGPIOStatus wrote nothing back.
                         Assert.Equal(String.Join(" ", {bit, bit, bit, bit, fault}), Regs(&H78, &H79, &H7A, &H7B, &H7D))
                     Next
                     ' Clears the registers and reads them in again, so the boxes go back to their
                     ' default state for later tests.
                     For Each a In {&H78, &H79, &H7A, &H7B, &H7D} : WriteRegister(a, 1, "00", 0, True) : Next
                     GetGPIOStatus(0)
                 End With
             End Sub)
    End Sub

    <Fact>
    Public Sub FaultMaskBoxesWriteTheirRegistersAndComeBackAfterReselect()
        StartProgram()
        OnUi(Sub()
                 With MainForm
                     ' These are board 0's starting values. Every step below returns to them.
                     Assert.Equal("FF80 0000 16 0000", Regs(110, 107, 106, 104))
                     .ckFaultOut_GPI.Checked = True
                     .ckMaskChipFault_CustCksumErr.Checked = True
                     .ckSysFaultMask_SysReset.Checked = True
                     .ckCommFaultMask_CRCH.Checked = True
                     ' Each box adds one bit: 110 goes FF80 to FFC0 (0040), 107 goes 0000 to 8000
                     ' (bit 15), 106 goes 16 to 96 (80) and 104 goes 0000 to 0080.
                     Assert.Equal("FFC0 8000 96 0080", Regs(110, 107, 106, 104))
                     .ComboNumBrdAdd.SelectedIndex = 1
                     ' Board 1's boxes come up clear, so the writes reached board 0 only.
                     Assert.Equal({False, False, False, False}, {.ckFaultOut_GPI.Checked, .ckMaskChipFault_CustCksumErr.Checked, .ckSysFaultMask_SysReset.Checked, .ckCommFaultMask_CRCH.Checked})
                     .ComboNumBrdAdd.SelectedIndex = 0
                     Assert.Equal({True, True, True, True}, {.ckFaultOut_GPI.Checked, .ckMaskChipFault_CustCksumErr.Checked, .ckSysFaultMask_SysReset.Checked, .ckCommFaultMask_CRCH.Checked})
                     ' These boxes were never touched, yet they follow bits already set in 106.
                     ' This shows the read-back fills every box from the register, not only the
                     ' boxes just clicked.
                     Assert.Equal({True, True, True, False}, {.ckSysFaultMask_IntTemp.Checked, .ckSysFaultMask_VMFault.Checked, .ckSysFaultMask_VPFault.Checked, .ckSysFaultMask_VPClamp.Checked})
                     Assert.Equal("FFC0 8000 96 0080", Regs(110, 107, 106, 104))
                     .ckFaultOut_GPI.Checked = False
                     .ckMaskChipFault_CustCksumErr.Checked = False
                     .ckSysFaultMask_SysReset.Checked = False
                     .ckCommFaultMask_CRCH.Checked = False
                     Assert.Equal("FF80 0000 16 0000", Regs(110, 107, 106, 104))
                 End With
             End Sub)
    End Sub

    <Fact>
    Public Sub BalancingWritesRegisters19And20AndComesBackAfterReselect()
        StartProgram()
        OnUi(Sub()
                 With MainForm
                     .DeviceTabControl.SelectedTab = .TabPage10
                     ' Register 19 holds the timeout choice and the continue flag together ("38"
                     ' here, "00" at index 0 with continue off). Register 20 is a cell bitmap:
                     ' cells 1 and 3 give bits 0 and 2, which is 0005.
                     .cboBalanceTimeout.SelectedIndex = 3
                     .cbBalanceContinue.Checked = True
                     .ckBal_1.Checked = True
                     .ckBal_3.Checked = True
                     .btnStartBalance.PerformClick()
                     Assert.Equal("38 0005", Regs(19, 20))
                     Assert.Equal(Drawing.Color.Lime, .indBalanceActive.BackColor)
                     .ComboNumBrdAdd.SelectedIndex = 1
                     Assert.Equal({False, False, False}, {.ckBal_1.Checked, .ckBal_3.Checked, .cbBalanceContinue.Checked})
                     .ComboNumBrdAdd.SelectedIndex = 0
                     Assert.Equal("38 0005", Regs(19, 20))
                     Assert.Equal({True, False, True, False}, {.ckBal_1.Checked, .ckBal_2.Checked, .ckBal_3.Checked, .ckBal_4.Checked})
                     Assert.Equal(3, .cboBalanceTimeout.SelectedIndex)
                     Assert.True(.cbBalanceContinue.Checked)
                     ' Balance All sets all 16 cell bits (FFFF), and Stop clears register 20 to
                     ' 0000 whatever the boxes show.
                     .btnBalanceAll.PerformClick()
                     Assert.Equal("FFFF", Regs(20))
                     .btnStopBalance.PerformClick()
                     Assert.Equal("0000", Regs(20))
                     ' Puts the boxes, the timeout and the tab back to their first state, so later
                     ' tests start from 00 0000 and tab 0.
                     .btnBalanceNone.PerformClick()
                     .cboBalanceTimeout.SelectedIndex = 0
                     .cbBalanceContinue.Checked = False
                     Assert.Equal("00 0000", Regs(19, 20))
                     Assert.False(.ckBal_1.Checked)
                     .DeviceTabControl.SelectedIndex = 0
                 End With
             End Sub)
    End Sub

End Class

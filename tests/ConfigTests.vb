Imports System.Reflection

' The configuration tabs: sampling, thresholds, comms and power. Each setting goes through the
' control's own handler to the selected board (0), and a board reselect (1, then 0) shows it again.
Public Class ConfigTests

    ''' <summary>
    ''' Index 1 and then index 0 makes the form switch away from board 0 and load it again, so the
    ''' later checks see values read back rather than values left in the controls.
    ''' </summary>
    Private Shared Sub Reselect()
        MainForm.ComboNumBrdAdd.SelectedIndex = 1
        MainForm.ComboNumBrdAdd.SelectedIndex = 0
    End Sub

    ' What focus leaving the box does: raises its Leave event.
    Private Shared Sub LeaveBox(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        ' OnLeave is protected on Control, so it is reached by reflection with NonPublic and
        ' Instance flags; this raises Leave without the box needing focus or the form being shown.
        GetType(System.Windows.Forms.Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub SamplingSettingsReachTheBoardAndComeBackOnReselect()
        StartProgram()
        ' The count is taken before the UI work, and the check at the end proves that the whole
        ' block added no entry to Messages.
        Dim seen = Messages.Count
        OnUi(Sub()
                 With MainForm
                     Dim combos = {.comboOverSampling, .comboOVS_HPER, .comboOVS_GPER, .comboOVSType, .cbosampleperiod, .cbosampleperiodtemp, .cbosampleperiodAUX3, .ComboBoxCellSampleDelay, .ComboBoxAUXSampleDelay}
                     Dim before = combos.Select(Function(c) c.SelectedIndex).ToArray()
                     Dim chosen = {4, 2, 3, 1, 5, 9, 2, 3, 6}
                     ' Setting SelectedIndex raises each combo's own change handler, which is the
                     ' path that writes the board.
                     For i = 0 To combos.Length - 1 : combos(i).SelectedIndex = chosen(i) : Next
                     Assert.Equal("DC", ReadRegister(7, 1, 0))      ' Multiple, HPER 2, GPER 3, 16x
                     Assert.Equal("59", ReadRegister(62, 1, 0))
                     Assert.Equal("CCC2CCCC", ReadRegister(63, 4, 0))
                     Assert.Equal("36", ReadRegister(61, 1, 0))     ' cell delay 3, AUX delay 6
                     ' Board 1 still reads 00, so the settings go to the selected board only.
                     Assert.Equal("00", ReadRegister(7, 1, 1))
                     Reselect()
                     Assert.Equal(chosen, combos.Select(Function(c) c.SelectedIndex).ToArray())
                     ' Each combo is put back to the index it had before the test, so later tests
                     ' start from the same settings.
                     For i = combos.Length - 1 To 0 Step -1 : combos(i).SelectedIndex = before(i) : Next
                     ' These checks assume the defaults that StartProgram leaves: register 7 at 00
                     ' and register 62 at CC.
                     Assert.Equal("00", ReadRegister(7, 1, 0))
                     Assert.Equal("CC", ReadRegister(62, 1, 0))
                 End With
             End Sub)
        Assert.Equal(seen, Messages.Count)
    End Sub

    <Fact>
    Public Sub ThresholdsAreWrittenOnLeaveAndComeBackOnReselect()
        StartProgram()
        Dim seen = Messages.Count
        OnUi(Sub()
                 With MainForm
                     Dim boxes = {.txtcellovthreshold, .txtcelluvthreshold, .txtcomparatorovthreshold, .txtcomparatoruvthreshold, .txtaux3_UV_threshold}
                     Dim before = boxes.Select(Function(b) b.Text).ToArray()
                     LeaveBox(.txtcellovthreshold, "4.25")
                     LeaveBox(.txtcelluvthreshold, "2.5")
                     LeaveBox(.txtcomparatorovthreshold, "4.2")
                     LeaveBox(.txtcomparatoruvthreshold, "1.2")
                     LeaveBox(.txtaux3_UV_threshold, "1.5")
                     ' The box shows the value converted back from the register, not the typed
                     ' text, which is why 4.25 later reads 4.2499.
                     Assert.Equal("D998", ReadRegister(&H90, 2, 0))
                     Assert.Equal("8000", ReadRegister(&H8E, 2, 0))
                     Assert.Equal("B0", ReadRegister(&H8D, 1, 0))
                     Assert.Equal("28", ReadRegister(&H8C, 1, 0))
                     ' &H92 + 4 * 3 is &H9E, the same register that reads 0000 once the boxes are
                     ' restored at the end.
                     Assert.Equal("4CCC", ReadRegister(&H92 + 4 * 3, 2, 0))
                     Dim shown = {"4.2499", "2.5000", "4.200", "1.200", "1.4999"}
                     Assert.Equal(shown, boxes.Select(Function(b) b.Text).ToArray())
                     Reselect()
                     Assert.Equal(shown, boxes.Select(Function(b) b.Text).ToArray())
                     ' Text that is not a plain number, here with a comma and a unit, leaves the
                     ' box showing 0.0000.
                     LeaveBox(.txtaux3_UV_threshold, "1,5 V")
                     Assert.Equal("0.0000", .txtaux3_UV_threshold.Text)
                     For i = 0 To boxes.Length - 1 : LeaveBox(boxes(i), before(i)) : Next
                     Assert.Equal("EB84", ReadRegister(&H90, 2, 0))
                     Assert.Equal("0000", ReadRegister(&H9E, 2, 0))
                 End With
             End Sub)
        Assert.Equal(seen, Messages.Count)
    End Sub

    ' The rules the threshold boxes rest on: volts to register counts and back, as the box shows them.
    <Theory>
    <InlineData("4.25", &HD998, "4.2499")>
    <InlineData("0.9", &H2E14, "0.9000")>
    <InlineData("4.9999", &HFFFC, "4.9997")>
    Public Sub CellThresholdVoltsToCountsAndBack(ByVal volts As String, ByVal counts As Integer, ByVal shown As String)
        ' Worked cases: 4.25 V gives &HD998, which reads back as 4.2499. 4.9999 V gives &HFFFC,
        ' which reads back as 4.9997, so the round trip can lose a little.
        Assert.Equal(CLng(counts), Convert_V_to_Linear(CDbl(volts)))
        Assert.Equal(shown, Format(Convert_Linear_to_V(counts), "0.0000"))
    End Sub

    <Fact>
    Public Sub ComparatorThresholdVoltsToCodesAndBack()
        Assert.Equal(&HB0, Convert_Volts_toRegisterVal_7bit_OV("4.2"))
        Assert.Equal(254, Convert_Volts_toRegisterVal_7bit_OV("5.175"))
        Assert.Equal(40, Convert_Volts_toRegisterVal_7bit_UV("1.2"))
        Assert.Equal(254, Convert_Volts_toRegisterVal_7bit_UV("3.875"))
        ' The third argument compares the doubles to 6 decimal places.
        Assert.Equal(4.2, Convert_Register7bitVal_toVolts_OV(&HB0), 6)
        ' Code 0 on the UV scale is 0.7 V, the bottom of its range.
        Assert.Equal(0.7, Convert_Register7bitVal_toVolts_UV(0), 6)
    End Sub

    <Fact>
    Public Sub CommsSettingsBaudResetAndAutoAddressing()
        StartProgram()
        Dim seen = Messages.Count
        OnUi(Sub()
                 With MainForm
                     ' Index 3 sets the port to 1000000 baud, and register 16 changes on both
                     ' boards, unlike the per-board settings.
                     .cmboBaudselect.SelectedIndex = 3
                     Assert.Equal(1000000, .SerialPort1.BaudRate)
                     Assert.Equal("30", ReadRegister(16, 1, 0))
                     Assert.Equal("30", ReadRegister(16, 1, 1))
                     .Combo_comm_timeout.SelectedIndex = 5
                     .cbCommPowerDown.SelectedIndex = 2
                     Assert.Equal("25", ReadRegister(40, 1, 0))
                     Reselect()
                     Assert.Equal({5, 2, 3}, {.Combo_comm_timeout.SelectedIndex, .cbCommPowerDown.SelectedIndex, .cmboBaudselect.SelectedIndex})
                     .Combo_comm_timeout.SelectedIndex = 0
                     .cbCommPowerDown.SelectedIndex = 0
                     Assert.Equal("00", ReadRegister(40, 1, 0))
                     .DeviceTabControl.SelectedTab = .TabPage9
                     ' After the comm reset, the combo, the port rate and board 1's register 16
                     ' are all back at index 1, 250000 baud and 10.
                     .cmdcommreset.PerformClick()
                     .DeviceTabControl.SelectedTab = .TabPage3
                     Assert.Equal(1, .cmboBaudselect.SelectedIndex)
                     Assert.Equal(250000, .SerialPort1.BaudRate)
                     Assert.Equal("10", ReadRegister(16, 1, 1))
                     ' Charge pump mode sets bits 7:6 of register 14 and keeps its fault enable bit.
                     .rb_chargePump_off.Checked = True
                     Assert.Equal("50", ReadRegister(14, 1, 0))
                     .rb_chargePump_on.Checked = True
                     Assert.Equal("10", ReadRegister(14, 1, 0))
                 End With
                 ' Answer is Yes only for the auto-address click and is set back to OK, so that
                 ' code running later sees OK again.
                 Answer = DialogResult.Yes
                 MainForm.autoAddress.PerformClick()
                 Answer = DialogResult.OK
             End Sub)
        Assert.Equal(2, numBrdsInNetwork)
        ' Exactly two messages appear, the prompt and the result that reports both boards.
        Assert.Equal(seen + 2, Messages.Count)
        Assert.StartsWith("Do Auto Addressing", Messages(seen))
        Assert.Contains("Total Board(s) in network = 2", Messages(seen + 1))
    End Sub

    <Fact>
    Public Sub PowerDownUpAndSoftReset()
        StartProgram()
        Dim seen = Messages.Count
        OnUi(Sub()
                 With MainForm
                     ' The first click powers down and relabels the button Power Up; the second
                     ' click powers up and relabels it Power Down.
                     .PowerButton.PerformClick()
                     Assert.Equal("Power Up", .PowerButton.Text)
                     .PowerButton.PerformClick()
                     Assert.Equal("Power Down", .PowerButton.Text)
                     Assert.Equal("01", ReadRegister(10, 1, 1))
                     ' CanSelect is true only if the button is visible and enabled once power is
                     ' back up.
                     Assert.True(.cmdsofreset.CanSelect)
                     .cmdsofreset.PerformClick()
                     Assert.Equal("01", ReadRegister(10, 1, 1))
                 End With
             End Sub)
        Assert.Equal(2, numBrdsInNetwork)
        ' Across the power cycle and the soft reset, exactly one message is added, and it reports
        ' the board count.
        Assert.Equal(seen + 1, Messages.Count)
        Assert.Contains("Total Board(s) in network = 2", Messages(seen))
    End Sub

End Class

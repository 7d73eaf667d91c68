Imports Microsoft.Win32
''' <summary>
''' Device-level routines for the stack: GUI enable state, balance, oversampling and sample period
''' registers, threshold conversions, fault clearing, auto-addressing, script execution and
''' script-button storage.
''' </summary>
Module DeviceCode
    ''' <summary>
    ''' -1 until auto-addressing has run; DoAutoAddressing then sets it to the number of boards that
    ''' answered, 0 to 16. Loops written as 0 To numBrdsInNetwork - 1 run no times at -1 or 0.
    ''' </summary>
    Public numBrdsInNetwork As Integer = -1
    ''' <summary>
    ''' One entry per board address 0 to 15, filled from reply bytes 1 and 2 of register 0 during
    ''' auto-addressing.
    ''' </summary>
    Public GerboDieRev(15) As Byte
    Public HulkDieRev(15) As Byte

    ''' <summary>
    ''' Clears stPollingON first, so SendTemporaryPollCommand, which checks it after each read,
    ''' abandons a poll in progress. It then restores the GUI. Every exception is swallowed, so a
    ''' failure partway leaves the remaining controls as they were.
    ''' </summary>
    Public Sub StopPoll()
        ' This sub routine is called from a Polling Thread
        ' Do a last poll  and stop
        stPollingON = False
        Try
            Dim DisplayBoardStart As Integer
            Dim DisplayBoardEnd As Integer
            Dim tempBrdAdd As Integer

            If Device.ckLogAllBrds.Checked = True Then
                DisplayBoardStart = 0
                DisplayBoardEnd = numBrdsInNetwork - 1
            Else
                DisplayBoardStart = Device.ComboNumBrdAdd.SelectedItem
                DisplayBoardEnd = DisplayBoardStart
            End If

            tempBrdAdd = Device.ComboNumBrdAdd.SelectedItem
            ' Fault output control is reapplied for the board selected in ComboNumBrdAdd,
            ' whichever boards were being logged.
            SetFaultOutputControl(tempBrdAdd)

            Application.DoEvents()
            Application.DoEvents()

            Device.indpolling.BackColor = System.Drawing.Color.Black
            Device.PollStop.Enabled = False

            ' Tab control 1
            ShowHide(False)

            'enable balance config button
            If Device.indBalanceActive.BackColor = Color.Red Then
                ' Red on indBalanceActive is what SetBalance shows after a failed write, so the
                ' start button comes back only in that case.
                Device.btnStartBalance.Enabled = True
            End If

            Application.DoEvents()
        Catch
            'ignore
        End Try


    End Sub
    ''' <summary>
    ''' val False enables the controls and True disables them. The True branch also hides frmgrid
    ''' and disables cmdupdateeeprom4, neither of which the False branch touches.
    ''' </summary>
    Public Sub ShowHide(ByVal val As Boolean)

        If val = False Then

            ' enable the controls in GUI
            Device.gbxBaudSelect.Enabled = True
            Device.GroupBox3.Enabled = True
            Device.GroupBox5.Enabled = True
            Device.GroupBox7.Enabled = True
            Device.GroupBox9.Enabled = True
            Device.GroupBox10.Enabled = True
            Device.GroupBox11.Enabled = True
            Device.gbxInitialSampleDelays.Enabled = True
            Device.gbCommTimeout.Enabled = True
            Device.gbxAuxThresholds.Enabled = True
            Device.GroupBox15.Enabled = True
            Device.gbxCellVoltageThresholds.Enabled = True
            Device.gbxCompThresholds.Enabled = True
            Device.gbxSystemFaults.Enabled = True
            Device.gbxComparatorFaults.Enabled = True
            Device.gbxSamplePeriods.Enabled = True
            Device.GroupBox23.Enabled = True
            Device.GroupBox24.Enabled = True
            Device.gbxFaultOutputControl.Enabled = True
            Device.gbxSystemFaultMasks.Enabled = True
            Device.GroupBox27.Enabled = True
            Device.GrpBox_BrdErr.Enabled = True
            Device.GBCellFault.Enabled = True
            Device.gbxGPIFaults.Enabled = True
            Device.GBBaudtrim.Enabled = True
            Device.cmdwriteram6.Enabled = True
            Device.cmdupdateee6.Enabled = True
            Device.txtnotes.Enabled = True
            Device.txtboardnumber.Enabled = True
            Device.txtchipnumber.Enabled = True
            Device.cmdshowgrids.Enabled = True
            Device.ckPollGerboTemp.Enabled = True
            Device.cmdGetStngFromFile.Enabled = True
            Device.cmdsavealltoEEPROM.Enabled = True
            Device.cbosamplerate.Enabled = True
            Device.cmdshowrevisions.Enabled = True

            Device.cmdreadallfaults.Enabled = True
            Device.cmdsofreset.Enabled = True
            Device.cmdwritecommdsetup.Enabled = True
            Device.cmdsavealltoEEPROM.Enabled = True
            Device.cmdrestoreUI.Enabled = True
            Device.cmdupdateeeprom2.Enabled = True


            Device.numCellsTotal.Enabled = True
            Device.PollStart.Enabled = True
            Device.cboBatteryFileNames.Enabled = True
            Device.ckenableFileWrite.Enabled = True
            Device.ckautofilename.Enabled = True
            Device.ckLogAllBrds.Enabled = True
            Device.cmdwriteconfig1.Enabled = True
            Device.cmdwriteconfig2.Enabled = True
            Device.txtAH.Enabled = True
            Device.autoAddress.Enabled = True
            Device.cmdSaveStngToFile.Enabled = True

            Device.gbxOversampleMethod.Enabled = True
            Device.gbxChipFaults.Enabled = True
            Device.gbxChipFaultMasks.Enabled = True
            Device.gbxCommFaultMasks.Enabled = True

            'Script button enable code
            Device.btnScript0.Enabled = True
            Device.btnScript1.Enabled = True
            Device.btnScript2.Enabled = True
            Device.btnScript3.Enabled = True
            Device.RunToolStripButton.Enabled = True

            Device.btnSend.Enabled = True

        Else  ' Disable the controls

            frmgrid.Visible = False


            ' disable the controls in GUI
            Device.gbxBaudSelect.Enabled = False
            Device.GroupBox3.Enabled = False
            Device.GroupBox5.Enabled = False
            Device.GroupBox7.Enabled = False
            Device.GroupBox9.Enabled = False
            Device.GroupBox10.Enabled = False
            Device.GroupBox11.Enabled = False
            Device.gbxInitialSampleDelays.Enabled = False
            Device.gbCommTimeout.Enabled = False
            Device.gbxAuxThresholds.Enabled = False
            Device.GroupBox15.Enabled = False
            Device.gbxCellVoltageThresholds.Enabled = False
            Device.gbxCompThresholds.Enabled = False
            Device.gbxSystemFaults.Enabled = False
            Device.gbxComparatorFaults.Enabled = False
            Device.gbxSamplePeriods.Enabled = False
            Device.GroupBox23.Enabled = False
            Device.GroupBox24.Enabled = False
            Device.gbxFaultOutputControl.Enabled = False
            Device.gbxSystemFaultMasks.Enabled = False
            Device.GroupBox27.Enabled = False
            Device.GrpBox_BrdErr.Enabled = False
            Device.GBCellFault.Enabled = False
            Device.gbxGPIFaults.Enabled = False
            Device.GBBaudtrim.Enabled = False
            Device.cmdwriteram6.Enabled = False
            Device.cmdupdateee6.Enabled = False
            Device.txtnotes.Enabled = False
            Device.txtboardnumber.Enabled = False
            Device.txtchipnumber.Enabled = False
            Device.cmdshowgrids.Enabled = False
            Device.ckPollGerboTemp.Enabled = False
            Device.cmdGetStngFromFile.Enabled = False
            Device.cmdsavealltoEEPROM.Enabled = False
            Device.cbosamplerate.Enabled = False
            Device.cmdshowrevisions.Enabled = False

            Device.GBCellFault.Enabled = False

            Device.cmdreadallfaults.Enabled = False
            Device.cmdsofreset.Enabled = False
            Device.cmdwritecommdsetup.Enabled = False
            Device.cmdsavealltoEEPROM.Enabled = False
            Device.cmdrestoreUI.Enabled = False
            Device.cmdwriteconfig1.Enabled = False
            Device.cmdupdateeeprom2.Enabled = False
            Device.cmdwriteconfig2.Enabled = False
            Device.cmdupdateeeprom4.Enabled = False


            Device.numCellsTotal.Enabled = False
            Device.PollStart.Enabled = False

            Device.cboBatteryFileNames.Enabled = False
            Device.ckenableFileWrite.Enabled = False
            Device.ckautofilename.Enabled = False
            Device.ckLogAllBrds.Enabled = False

            Device.cmdwriteconfig1.Enabled = False
            Device.cmdwriteconfig2.Enabled = False
            Device.txtAH.Enabled = False
            Device.autoAddress.Enabled = False
            Device.cmdSaveStngToFile.Enabled = False

            Device.gbxOversampleMethod.Enabled = False
            Device.gbxChipFaults.Enabled = False
            Device.gbxChipFaultMasks.Enabled = False
            Device.gbxCommFaultMasks.Enabled = False

            Device.btnScript0.Enabled = False
            Device.btnScript1.Enabled = False
            Device.btnScript2.Enabled = False
            Device.btnScript3.Enabled = False
            Device.RunToolStripButton.Enabled = False

            Device.btnSend.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Loads the balance timeout combo from bits 4 to 7 of register 19. Example: a read of 35 gives
    ''' 3, which selects index 3, "2 Minutes" in GetBalanceConfig order. A failed read selects index
    ''' 0. The combo order must match the codes GetBalanceConfig returns. "Continue on Fault" follows
    ''' bit 3.
    ''' </summary>
    Public Sub ReadandUpdateBalanceConfig()
        Dim tVal As Integer
        Dim tempstr As String = "0"

        Try
            tVal = CInt("&H" & (ReadRegister(19, 1, -1)))
            tempstr = CStr((tVal >> 4) And 15)
            Device.cbBalanceContinue.Checked = (tVal And 8) = 8

        Catch ex As Exception
            tempstr = CStr(0)
        End Try

        Device.cboBalanceTimeout.SelectedIndex = CInt(tempstr)

    End Sub

    ''' <summary>
    ''' Sets or clears only bit 3 (value 8) of register 19 to match cbBalanceContinue; 247 keeps
    ''' every other bit. The register is written only when that bit actually changes.
    ''' </summary>
    Friend Sub BalanceContinue()
        Dim tVal As Integer
        Dim tempstr As String
        Dim tmpval As Integer

        tempstr = ReadRegister(19, 1, -1)

        tVal = Val("&h" & tempstr)

        If Device.cbBalanceContinue.Checked = True Then
            tmpval = tVal Or 8
        Else
            tmpval = tVal And 247
        End If

        If tVal <> tmpval Then
            tempstr = Hex(CByte(tmpval)).PadLeft(2, "0")
            WriteRegister(19, 1, tempstr, -1, True)
        End If
    End Sub

    ''' <summary>
    ''' Writes the timeout code into bits 4 to 7 of register 19 and keeps bit 3 as read; bits 0 to 2
    ''' end up 0. Example: "2 Minutes" (3) with bit 3 set gives 3 * 16 Or 8 = 56, written as 38. The
    ''' largest value, 9 * 16 Or 8 = 152, fits CByte.
    ''' </summary>
    Public Sub SetBalanceConfiguration()
        Dim balancetime As Integer
        Dim tVal As Integer
        Dim balTimebits As Integer

        balancetime = GetBalanceConfig()

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        Dim strResponse As String

        'Read, Update and Write Device Control Register
        'this imp becz user might not want to change balancecontinue setting
        strResponse = ReadRegister(19, 1, -1)

        tVal = Val("&h" & strResponse)

        ' The checkbox follows the register, so this routine never changes the continue setting.
        If (tVal And 8) = 8 Then
            Device.cbBalanceContinue.Checked = True
        Else
            Device.cbBalanceContinue.Checked = False
        End If

        'check if poll is disabled and current register has yet balance timer in it
        If strResponse = "00" And Not (balancetime = 0) Then

            'clears all the fault leaving only the balancing active bit, written before to set it to 0
            WriteRegister(20, 2, "0000", -1, True)

            'get device control register value and apply balance continue bit and set the time pattern
            balTimebits = Val("&H" & ReadRegister(19, 1, -1)) And 8
            ' Register 20, the balance word that SetBalance writes, is zeroed first only when
            ' register 19 read 00 and a timeout is chosen. Apart from that, both branches write
            ' the same value.
            balancetime = (balancetime * 16) Or balTimebits

            strResponse = Hex(CByte(balancetime)).PadLeft(2, "0")

            If strResponse = "0" Then
                strResponse = "00"
            End If

            WriteRegister(19, 1, strResponse, -1, True) 'write only the configuration bits on the register
        Else

            'get device control register value and apply balance continue bit and set the time pattern
            balTimebits = Val("&H" & ReadRegister(19, 1, -1)) And 8
            balancetime = (balancetime * 16) Or balTimebits

            strResponse = Hex(CByte(balancetime)).PadLeft(2, "0")

            If strResponse = "0" Then
                strResponse = "00"
            End If

            WriteRegister(19, 1, strResponse, -1, True)
        End If

    End Sub

    ''' <summary>
    ''' Maps the combo text to the timeout code 0 to 9. The strings must match the combo items
    ''' exactly; anything else gives 0, the same as Disabled.
    ''' </summary>
    Public Function GetBalanceConfig() As Integer
        Select Case Device.cboBalanceTimeout.SelectedItem
            Case "Disabled"
                Return 0
            Case "1 Second"
                Return 1
            Case "1 Minute"
                Return 2
            Case "2 Minutes"
                Return 3
            Case "5 Minutes"
                Return 4
            Case "10 Minutes"
                Return 5
            Case "15 Minutes"
                Return 6
            Case "20 Minutes"
                Return 7
            Case "30 Minutes"
                Return 8
            Case "1 Hour"
                Return 9
            Case Else
                Return 0
        End Select
    End Function


    ''' <summary>
    ''' Register 7 is shared by four routines. Bit 7 is the cycle type (SetOVSCycleType), bits 5 and
    ''' 6 are HPER, bits 3 and 4 are GPER, and bits 0 to 2 hold the oversample code. Each routine
    ''' reads the register, masks only its own field and writes it back, so the other fields
    ''' survive.
    ''' </summary>
    Public Sub setOverSmplReg()
        Dim strCmd As String
        Dim strVal As String
        Dim tempstr As String = ""
        Dim overSamplValue As Integer = GetOversampleByte()
        Dim tempVal As Integer = 0

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        tempstr = ReadRegister(7, 1, -1)

        tempstr = "&H" & tempstr
        ' Assigning the "&H" string to an Integer parses it as hex. An empty read leaves just
        ' "&H", which does not convert.
        tempVal = tempstr

        ' 248 keeps bits 3 to 7. Example: a read of A3 with 16x selected (code 4) gives 163 And
        ' 248 = 160, plus 4 = 164, written as A4.
        tempVal = tempVal And CInt(248)
        tempVal = tempVal + overSamplValue

        strCmd = FormatResponse(ConvertToByteArray(tempVal, 1))

        WriteRegister(7, 1, strCmd, -1, True)

        strVal = ReadRegister(7, 1, -1)

        ' CurOverSample is updated only when the read-back string matches the written one exactly.
        If strCmd <> strVal Then
            MsgBox("Write/Read mismatch-CUSTOMER_REGISTER_OVERSAMPLING")
        Else
            CurOverSample = Device.comboOverSampling.SelectedItem()
        End If

    End Sub

    ''' <summary>
    ''' Returns the oversample code, log2 of the factor: 1 gives 0, 16 gives 4 and 32 gives 5.
    ''' Unlisted values give 0. GetOversampleByte returns the same codes.
    ''' </summary>
    Public Function GetCurOvrSmplVal() As Integer

        Select Case Device.comboOverSampling.SelectedItem()
            Case 1
                Return 0
            Case 2
                Return 1
            Case 4
                Return 2
            Case 8
                Return 3
            Case 16
                Return 4
            Case 32
                Return 5
            Case Else
                Return 0
        End Select
    End Function
    Public Function GetOversampleByte() As Integer

        Select Case Device.comboOverSampling.SelectedItem()
            Case 1
                Return 0
            Case 2
                Return 1
            Case 4
                Return 2
            Case 8
                Return 3
            Case 16
                Return 4
            Case 32
                Return 5
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' The code is used directly as the list index, so comboOverSampling must list 1, 2, 4, 8, 16,
    ''' 32 in that order. Codes 6 and 7 fit in bits 0 to 2 but are rejected.
    ''' </summary>
    Public Sub ShowOverSampleByte(ByVal val As Integer)

        If (val > 5) Then
            MsgBox("Over sample stored value out of range: " & val)
        Else

            Device.comboOverSampling.SelectedIndex = val

        End If

    End Sub
    ''' <summary>
    ''' Multiple sets bit 7 of register 7 and disables the HPER and GPER combos; Single clears bit 7
    ''' and enables them. With no item selected bval stays 0, so bit 7 is cleared but the combos
    ''' keep their state.
    ''' </summary>
    Public Sub SetOVSCycleType()
        Dim bval As Integer = 0
        Dim strVal As String = ""
        Dim numVal As Integer = 0

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        Select Case Device.comboOVSType.SelectedItem
            Case "Single"
                bval = 0
                Device.comboOVS_HPER.Enabled = True
                Device.comboOVS_GPER.Enabled = True
            Case "Multiple"
                bval = 128
                Device.comboOVS_HPER.Enabled = False
                Device.comboOVS_GPER.Enabled = False
        End Select

        strVal = ReadRegister(7, 1, -1)
        strVal = "&H" & strVal
        numVal = strVal


        If bval = 0 Then
            numVal = numVal And CInt(127)
        ElseIf bval = 128 Then
            numVal = numVal Or bval
        End If

        WriteRegister(7, 1, FormatResponse(ConvertToByteArray(numVal, 1)), -1, True)
    End Sub
    ''' <summary>
    ''' Bits 5 and 6 of register 7; 159 clears just those two. An item not in the list writes 0, the
    ''' same as 5.96uS.
    ''' </summary>
    Public Sub SetOVS_HPER()
        Dim bval As Integer = 0
        Dim strVal As String = ""
        Dim numVal As Integer = 0

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        Select Case Device.comboOVS_HPER.SelectedItem
            Case "5.96uS"
                bval = 0
            Case "8.02uS"
                bval = 32
            Case "10.08uS"
                bval = 64
            Case "12.60uS"
                bval = 96
        End Select

        strVal = ReadRegister(7, 1, -1)
        strVal = "&H" & strVal
        numVal = strVal

        numVal = numVal And CInt(159) 'clear bits
        numVal = numVal Or bval

        WriteRegister(7, 1, FormatResponse(ConvertToByteArray(numVal, 1)), -1, True)
    End Sub
    ''' <summary>
    ''' Bits 3 and 4 of register 7; 231 clears just those two. An item not in the list writes 0, the
    ''' same as 4.13uS.
    ''' </summary>
    Public Sub SetOVS_GPER()
        Dim bval As Integer = 0
        Dim strVal As String = ""
        Dim numVal As Integer = 0

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        Select Case Device.comboOVS_GPER.SelectedItem
            Case "4.13uS"
                bval = 0
            Case "5.96uS"
                bval = 8
            Case "8.02uS"
                bval = 16
            Case "12.60uS"
                bval = 24
        End Select

        strVal = ReadRegister(7, 1, -1)
        strVal = "&H" & strVal
        numVal = strVal

        numVal = numVal And CInt(231) 'clear bits
        numVal = numVal Or bval

        WriteRegister(7, 1, FormatResponse(ConvertToByteArray(numVal, 1)), -1, True)

    End Sub

    ''' <summary>
    ''' res starts at 0, so the And branches change nothing and bits 0 and 1 are always 0. Example:
    ''' regenable and monitor_enable checked give 4 + 128 = 132 (84 hex).
    ''' </summary>
    Public Function GetDeviceConfigByte() As Integer
        Dim res As Integer

        If Device.ckdevconfig_regenable.Checked = True Then
            res = res Or Convert.ToInt32("00000100", 2)
        Else
            res = res And Convert.ToInt32("11111011", 2)
        End If
        If Device.ckdevconfig_addsel.Checked = True Then
            res = res Or Convert.ToInt32("00001000", 2)
        Else
            res = res And Convert.ToInt32("11110111", 2)
        End If

        If Device.ckdevconfig_faultenable.Checked = True Then
            res = res Or Convert.ToInt32("00010000", 2)
        Else
            res = res And Convert.ToInt32("11101111", 2)
        End If

        If Device.ckdevconfig_fault_Enable.Checked = True Then
            res = res Or Convert.ToInt32("00100000", 2)
        Else
            res = res And Convert.ToInt32("11011111", 2)
        End If

        If Device.ckdevconfig_comp_enable.Checked = True Then
            res = res Or Convert.ToInt32("01000000", 2)
        Else
            res = res And Convert.ToInt32("10111111", 2)
        End If

        If Device.ckdevconfig_monitor_enable.Checked = True Then
            res = res Or Convert.ToInt32("10000000", 2)
        Else
            res = res And Convert.ToInt32("01111111", 2)
        End If

        Return res
    End Function

    ''' <summary>
    ''' Covers 0.7 to 3.875 V in 25 mV steps, with the step count held in bits 1 to 7 and bit 0
    ''' cleared. Example: 1.2 V gives (1.2 - 0.7) / 0.025 = 20, times 2 = 40 (28 hex), and 3.875 V
    ''' gives 254. Out of range shows a message and returns 0, which is also the code for 0.7 V.
    ''' </summary>
    Public Function Convert_Volts_toRegisterVal_7bit_UV(ByVal msg As String) As Integer
        Dim dVal As Double
        Dim largeVal As Integer
        Dim tempfloat As Single

        dVal = Val(msg)

        If dVal > 3.875 Or dVal < 0.7 Then
            MsgBox("Comparator Upper Threshold Out of Range", MsgBoxStyle.Critical) : Return (0)
        Else
            tempfloat = dVal - 0.7
            ' The assignment rounds to the nearest Integer, and And 254 then drops bit 0. A
            ' voltage between two steps therefore lands on the lower step unless it is within
            ' about a quarter step of the upper one.
            largeVal = tempfloat / 0.025 * 2

            Convert_Volts_toRegisterVal_7bit_UV = largeVal And CInt(254)
        End If

    End Function
    ''' <summary>
    ''' Inverse of the UV conversion: 40 gives 40 / 2 * 0.025 + 0.7 = 1.2 V. Bit 0 is not masked
    ''' here, so an odd value adds 12.5 mV.
    ''' </summary>
    Public Function Convert_Register7bitVal_toVolts_UV(ByVal IntVal As Integer) As Double
        Dim tempVal As Double

        tempVal = IntVal
        tempVal = tempVal / 2

        tempVal = tempVal * 0.025
        tempVal = tempVal + 0.7

        Convert_Register7bitVal_toVolts_UV = tempVal

    End Function
    ''' <summary>
    ''' Covers 2.0 to 5.175 V with the same 25 mV step and bit layout as the UV conversion. Example:
    ''' 4.2 V gives 2.2 / 0.025 = 88, times 2 = 176 (B0 hex). Out of range returns 0, the code for
    ''' 2.0 V.
    ''' </summary>
    Public Function Convert_Volts_toRegisterVal_7bit_OV(ByVal msg As String) As Integer
        Dim dVal As Double
        Dim largeVal As Integer
        Dim tempfloat As Single

        dVal = Val(msg)

        If dVal > 5.175 Or dVal < 2 Then
            MsgBox("Comparator Upper Threshold Out of Range", MsgBoxStyle.Critical) : Return (0)
        Else
            tempfloat = dVal - 2.0
            largeVal = tempfloat / 0.025 * 2

            Convert_Volts_toRegisterVal_7bit_OV = largeVal And CInt(254)
        End If

    End Function
    ''' <summary>
    ''' Example: 176 gives 88 * 0.025 + 2.0 = 4.2 V.
    ''' </summary>
    Public Function Convert_Register7bitVal_toVolts_OV(ByVal IntVal As Integer) As Double
        Dim tempVal As Double

        tempVal = IntVal
        tempVal = tempVal / 2

        tempVal = tempVal * 0.025
        tempVal = tempVal + 2.0

        Convert_Register7bitVal_toVolts_OV = tempVal

    End Function
    ''' <summary>
    ''' Each clear routine passes the same summary bit that GetFaultOutputControl uses for its
    ''' group, in hex: cell UV 8000, cell OV 4000, AUX UV 2000, AUX OV 1000, comparator UV 800,
    ''' comparator OV 400, comm 200, system 100, chip 80, GPI 40. When stAFEUpdateReq is True the
    ''' refresh runs before the per-channel register write.
    ''' </summary>
    Public Sub clearFault_cellOV(ByVal brdAdd As Integer, ByVal stAFEUpdateReq As Boolean)

        ClearSummaryErrors(&H4000, brdAdd)

        Device.indFault_ov.BackColor = System.Drawing.Color.Black

        Device.indcellFault_OV_1.BackColor = Color.Black
        Device.indcellFault_OV_2.BackColor = Color.Black
        Device.indcellFault_OV_3.BackColor = Color.Black
        Device.indcellFault_OV_4.BackColor = Color.Black
        Device.indcellFault_OV_5.BackColor = Color.Black
        Device.indcellFault_OV_6.BackColor = Color.Black
        Device.indcellFault_OV_7.BackColor = Color.Black
        Device.indcellFault_OV_8.BackColor = Color.Black
        Device.indcellFault_OV_9.BackColor = Color.Black
        Device.indcellFault_OV_10.BackColor = Color.Black
        Device.indcellFault_OV_11.BackColor = Color.Black
        Device.indcellFault_OV_12.BackColor = Color.Black
        Device.indcellFault_OV_13.BackColor = Color.Black
        Device.indcellFault_OV_14.BackColor = Color.Black
        Device.indcellFault_OV_15.BackColor = Color.Black
        Device.indcellFault_OV_16.BackColor = Color.Black

        'update all the fault flags of the current AFE
        If stAFEUpdateReq Then RefreshCurrentAFEData(brdAdd)

        WriteRegister(86, 2, "FFFF", brdAdd, False)

    End Sub
    Public Sub clearFault_cellUV(ByVal brdAdd As Integer, ByVal stAFEUpdateReq As Boolean)

        ClearSummaryErrors(&H8000, brdAdd)

        Device.indFault_uv.BackColor = System.Drawing.Color.Black

        Device.indcellFault_UV_1.BackColor = Color.Black
        Device.indcellFault_UV_2.BackColor = Color.Black
        Device.indcellFault_UV_3.BackColor = Color.Black
        Device.indcellFault_UV_4.BackColor = Color.Black
        Device.indcellFault_UV_5.BackColor = Color.Black
        Device.indcellFault_UV_6.BackColor = Color.Black
        Device.indcellFault_UV_7.BackColor = Color.Black
        Device.indcellFault_UV_8.BackColor = Color.Black
        Device.indcellFault_UV_9.BackColor = Color.Black
        Device.indcellFault_UV_10.BackColor = Color.Black
        Device.indcellFault_UV_11.BackColor = Color.Black
        Device.indcellFault_UV_12.BackColor = Color.Black
        Device.indcellFault_UV_13.BackColor = Color.Black
        Device.indcellFault_UV_14.BackColor = Color.Black
        Device.indcellFault_UV_15.BackColor = Color.Black
        Device.indcellFault_UV_16.BackColor = Color.Black

        'update all the fault flags of the current AFE
        If stAFEUpdateReq Then RefreshCurrentAFEData(brdAdd)

        WriteRegister(84, 2, "FFFF", brdAdd, False)

    End Sub
    Public Sub ClearFault_cmpUV(ByVal brdAdd As Integer, ByVal stAFEUpdateReq As Boolean)

        ClearSummaryErrors(&H800, brdAdd)

        Device.indFault_cmpuv.BackColor = System.Drawing.Color.Black

        Device.indcompFault__UV_1.BackColor = Color.Black
        Device.indcompFault__UV_2.BackColor = Color.Black
        Device.indcompFault__UV_3.BackColor = Color.Black
        Device.indcompFault__UV_4.BackColor = Color.Black
        Device.indcompFault__UV_5.BackColor = Color.Black
        Device.indcompFault__UV_6.BackColor = Color.Black
        Device.indcompFault__UV_7.BackColor = Color.Black
        Device.indcompFault__UV_8.BackColor = Color.Black
        Device.indcompFault__UV_9.BackColor = Color.Black
        Device.indcompFault__UV_10.BackColor = Color.Black
        Device.indcompFault__UV_11.BackColor = Color.Black
        Device.indcompFault__UV_12.BackColor = Color.Black
        Device.indcompFault__UV_13.BackColor = Color.Black
        Device.indcompFault__UV_14.BackColor = Color.Black
        Device.indcompFault__UV_15.BackColor = Color.Black
        Device.indcompFault__UV_16.BackColor = Color.Black

        'update all the fault flags of the current AFE
        If stAFEUpdateReq Then RefreshCurrentAFEData(brdAdd)

        WriteRegister(90, 2, "FFFF", brdAdd, False)
    End Sub
    Public Sub ClearFault_cmpOV(ByVal brdAdd As Integer, ByVal stAFEUpdateReq As Boolean)

        ClearSummaryErrors(&H400, brdAdd)
        Device.indFault_cmpov.BackColor = System.Drawing.Color.Black

        Device.indcompFault__OV_1.BackColor = Color.Black
        Device.indcompFault__OV_2.BackColor = Color.Black
        Device.indcompFault__OV_3.BackColor = Color.Black
        Device.indcompFault__OV_4.BackColor = Color.Black
        Device.indcompFault__OV_5.BackColor = Color.Black
        Device.indcompFault__OV_6.BackColor = Color.Black
        Device.indcompFault__OV_7.BackColor = Color.Black
        Device.indcompFault__OV_8.BackColor = Color.Black
        Device.indcompFault__OV_9.BackColor = Color.Black
        Device.indcompFault__OV_10.BackColor = Color.Black
        Device.indcompFault__OV_11.BackColor = Color.Black
        Device.indcompFault__OV_12.BackColor = Color.Black
        Device.indcompFault__OV_13.BackColor = Color.Black
        Device.indcompFault__OV_14.BackColor = Color.Black
        Device.indcompFault__OV_15.BackColor = Color.Black
        Device.indcompFault__OV_16.BackColor = Color.Black

        'update all the fault flags of the current AFE
        If stAFEUpdateReq Then RefreshCurrentAFEData(brdAdd)

        WriteRegister(92, 2, "FFFF", brdAdd, False)
    End Sub
    Public Sub ClearFault_AuxUV(ByVal brdAdd As Integer, ByVal stAFEUpdateReq As Boolean)

        ClearSummaryErrors(&H2000, brdAdd)
        Device.indFault_auxuv.BackColor = System.Drawing.Color.Black

        Device.indAUXFault_UV_1.BackColor = Color.Black
        Device.indAUXFault_UV_2.BackColor = Color.Black
        Device.indAUXFault_UV_3.BackColor = Color.Black
        Device.indAUXFault_UV_4.BackColor = Color.Black
        Device.indAUXFault_UV_5.BackColor = Color.Black
        Device.indAUXFault_UV_6.BackColor = Color.Black
        Device.indAUXFault_UV_7.BackColor = Color.Black
        Device.indAUXFault_UV_8.BackColor = Color.Black

        'update all the fault flags of the current AFE
        If stAFEUpdateReq Then RefreshCurrentAFEData(brdAdd)

        ' AUX UV and AUX OV share register 88. UV writes FF to the high byte and 00 to the low
        ' byte; ClearFault_AuxOV writes the reverse.
        WriteRegister(88, 2, "FF00", brdAdd, False)
    End Sub
    Public Sub ClearFault_AuxOV(ByVal brdAdd As Integer, ByVal stAFEUpdateReq As Boolean)

        ClearSummaryErrors(&H1000, brdAdd)
        Device.indFault_auxov.BackColor = System.Drawing.Color.Black

        Device.indAUXFault_OV_1.BackColor = Color.Black
        Device.indAUXFault_OV_2.BackColor = Color.Black
        Device.indAUXFault_OV_3.BackColor = Color.Black
        Device.indAUXFault_OV_4.BackColor = Color.Black
        Device.indAUXFault_OV_5.BackColor = Color.Black
        Device.indAUXFault_OV_6.BackColor = Color.Black
        Device.indAUXFault_OV_7.BackColor = Color.Black
        Device.indAUXFault_OV_8.BackColor = Color.Black

        'update all the fault flags of the current AFE
        If stAFEUpdateReq Then RefreshCurrentAFEData(brdAdd)

        WriteRegister(88, 2, "00FF", brdAdd, False)
    End Sub
    Public Sub clearFault_System(ByVal brdAdd As Integer)

        ClearSummaryErrors(&H100, brdAdd)

        WriteRegister(96, 4, "FFFFFFFF", brdAdd, False)

        Device.indFault_sys.BackColor = System.Drawing.Color.Black
    End Sub
    ''' <summary>
    ''' Comm timeout goes through ClearSysErrors with 40 hex, the same bit GetSysFaultMasks uses for
    ''' CommTimeout (64).
    ''' </summary>
    Public Sub clearFault_CommTimeout(ByVal BrdAdd As Integer)

        ClearSysErrors(&H40, BrdAdd)

        Device.indsysfault_Comm_Timeout.BackColor = System.Drawing.Color.Black
    End Sub
    Public Sub clearFault_Chip(ByVal brdAdd As Integer)

        ClearSummaryErrors(&H80, brdAdd)

        WriteRegister(97, 2, "FFFF", brdAdd, False)

        Device.indFault_chip.BackColor = System.Drawing.Color.Black
    End Sub
    Public Sub clearFault_Comm(ByVal brdAdd As Integer)

        ClearSummaryErrors(&H200, brdAdd)

        WriteRegister(94, 2, "FFFF", brdAdd, False)

        Device.indFault_comm.BackColor = System.Drawing.Color.Black
    End Sub
    Public Sub clearFault_GPI(ByVal brdAdd As Integer)

        ClearSummaryErrors(&H40, brdAdd)
        Device.indFault_GPI.BackColor = System.Drawing.Color.Black

        WriteRegister(99, 1, "FF", brdAdd, False)

        Device.indGPI_Fault0.BackColor = System.Drawing.Color.Black
        Device.indGPI_Fault1.BackColor = System.Drawing.Color.Black
        Device.indGPI_Fault2.BackColor = System.Drawing.Color.Black
        Device.indGPI_Fault3.BackColor = System.Drawing.Color.Black
        Device.indGPI_Fault4.BackColor = System.Drawing.Color.Black
        Device.indGPI_Fault5.BackColor = System.Drawing.Color.Black
    End Sub
    ''' <summary>
    ''' Refreshes once here, then passes False to the six routines that take stAFEUpdateReq, so the
    ''' board is not reread for each group.
    ''' </summary>
    Public Sub clearAllFaults(ByVal brdAdd As Integer)

        ' update the Current AFE Data and internal registers
        RefreshCurrentAFEData(brdAdd)

        clearFault_System(brdAdd)
        clearFault_CommTimeout(brdAdd)
        ClearFault_cmpOV(brdAdd, False)
        ClearFault_cmpUV(brdAdd, False)
        clearFault_cellOV(brdAdd, False)
        clearFault_cellUV(brdAdd, False)
        ClearFault_AuxUV(brdAdd, False)
        ClearFault_AuxOV(brdAdd, False)

        clearFault_Chip(brdAdd)
        clearFault_Comm(brdAdd)
        clearFault_GPI(brdAdd)

    End Sub
    ''' <summary>
    ''' The port is closed and reopened at the rate from GetSelectedBaud, so it ends open even if it
    ''' was closed before.
    ''' </summary>
    Public Sub setPCBaud()
        If Device.SerialPort1.IsOpen = True Then
            Device.SerialPort1.Close()
        End If
        Device.SerialPort1.BaudRate = GetSelectedBaud()
        Device.SerialPort1.Open()
    End Sub
    ''' <summary>
    ''' The combo index is shifted into the upper nibble of the first byte; index 3 gives 30 hex.
    ''' </summary>
    Public Sub setTargetBaud()
        Dim datatosend(1) As Byte
        Dim dummy(128) As Byte

        datatosend(0) = CByte(Device.cmboBaudselect.SelectedIndex) << 4
        datatosend(1) = &HF8 'set divide-5 active

        SendBroadcastTXCommand(&H10, datatosend, 1, 100)

        Delay(30)

    End Sub
    Public Sub writeFaultOutputControl()

        Dim iWrd As Integer

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return


        iWrd = GetFaultOutputControl()
        ' Example: UV and OV checked give 8000 + 4000 = C000. PadLeft keeps four digits, so GPI
        ' alone is written as 0040.
        WriteRegister(110, 2, Hex(iWrd).PadLeft(4, "0"), -1, True)

        'write is successful now set the fault masks for both chip and to the AFE configuration variables
        SetFaultOutputControl(Device.ComboNumBrdAdd.SelectedItem)

    End Sub
    Public Sub writeChipFaultMasks()

        Dim iWrd As Integer

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        iWrd = GetChipFaultMasks()
        ' Only bits 15 to 13 are ever set; with nothing checked, 0000 is written.
        WriteRegister(107, 2, Hex(iWrd).PadLeft(4, "0"), -1, True)

        'write is successful now set the fault masks for both chip and to the AFE configuration variables
        SetChipFaultMasks(Device.ComboNumBrdAdd.SelectedItem)

    End Sub
    Public Sub writeSysFaultMasks()

        Dim ibyte As Integer

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        ibyte = GetSysFaultMasks()
        ' One byte; GetSysFaultMasks never sets bit 5 (32).
        WriteRegister(106, 1, Hex(ibyte).PadLeft(2, "0"), -1, True)

        'write is successful now set the fault masks for both chip and to the AFE configuration variables
        SetSysFaultMasks(Device.ComboNumBrdAdd.SelectedItem)

    End Sub
    Public Sub writeCommFaultMasks()

        Dim iWrd As Integer

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return

        iWrd = GetCommFaultMasks()
        ' GetCommFaultMasks never sets bits 4, 2 and 1.
        WriteRegister(104, 2, Hex(iWrd).PadLeft(4, "0"), -1, True)

        'write is successful now set the fault masks for both chip and to the AFE configuration variables
        SetCommFaultMasks(Device.ComboNumBrdAdd.SelectedItem)

    End Sub
    ''' <summary>
    ''' Same bits as GetSysFaultMasks, returned as Long.
    ''' </summary>
    Public Function GetSystemFaultmasks() As Long
        Dim tmp As Long = 0

        If Device.ckSysFaultMask_SysReset.Checked Then tmp = tmp + 128

        If Device.ckSysFaultMask_CommTimeout.Checked Then tmp = tmp + 64

        If Device.ckSysFaultMask_IntTemp.Checked Then tmp = tmp + 16

        If Device.ckSysFaultMask_VdigFault.Checked Then tmp = tmp + 8

        If Device.ckSysFaultMask_VMFault.Checked Then tmp = tmp + 4

        If Device.ckSysFaultMask_VPFault.Checked Then tmp = tmp + 2

        If Device.ckSysFaultMask_VPClamp.Checked Then tmp = tmp + 1

        Return tmp

    End Function
    ''' <summary>
    ''' Bits 15 down to 6 are set, one per fault group, matching the summary bits the clear routines
    ''' use. Bits 0 to 5 are always 0.
    ''' </summary>
    Public Function GetFaultOutputControl() As Integer

        Dim iTemp As Integer = 0

        '' UV
        If Device.ckFaultOut_UV.Checked Then iTemp += CInt(32768)

        '' OV
        If Device.ckFaultOut_OV.Checked Then iTemp += CInt(16384)

        '' Aux UV
        If Device.ckFaultOut_AuxUV.Checked Then iTemp += 8192

        '' Aux OV
        If Device.ckFaultOut_AuxOV.Checked Then iTemp += 4096

        '' Cmp UV
        If Device.ckFaultOut_CMPUV.Checked Then iTemp += 2048

        '' Cmp OV
        If Device.ckFaultOut_CMPOV.Checked Then iTemp += 1024

        '' Comm
        If Device.ckFaultOut_Comm.Checked Then iTemp += 512

        '' Sys
        If Device.ckFaultOut_Sys.Checked Then iTemp += 256

        '' Chip
        If Device.ckFaultOut_Chip.Checked Then iTemp += 128

        '' GPI
        If Device.ckFaultOut_GPI.Checked Then iTemp += 64

        Return iTemp
    End Function
    Public Function GetChipFaultMasks() As Integer

        Dim iTemp As Integer = 0

        '' Custome Checksum error
        If Device.ckMaskChipFault_CustCksumErr.Checked = True Then
            iTemp = iTemp + 32768
        End If

        '' Factory Checksum error
        If Device.ckMaskChipFault_FactCksumErr.Checked = True Then
            iTemp = iTemp + 16384
        End If

        '' Hulk fault
        If Device.ckMaskChipFault_HulkFault.Checked = True Then
            iTemp = iTemp + 8192
        End If

        Return iTemp

    End Function

    Public Function GetSysFaultMasks() As Integer

        Dim iTemp As Integer = 0

        '' System Reset
        If Device.ckSysFaultMask_SysReset.Checked = True Then
            iTemp = iTemp + 128
        End If

        '' Comm Timeout
        If Device.ckSysFaultMask_CommTimeout.Checked = True Then
            iTemp = iTemp + 64
        End If

        '' Int temp error
        If Device.ckSysFaultMask_IntTemp.Checked = True Then
            iTemp = iTemp + 16
        End If

        '' Vdig fault error
        If Device.ckSysFaultMask_VdigFault.Checked = True Then
            iTemp = iTemp + 8
        End If

        '' Vm fault
        If Device.ckSysFaultMask_VMFault.Checked = True Then
            iTemp = iTemp + 4
        End If

        '' Vp fault
        If Device.ckSysFaultMask_VPFault.Checked = True Then
            iTemp = iTemp + 2
        End If

        '' Vp clamp
        If Device.ckSysFaultMask_VPClamp.Checked = True Then
            iTemp = iTemp + 1
        End If

        Return iTemp

    End Function
    Public Function GetCommFaultMasks() As Integer

        Dim iTemp As Integer = 0

        'Comparator error High
        If Device.ckCommFaultMask_CompErrH.Checked = True Then
            iTemp = iTemp + 32768
        End If

        ' Comparator error low
        If Device.ckCommFaultMask_CompErrL.Checked = True Then
            iTemp = iTemp + 16384
        End If

        'Comparator fault High
        If Device.ckCommFaultMask_CompFltH.Checked = True Then
            iTemp = iTemp + 8192
        End If

        ' Comparator fault Low
        If Device.ckCommFaultMask_CompFltL.Checked = True Then
            iTemp = iTemp + 4096
        End If

        'Comparator edge error High
        If Device.ckCommFaultMask_EdgeErrH.Checked = True Then
            iTemp = iTemp + 2048
        End If

        ' Comparator edge error low
        If Device.ckCommFaultMask_EdgeErrL.Checked = True Then
            iTemp = iTemp + 1024
        End If

        'Abort error high
        If Device.ckCommFaultMask_AbortH.Checked = True Then
            iTemp = iTemp + 512
        End If

        ' Abort error low
        If Device.ckCommFaultMask_AbortL.Checked = True Then
            iTemp = iTemp + 256
        End If

        ' CRC High
        If Device.ckCommFaultMask_CRCH.Checked = True Then
            iTemp = iTemp + 128
        End If

        ' CRC Low
        If Device.ckCommFaultMask_CRCL.Checked = True Then
            iTemp = iTemp + 64
        End If

        ' Frame Error
        If Device.ckCommFaultMask_FrameErr.Checked = True Then
            iTemp = iTemp + 32
        End If

        ' Stop Error
        If Device.ckCommFaultMask_StopErr.Checked = True Then
            iTemp = iTemp + 8
        End If

        'stack fault error
        If Device.ckCommFaultMask_StackFaultErr.Checked = True Then
            iTemp = iTemp + 1
        End If

        Return iTemp

    End Function

    ''' <summary>
    ''' Writes fixed values to the customer registers. Several match layouts used elsewhere in this
    ''' module. Register 3 FFFF0000 enables only the 16 cell channels. Register 7 00 is 1x
    ''' single-cycle oversampling with 5.96uS HPER and 4.13uS GPER. Register 62 CC is index 12 for
    ''' both sample periods as SmplPrdRegUpdt packs them. Register 106 16 masks IntTemp, VM and VP
    ''' faults (16 + 4 + 2).
    ''' </summary>
    Public Sub CustomerResetHndlr()

        WriteRegister(3, 4, "FFFF0000", -1, True)

        WriteRegister(7, 1, "00", -1, True)

        WriteRegister(13, 1, "10", -1, True)

        WriteRegister(14, 1, "10", -1, True)

        WriteRegister(16, 2, "1080", -1, True)

        WriteRegister(50, 1, "00", -1, True)

        WriteRegister(51, 4, "00000000", -1, True)

        WriteRegister(55, 1, "00", -1, True)
        WriteRegister(60, 1, "03", -1, True)
        WriteRegister(62, 1, "CC", -1, True)

        WriteRegister(63, 4, "CCCCCCCC", -1, True)

        'write number of nodes and balance time- enable bit clear
        WriteRegister(15, 1, "00", -1, True)

        WriteRegister(40, 1, "00", -1, True)
        WriteRegister(18, 1, "00", -1, True)

        ' FF80 sets every fault output bit from 8000 down to 80 (chip) and leaves GPI (40) clear.
        WriteRegister(110, 2, "FF80", -1, True)
        WriteRegister(106, 1, "16", -1, True)
        WriteRegister(107, 2, "0000", -1, True)


        'First write the words and then configuration bits
        WriteRegister(120, 1, "00", -1, True)
        WriteRegister(121, 1, "00", -1, True)
        WriteRegister(122, 1, "00", -1, True)
        WriteRegister(123, 1, "00", -1, True)

        WriteRegister(141, 1, "E0", -1, True)
        WriteRegister(140, 1, "00", -1, True)

        ' From here each pair writes the higher register before the lower one.
        WriteRegister(144, 2, "EB84", -1, True)
        WriteRegister(142, 2, "2E14", -1, True)

        WriteRegister(148, 2, "FFFF", -1, True)
        WriteRegister(146, 2, "0000", -1, True)
        WriteRegister(152, 2, "FFFF", -1, True)
        WriteRegister(150, 2, "0000", -1, True)
        WriteRegister(156, 2, "FFFF", -1, True)
        WriteRegister(154, 2, "0000", -1, True)
        WriteRegister(160, 2, "FFFF", -1, True)
        WriteRegister(158, 2, "0000", -1, True)
        WriteRegister(164, 2, "FFFF", -1, True)
        WriteRegister(162, 2, "0000", -1, True)

        WriteRegister(168, 2, "FFFF", -1, True)
        WriteRegister(166, 2, "0000", -1, True)
        WriteRegister(172, 2, "FFFF", -1, True)
        WriteRegister(170, 2, "0000", -1, True)
        WriteRegister(176, 2, "FFFF", -1, True)
        WriteRegister(174, 2, "0000", -1, True)

    End Sub

    Public Sub FactoryResetHndlr()

        WriteRegister(550, 2, "FFFC", -1, True)
        WriteRegister(552, 2, "FFFC", -1, True)
        WriteRegister(554, 2, "0000", -1, True)
        WriteRegister(556, 2, "FFFC", -1, True)
        WriteRegister(558, 2, "0000", -1, True)

        WriteRegister(600, 1, "30", -1, True)
        WriteRegister(601, 1, "30", -1, True)

        WriteRegister(610, 4, "00000000", -1, True)

        WriteRegister(614, 1, "00", -1, True)
        WriteRegister(616, 1, "00", -1, True)

        WriteRegister(650, 2, "0000", -1, True)
        WriteRegister(652, 2, "0000", -1, True)

        WriteRegister(670, 4, "00000000", -1, True)
        WriteRegister(674, 2, "0000", -1, True)
        WriteRegister(676, 3, "000000", -1, True)

        WriteRegister(700, 4, "00000000", -1, True)
        WriteRegister(704, 4, "00000000", -1, True)
        Dim cnt As Integer
        ' 709 to 833 in steps of 4 gives 32 four-byte writes.
        For cnt = 709 To 833 Step 4
            WriteRegister(cnt, 4, "00000000", -1, True)
        Next
    End Sub


    ''' <summary>
    ''' Reads every channel selected in register 3 of one board. Volts are stored in
    ''' PolledVoltageResults (1 to 16) and PolledAuxResults (0 to 7), along with both temperatures.
    ''' Text boxes change only when stCurSelectedBrd is True, so polling other boards leaves the
    ''' display alone. Returns False on a failed read, a stop request or any exception.
    ''' </summary>
    Public Function SendTemporaryPollCommand(ByVal brdAdd As Integer, ByVal stCurSelectedBrd As Boolean) As Boolean

        Dim byteloc As Integer  'location holder for the pack of bytes received -186 bytes
        Dim regval As Long
        Dim tempval As Integer
        Dim vRead As UInt32
        Dim dataresult As UInt32

        Try
            ' Each enabled channel takes two bytes, high byte first, starting at index 1. With
            ' every channel enabled (16 cells, 8 AUX, 2 temperatures) the data spans rxAFEdata(1)
            ' to rxAFEdata(52). The blocks below must stay in bit order from 31 down, since
            ' byteloc is only advanced and never computed from the bit number.
            byteloc = 1 'byte location start with 1

            'twin write to poll the values
            If SendCommand_GetAFEData(brdAdd) = True Then

                ' Register 3 is the channel select word this parse follows. Bits 31 to 16 are
                ' cells 16 down to 1, bits 15 to 8 are AUX 7 down to AUX 0, bit 7 is the internal
                ' temperature and bit 6 is the Hulk temperature. rxAFEdata holds one two-byte
                ' value for each set bit, in that order. CustomerResetHndlr writes FFFF0000 here,
                ' which selects the 16 cells and nothing else.
                vRead = "&H" & ReadRegister(3, 4, brdAdd)
                Application.DoEvents()

                ' A stop request that arrived during the read is honoured here, before any result
                ' or text box is changed.
                If stPollingON = False Then
                    Return False
                End If

                'cell 16
                dataresult = "&H80000000"
                ' dataresult is taken from the string "&H80000000" because the bare literal
                ' &H80000000 is the negative Integer -2147483648, which cannot be stored in a
                ' UInt32. The string gives 2147483648, the bit 31 mask. The masks below all fit in
                ' a positive Integer and need no such step.
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell16.Checked = True Then
                        ' A cell enabled in register 3 but unchecked on the form still uses its
                        ' two bytes; only its stored result is forced to 0. A cell disabled in
                        ' register 3 uses no bytes and keeps its previous PolledVoltageResults
                        ' value.
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(16) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(16) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 15
                dataresult = &H40000000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell15.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(15) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(15) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 14
                dataresult = &H20000000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell14.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(14) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(14) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 13
                dataresult = &H10000000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell13.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(13) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(13) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 12
                dataresult = &H8000000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell12.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(12) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(12) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 11
                dataresult = &H4000000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell11.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(11) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(11) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 10
                dataresult = &H2000000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell10.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(10) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(10) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 9
                dataresult = &H1000000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell9.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)

                        PolledVoltageResults(9) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(9) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 8
                dataresult = &H800000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell8.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(8) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(8) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 7
                dataresult = &H400000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell7.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(7) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(7) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 6
                dataresult = &H200000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell6.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(6) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(6) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 5
                dataresult = &H100000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell5.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(5) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(5) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 4
                dataresult = &H80000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell4.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(4) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(4) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 3
                dataresult = &H40000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell3.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(3) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(3) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 2
                dataresult = &H20000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell2.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(2) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(2) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'cell 1
                dataresult = &H10000
                If (vRead And dataresult) = dataresult Then
                    If Device.ckCmdcell1.Checked = True Then
                        regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                        PolledVoltageResults(1) = Convert_RegisterVal_to_Volts(regval)
                    Else
                        PolledVoltageResults(1) = 0
                    End If
                    byteloc = byteloc + 2
                End If

                'AUX 7
                dataresult = &H8000
                If (vRead And dataresult) = dataresult Then
                    ' For AUX channels a disabled bit only sets the text box to 0.
                    ' PolledAuxResults keeps the value from the last poll that had the channel
                    ' enabled.
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(7) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux7.Text = Format(PolledAuxResults(7), "0.0000")

                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux7.Text = Format(0, "0.0000")
                End If

                'AUX 6
                dataresult = &H4000
                If (vRead And dataresult) = dataresult Then
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(6) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux6.Text = Format(PolledAuxResults(6), "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux6.Text = Format(0, "0.0000")
                End If


                'AUX 5
                dataresult = &H2000
                If (vRead And dataresult) = dataresult Then
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(5) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux5.Text = Format(PolledAuxResults(5), "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux5.Text = Format(0, "0.0000")
                End If

                'AUX 4
                dataresult = &H1000
                If (vRead And dataresult) = dataresult Then
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(4) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux4.Text = Format(PolledAuxResults(4), "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux4.Text = Format(0, "0.0000")
                End If


                'AUX 3
                dataresult = &H800
                If (vRead And dataresult) = dataresult Then
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(3) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux3.Text = Format(PolledAuxResults(3), "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux3.Text = Format(0, "0.0000")
                End If


                'AUX 2
                dataresult = &H400
                If (vRead And dataresult) = dataresult Then
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(2) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux2.Text = Format(PolledAuxResults(2), "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux2.Text = Format(0, "0.0000")
                End If


                'AUX 1
                dataresult = &H200
                If (vRead And dataresult) = dataresult Then
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(1) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux1.Text = Format(PolledAuxResults(1), "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux1.Text = Format(0, "0.0000")
                End If

                'AUX 0
                dataresult = &H100
                If (vRead And dataresult) = dataresult Then
                    regval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)
                    PolledAuxResults(0) = Convert_RegisterVal_to_Volts(regval)
                    If stCurSelectedBrd Then Device.txtaux0.Text = Format(PolledAuxResults(0), "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtaux0.Text = Format(0, "0.0000")
                End If

                'int_Temp
                dataresult = &H80
                If (vRead And dataresult) = dataresult Then
                    tempval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)

                    ' Example: 2.500 V gives 131.9435 * (2.500 - 2.287) = 28.10.
                    PolledInttemp = 131.9435 * (Convert_RegisterVal_to_Volts(tempval) - 2.287)
                    If stCurSelectedBrd Then Device.txttemperature.Text = Format(PolledInttemp, "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txttemperature.Text = Format(0, "0.0000")
                End If

                'Hulk_Temp
                dataresult = &H40
                If (vRead And dataresult) = dataresult Then
                    tempval = (rxAFEdata(byteloc + 1) + rxAFEdata(byteloc) * 256)

                    ' Example: 2.000 V gives 149.6063 * 2.000 - 268.2283 = 30.98.
                    PolledHulkTemp = 149.60629921259843 * Convert_RegisterVal_to_Volts(tempval) - 268.2283
                    If stCurSelectedBrd Then Device.txtHulkTemperature.Text = Format(PolledHulkTemp, "0.0000")
                    byteloc = byteloc + 2
                Else
                    If stCurSelectedBrd Then Device.txtHulkTemperature.Text = Format(0, "0.0000")
                End If


                Return True 'then everything is read and data could be extracted

            Else
                'No successful read of AFE registers
                errLogtxt &= " AFEDtRdFld"
                Return False
            End If

        Catch ex As Exception
            ' A conversion or index error anywhere in the parse lands here. Results already
            ' written before the error stay in the arrays.
            errLogtxt &= " DataIntprtnErr"
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Register 62 holds the voltage sample period index in the high nibble and the temperature
    ''' index in the low nibble. Example: indices 3 and 5 give 3 * 16 + 5 = 53, written as 35.
    ''' Neither index may exceed 15. CurSamplePeriod is set before the write and kept even when the
    ''' read-back differs.
    ''' </summary>
    Public Sub SmplPrdRegUpdt()
        Dim actVal As Long
        Dim msg As String

        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return


        CurSamplePeriod = Device.cbosampleperiod.SelectedIndex
        actVal = CurSamplePeriod     'increase by 16
        actVal = actVal * 16

        actVal = actVal + Device.cbosampleperiodtemp.SelectedIndex
        WriteRegister(62, 1, Hex(actVal).PadLeft(2, "0"), -1, True)


        msg = ReadRegister(62, 1, -1)

        If Hex(actVal).PadLeft(2, "0") <> msg Then
            MsgBox("Write/Read mismatch-CUSTOMER_REGISTER_SAMPLE_period_V_AND_INT_TEMP")
        End If

    End Sub
    ''' <summary>
    ''' Looks for a rate the stack answers at by reading &amp;HA from board 0. The combo is set to
    ''' index 3 first, so only indices 3 and 4 are tried. A failure at 4 sets the host back to index
    ''' 1, shows an error and returns False.
    ''' </summary>
    Public Function Findbaud() As Boolean
        Dim retVal As Boolean = False
        Dim tempdatarx() As Byte
        Dim varBaudrate As Long


        varBaudrate = Device.SerialPort1.BaudRate
        ReDim tempdatarx(1)

        ' CRC errors are ignored while probing rates and switched back on at both exits.
        IgnoreCRCErrors = True

        '' Assign BaudRate as 921600 fast baud rate to the PC as well as the BOARD
        Device.cmboBaudselect.SelectedIndex = 3
        setPCBaud() '921600

        varBaudrate = Device.SerialPort1.BaudRate

        CANCEL = False

        While (retVal = False)

            '' Are there any Boards connected at this particular baudrate
            tempdatarx = SendRXCommand(0, &HA, 1, 100)

            ' Only status 2 counts as a failure; any other status ends the search as found.
            If Comm_Status = 2 Then '' An Error occured 

                Select Case Device.cmboBaudselect.SelectedIndex

                    Case 1
                        Device.cmboBaudselect.SelectedIndex = 2
                    Case 2
                        Device.cmboBaudselect.SelectedIndex = 3
                    Case 3
                        Device.cmboBaudselect.SelectedIndex = 4
                    Case 4
                        Device.cmboBaudselect.SelectedIndex = 1
                        setPCBaud()
                        '' baud rate is set back to 115200;
                        MsgBox("!! Could not find any boards that received Auto-address. Error !!", MsgBoxStyle.Critical)
                        IgnoreCRCErrors = False
                        Return False

                End Select
                setPCBaud()
            Else
                '' boards capable of talking at this baudrate
                retVal = True
            End If
        End While

        IgnoreCRCErrors = False
        Return True
    End Function
    ''' <summary>
    ''' Runs the whole auto-addressing sequence: it counts the boards that answer, reads their die
    ''' revisions, unlocks them, updates checksums, clears faults, and rebuilds the per-board grids
    ''' and buttons. stShowResultMsg only controls the final success box; error boxes always show.
    ''' </summary>
    Public Sub DoAutoAddressing(ByVal stShowResultMsg As Boolean)
        Dim i As Integer = 0
        Dim index As Integer
        Dim broadcastdata(1) As Byte
        Dim tmp1(1) As Byte
        Dim procerror As Boolean = False
        Dim Junk As String

        CANCEL = False

        ' Toggle RTS signal from PC to start Autoaddressing process in boards.
        Device.SerialPort1.RtsEnable = True
        Delay(1)
        Device.SerialPort1.RtsEnable = False
        Delay(10)

        ReDim broadcastdata(0)
        broadcastdata(0) = 64 'setting Addr pointer to 0x40
        ' Seven more RTS pulses follow, each after the same broadcast, so the boards see eight
        ' pulses in all, each 1 high then 10 low.
        For i = 1 To (7)
            SendBroadcastTXCommand(&HC, broadcastdata, 1, 100)
            Device.SerialPort1.RtsEnable = True
            Delay(1)
            Device.SerialPort1.RtsEnable = False
            Delay(10)
        Next

        tmp1(0) = &H10 : tmp1(1) = &HE0
        SendBroadcastTXCommand(&H10, tmp1, 2, 100)

        Delay(1)

        tmp1(0) = &H10
        SendBroadcastTXCommand(&HE, tmp1, 1, 100)

        Delay(1)

        tmp1(0) = &H8
        SendBroadcastTXCommand(&HC, tmp1, 1, 100)
        Delay(1)

        ' Each address 0 to 15 is broadcast in turn with &HA, the same value the read-back loop
        ' below queries from each address. It expects the board at position n to report n.
        For index = 0 To (15)
            tmp1(0) = index
            SendBroadcastTXCommand(&HA, tmp1, 1, 100)
        Next

        tmp1(0) = &H10 : tmp1(1) = &H60
        SendBroadcastTXCommand(&H10, tmp1, 2, 100)

        Delay(1)

        tmp1(0) = &H10 : tmp1(1) = &HC0
        SendTXCommand(0, &H10, tmp1, 2, 100)

        ' ReadExisting below only takes bytes that have already arrived, so this 1 delay is all
        ' the time late bytes get before being discarded.
        Delay(1) 'give some time for the last boards to auto address

        'flush com buffer for any bytes that were returned during the auto addressing process
        Junk = Device.SerialPort1.ReadExisting()

        ' Reads back the address from each of the 16 positions and stops at the first one that
        ' does not answer. When the loop ends, index holds the number of boards that answered.
        ' That is the first failing address, or 16 when all 16 answer, since a completed For
        ' leaves the counter one past its end value.
        For index = 0 To (15)

            tmp1 = SendRXCommand(index, &HA, 1, 100)
            '' if there is an error with reading the auto-address, don't want a crash
            If Comm_Status <> 0 Then
                procerror = True
                Exit For
            Else

                ' If the Auto address returned varies, flag an error
                If index <> (tmp1(1) And 15) Then
                    ' Byte 1 of the reply carries the board address in its low nibble. A mismatch
                    ' is only reported; the board is still counted.
                    MsgBox("Auto address process Error!" & vbCr & vbLf & _
                           "Expected - Hex(" & Hex(index) & ")" & " and " & _
                           "Received - Hex(" & Hex(tmp1(1)) & ")" & ".", MsgBoxStyle.Critical)

                End If
            End If

        Next
        ''=======================================================
        ''0-indexed addressing: this impacts the code how the batchjobs are kept by address
        'If index is 15 then boards 0 to 14 have taken an address and address 15 did not answer
        'Earlier logic: If all boards in the network are 16, then we hold off on broadcasting
        'the final address; os device stop counter will overflow. But there is no use of that baord
        'it is like extra baord in the network that is wasted (un-utilized to complete stack)
        'New logic: the closing configuration goes to the top board that answered, address 14, as in the usual case below

        If index = 15 Then
            tmp1(0) = &H10 : tmp1(1) = &H20
            SendTXCommand(index - 1, &H10, tmp1, 2, 100)
            Device.ComboNumBrdAdd.BackColor = Color.White

        ElseIf index <= 1 Then
            If index = 1 AndAlso procerror Then
                tmp1(0) = &H10 : tmp1(1) = &H80
                SendTXCommand(0, &H10, tmp1, 2, 100)
                Device.ComboNumBrdAdd.BackColor = Color.White
            Else
                MsgBox("!! Could not find any boards that received Auto-address. Error !!", MsgBoxStyle.Critical)
                Device.ComboNumBrdAdd.BackColor = Color.Red
                Exit Sub
            End If
        Else
            'Tentative Address Method 'ConfigB = 00 00 00000 = 00
            tmp1(0) = &H10 : tmp1(1) = &H20
            ' In the usual case the closing write goes to the last board that answered, index - 1.
            ' With all 16 answering that is address 15.
            SendTXCommand(index - 1, &H10, tmp1, 2, 100)
            Device.ComboNumBrdAdd.BackColor = Color.White
        End If

        ' When no board answers, the Sub has already left above with the error message.
        ' Otherwise the list is rebuilt to match the count.
        If index = 0 Then
            numBrdsInNetwork = 0
        Else
            numBrdsInNetwork = index  'Since exit of the for loop increments one extra time
            updateNumBrdsGUI()
        End If


        'Read the Die revision numbers
        For index = 0 To (numBrdsInNetwork - 1)
            ' numBrdsInNetwork is at most 16 here, which fits the 16 entries of GerboDieRev and
            ' HulkDieRev. Reply bytes 1 and 2 of register 0 go to the two arrays.
            tmp1 = SendRXCommand(index, 0, 2, 100)
            GerboDieRev(index) = tmp1(1)
            HulkDieRev(index) = tmp1(2)
        Next

        'Unlock the part
        ReDim broadcastdata(1)
        broadcastdata(0) = &HFF
        broadcastdata(1) = &HFF

        SendBroadcastTXCommand(82, broadcastdata, 2, 100)
        Delay(100)
        broadcastdata(0) = 56 '0x38 has to be passed based on PIC code
        SendBroadcastTXCommand(81, broadcastdata, 1, 100)

        Device.indTimeout.BackColor = System.Drawing.Color.Black

        If stShowResultMsg Then
            MsgBox("Auto addressing finished successfully." & vbCr & vbLf & _
            "Total Board(s) in network = " & index & vbCr & vbLf & _
            "Top of Stack address = " & (numBrdsInNetwork - 1) & ".", MsgBoxStyle.OkOnly)
        End If

        'Reset the local  CRC error flag
        Device.indcrclocal.BackColor = System.Drawing.Color.Black

        'Show device tab control

        Device.Visible = True

        ' True disables the controls, so the form is shown with them greyed out.
        DisableGUIControls(True)

        ''Update our internal checksum variables and write the checksum register
        For index = 0 To (numBrdsInNetwork - 1)
            UpdateCustChecksum(index)
        Next

        'Clear all faults if any
        For index = (numBrdsInNetwork - 1) To 0 Step -1
            'clear the faults
            clearAllFaults(index)
        Next

        Dim dispIndex As Integer

        If (numBrdsInNetwork <> -1) Then

            ' Each board gets a new frmgrid, replacing whatever gridForm held for that address.
            For dispIndex = 0 To (numBrdsInNetwork - 1)

                'load the customer grid
                gridForm(dispIndex) = New frmgrid

                If stInternalGUI = False Then
                    LoadCustomerGrid(dispIndex)
                Else
                    LoadCustomerGrid(dispIndex)
                    LoadFactoryGrid(dispIndex)
                End If

                'Bring back the voltage and temperature threshold displays for the devices that
                'are present in the stack
                If dispIndex < 16 Then
                    showBrdFlts(dispIndex, True)
                End If

            Next

            'Hide the rest of the displays
            For dispIndex = numBrdsInNetwork To 16
                ' The range runs to 16, one past the last board button. showBrdFlts does nothing
                ' for that value.
                showBrdFlts(dispIndex, False)
            Next

        Else
            '' hide all frames
            For dispIndex = 0 To 16
                showBrdFlts(dispIndex, False)
            Next

        End If

        'Select board 0 once auto addressing is successful
        If stGUIinitDone Then
            Device.ComboNumBrdAdd.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Item n is inserted at position n, so SelectedIndex and SelectedItem both equal the board
    ''' address. Other routines read the address from SelectedItem.
    ''' </summary>
    Public Sub updateNumBrdsGUI()
        Device.ComboNumBrdAdd.Items.Clear()

        Dim index As Integer
        For index = 0 To (numBrdsInNetwork - 1)
            Device.ComboNumBrdAdd.Items.Insert(index, index)
        Next
    End Sub
    ''' <summary>
    ''' stRead True disables; False enables.
    ''' </summary>
    Public Sub DisableGUIControls(ByVal stRead As Boolean)

        If stRead Then
            'Disable all the GUI elements
            ShowHide(True)
            Device.GroupBox4.Enabled = False
            Device.gbxBalanceEnable.Enabled = False
            Device.PowerButton.Enabled = False
            Device.SlideGraphMax.Enabled = False
            Device.slideGraphMin.Enabled = False
            Device.GroupBox6.Enabled = False
            Device.DeviceTabControl.Enabled = False

        Else
            'enable all the GUI elements
            ShowHide(False)
            Device.GroupBox4.Enabled = True
            Device.gbxBalanceEnable.Enabled = True
            Device.PowerButton.Enabled = True
            Device.SlideGraphMax.Enabled = True
            Device.slideGraphMin.Enabled = True
            Device.GroupBox6.Enabled = True
            Device.DeviceTabControl.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Addresses outside 0 to 15 match no case and do nothing; DoAutoAddressing passes 16 and
    ''' relies on that.
    ''' </summary>
    Public Sub showBrdFlts(ByVal brdAdd As Integer, ByVal stVisible As Boolean)

        Select Case brdAdd

            Case 0
                If stVisible Then
                    Device.ButBrd0.Visible = True
                Else
                    Device.ButBrd0.Visible = False
                End If
            Case 1
                If stVisible Then
                    Device.ButBrd1.Visible = True
                Else
                    Device.ButBrd1.Visible = False
                End If
            Case 2
                If stVisible Then
                    Device.ButBrd2.Visible = True
                Else
                    Device.ButBrd2.Visible = False
                End If
            Case 3
                If stVisible Then
                    Device.ButBrd3.Visible = True
                Else
                    Device.ButBrd3.Visible = False
                End If
            Case 4
                If stVisible Then
                    Device.ButBrd4.Visible = True
                Else
                    Device.ButBrd4.Visible = False
                End If
            Case 5
                If stVisible Then
                    Device.ButBrd5.Visible = True
                Else
                    Device.ButBrd5.Visible = False
                End If
            Case 6
                If stVisible Then
                    Device.ButBrd6.Visible = True
                Else
                    Device.ButBrd6.Visible = False
                End If
            Case 7
                If stVisible Then
                    Device.ButBrd7.Visible = True
                Else
                    Device.ButBrd7.Visible = False
                End If
            Case 8
                If stVisible Then
                    Device.ButBrd8.Visible = True
                Else
                    Device.ButBrd8.Visible = False
                End If
            Case 9
                If stVisible Then
                    Device.ButBrd9.Visible = True
                Else
                    Device.ButBrd9.Visible = False
                End If
            Case 10
                If stVisible Then
                    Device.ButBrd10.Visible = True
                Else
                    Device.ButBrd10.Visible = False
                End If
            Case 11
                If stVisible Then
                    Device.ButBrd11.Visible = True
                Else
                    Device.ButBrd11.Visible = False
                End If
            Case 12
                If stVisible Then
                    Device.ButBrd12.Visible = True
                Else
                    Device.ButBrd12.Visible = False
                End If
            Case 13
                If stVisible Then
                    Device.ButBrd13.Visible = True
                Else
                    Device.ButBrd13.Visible = False
                End If
            Case 14
                If stVisible Then
                    Device.ButBrd14.Visible = True
                Else
                    Device.ButBrd14.Visible = False
                End If
            Case 15
                If stVisible Then
                    Device.ButBrd15.Visible = True
                Else
                    Device.ButBrd15.Visible = False
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Enabling writes BalanceStatusWord to register 20 of brdAdd. It succeeds only if the
    ''' read-back string equals the written one; on a mismatch the indicator turns red and
    ''' MasterBalanceEnabled is cleared. Disabling writes zero without a read-back and always
    ''' returns True.
    ''' </summary>
    Public Function SetBalance(ByVal brdAdd As Integer, ByVal stBalEnable As Boolean) As Boolean
        Dim VBalDataTx As String
        Dim VBalDataRx As String
        If stBalEnable Then
            'Save the cell balance word
            SaveCellBalanceWord()
            ' now start balancing the current device
            VBalDataTx = FormatResponse(ConvertToByteArray(BalanceStatusWord, 2))
            WriteRegister(20, 2, VBalDataTx, brdAdd, False)
            VBalDataRx = ReadRegister(20, 2, brdAdd)
            ShowBalChnlsClr(CLng("&H" & VBalDataRx))
            If VBalDataRx = VBalDataTx Then
                Device.indBalanceActive.BackColor = Color.Lime
                Device.btnStopBalance.Enabled = True
                MasterBalanceEnabled(brdAdd) = True

            Else
                'write died
                Device.indBalanceActive.BackColor = Color.Red
                Device.btnStopBalance.Enabled = False
                MasterBalanceEnabled(brdAdd) = False
                Return False
            End If
        Else
            ' stop balancing the current device
            VBalDataTx = FormatResponse(ConvertToByteArray("0000", 2))
            WriteRegister(20, 2, VBalDataTx, brdAdd, False)
            Device.indBalanceActive.BackColor = Color.Black
            ' After a stop, the start button stays usable only while some cell is still selected
            ' for balance.
            If BalanceStatusWord <> 0 Then
                Device.btnStartBalance.Enabled = True
                MasterBalanceEnabled(brdAdd) = False
            Else
                Device.btnStartBalance.Enabled = False
                MasterBalanceEnabled(brdAdd) = False
            End If
            ShowBalChnlsClr(0)
        End If
        Return True

    End Function

    Public Sub cellBalChecked(ByVal brdAdd As Integer)
        ' is a balance process already active
        If MasterBalanceEnabled(brdAdd) Then
            If stPollingON Then
                ' we are polling, tell the polling thread to write
                ' the balance word
                MasterBalanceChanged = True
            Else
                ' balance was not active and we are not polling
                ' so here we need to start to balance the cells
                ' that are checked.
                If Not SetBalance(brdAdd, True) Then
                    Device.btnStartBalance.Enabled = True
                End If
            End If
        Else
            ' balance is not active
            ' so before we start balancing let's turn on the start balance button
            If Device.indBalanceActive.BackColor = Color.Black Then Device.btnStartBalance.Enabled = True
        End If
    End Sub
    Public Sub cellBalUnchecked(ByVal brdAdd As Integer)
        ' we are checking to see if a cell got unchecked
        ' and the balance word is all cleared, if balance
        ' was active we will need to stop the balance
        ' process on this device
        ' let's save the cell balance registers first
        SaveCellBalanceWord()
        ' now check the cell balance word to see if
        ' it is clear
        If BalanceStatusWord = 0 Then
            ' yes the cell balance word is cleared
            'check to see if balance was active
            If MasterBalanceEnabled(brdAdd) Then
                ' yes, so stop the balance
                MasterBalanceEnabled(brdAdd) = False
                Device.btnStopBalance.Enabled = False
                If stPollingON Then
                    ' we are polling so write the balance status word
                    MasterBalanceChanged = True
                Else
                    ' not polling, so disable balance now
                    SetBalance(brdAdd, False)
                End If
            End If
            'cell balance word is clear, so nothing can be started to balance
            Device.btnStartBalance.Enabled = False
        Else
            ' the balance word is not empty
            ' is a balance process already active?
            If MasterBalanceEnabled(brdAdd) Then
                ' yes, so start, or continue to balance
                ' the cells that are marked
                If stPollingON Then
                    MasterBalanceChanged = True
                Else
                    SetBalance(brdAdd, True)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' brdAdd is not used; the result reflects whichever balance indicators are visible on the form
    ''' now.
    ''' </summary>
    Public Function stBalChnlSelected(ByVal brdAdd As Integer) As Boolean

        If Device.indBal_1.Visible Or
        Device.indBal_2.Visible Or
        Device.indBal_3.Visible Or
        Device.indBal_4.Visible Or
        Device.indBal_5.Visible Or
        Device.indBal_6.Visible Or
        Device.indBal_7.Visible Or
        Device.indBal_8.Visible Or
        Device.indBal_9.Visible Or
        Device.indBal_10.Visible Or
        Device.indBal_11.Visible Or
        Device.indBal_12.Visible Or
        Device.indBal_13.Visible Or
        Device.indBal_14.Visible Or
        Device.indBal_15.Visible Or
        Device.indBal_16.Visible Then
            Return True
        Else
            Return False
        End If
    End Function
    ' The below code is used for setting only ADC_FCAL
    Public Sub Set_ADC_FCAL_Configuration()

        Dim configbyte As Byte
        Dim tmp As String = ""
        CANCEL = False
        Application.DoEvents()

        ' Make sure communications link is available
        If Not (CheckCommLink()) Then Return


        'Read the old value and rewrite with the bitmask to write with the updated value
        configbyte = &H0

    End Sub
    ''' <summary>
    ''' Decodes a command frame into packet type, address size, register address, return size and
    ''' highest device. highestDevice is reset to 0 first; the other outputs keep the caller's
    ''' values when not reached. An exception is shown in a message box and the function still
    ''' returns 0.
    ''' </summary>
    Friend Function SplitCmdPacket(ByRef packet() As Byte, ByRef pktType As Integer, _
                            ByRef AddSize As Integer, ByRef address As Integer, _
                            ByRef dataReturnSize As Integer, ByRef highestDevice As Integer, ByRef broadcastSampleandReturn As Boolean) As Integer
        Dim frameCount As Integer

        Try
            highestDevice = 0
            ' Ensure that the packet passed is valid command and not a response packet
            ' First Bit of Byte 0 is 1 for commands where response is expected
            If Not (packet(0) And 128) = 128 Then
                ' 100 marks a reply frame; ExecuteCommand turns any non-zero result from here into
                ' 1004.
                Return 100
            End If


            ' third bit of byte 1 is 1 for long 2 byte packet some times
            pktType = (packet(0) And 112) >> 4
            ' Byte 0 of a command frame: bit 7 is set for a command, bits 6 to 4 are the packet
            ' type, and bit 3 is the register address size (1 means a two-byte address). Bits 2 to
            ' 0 go to frameCount. Example: &H89 is type 0 with a two-byte address and frameCount
            ' 1.
            frameCount = packet(0) And 7

            ' Command Decode Sequence
            ' Packet Type is first 3 bits of first byte (i.e. byte 0)
            ' Register Address Size is is first 4th Bit of first byte
            ' Next 1 or 2 bytes are register address to be read
            ' Next Byte is the Number of bytes to be returned
            ' Followed by CRC bytes (1 or 2 bytes)
            AddSize = (packet(0) And 8) / 8

            ' Types 0 to 3 carry a device address in byte 1, so the register starts at byte 2.
            Select Case pktType
                Case 0
                    If AddSize = 0 Then
                        address = packet(2)
                        dataReturnSize = packet(3)
                    Else
                        address = packet(2) * 256 + packet(3)
                        dataReturnSize = packet(3 + frameCount)
                    End If
                Case 1, 3
                    If AddSize = 0 Then
                        address = packet(2)
                        dataReturnSize = 0
                    Else
                        address = packet(2) * 256 + packet(3)
                        dataReturnSize = 0
                    End If
                Case 7
                    If AddSize = 0 Then
                        ' Types 6 and 7 have no device address byte, so the register starts at
                        ' byte 1.
                        address = packet(1)
                        dataReturnSize = 0
                    Else
                        address = packet(1) * 256 + packet(2)
                        dataReturnSize = 0
                    End If

                Case 2
                    ' For Sample & Response Command highest device in Byte 3 or 4
                    ' bits 0-4  (i.e. the last five bits of the last byte

                    If AddSize = 0 Then
                        address = packet(2)

                    Else
                        address = packet(2) * 256 + packet(3)
                    End If
                    ' Only register 2 carries a highest device, in the low five bits of the byte
                    ' after the address. A zero in its top three bits sets
                    ' broadcastSampleandReturn.
                    If address = 2 Then
                        highestDevice = packet(3 + AddSize) And &H1F

                        If ((packet(3 + AddSize) >> 5) And &H7) = 0 Then
                            broadcastSampleandReturn = True
                        Else
                            broadcastSampleandReturn = False
                        End If

                    End If

                Case 6   ' For Group Command also highest device is the last byte

                    dataReturnSize = 0
                    If AddSize = 0 Then

                        address = packet(1)
                        If frameCount = 1 Then
                            highestDevice = packet(2) And &H1F
                        Else
                            highestDevice = packet(2)
                        End If
                    Else

                        address = packet(1) * 256 + packet(2)
                        If frameCount = 1 Then
                            highestDevice = packet(3) And &H1F
                        Else
                            highestDevice = packet(3)
                        End If
                    End If

                    If address = 2 Then
                        highestDevice = packet(2 + AddSize) And &H1F

                        If ((packet(2 + AddSize) >> 5) And &H7) = 0 Then
                            broadcastSampleandReturn = True
                        Else
                            broadcastSampleandReturn = False
                        End If

                    End If


                ' Types 4 and 5 fall through with the outputs untouched and still return 0.
                Case Else

            End Select
        Catch ex As Exception
            MessageBox.Show("Error spliting command packet in function SplitCmdPacket. Error returned: " & ex.Message.ToString(), "Unhandled Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Sends one command frame and collects its replies into response. Types 0, 1, 3 and 7 wait 200
    ''' for a single reply. Types 2 and 6 scale the wait with the stack at 100 per board, so 4
    ''' boards give 400.
    ''' </summary>
    Public Function ExecuteCommand(ByVal cmdpkt() As Byte, ByVal byteCmdLength As Integer, ByRef response() As Byte, ByRef numResponseBytes As Integer) As Integer
        Dim numLines As Integer = 0
        Dim ret As Integer

        Dim addSize As Integer
        Dim commanddataReturnSize As Integer 'command type
        Dim commanddataAddrss As Integer    ' command address
        Dim commandhighestDevice As Integer
        Dim broadcastSampleandReturnFlag As Boolean
        Dim commandpktType As Integer
        ' Split the command into constituent parts to determine the number of response packets expected
        ret = SplitCmdPacket(cmdpkt, commandpktType, addSize, commanddataAddrss, commanddataReturnSize, commandhighestDevice, broadcastSampleandReturnFlag)
        ' SplitCmdPacket returns 100 only for a reply frame; any non-zero value yields 1004 here.
        If ret = 0 Then
            'we got a command and split it
            Select Case commandpktType
                'For Packet Types 0, 1, 3 & 7 no matter what device address is used, only one response packet is returned
                Case 0, 1, 3, 7
                    ret = SendCommandPacket(cmdpkt, byteCmdLength, response, numResponseBytes, 200)

                    'For Group command multiple responses packets are returned with highest device address responding first
                Case 2
                    ' The wait is 100 times numBrdsInNetwork. That is -100 before auto-addressing
                    ' has run and 0 when no board answered.
                    ret = SendGroupWithResponse(cmdpkt, byteCmdLength, response, numResponseBytes, numBrdsInNetwork * 100) 'no need to care about device to read - it will be ignored in the function anyway.



                    ' For Broadcast command with response multiple response packets are returned with with the highest
                    ' device responding first
                Case 6
                    ret = SendBroadCastWithResponse(cmdpkt, byteCmdLength, response, numResponseBytes, numBrdsInNetwork * 100) 'no need to care about device to read - it will be ignored in the function anyway.


                Case Else
                    Return 1004
            End Select

        Else
            ' There is no Valid Command in the line
            Return 1004
        End If
        Return ret
    End Function

    ' Function ExecuteOneScriptLine
    ' Takes the command as a string
    ' If the script line is a valid command executes the command and displays the command, response(s) in the 
    ' lvlog control

    Friend Function ExecuteOneScriptLine(ByVal sCommand As String) As Integer

        Dim commandByte() As Byte = New Byte(256) {}
        Dim byteCmdLength As Integer
        Dim tempstring As String
        Dim ret As Integer
        Dim validCommands() As Byte = New Byte(1024) {} ' Make big enough to capture all frames of any commands
        Dim response(256, 256) As Byte
        Dim responseLength As Integer
        Dim numPackets As Integer
        Dim iPkts As Integer
        Dim varPktType As Integer
        Dim varAddSize As Integer
        Dim varAddress As Integer
        Dim varDataReturnSize As Integer
        Dim varHighestDevice As Integer
        Dim varBdcastSampleandReturn As Boolean
        Dim numValidBytesinPacket As Integer
        Dim iPktByte As Integer
        Dim regexpres As String
        Dim iWaitTime As Integer

        ' Check if the command is a delay
        ' Delay 100 would pause for 100 ms

        regexpres = "DEL\s*\d*"
        validCommands = New Byte(1024) {}

        ' The pattern may match anywhere in the line, ignoring case. Exactly one match makes the
        ' whole line a delay. The second whitespace-separated token must be a whole number, with a
        ' minus sign allowed, and it is passed to Device.Sleep.
        Dim RegexMatch As System.Text.RegularExpressions.MatchCollection = System.Text.RegularExpressions.Regex.Matches(sCommand, regexpres, System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace)
        If RegexMatch.Count = 1 Then
            Dim delaysplit() As String = System.Text.RegularExpressions.Regex.Split(sCommand, "\s+")
            If System.Text.RegularExpressions.Regex.IsMatch(delaysplit(1), "^-?\d+$") Then
                iWaitTime = delaysplit(1)
                Device.Sleep(iWaitTime)
                ExecuteOneScriptLine = CmdSplitErrors.NoErrors
            Else
                ' A delay with a non-numeric argument is reported with WrongDevAddNext.
                ExecuteOneScriptLine = CmdSplitErrors.WrongDevAddNext
            End If
            Exit Function
        End If


        ' The line is validated and encoded into commandByte before anything is sent. A failing
        ' line sends nothing and logs nothing.
        ExecuteOneScriptLine = ValidateSyntaxCommandInput(sCommand.Trim(), commandByte, byteCmdLength)
        If ExecuteOneScriptLine <> CmdSplitErrors.NoErrors Then
            Exit Function
        End If

        tempstring = CommandByte2DisplayString(commandByte, byteCmdLength)
        Dim listitem As New ListViewItem

        listitem.Text = tempstring.ToString
        listitem.ForeColor = Color.Red

        Device.lvlog.Items.Add(listitem)
        Device.lvlog.EnsureVisible(Device.lvlog.Items.Count - 1)

        'This code essentially adds a red colored command line to the script window

        ExecuteOneScriptLine = ExecuteCommand(commandByte, byteCmdLength, validCommands, responseLength)
        ' If no valid commands are there, no response is captured, just return
        If ExecuteOneScriptLine <> CmdSplitErrors.NoErrors Then
            Exit Function
        End If


        'Get the packets characteristics correct for the command passed
        ret = SplitCmdPacket(commandByte, varPktType, varAddSize, varAddress, varDataReturnSize, varHighestDevice, varBdcastSampleandReturn)

        ' The command is decoded a second time only to choose how replies are shown. Types 1, 3
        ' and 7 add no reply line to the log.
        Select Case varPktType
            Case 0  ' simple read. only 1 response expected
                'populate the packets in Lvlog
                Dim lvlogitem As New ListViewItem
                lvlogitem.ForeColor = Color.Blue
                lvlogitem.Text = CommandByte2DisplayString(validCommands, responseLength)
                Device.lvlog.Items.Add(lvlogitem)
                Device.lvlog.EnsureVisible(Device.lvlog.Items.Count - 1)

            Case 2, 6 'Command sample and broad cast sample
                'Break up the response(s) into single response packets. Send to Device.lvlog
                ' populate the packets in Lvlog
                ExecuteOneScriptLine = SplitAllResponseintoPackets(validCommands, numPackets, response, responseLength)

                If ExecuteOneScriptLine <> CmdSplitErrors.NoErrors Then
                    Exit Function
                End If

                For iPkts = 0 To numPackets - 1
                    Dim lvlogitem As New ListViewItem

                    lvlogitem.ForeColor = Color.Blue
                    ' Byte 0 of each reply row is its length field. The packet shown is that value
                    ' plus 4 bytes, matching how SplitAllResponseintoPackets split it.
                    numValidBytesinPacket = response(iPkts, 0)

                    For iPktByte = 0 To numValidBytesinPacket + 4 '3 commadn bytes (i.e., data byte, 2 CRC bytes)
                        validCommands(iPktByte) = response(iPkts, iPktByte)
                    Next

                    ' A CRC failure is only reported; the packet is still logged.
                    If Not (IsPacketCRCCorrect(validCommands)) Then
                        MessageBox.Show("Response packet number " & iPkts.ToString & " CRC is incorrect.")
                    End If

                    lvlogitem.Text = CommandByte2DisplayString(validCommands, validCommands(0) + 4)
                    Device.lvlog.Items.Add(lvlogitem)
                    Device.lvlog.EnsureVisible(Device.lvlog.Items.Count - 1)
                Next


        End Select

        ' All Done
        Return 0

    End Function

    ' Just execute all the lines in the script with MessageBox warning (used in the Run 1 Time button)
    ' Executing the text in the Command Window (lbCommand) will just produce one batch job
    Public Sub ExecuteAllCommands()

        Dim sCommand As String

        Dim iCode As Integer
        Dim iCmdCount As Integer = 0
        Dim response As DialogResult
        Dim bOptOut As Boolean = False

        ' Every line runs even after errors. After the third failed line the user is asked once
        ' whether to stop. Answering No sets bOptOut: each later error is still shown, but the
        ' question is not repeated.
        For Each sCommand In Device.lbCommand.Items
            iCode = ExecuteOneScriptLine(sCommand)
            If iCode <> CmdSplitErrors.NoErrors Then
                MessageBox.Show(TranslateError(iCode), "Script Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                iCmdCount = iCmdCount + 1
            End If
            If iCmdCount > 2 And bOptOut = False Then
                response = MessageBox.Show("Three error messages received.  Do you want to cancel executing this script?", "Multiple error messages", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If response = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                Else
                    bOptOut = True
                End If
            End If
        Next sCommand

    End Sub

    ''' <summary>
    ''' Splits a run of equal-length replies into rows. packets is ByVal, but an array argument
    ''' still refers to the caller's array, so the rows reach the caller.
    ''' </summary>
    Friend Function SplitDataintoPackets(ByRef allData() As Byte, ByVal allDataLength As Integer, ByRef numPackets As Integer, ByRef pktLength As Integer, ByVal packets(,) As Byte) As Integer
        Dim iByte As Integer
        Dim iPkt As Integer
        Dim response(256) As Byte
        ' Packet length is the first byte plus 4: one length byte, first byte + 1 data bytes and
        ' two CRC bytes. Example: a first byte of 1 gives 5-byte packets. Every packet is taken to
        ' have the length of the first.
        pktLength = (allData(0) + 1 + 2 + 1)
        ' '/' is floating division and the Integer assignment rounds. 12 bytes of 5-byte packets
        ' give 2 packets and 13 give 3; the check below only warns.
        numPackets = allDataLength / pktLength
        If ((allDataLength Mod pktLength) <> 0) Then
            MessageBox.Show("Debug Number of returned packets is not an integer multiple of packets.")
        End If
        For iPkt = 0 To numPackets - 1
            Array.Copy(allData, pktLength * iPkt, response, 0, pktLength)
            For iByte = 0 To pktLength - 1
                packets(iPkt, iByte) = response(iByte)
            Next iByte
        Next iPkt
        Return 0
    End Function
    Friend Function SplitAllResponseintoPackets(ByRef allData() As Byte, ByRef numPackets As Integer, ByVal packets(,) As Byte, ByVal numBytesReceived As Integer) As Integer
        ' Written for the ExecuteOneScriptLine function. Allows an arbitrary length response from the
        ' script to be divided into packets to display correctly in the lvlog
        Dim iPktByte As Integer
        Dim byteLoc As Integer
        Dim numDataBytes As Integer
        Dim currentPacket(256) As Byte
        Dim iLvLogByte As Integer

        Dim response() As Byte = New Byte(1024) {}
        numPackets = 0
        iLvLogByte = 0

        packets(0, 0) = allData(0)
        numDataBytes = packets(0, 0)

        ' While loop breaks up the response into packets and sends to the packets array
        While iLvLogByte < numBytesReceived
            ' Each packet's length comes from its own first byte, so replies of different lengths
            ' split correctly. Example: first bytes 1 then 3 give packets of 5 and 7 bytes, at
            ' offsets 0 and 5. byteLoc starts at 0 as an unassigned Integer.
            iLvLogByte = iLvLogByte + numDataBytes + 4
            Array.Copy(allData, byteLoc, response, 0, numDataBytes + 4)
            For iPktByte = 0 To (numDataBytes + 3)
                packets(numPackets, iPktByte) = response(iPktByte)
            Next
            numPackets = numPackets + 1
            byteLoc = byteLoc + numDataBytes + 4
            ' After the last packet this reads the byte just past the received data, so allData
            ' must be longer than numBytesReceived. The 1025-byte buffer from ExecuteOneScriptLine
            ' meets that.
            numDataBytes = allData(byteLoc)
        End While


        Return 0

    End Function
    ''' <summary>
    ''' Appends the lines of a script file to lbCommand, checking each one. Comment and blank lines
    ''' are skipped, DELAY lines have their whitespace collapsed to single spaces, and every other
    ''' line must pass ValidateSyntaxCommandInput. Loading stops at the first bad line and the lines
    ''' already added stay, except for a malformed delay, which clears the whole list.
    ''' </summary>
    Friend Sub LoadScriptFromFile(ByVal fileName As String)

        Dim sr As IO.StreamReader = Nothing
        Dim commentstr As String = "^#" ' starts with # is a comment
        Dim delaystr As String = "DEL\s*\d*" ' delay command
        Dim varLineNumber As String = 0
        Dim commandByte() As Byte = New Byte(1024) {}
        Dim byteCmdLength As Integer
        Dim readData As UInt32
        Dim regexPattern As String
        Dim cmd As String
        Dim RetVal As Integer
        Dim lstCmdParams() As String = New String(10) {}
        Dim regexsearchstring As String = "\s+"

        Try
            'Read the file into the listbox
            If Not fileName Is Nothing Then
                sr = New IO.StreamReader(fileName)
                ' Line numbers in messages continue from the items already in the list. They match
                ' the file only when the list started empty.
                varLineNumber = Device.lbCommand.Items.Count
                While Not sr.EndOfStream
                    varLineNumber = varLineNumber + 1
                    cmd = sr.ReadLine()
                    cmd = cmd.Trim
                    ' Check if this line is a comment
                    If cmd.StartsWith("#") Then
                        ' comment line, nothing to load
                    Else
                        ' Not a comment
                        ' Check if this line is a delay. Use regular expressions

                        ' Check for properly formatted delay statement. First start with delay followed optionally by an integer
                        regexPattern = "^DELAY\s*\d*$"
                        Dim RegexMatch As System.Text.RegularExpressions.MatchCollection = System.Text.RegularExpressions.Regex.Matches(cmd, regexPattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                        If RegexMatch.Count = 1 Then
                            Dim separatedString As String
                            Dim regexpattern1 As String = "\s+"
                            Dim setspaceregex As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex(regexpattern1)

                            ' start with delay followed optionally by an integer
                            separatedString = setspaceregex.Replace(cmd, " ")
                            lstCmdParams = System.Text.RegularExpressions.Regex.Split(separatedString, regexsearchstring)
                            ' Check if error out if delay by a large number

                            If (lstCmdParams(1) <> "") Then
                                If IsNumeric(lstCmdParams(1)) Then
                                    readData = CUInt(lstCmdParams(1))
                                    ' Delays over 5000 only warn; the line is still loaded.
                                    If readData > 5000 Then
                                        MessageBox.Show("Warning! Delay entered on line " & varLineNumber.ToString & " is greater than 5 seconds.", "Delay warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    End If
                                Else
                                    MessageBox.Show("Delay entered on line " & varLineNumber.ToString & " is not numeric.  Please correct and load file again.")
                                    Exit Sub
                                End If
                            End If
                            Device.lbCommand.Items.Add(separatedString)
                        Else
                            'Lets check if this line starts with Delay at the beginning
                            regexPattern = "DEL"
                            RegexMatch = System.Text.RegularExpressions.Regex.Matches(cmd, regexPattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                            ' Exactly one DEL anywhere in a line that did not match the DELAY
                            ' pattern is treated as a malformed delay.
                            If RegexMatch.Count = 1 Then
                                MessageBox.Show("Delay entered on line " & varLineNumber.ToString & " is not in the correct format. An exmaple is  Delay 20.  Please correct line and reload file.", "Incorrect Delay",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Device.lbCommand.Items.Clear()
                                Exit Sub
                            End If


                            regexPattern = "^\s*$"
                            RegexMatch = System.Text.RegularExpressions.Regex.Matches(cmd, regexPattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            If RegexMatch.Count <> 1 Then
                                RetVal = ValidateSyntaxCommandInput(cmd, commandByte, byteCmdLength)
                                If RetVal <> 0 Then
                                    MessageBox.Show("Error is on line number " & varLineNumber & ". Please correct this error and retry.")
                                    sr.Close()
                                    Exit Sub
                                Else
                                    Device.lbCommand.Items.Add(cmd)
                                End If
                            End If

                        End If
                    End If
                End While

            End If
            ' Exit Sub inside Try still runs Finally, so the reader is closed on every path,
            ' including the early exits above.
            Exit Sub

        Catch ex As Exception
            MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
        Finally
            ' Close the file
            If sr IsNot Nothing Then
                sr.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores a script button's caption and file path under HKEY_CURRENT_USER, one subkey per
    ''' objName. CreateSubKey opens the key when it already exists.
    ''' </summary>
    Friend Sub SetScriptRegKeys(ByVal objName As String, ByVal btnName As String, ByVal fileName As String)
        ' This subroutine is used to set the registry keys for the button names of the
        ' various scripts so that the script button names "follow".
        ' Simply using the checked attribute of the Device tab control does not cut it
        ' because the script button can and typically does change


        Dim regpath As String
        Dim regKey As Microsoft.Win32.RegistryKey

        regpath = "Software\TI\PL455\" & objName
        regKey = Registry.CurrentUser.CreateSubKey(regpath)

        regKey.SetValue("Button", btnName)
        regKey.SetValue("File", fileName)

    End Sub
    Friend Sub GetScriptRegKeys(ByVal objName As String, ByRef btnName As String, ByRef fileName As String)
        ' This subroutine is used to read the registry keys for the button names of the
        ' various scripts so that the script button names "follow".
        ' Simply using the checked attribute of the Device tab control does not cut it
        ' because the script button can and typically does change


        Dim regpath As String
        Dim regKey As Microsoft.Win32.RegistryKey

        regpath = "Software\TI\PL455\" & objName
        ' CreateSubKey creates the key if it is missing, so reading also leaves an empty key
        ' behind. GetValue returns Nothing for a value that is not there.
        regKey = Registry.CurrentUser.CreateSubKey(regpath)

        btnName = regKey.GetValue("Button")
        fileName = regKey.GetValue("File")

    End Sub


    ''' <summary>
    ''' The same block repeats for btnScript0 to btnScript3; keep the four in step when changing
    ''' one.
    ''' </summary>
    Friend Sub SetupScriptButtons()
        ' This routine is called when the program initializes,
        ' to set the script button text, tooltips
        ' and tags to the saved values in the registry.
        Dim btnName As String
        Dim fileName As String
        Dim regkey As String
        Dim regPath As String
        Dim regKeyObj As Microsoft.Win32.RegistryKey

        regPath = "Software\TI\PL455\"

        regkey = regPath & "btnScript0"
        regKeyObj = Registry.CurrentUser.CreateSubKey(regkey)
        btnName = regKeyObj.GetValue("Button")
        fileName = regKeyObj.GetValue("File")

        ' In VB a Nothing string compares equal to "" with =. A value missing from the registry
        ' and an empty one are both treated as no script stored.
        If btnName = "" Or fileName = "" Then
            ' No script stored

        Else
            ' Script name and button name saved. Chek if the saved file name is valid
            If System.IO.File.Exists(fileName) Then
                ' File name is valid.
                ' Set the button tag (which is the file name)
                Device.btnScript0.Tag = fileName
                ' Tag, set just above, holds the full script path; Text holds only the caption.
                Device.btnScript0.Text = btnName
                Device.btnScript0.BackColor = System.Drawing.SystemColors.Control


            Else
                ' File name is invalid. File may have been deleted or moved
                ' Need to complain to the user here and exit without setting the button

                MessageBox.Show("Script file name assigned to script button 0 cannot be found. Button 0 will not be assigned.")
                ' Clearing both values makes the next start take the no-script branch without
                ' another message.
                SetScriptRegKeys("btnScript0", "", "")

            End If
        End If

        regkey = regPath & "btnScript1"
        regKeyObj = Registry.CurrentUser.CreateSubKey(regkey)
        btnName = regKeyObj.GetValue("Button")
        fileName = regKeyObj.GetValue("File")

        If btnName = "" Or fileName = "" Then
            ' No script stored

        Else
            ' Script name and button name saved. Chek if the saved file name is valid
            If System.IO.File.Exists(fileName) Then
                ' File name is valid.
                ' Set the button tag (which is the file name)
                Device.btnScript1.Tag = fileName
                Device.btnScript1.Text = btnName
                Device.btnScript1.BackColor = System.Drawing.SystemColors.Control


            Else
                ' File name is invalid. File may have been deleted or moved
                ' Need to complain to the user here and exit without setting the button

                MessageBox.Show("Script file name assigned to script button 1 cannot be found. Button 1 will not be assigned.")
                SetScriptRegKeys("btnScript1", "", "")

            End If
        End If

        regkey = regPath & "btnScript2"
        regKeyObj = Registry.CurrentUser.CreateSubKey(regkey)
        btnName = regKeyObj.GetValue("Button")
        fileName = regKeyObj.GetValue("File")

        If btnName = "" Or fileName = "" Then
            ' No script stored

        Else
            ' Script name and button name saved. Chek if the saved file name is valid
            If System.IO.File.Exists(fileName) Then
                ' File name is valid.
                ' Set the button tag (which is the file name)
                Device.btnScript2.Tag = fileName
                Device.btnScript2.Text = btnName
                Device.btnScript2.BackColor = System.Drawing.SystemColors.Control


            Else
                ' File name is invalid. File may have been deleted or moved
                ' Need to complain to the user here and exit without setting the button

                MessageBox.Show("Script file name assigned to script button 2 cannot be found. Button 2 will not be assigned.")
                SetScriptRegKeys("btnScript2", "", "")

            End If
        End If

        regkey = regPath & "btnScript3"
        regKeyObj = Registry.CurrentUser.CreateSubKey(regkey)
        btnName = regKeyObj.GetValue("Button")
        fileName = regKeyObj.GetValue("File")

        If btnName = "" Or fileName = "" Then
            ' No script stored

        Else
            ' Script name and button name saved. Chek if the saved file name is valid
            If System.IO.File.Exists(fileName) Then
                ' File name is valid.
                ' Set the button tag (which is the file name)
                Device.btnScript3.Tag = fileName
                Device.btnScript3.Text = btnName
                Device.btnScript3.BackColor = System.Drawing.SystemColors.Control


            Else
                ' File name is invalid. File may have been deleted or moved
                ' Need to complain to the user here and exit without setting the button

                MessageBox.Show("Script file name assigned to script button 3 cannot be found. Button 3 will not be assigned.")
                SetScriptRegKeys("btnScript3", "", "")

            End If
        End If


    End Sub


End Module

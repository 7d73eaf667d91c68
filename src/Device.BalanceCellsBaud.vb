' Handles the device form's controls for one selected board: cell plot and command-channel
' checkboxes, starting and stopping cell balancing, register grids, communication reset and
' readdressing, serial baud selection, trimming and searching, and writing AUX voltage thresholds.
' Most handlers read the board address from ComboNumBrdAdd into the shared brdAdd field before
' acting. stGUIinitDone keeps handlers from sending commands to the device while the form is still
' initialising. stPollingON decides whether balance changes go to the device directly or are left
' in MasterBalanceEnabled and MasterBalanceChanged for the polling thread. CANCEL is reset before
' longer operations, and IgnoreCRCErrors is raised only for the length of a baud search.
Imports System.Threading
Imports System.Timers
Imports System.IO.Ports
Imports NationalInstruments.UI.WindowsForms
Imports NationalInstruments.UI
Imports System.Math


Partial Public Class Device
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unchecks all 16 plot checkboxes. It then clears Plot.CheckState only for cells whose
    ''' checkbox is visible, which are the cells enabled as command channels by the ckCmdcellN
    ''' handlers. Plot.CheckState indexes run 1 to 16 and match the checkbox numbers.
    ''' </summary>
    Private Sub cmdcknone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcknone.Click
        ckcell1.Checked = False
        ckcell2.Checked = False
        ckcell3.Checked = False
        ckcell4.Checked = False
        ckcell5.Checked = False
        ckcell6.Checked = False
        ckcell7.Checked = False
        ckcell8.Checked = False
        ckcell9.Checked = False
        ckcell10.Checked = False
        ckcell11.Checked = False
        ckcell12.Checked = False
        ckcell13.Checked = False
        ckcell14.Checked = False
        ckcell15.Checked = False
        ckcell16.Checked = False

        ' Hidden cells are skipped because their ckCmdcellN handler already set their plot state
        ' to False when it hid them.
        If ckcell1.Visible = True Then Plot.CheckState(1) = False
        If ckcell2.Visible = True Then Plot.CheckState(2) = False
        If ckcell3.Visible = True Then Plot.CheckState(3) = False
        If ckcell4.Visible = True Then Plot.CheckState(4) = False
        If ckcell5.Visible = True Then Plot.CheckState(5) = False
        If ckcell6.Visible = True Then Plot.CheckState(6) = False
        If ckcell7.Visible = True Then Plot.CheckState(7) = False
        If ckcell8.Visible = True Then Plot.CheckState(8) = False
        If ckcell9.Visible = True Then Plot.CheckState(9) = False
        If ckcell10.Visible = True Then Plot.CheckState(10) = False
        If ckcell11.Visible = True Then Plot.CheckState(11) = False
        If ckcell12.Visible = True Then Plot.CheckState(12) = False
        If ckcell13.Visible = True Then Plot.CheckState(13) = False
        If ckcell14.Visible = True Then Plot.CheckState(14) = False
        If ckcell15.Visible = True Then Plot.CheckState(15) = False
        If ckcell16.Visible = True Then Plot.CheckState(16) = False
    End Sub

    ''' <summary>
    ''' Disables the button at once so it cannot be clicked twice while the request is pending. If
    ''' the request succeeds, the button stays disabled in this handler. Only a failed direct
    ''' SetBalance call re-enables it.
    ''' </summary>
    Private Sub btnStartBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartBalance.Click
        'Called when the Start Balance button is clicked
        brdAdd = ComboNumBrdAdd.SelectedItem

        btnStartBalance.Enabled = False

        ' While polling runs, the request is only recorded as the wanted state for this board, and
        ' the polling thread applies it. When polling is off, the device is written immediately
        ' from the UI thread.
        If stPollingON = True Then
            'polling thread will handle the balance settings change
            'if using stop all on devices on the right, multiple devices will seperately read the balance enabled state and may set it incorrectly
            MasterBalanceEnabled(brdAdd) = True
            ' The per-board value is stored before the changed flag is raised, so code that sees
            ' the flag finds the new value already in place.
            MasterBalanceChanged = True
        Else
            If DeviceCode.SetBalance(brdAdd, True) = False Then
                'failed to set balance
                btnStartBalance.Enabled = True
            End If
        End If

        ' Lets the form repaint the changed button state before the handler returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Unlike start, stop records MasterBalanceEnabled for the board in both paths and turns the
    ''' indicator black before the device has been told anything. The indicator therefore shows the
    ''' request, not a confirmed state.
    ''' </summary>
    Private Sub btnStopBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopBalance.Click
        'Called when the Stop Balance button is clicked
        brdAdd = ComboNumBrdAdd.SelectedItem

        MasterBalanceEnabled(brdAdd) = False
        indBalanceActive.BackColor = Color.Black

        btnStopBalance.Enabled = False

        'ensure stop balance button is re-enabled for appropriate device when refreshed
        If stPollingON = True Then
            MasterBalanceChanged = True
        Else
            ' The direct write is used only when no polling thread will pick up
            ' MasterBalanceChanged.
            DeviceCode.SetBalance(brdAdd, False)
        End If

        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Only forwards to ShowInfo.
    ''' </summary>
    Private Sub cmdshowrevisions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowrevisions.Click
        ShowInfo()
    End Sub

    ''' <summary>
    ''' Turning a cell on as a command channel makes its plot checkbox visible, checks it and turns
    ''' its plot trace on. Turning the cell off hides, unchecks and clears it, which keeps all three
    ''' in step.
    ''' </summary>
    Private Sub ckCmdcell1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell1.CheckedChanged
        If ckCmdcell1.Checked = True Then
            ckcell1.Visible = True
            ckcell1.Checked = True
            Plot.CheckState(1) = True
        Else
            ckcell1.Visible = False
            ckcell1.Checked = False
            Plot.CheckState(1) = False
        End If
        ' During initialisation the checkbox states are set without sending anything. Once init is
        ' done, each change pushes the whole command-channel selection through setCommandChannel.
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub


    ''' <summary>
    ''' Cells 2 to 16 repeat the cell 1 pattern. The number passed to Plot.CheckState must match the
    ''' checkbox number, or a different trace is toggled.
    ''' </summary>
    Private Sub ckCmdcell2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell2.CheckedChanged
        If ckCmdcell2.Checked = True Then
            ckcell2.Visible = True
            ckcell2.Checked = True
            Plot.CheckState(2) = True
        Else
            ckcell2.Visible = False
            ckcell2.Checked = False
            Plot.CheckState(2) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell3.CheckedChanged
        If ckCmdcell3.Checked = True Then
            ckcell3.Visible = True
            ckcell3.Checked = True
            Plot.CheckState(3) = True
        Else
            ckcell3.Visible = False
            ckcell3.Checked = False
            Plot.CheckState(3) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell4.CheckedChanged
        If ckCmdcell4.Checked = True Then
            ckcell4.Visible = True
            ckcell4.Checked = True
            Plot.CheckState(4) = True
        Else
            ckcell4.Visible = False
            ckcell4.Checked = False
            Plot.CheckState(4) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell5.CheckedChanged
        If ckCmdcell5.Checked = True Then
            ckcell5.Visible = True
            ckcell5.Checked = True
            Plot.CheckState(5) = True
        Else
            ckcell5.Visible = False
            ckcell5.Checked = False
            Plot.CheckState(5) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell6.CheckedChanged
        If ckCmdcell6.Checked = True Then
            ckcell6.Visible = True
            ckcell6.Checked = True
            Plot.CheckState(6) = True
        Else
            ckcell6.Visible = False
            ckcell6.Checked = False
            Plot.CheckState(6) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell7.CheckedChanged
        If ckCmdcell7.Checked = True Then
            ckcell7.Visible = True
            ckcell7.Checked = True
            Plot.CheckState(7) = True
        Else
            ckcell7.Visible = False
            ckcell7.Checked = False
            Plot.CheckState(7) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell8.CheckedChanged
        If ckCmdcell8.Checked = True Then
            ckcell8.Visible = True
            ckcell8.Checked = True
            Plot.CheckState(8) = True
        Else
            ckcell8.Visible = False
            ckcell8.Checked = False
            Plot.CheckState(8) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell9.CheckedChanged
        If ckCmdcell9.Checked = True Then
            ckcell9.Visible = True
            ckcell9.Checked = True
            Plot.CheckState(9) = True
        Else
            ckcell9.Visible = False
            ckcell9.Checked = False
            Plot.CheckState(9) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell10.CheckedChanged
        If ckCmdcell10.Checked = True Then
            ckcell10.Visible = True
            ckcell10.Checked = True
            Plot.CheckState(10) = True
        Else
            ckcell10.Visible = False
            ckcell10.Checked = False
            Plot.CheckState(10) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell11.CheckedChanged
        If ckCmdcell11.Checked = True Then
            ckcell11.Visible = True
            ckcell11.Checked = True
            Plot.CheckState(11) = True
        Else
            ckcell11.Visible = False
            ckcell11.Checked = False
            Plot.CheckState(11) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell12.CheckedChanged
        If ckCmdcell12.Checked = True Then
            ckcell12.Visible = True
            ckcell12.Checked = True
            Plot.CheckState(12) = True
        Else
            ckcell12.Visible = False
            ckcell12.Checked = False
            Plot.CheckState(12) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell13.CheckedChanged
        If ckCmdcell13.Checked = True Then
            ckcell13.Visible = True
            ckcell13.Checked = True
            Plot.CheckState(13) = True
        Else
            ckcell13.Visible = False
            ckcell13.Checked = False
            Plot.CheckState(13) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell14.CheckedChanged
        If ckCmdcell14.Checked = True Then
            ckcell14.Visible = True
            ckcell14.Checked = True
            Plot.CheckState(14) = True
        Else
            ckcell14.Visible = False
            ckcell14.Checked = False
            Plot.CheckState(14) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub
    Private Sub ckCmdcell15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell15.CheckedChanged
        If ckCmdcell15.Checked = True Then
            ckcell15.Visible = True
            ckcell15.Checked = True
            Plot.CheckState(15) = True
        Else
            ckcell15.Visible = False
            ckcell15.Checked = False
            Plot.CheckState(15) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub

    Private Sub ckCmdcell16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCmdcell16.CheckedChanged
        If ckCmdcell16.Checked = True Then
            ckcell16.Visible = True
            ckcell16.Checked = True
            Plot.CheckState(16) = True
        Else
            ckcell16.Visible = False
            ckcell16.Checked = False
            Plot.CheckState(16) = False
        End If
        If stGUIinitDone Then
            setCommandChannel()
        End If
    End Sub

    ''' <summary>
    ''' gridForm is indexed by board address, so each board has its own register window. The window
    ''' title appends the selected address.
    ''' </summary>
    Private Sub cmdshowgrids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdshowgrids.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False
        gridForm(brdAdd).Text = "CalteZa bq76PL455A-Q1 Registers - board: " & ComboNumBrdAdd.SelectedItem
        gridForm(brdAdd).Show()
        ' Reads customer registers to fill the grid. Factory registers are read as well only when
        ' stInternalGUI is set. Both reads pass -1 as the second argument.
        ReadCustomer(brdAdd, -1)
        'update the status in the grid
        If stInternalGUI Then
            ReadFactory(brdAdd, -1)
        End If
    End Sub


    ''' <summary>
    ''' Resets communication, puts the baud selector back to index 1, then redoes automatic
    ''' addressing with the GUI controls disabled.
    ''' </summary>
    Private Sub cmdcommreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcommreset.Click
        Dim stGuiTemp As Boolean

        ' The init flag is saved so it can be forced off while the baud combo changes, then
        ' restored.
        stGuiTemp = stGUIinitDone
        SendCommReset()
        'There may be a baud change
        stGUIinitDone = False    'this prevents (my intention) the setPCbaud to not be called when the addresing is reset
        ' With the flag off, the SelectedIndexChanged handler skips setTargetBaud, its delay and
        ' the checksum loop, but it still calls setPCBaud because that call has no guard. If index
        ' 1 is already selected, WinForms raises no change event and nothing runs.
        cmboBaudselect.SelectedIndex = 1
        stGUIinitDone = stGuiTemp

        ' Controls stay disabled for the whole addressing pass so the user cannot issue commands
        ' in the middle of it.
        DisableGUIControls(True)
        DoAutoAddressing(False)
        DisableGUIControls(False)

    End Sub

    ''' <summary>
    ''' After init, the device is told the new rate first while both sides still use the old one.
    ''' After a short Delay, the PC port is switched. setPCBaud runs on every change, including
    ''' those made during initialisation.
    ''' </summary>
    Private Sub cmboBaudselect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboBaudselect.SelectedIndexChanged
        Dim intBrd As Integer

        If stGUIinitDone Then
            'set the baud to the target selection
            setTargetBaud()
            Delay(100)
        End If

        'Shift the GUI control of the baud here
        setPCBaud()

        If stGUIinitDone Then
            ' Recomputes the customer checksum of each board from 0 to numBrdsInNetwork - 1,
            ' presumably because the baud setting feeds into it. With zero boards the loop does
            ' nothing.
            For intBrd = 0 To numBrdsInNetwork - 1
                UpdateCustChecksum(intBrd)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Changes only the PC side. The port is closed and reopened at the numbaudtrim value, and no
    ''' command goes to the device.
    ''' </summary>
    Private Sub cmdapplybaudsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdapplybaudsetting.Click
        If SerialPort1.IsOpen Then SerialPort1.Close()
        SerialPort1.BaudRate = numbaudtrim.Value
        SerialPort1.Open()
    End Sub

    ''' <summary>
    ''' Sends the target baud without changing the PC port. Used alone, this leaves the two sides at
    ''' different rates until cmdSetPCBaud is pressed.
    ''' </summary>
    Private Sub cmdsettargetbaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsettargetbaud.Click
        setTargetBaud()
    End Sub

    Private Sub cmdSetPCBaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPCBaud.Click
        setPCBaud()
    End Sub

    ''' <summary>
    ''' Checks the link, validates the 14 AUX0 to AUX6 threshold fields, and writes each threshold
    ''' as a 2-byte register value. It also writes fixed AUX7 limits, updates the AUX sample time,
    ''' then re-reads customer registers so the grid shows the result.
    ''' </summary>
    Private Sub cmdwriteram1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwriteram1.Click
        CANCEL = False

        Application.DoEvents()
        ' Runs before validation, so a dead link exits without touching any text field.
        If Not CheckCommLink() Then Exit Sub
        '  check for any blank or non-numeric text fields which would cause errors
        If Not IsNumeric(txtaux0_OV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtaux0_OV_threshold.Text >= 5 Then
            txtaux0_OV_threshold.Text = "4.9999"
        End If
        If Not IsNumeric(txtaux0_UV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not IsNumeric(txtaux1_OV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtaux1_OV_threshold.Text >= 5 Then
            txtaux1_OV_threshold.Text = "4.9999"
        End If
        If Not IsNumeric(txtaux1_UV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not IsNumeric(txtaux2_OV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtaux2_OV_threshold.Text >= 5 Then
            txtaux2_OV_threshold.Text = "4.9999"
        End If
        If Not IsNumeric(txtaux2_UV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not IsNumeric(txtaux3_OV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtaux3_OV_threshold.Text >= 5 Then
            txtaux3_OV_threshold.Text = "4.9999"
        End If
        If Not IsNumeric(txtaux3_UV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not IsNumeric(txtaux4_OV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtaux4_OV_threshold.Text >= 5 Then
            txtaux4_OV_threshold.Text = "4.9999"
        End If
        If Not IsNumeric(txtaux4_UV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not IsNumeric(txtaux5_OV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtaux5_OV_threshold.Text >= 5 Then
            txtaux5_OV_threshold.Text = "4.9999"
        End If
        If Not IsNumeric(txtaux5_UV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not IsNumeric(txtaux6_OV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtaux6_OV_threshold.Text >= 5 Then
            txtaux6_OV_threshold.Text = "4.9999"
        End If
        If Not IsNumeric(txtaux6_UV_threshold.Text) Then
            MsgBox("Missing Values", MsgBoxStyle.Critical)
            Exit Sub
        End If


        'convert the displayed value to 4 decimal places
        txtaux0_OV_threshold.Text = Format(CDbl(txtaux0_OV_threshold.Text), "0.0000")
        ' Each value is rounded to 4 decimals in the text box first, so the register gets exactly
        ' what is displayed. The converted value is written as hex and padded to 4 digits, which
        ' makes 2 bytes. For example, a converted value of 255 becomes "FF" and then "00FF".
        Dim OV_value As String = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux0_OV_threshold.Text))).PadLeft(4, "0")
        ' For AUX channel n, the under-voltage register is 146 + 4n and the over-voltage register
        ' is 148 + 4n. For AUX0 that gives 146 and 148, and for AUX6 it gives 170 and 172.
        WriteRegister(148, 2, OV_value, -1, True)

        txtaux0_UV_threshold.Text = Format(CDbl(txtaux0_UV_threshold.Text), "0.0000")
        Dim UV_value As String = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux0_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(146, 2, UV_value, -1, True)


        txtaux1_OV_threshold.Text = Format(CDbl(txtaux1_OV_threshold.Text), "0.0000")
        OV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux1_OV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(152, 2, OV_value, -1, True)

        txtaux1_UV_threshold.Text = Format(CDbl(txtaux1_UV_threshold.Text), "0.0000")
        UV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux1_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(150, 2, UV_value, -1, True)

        txtaux2_OV_threshold.Text = Format(CDbl(txtaux2_OV_threshold.Text), "0.0000")
        OV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux2_OV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(156, 2, OV_value, -1, True)

        txtaux2_UV_threshold.Text = Format(CDbl(txtaux2_UV_threshold.Text), "0.0000")
        UV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux2_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(154, 2, UV_value, -1, True)

        txtaux3_OV_threshold.Text = Format(CDbl(txtaux3_OV_threshold.Text), "0.0000")
        OV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux3_OV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(160, 2, OV_value, -1, True)

        txtaux3_UV_threshold.Text = Format(CDbl(txtaux3_UV_threshold.Text), "0.0000")
        UV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux3_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(158, 2, UV_value, -1, True)

        txtaux4_OV_threshold.Text = Format(CDbl(txtaux4_OV_threshold.Text), "0.0000")
        OV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux4_OV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(164, 2, OV_value, -1, True)

        txtaux4_UV_threshold.Text = Format(CDbl(txtaux4_UV_threshold.Text), "0.0000")
        UV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux4_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(162, 2, UV_value, -1, True)

        txtaux5_OV_threshold.Text = Format(CDbl(txtaux5_OV_threshold.Text), "0.0000")
        OV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux5_OV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(168, 2, OV_value, -1, True)

        txtaux5_UV_threshold.Text = Format(CDbl(txtaux5_UV_threshold.Text), "0.0000")
        UV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux5_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(166, 2, UV_value, -1, True)

        txtaux6_OV_threshold.Text = Format(CDbl(txtaux6_OV_threshold.Text), "0.0000")
        OV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux6_OV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(172, 2, OV_value, -1, True)

        txtaux6_UV_threshold.Text = Format(CDbl(txtaux6_UV_threshold.Text), "0.0000")
        UV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux6_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(170, 2, UV_value, -1, True)

        'Update thresholds for AUX7
        txtaux7_OV_threshold.Text = "4.999"
        ' AUX7 ignores what the user typed. Its fields are overwritten with 4.999 and 0.0000 and
        ' then written to 176 and 174, which follows the same +4 spacing.
        OV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux7_OV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(176, 2, OV_value, -1, True)

        txtaux7_UV_threshold.Text = "0.0000"
        UV_value = Hex(Convert_Volts_to_Register_Value(CDbl(txtaux7_UV_threshold.Text))).PadLeft(4, "0")
        WriteRegister(174, 2, UV_value, -1, True)

        'Update the sample time
        sampleTimeAUX()

        'Update the Ram tab in the grid
        Delay(100)
        ' Re-reads the board currently shown in the combo, after a short Delay.
        ReadCustomer(ComboNumBrdAdd.SelectedItem, -1)

    End Sub

    ''' <summary>
    ''' Checks the link, then leaves the whole EEPROM write to UpdateEEPROM.
    ''' </summary>
    Private Sub cmdwritetoEE1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwritetoEE1.Click
        CANCEL = False

        If Not CheckCommLink() Then Exit Sub

        UpdateEEPROM()


    End Sub

    ''' <summary>
    ''' Sweeps the PC baud from 200000 to 320000 in 2000 steps. At each rate it reopens the port,
    ''' resets communication and GPIO, and reads one register from the selected board. The first
    ''' rate that answers is the low edge. A second sweep from the top down finds the high edge, and
    ''' the port is set to the midpoint. For example, a low edge of 240000 and a high edge of 260000
    ''' give 250000.
    ''' </summary>
    Private Sub cmdbaudsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbaudsearch.Click
        Dim baudsearchStep As Integer = 2000
        Dim baudLow, baudHigh As Boolean
        Dim baudTry As Integer
        Dim baudHighStart, baudLowStart As Integer
        Dim baudWidth As Integer

        CANCEL = False
        ' Stops CRC errors from being treated as faults while probing rates that are expected to
        ' fail. The flag is cleared again on both the failure exit and the normal end.
        IgnoreCRCErrors = True

        For baudTry = 200000 To 320000 Step baudsearchStep
            If SerialPort1.IsOpen Then SerialPort1.Close()
            SerialPort1.BaudRate = baudTry
            lblbaudsearch.Text = baudTry
            SerialPort1.Open()
            SendCommReset()
            ResetGPIO()
            SendRXCommand(ComboNumBrdAdd.SelectedItem, 0, 1, 100)
            ' Comm_Status 0 after the read counts as a working rate, and the sweep stops at the
            ' first one found.
            If Comm_Status = 0 Then
                baudLow = True
                baudLowStart = baudTry
                Exit For
            End If
        Next

        If baudLow Then
            ' Negating the step makes the second loop count down from 320000, so its first success
            ' is the highest working rate.
            baudsearchStep = baudsearchStep * -1
            For baudTry = 320000 To 200000 Step baudsearchStep
                If SerialPort1.IsOpen Then SerialPort1.Close()
                SerialPort1.BaudRate = baudTry
                lblbaudsearch.Text = baudTry
                SerialPort1.Open()
                SendCommReset()
                ResetGPIO()
                SendRXCommand(ComboNumBrdAdd.SelectedItem, 0, 1, 100)
                If Comm_Status = 0 Then
                    baudHigh = True
                    baudHighStart = baudTry
                    Exit For
                End If
            Next
        Else
            ' No rate in the range got a reply. The high-to-low pass is skipped, and the port is
            ' left at the last rate tried.
            MsgBox("Unable to Locate Device - Pass Low to High")
            IgnoreCRCErrors = False
            Exit Sub
        End If

        If baudHigh Then
            baudWidth = baudHighStart - baudLowStart
            If SerialPort1.IsOpen Then SerialPort1.Close()
            ' Both edges are 200000 plus a multiple of 2000, so half the width is a multiple of
            ' 1000. The Double result is therefore a whole number before it is assigned to the
            ' Integer BaudRate.
            SerialPort1.BaudRate = (baudLowStart + (baudWidth / 2))
            SerialPort1.Open()
            ' At the chosen rate, writes 00 to register 0 of all boards (-1) and resets
            ' communication again.
            WriteRegister(0, 1, "00", -1, True)
            SendCommReset()
            ' Copies the found rate into the trim box so cmdapplybaudsetting can apply it again
            ' later.
            numbaudtrim.Value = SerialPort1.BaudRate
            MsgBox("Baud Set to " & SerialPort1.BaudRate)
        Else
            MsgBox("Unable to Locate Device - Pass High to Low")
        End If
        IgnoreCRCErrors = False
    End Sub

    ''' <summary>
    ''' Shows only the PC serial port's current rate, not anything read from the device.
    ''' </summary>
    Private Sub cmdgetPCbaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdgetPCbaud.Click
        MsgBox(SerialPort1.BaudRate)
    End Sub
End Class

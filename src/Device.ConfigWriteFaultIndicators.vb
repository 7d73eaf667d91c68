' Handles the device form's configuration and fault buttons. One handler packs sample periods, an
' ADC change delay, cell and comparator voltage thresholds and a timeout base into device
' registers. The other handlers clear faults, restore or reset the device, or tick plot boxes.
' Almost every handler first clears the shared CANCEL flag and returns early when CheckCommLink
' reports no link. Fault indicator handlers turn the indicator black, then either clear the fault
' on the selected board at once or, while stPollingON is set, raise a per-fault flag plus
' stPol_FltSmryClr instead of writing. Register values travel as upper-case hex strings built with
' Hex and padded to the register width with PadLeft.
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports VB = Microsoft.VisualBasic

Partial Public Class Device
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the configuration fields in a fixed order: sample periods with a read-back check,
    ''' then the ADC change delay, the cell OV and UV thresholds, the comparator thresholds and the
    ''' timeout base, and finally reads the settings back. Each text box is clamped and rewritten
    ''' before it is converted, so after a run the form shows the exact value that was sent. Writes
    ''' that succeeded before an exception stay on the device; nothing is undone.
    ''' </summary>
    Private Sub cmdwriteconfig2_Click(sender As System.Object, e As System.EventArgs) Handles cmdwriteconfig2.Click
        ' Any conversion or I/O exception lands in the Catch below. The remaining register
        ' writes are then skipped, the read-back is not done, and the error message is shown.
        Try
            ' This button writes revision C settings such as SET_OV_THRESH_COMP Registers and Scan Rate. 
            CANCEL = False
            ' Lets pending window messages run so the form can repaint before the handler blocks
            ' on register traffic.
            Application.DoEvents()

            ' A failed link check ends the handler before any register is touched, and this
            ' handler shows no message of its own.
            If CheckCommLink() = False Then
                Exit Sub
            End If

            Dim str_reg, sOut As String
            ' Holds the byte read from register 3C; after masking it keeps only the low four bits,
            ' which are merged back in below.
            Dim New_ControlI2CEnable As Byte

            '*************************************************************************************************
            ' Write Sample Period
            '*************************************************************************************************      
            Dim valI As Long 'Defined As Long to convert string from comboboxList input

            ' Packs both sample period choices into one byte. The voltage period index goes in the
            ' upper nibble and the temperature index in the lower nibble. Example: index 3 and
            ' temperature index 2 give 3*16+2 = 50, written as "32". Each index has to stay below
            ' 16 to stay inside its own nibble.
            valI = cbosampleperiod.SelectedIndex
            valI = valI * 16
            'Add Temperature
            valI = valI + cbosampleperiodtemp.SelectedIndex
            ' Writes one byte to register 3E and reads it straight back. The check below compares
            ' padded hex strings, so both sides must use the same two-digit form.
            WriteRegister(&H3E, 1, Hex(valI).PadLeft(2, "0"), -1, True)
            sOut = ReadRegister(&H3E, 1, -1)

            ' A mismatch only raises a message box; the handler still goes on to every remaining
            ' write.
            If Hex(valI).PadLeft(2, "0") <> sOut Then
                MsgBox("Write/Read mismatch-CUSTOMER_REGISTER_SAMPLE_period_V_AND_INT_TEMP")
            End If

            '*************************************************************************************************
            ' Write delay after Internal CADC change
            '*************************************************************************************************
            'Read Vreset for EN BITS
            New_ControlI2CEnable = CType("&H" & ReadRegister(&H3C, 1, -1), Byte)

            'Write A Enable  
            New_ControlI2CEnable = CType((New_ControlI2CEnable And &HF), Byte)

            ' Read-modify-write on register 3C. The byte read above keeps its low nibble, and the
            ' delay index fills the upper nibble. Example: a read of A7 keeps 07, and delay index
            ' 2 gives 20 Or 07 = 27. Reading first is what leaves the low bits as the device had
            ' them.
            str_reg = Hex((combo_ADC_Change_Delay.SelectedIndex * 16) Or New_ControlI2CEnable).PadLeft(2, "0")
            ' Unlike register 3E, this write gets no read-back comparison.
            WriteRegister(&H3C, 1, str_reg, -1, True)

            '*************************************************************************************************
            ' COV Converted and Writes
            '************************************************************************************************* 

            If txtcellovthreshold.Text = "" Then
                ' An empty cell threshold box is treated as 0 V so that CDbl below does not throw.
                ' The default is written into the box itself, so the user sees the value that was
                ' used. The UV box gets the same treatment just below.
                txtcellovthreshold.Text = "0.0000"
            End If

            If txtcelluvthreshold.Text = "" Then
                txtcelluvthreshold.Text = "0.0000"
            End If


            ' Cell OV input of 5 V or more is pulled down to 4.9999 before conversion; for
            ' example, 5.2 becomes 4.9999.
            If CDbl(txtcellovthreshold.Text) >= 5 Then
                txtcellovthreshold.Text = "4.9999"
            End If

            ' Rewrites the box in four-decimal form, and the value converted next is parsed from
            ' that rounded text. For example, "3.6" becomes "3.6000" and "3.65555" becomes
            ' "3.6556", so digits past the fourth never reach the conversion.
            txtcellovthreshold.Text = Format((CDbl(txtcellovthreshold.Text)), "0.0000")

            ' Convert_V_to_Linear turns volts into a register code. Its hex form is padded to four
            ' digits because the cell thresholds are two-byte writes: OV goes to 90 and UV to 8E.
            str_reg = Hex(Convert_V_to_Linear(CDbl(txtcellovthreshold.Text))).PadLeft(4, "0")
            WriteRegister(&H90, 2, str_reg, -1, True)

            ' UV follows the same format-then-convert path as OV, without the 4.9999 cap applied
            ' above.
            txtcelluvthreshold.Text = Format((CDbl(txtcelluvthreshold.Text)), "0.0000")
            str_reg = Hex(Convert_V_to_Linear(CDbl(txtcelluvthreshold.Text))).PadLeft(4, "0")
            WriteRegister(&H8E, 2, str_reg, -1, True)

            '************************************************************************************************* 
            '****** Write Comparator Ov and Comparator Uv ---------------------------------------------******
            '************************************************************************************************* 
            'OV Compare 

            If CDbl(txtcomparatorovthreshold.Text) >= 5.175 Then
                ' Comparator OV is held to 2.000–5.175 V and comparator UV to 0.700–3.875 V.
                ' Out-of-range text is replaced with the nearest limit; for example, 6 becomes
                ' 5.175 and 1.5 becomes 2.000.
                txtcomparatorovthreshold.Text = "5.175"
            End If

            ' These comparator boxes get no empty-text default. A blank one makes CDbl throw after
            ' the cell threshold registers have already been written, so the comparator and
            ' timeout writes are skipped.
            If CDbl(txtcomparatorovthreshold.Text) < 2 Then
                txtcomparatorovthreshold.Text = "2.000"
            End If

            If CDbl(txtcomparatoruvthreshold.Text) >= 3.875 Then '3.875 Higher than this will cause the value to appended to the 00 bits to exceed 0x7F on the UV/COMP UV-Rev C 1111_1011
                txtcomparatoruvthreshold.Text = "3.875"
            End If

            ' Values between the two limits pass through unchanged. For example, 0.9 stays 0.9 and
            ' is formatted to 0.9000 below.
            If CDbl(txtcomparatoruvthreshold.Text) < 0.7 Then
                txtcomparatoruvthreshold.Text = "0.700"
            End If
            txtcomparatorovthreshold.Text = Format((CDbl(txtcomparatorovthreshold.Text)), "0.0000")
            ' Each comparator threshold is a single byte, OV to 8D and UV to 8C, so the 7-bit
            ' codes are padded to two hex digits instead of four.
            str_reg = Hex(Convert_Volts_toRegisterVal_7bit_OV(CDbl(txtcomparatorovthreshold.Text))).PadLeft(2, "0")
            WriteRegister(&H8D, 1, str_reg, -1, True)

            txtcomparatoruvthreshold.Text = Format((CDbl(txtcomparatoruvthreshold.Text)), "0.0000")
            str_reg = Hex(Convert_Volts_toRegisterVal_7bit_UV(CDbl(txtcomparatoruvthreshold.Text))).PadLeft(2, "0")
            WriteRegister(&H8C, 1, str_reg, -1, True)

            '******************************************************
            '*********COMM_TIMEOUT_BASE_PERIOD*********************
            '******************************************************
            str_reg = Hex(Combo_comm_timeout.SelectedIndex).PadLeft(2, "0")
            ' Register 28 takes the combo's list index directly as its value, so the list order
            ' must follow the register's encoding: index 0 is written as 00, index 5 as 05.
            WriteRegister(&H28, 1, str_reg, -1, True)

            ' Short pause between the last write and the read-back that follows.
            Delay(100)

            ' Reads back using the board address selected in ComboNumBrdAdd. This step runs only
            ' when every write above finished without an exception.
            ReadCustomer(ComboNumBrdAdd.SelectedItem, -1)

        Catch ex As Exception
            ' Shows only the exception text; the message does not say which register step failed.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Soft reset with the usual guard: CANCEL is cleared, and nothing is sent unless CheckCommLink
    ''' succeeds.
    ''' </summary>
    Private Sub cmdsofreset_Click(sender As System.Object, e As System.EventArgs) Handles cmdsofreset.Click
        'This button executes a soft reset
        CANCEL = False
        If CheckCommLink() = False Then
            Exit Sub
        End If

        SoftReset()

    End Sub

    Private Sub cmdrestoreUI_Click(sender As System.Object, e As System.EventArgs) Handles cmdrestoreUI.Click
        ' This button restores the UI from the stored settings.
        CANCEL = False
        If CheckCommLink() = False Then
            Exit Sub
        End If

        RestoreUIfromEEPROM()
        ' The firmware label is set to fixed text here; it does not come from the restore call.
        lblfirmwareversion.Text = "FW Version: " & "BETA"

    End Sub

    ''' <summary>
    ''' Clears the aux UV fault for the board selected in ComboNumBrdAdd. brdAdd is assigned rather
    ''' than declared, so this also changes the address that other code in the form reads
    ''' afterwards.
    ''' </summary>
    Private Sub indFault_auxuv_Click(sender As System.Object, e As System.EventArgs) Handles indFault_auxuv.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ' The indicator turns black at once, before the clear is either sent or deferred.
        indFault_auxuv.BackColor = Color.Black
        ' While polling is on, nothing is sent from here: the aux UV flag and the general
        ' summary-clear flag are raised together. Otherwise the summary mask 2000 is cleared
        ' first, and then the aux UV fault itself.
        If stPollingON = True Then
            stPol_FltSmryClr_AuxUV = True
            stPol_FltSmryClr = True
        Else
            'Clear Error Summary
            ClearSummaryErrors(&H2000, brdAdd)
            'Clear Error 
            ClearFault_AuxUV(brdAdd, True)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the aux UV handler, using summary mask 1000 and the aux OV flag and clear
    ''' routine.
    ''' </summary>
    Private Sub indFault_auxov_Click(sender As System.Object, e As System.EventArgs) Handles indFault_auxov.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_auxov.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_AuxOV = True
            stPol_FltSmryClr = True
        Else

            'Clear Error Summary
            ClearSummaryErrors(&H1000, brdAdd)
            'Clear Error 
            ClearFault_AuxOV(brdAdd, True)
        End If

    End Sub

    ''' <summary>
    ''' Cell OV fault clear. The direct path here clears no summary mask and only calls
    ''' clearFault_cellOV.
    ''' </summary>
    Private Sub indFault_ov_Click(sender As System.Object, e As System.EventArgs) Handles indFault_ov.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_ov.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_OV = True
            stPol_FltSmryClr = True
        Else

            'Clear Error 
            clearFault_cellOV(brdAdd, True)

        End If
    End Sub

    ''' <summary>
    ''' Same shape as the cell OV handler, using the UV flag and clearFault_cellUV.
    ''' </summary>
    Private Sub indFault_uv_Click(sender As System.Object, e As System.EventArgs) Handles indFault_uv.Click
        brdAdd = ComboNumBrdAdd.SelectedItem

        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_uv.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_UV = True
            stPol_FltSmryClr = True
        Else

            'Clear Error 
            clearFault_cellUV(brdAdd, True)
        End If
    End Sub

    ''' <summary>
    ''' Comparator UV is deferred through stPol_FltSmryClr_CompUV while polling; otherwise it is
    ''' cleared at once with ClearFault_cmpUV.
    ''' </summary>
    Private Sub indFault_cmpuv_Click(sender As System.Object, e As System.EventArgs) Handles indFault_cmpuv.Click
        brdAdd = ComboNumBrdAdd.SelectedItem

        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_cmpuv.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_CompUV = True
            stPol_FltSmryClr = True
        Else
            'Clear Error 
            ClearFault_cmpUV(brdAdd, True)
        End If

    End Sub

    ''' <summary>
    ''' Comparator OV mirrors the comparator UV handler, using its own flag and ClearFault_cmpOV.
    ''' </summary>
    Private Sub indFault_cmpov_Click(sender As System.Object, e As System.EventArgs) Handles indFault_cmpov.Click
        brdAdd = ComboNumBrdAdd.SelectedItem

        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_cmpov.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_CompOV = True
            stPol_FltSmryClr = True
        Else
            'Clear Error 
            ClearFault_cmpOV(brdAdd, True)
        End If
    End Sub

    ''' <summary>
    ''' Communication fault. The direct clear takes only the board address, without the extra True
    ''' argument that the cell, comparator and aux routines receive.
    ''' </summary>
    Private Sub indFault_comm_Click(sender As System.Object, e As System.EventArgs) Handles indFault_comm.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_comm.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_Comm = True
            stPol_FltSmryClr = True
        Else
            'clear Fault Setting
            clearFault_Comm(brdAdd)
        End If
    End Sub

    ''' <summary>
    ''' System fault: the same deferred-or-direct choice, calling clearFault_System with the board
    ''' address only.
    ''' </summary>
    Private Sub indfault_sys_Click(sender As System.Object, e As System.EventArgs) Handles indFault_sys.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_sys.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_Sys = True
            stPol_FltSmryClr = True
        Else
            'Clear Error 
            clearFault_System(brdAdd)
        End If
    End Sub

    ''' <summary>
    ''' Chip fault: the same pattern, using stPol_FltSmryClr_Chip and clearFault_Chip.
    ''' </summary>
    Private Sub indFault_chip_Click(sender As System.Object, e As System.EventArgs) Handles indFault_chip.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_chip.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_Chip = True
            stPol_FltSmryClr = True
        Else
            'Clear Error 
            clearFault_Chip(brdAdd)
        End If

    End Sub

    ''' <summary>
    ''' GPI fault: the same pattern, using stPol_FltSmryClr_GPI and clearFault_GPI.
    ''' </summary>
    Private Sub indFault_GPI_Click(sender As System.Object, e As System.EventArgs) Handles indFault_GPI.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indFault_GPI.BackColor = Color.Black

        If stPollingON = True Then
            stPol_FltSmryClr_GPI = True
            stPol_FltSmryClr = True
        Else
            clearFault_GPI(brdAdd)
        End If
    End Sub
   
    ''' <summary>
    ''' Clears system error mask 80 on the selected board, and only afterwards blackens the
    ''' indicator. If the clear throws, the indicator keeps its colour.
    ''' </summary>
    Private Sub indsysfault_sysreset_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_sysreset.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearSysErrors(&H80, ComboNumBrdAdd.SelectedItem)

        indsysfault_sysreset.BackColor = Color.Black

    End Sub


    ''' <summary>
    ''' Sends the comm timeout clear but leaves the indicator colour unchanged. The selected address
    ''' goes straight into the call, and brdAdd is not updated.
    ''' </summary>
    Private Sub indsysfault_Comm_Timeout_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_Comm_Timeout.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        clearFault_CommTimeout(ComboNumBrdAdd.SelectedItem)
    End Sub

    ''' <summary>
    ''' After the link check this only recolours the indicator; no command goes to the device.
    ''' </summary>
    Private Sub indsysfault_comm_rx_brk_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_comm_rx_brk.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indsysfault_comm_rx_brk.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Comm error mask 08 is used for the stop fault; the CRC handler below uses 40 through the
    ''' same routine.
    ''' </summary>
    Private Sub indsysfault_Comm_Stop_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_Comm_Stop.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCommErrors(&H8, ComboNumBrdAdd.SelectedItem)
        indsysfault_Comm_Stop.BackColor = Color.Black
    End Sub

    Private Sub indsysfault_Comm_CRC_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_Comm_CRC.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCommErrors(&H40, ComboNumBrdAdd.SelectedItem)

        indsysfault_Comm_CRC.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' As with the rx break indicator, only the colour changes after the link check.
    ''' </summary>
    Private Sub indsysfault_Temp_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_Temp.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indsysfault_Temp.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Colour-only reset of the broken wire indicator; the device is not contacted.
    ''' </summary>
    Private Sub indsysfault_brken_wire_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_brken_wire.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indsysfault_brken_wire.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Colour-only reset of the conversion indicator; the device is not contacted.
    ''' </summary>
    Private Sub indsysfault_Conv_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_Conv.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indsysfault_Conv.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Resets the form's balancing state for the selected board. MasterBalanceEnabled for brdAdd
    ''' becomes False, and MasterBalanceChanged is raised so that other code reading it can react.
    ''' </summary>
    Private Sub indsysfault_Bal_Click(sender As System.Object, e As System.EventArgs) Handles indsysfault_Bal.Click

        ' Add clear all balancing error  
        brdAdd = ComboNumBrdAdd.SelectedItem
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        indsysfault_Bal.BackColor = Color.Black
        indBalanceActive.BackColor = Color.Black

        'Turn off Bal flag for GUI
        MasterBalanceEnabled(brdAdd) = False
        MasterBalanceChanged = True
        indBalanceActive.BackColor = Color.Black

        ' Register 0C is written with 00 only when the polling indicator is black; otherwise the
        ' handler changes only the form state above.
        If indpolling.BackColor = Color.Black Then
            WriteRegister(&HC, 1, "00", -1, True)
        End If
        ' Lets the recoloured indicators repaint before the handler returns.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Reads all faults for the selected board. This handler goes straight to refreshAllFaults
    ''' after clearing CANCEL.
    ''' </summary>
    Private Sub cmdreadallfaults_Click(sender As System.Object, e As System.EventArgs) Handles cmdreadallfaults.Click
        CANCEL = False
        refreshAllFaults(ComboNumBrdAdd.SelectedItem)
    End Sub

    ''' <summary>
    ''' Each cell OV indicator clears one bit of the cell OV mask: cell n passes 2^(n-1). For
    ''' example, cell 1 sends 1 and cell 9 sends 100 hex (256). No board address is passed to
    ''' ClearCellOVErrors.
    ''' </summary>
    Private Sub indcellFault_OV_1_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_1.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H1L)
        indcellFault_OV_1.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_OV_2_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_2.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H2L)
        indcellFault_OV_2.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_OV_3_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_3.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H4L)
        indcellFault_OV_3.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_OV_4_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_4.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H8L)
        indcellFault_OV_4.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_OV_5_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_5.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H10L)
        indcellFault_OV_5.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_OV_6_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_6.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H20L)
        indcellFault_OV_6.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_OV_7_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_7.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H40L)
        indcellFault_OV_7.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_OV_8_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_8.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H80L)
        indcellFault_OV_8.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_OV_9_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_9.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H100L)
        indcellFault_OV_9.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_OV_10_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_10.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H200L)
        indcellFault_OV_10.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_OV_11_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_11.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H400L)
        indcellFault_OV_11.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_OV_12_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_12.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H800L)
        indcellFault_OV_12.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_OV_13_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_13.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H1000L)
        indcellFault_OV_13.BackColor = Color.Black


    End Sub

    Private Sub indcellFault_OV_14_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_14.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H2000L)
        indcellFault_OV_14.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_OV_15_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_15.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H4000L)
        indcellFault_OV_15.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Cell 16 sends 8000, the top bit of a 16-bit mask, so the sixteen OV handlers cover bits 0 to
    ''' 15 once each.
    ''' </summary>
    Private Sub indcellFault_OV_16_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_OV_16.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellOVErrors(&H8000L)
        indcellFault_OV_16.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Cell UV indicators use the same one-bit-per-cell masks as the OV ones, passed to
    ''' ClearCellUVErrors; for example, cell 5 sends 10 hex.
    ''' </summary>
    Private Sub indcellFault_UV_1_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_1.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H1L)
        indcellFault_UV_1.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_UV_2_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_2.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H2L)
        indcellFault_UV_2.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_UV_3_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_3.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If
        ClearCellUVErrors(&H4L)
        indcellFault_UV_3.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_UV_4_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_4.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If
        ClearCellUVErrors(&H8L)
        indcellFault_UV_4.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_UV_5_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_5.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H10L)
        indcellFault_UV_5.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_6_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_6.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H20L)
        indcellFault_UV_6.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_7_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_7.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H40L)
        indcellFault_UV_7.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_8_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_8.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H80L)
        indcellFault_UV_8.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_9_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_9.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H100L)
        indcellFault_UV_9.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_10_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_10.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H200L)
        indcellFault_UV_10.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_11_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_11.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H400L)
        indcellFault_UV_11.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_12_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_12.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H800L)
        indcellFault_UV_12.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_UV_13_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_13.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H1000L)
        indcellFault_UV_13.BackColor = Color.Black

    End Sub

    Private Sub indcellFault_UV_14_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_14.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H2000L)
        indcellFault_UV_14.BackColor = Color.Black
    End Sub

    Private Sub indcellFault_UV_15_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_15.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H4000L)
        indcellFault_UV_15.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Cell 16 UV uses mask 8000, matching its OV counterpart.
    ''' </summary>
    Private Sub indcellFault_UV_16_Click(sender As System.Object, e As System.EventArgs) Handles indcellFault_UV_16.Click
        CANCEL = False

        If CheckCommLink() = False Then
            Exit Sub
        End If

        ClearCellUVErrors(&H8000L)
        indcellFault_UV_16.BackColor = Color.Black
    End Sub

    '********************************************
    ' Application level Bottom Buttons
    '********************************************
    Private Sub cmdupdateEEPROM_Click(sender As System.Object, e As System.EventArgs)
        'This button writes the configuration changes to EEPROM.
        CANCEL = False

        ' Sends the configuration to EEPROM through UpdateEEPROM, but only after CANCEL is cleared
        ' and the link is confirmed.
        If CheckCommLink() = False Then
            Exit Sub
        End If

        UpdateEEPROM()

    End Sub

    ''' <summary>
    ''' Repeats only the sample period step of cmdwriteconfig2_Click, with the same nibble packing
    ''' and read-back check. A change to the layout of register 3E has to be made in both places.
    ''' </summary>
    Private Sub cmdwriteram_Click(sender As System.Object, e As System.EventArgs)
        'This button writes the scan rates to RAM
        CANCEL = False
        Application.DoEvents()

        If CheckCommLink() = False Then
            Exit Sub
        End If

        Dim sOut As String
        Dim valI As Long 'Defined As Long to convert string from comboboxList input
        valI = cbosampleperiod.SelectedIndex
        valI = valI * 16
        'Add Temperature
        valI = valI + cbosampleperiodtemp.SelectedIndex
        WriteRegister(&H3E, 1, Hex(valI).PadLeft(2, "0"), -1, True)
        sOut = ReadRegister(&H3E, 1, -1)

        If Hex(valI).PadLeft(2, "0") <> sOut Then
            MsgBox("Write/Read mismatch-CUSTOMER_REGISTER_SAMPLE_period_V_AND_INT_TEMP")
        End If

    End Sub

    ''' <summary>
    ''' Clears only the colour, with no link check and no device access.
    ''' </summary>
    Private Sub indTimeout_Click(sender As System.Object, e As System.EventArgs) Handles indTimeout.Click
        indTimeout.BackColor = Color.Black
    End Sub

    '##############################Additional Code ###################################################################
    Private Sub cmdckall_Click(sender As System.Object, e As System.EventArgs) Handles cmdckall.Click

        ' Visible cell boxes become checked and hidden ones unchecked, so a hidden box never stays
        ' checked after this button.
        If ckcell1.Visible = True Then
            ckcell1.Checked = True
        Else
            ckcell1.Checked = False
        End If
        If ckcell2.Visible = True Then
            ckcell2.Checked = True
        Else
            ckcell2.Checked = False
        End If
        If ckcell3.Visible = True Then
            ckcell3.Checked = True
        Else
            ckcell3.Checked = False
        End If
        If ckcell4.Visible = True Then
            ckcell4.Checked = True
        Else
            ckcell4.Checked = False
        End If
        If ckcell5.Visible = True Then
            ckcell5.Checked = True
        Else
            ckcell5.Checked = False
        End If
        If ckcell6.Visible = True Then
            ckcell6.Checked = True
        Else
            ckcell6.Checked = False
        End If
        If ckcell7.Visible = True Then
            ckcell7.Checked = True
        Else
            ckcell7.Checked = False
        End If
        If ckcell8.Visible = True Then
            ckcell8.Checked = True
        Else
            ckcell8.Checked = False
        End If
        If ckcell9.Visible = True Then
            ckcell9.Checked = True
        Else
            ckcell9.Checked = False
        End If
        If ckcell10.Visible = True Then
            ckcell10.Checked = True
        Else
            ckcell10.Checked = False
        End If
        If ckcell11.Visible = True Then
            ckcell11.Checked = True
        Else
            ckcell11.Checked = False
        End If
        If ckcell12.Visible = True Then
            ckcell12.Checked = True
        Else
            ckcell12.Checked = False
        End If
        If ckcell13.Visible = True Then
            ckcell13.Checked = True
        Else
            ckcell13.Checked = False
        End If
        If ckcell14.Visible = True Then
            ckcell14.Checked = True
        Else
            ckcell14.Checked = False
        End If
        If ckcell15.Visible = True Then
            ckcell15.Checked = True
        Else
            ckcell15.Checked = False
        End If
        If ckcell16.Visible = True Then
            ckcell16.Checked = True
        Else
            ckcell16.Checked = False
        End If

        ' The second pass sets Plot.CheckState for each visible cell, indexed 1 to 16 to match the
        ' box numbers. Hidden cells are left as they were in Plot rather than set to False.
        If ckcell1.Visible = True Then
            Plot.CheckState(1) = True
        End If
        If ckcell2.Visible = True Then
            Plot.CheckState(2) = True
        End If
        If ckcell3.Visible = True Then
            Plot.CheckState(3) = True
        End If
        If ckcell4.Visible = True Then
            Plot.CheckState(4) = True
        End If
        If ckcell5.Visible = True Then
            Plot.CheckState(5) = True
        End If
        If ckcell6.Visible = True Then
            Plot.CheckState(6) = True
        End If
        If ckcell7.Visible = True Then
            Plot.CheckState(7) = True
        End If
        If ckcell8.Visible = True Then
            Plot.CheckState(8) = True
        End If
        If ckcell9.Visible = True Then
            Plot.CheckState(9) = True
        End If
        If ckcell10.Visible = True Then
            Plot.CheckState(10) = True
        End If
        If ckcell11.Visible = True Then
            Plot.CheckState(11) = True
        End If
        If ckcell12.Visible = True Then
            Plot.CheckState(12) = True
        End If
        If ckcell13.Visible = True Then
            Plot.CheckState(13) = True
        End If
        If ckcell14.Visible = True Then
            Plot.CheckState(14) = True
        End If
        If ckcell15.Visible = True Then
            Plot.CheckState(15) = True
        End If
        If ckcell16.Visible = True Then
            Plot.CheckState(16) = True
        End If

    End Sub

  
End Class

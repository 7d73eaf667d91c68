' Turns user actions on the fault-output, faults, balancing, aux, comm, fault-mask and GPI tabs of
' the Device form into register reads and writes or indicator changes for the board chosen in
' ComboNumBrdAdd. The handlers share form-level state. stGUIinitDone gates many of them, brdAdd is
' refreshed from the combo box before board-specific calls, and CANCEL and stPollingON gate the
' hardware handlers. Handlers that talk to the hardware reset CANCEL and then call CheckCommLink,
' and they stop if the link check returns False. Most handlers hand off to a shared writer such as
' writeFaultOutputControl or writeCommFaultMasks, so each handler itself only chooses which writer
' or bit value to use.
Imports System.IO.Ports
Imports System.Xml  ' to be able to read/write xml data

Partial Public Class Device
    Inherits System.Windows.Forms.Form

#Region "FAULT PIN 0 TAB"

    ''' <summary>
    ''' The ten fault-output checkboxes follow the same pattern. Once stGUIinitDone is True, any
    ''' tick or untick calls writeFaultOutputControl with no arguments, so the writer is never told
    ''' which box changed. Changes raised before stGUIinitDone is set send nothing to the board.
    ''' </summary>
    Private Sub ckFaultOut_UV_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_UV.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_OV_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_OV.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_AuxUV_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_AuxUV.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_AuxOV_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_AuxOV.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_CMPUV_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_CMPUV.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_CMPOV_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_CMPOV.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_Comm_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_Comm.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_Sys_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_Sys.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    Private Sub ckFaultOut_Chip_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_Chip.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    ''' <summary>
    ''' The GPI fault-output box uses the same shared writer as the other nine, so adding a new
    ''' fault-output box only needs another handler with the same guarded call.
    ''' </summary>
    Private Sub ckFaultOut_GPI_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckFaultOut_GPI.CheckedChanged
        If (stGUIinitDone = True) Then writeFaultOutputControl()
    End Sub

    ''' <summary>
    ''' Charge pump "on" does a read-modify-write of one byte of register &amp;HE on the selected
    ''' board. And &amp;H3F keeps bits 0 to 5 as read and forces bits 7 and 6 to 00. For example, a
    ''' read of "C5" gives &amp;HC5 And &amp;H3F = &amp;H05, which is written back as "05".
    ''' </summary>
    Private Sub rb_chargePump_on_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb_chargePump_on.CheckedChanged
        Dim strdata As String
        Dim anyByteValue As Byte = 0
        If (stGUIinitDone = True) Then
            ' ReadRegister returns the byte as hex text, and CByte("&H" & strdata) parses it. The
            ' text must be valid hex in the range 0 to FF, or the conversion throws before
            ' anything is written.
            strdata = ReadRegister(&HE, 1, ComboNumBrdAdd.SelectedItem)

            anyByteValue = CByte("&H" & strdata) And &H3F
            ' Hex gives hex digits, and PadLeft only adds a leading zero below &H10, so 5
            ' becomes "05" and 63 becomes "3F".
            strdata = Hex(anyByteValue).PadLeft(2, "0"c)

            ' The modified byte goes back to the same register &HE with a length of 1, so only
            ' bits 7 and 6 differ from what was read.
            WriteRegister(&HE, 1, strdata, -1, True)
        End If
    End Sub

    ''' <summary>
    ''' Charge pump "off" puts 01 in bits 7 and 6. A read of "C5" gives (&amp;HC5 And &amp;H3F) Or
    ''' &amp;H40 = &amp;H45, which is written as "45". The lower six bits are kept as read.
    ''' </summary>
    Private Sub rb_chargePump_off_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb_chargePump_off.CheckedChanged
        Dim strdata As String
        Dim anyByteValue As Byte = 0
        If (stGUIinitDone = True) Then
            strdata = ReadRegister(&HE, 1, ComboNumBrdAdd.SelectedItem)

            ' Clearing with &H3F before the Or is needed, because Or alone could only set bits.
            ' Without it a read of &H80 would become &HC0 instead of &H40.
            anyByteValue = (CByte("&H" & strdata) And &H3F) Or &H40
            strdata = Hex(anyByteValue).PadLeft(2, "0"c)

            WriteRegister(&HE, 1, strdata, -1, True)
        End If
    End Sub

    ''' <summary>
    ''' Charge pump "auto" puts 10 in bits 7 and 6. A read of "C5" gives &amp;H05 Or &amp;H80 =
    ''' &amp;H85. Across the three handlers the top two bits written are 00, 01 or 10; none of them
    ''' writes 11.
    ''' </summary>
    Private Sub rb_chargePump_auto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb_chargePump_auto.CheckedChanged
        Dim strdata As String
        Dim anyByteValue As Byte = 0
        If (stGUIinitDone = True) Then
            strdata = ReadRegister(&HE, 1, ComboNumBrdAdd.SelectedItem)

            anyByteValue = (CByte("&H" & strdata) And &H3F) Or &H80
            ' No PadLeft is needed because the value is always at least 128, so Hex already
            ' yields two digits.
            strdata = Hex(anyByteValue)

            WriteRegister(&HE, 1, strdata, -1, True)
        End If
    End Sub

#End Region

#Region "FAULTS TAB"
    ''' <summary>
    ''' Each board button passes its fixed index (0 to 15) and Color.Transparent to showBrdErr. This
    ''' is the same call butClrBrdFlts makes for every board in the network, so one button acts on a
    ''' single board.
    ''' </summary>
    Private Sub ButBrd0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd0.Click
        showBrdErr(0, Color.Transparent)
    End Sub
    Private Sub ButBrd1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd1.Click
        showBrdErr(1, Color.Transparent)
    End Sub
    Private Sub ButBrd2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd2.Click
        showBrdErr(2, Color.Transparent)
    End Sub
    Private Sub ButBrd3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd3.Click
        showBrdErr(3, Color.Transparent)
    End Sub
    Private Sub ButBrd4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd4.Click
        showBrdErr(4, Color.Transparent)
    End Sub
    Private Sub ButBrd5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd5.Click
        showBrdErr(5, Color.Transparent)
    End Sub
    Private Sub ButBrd6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd6.Click
        showBrdErr(6, Color.Transparent)
    End Sub
    Private Sub ButBrd7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd7.Click
        showBrdErr(7, Color.Transparent)
    End Sub
    Private Sub ButBrd8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd8.Click
        showBrdErr(8, Color.Transparent)
    End Sub
    Private Sub ButBrd9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd9.Click
        showBrdErr(9, Color.Transparent)
    End Sub
    Private Sub ButBrd10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd10.Click
        showBrdErr(10, Color.Transparent)
    End Sub
    Private Sub ButBrd11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd11.Click
        showBrdErr(11, Color.Transparent)
    End Sub
    Private Sub ButBrd12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd12.Click
        showBrdErr(12, Color.Transparent)
    End Sub
    Private Sub ButBrd13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd13.Click
        showBrdErr(13, Color.Transparent)
    End Sub
    Private Sub ButBrd14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd14.Click
        showBrdErr(14, Color.Transparent)
    End Sub
    Private Sub ButBrd15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrd15.Click
        showBrdErr(15, Color.Transparent)
    End Sub

    ''' <summary>
    ''' Calls showBrdErr for boards 0 through numBrdsInNetwork - 1. With 3 boards it calls indexes
    ''' 0, 1 and 2. With 0 boards the loop body never runs, and boards at or above the count are not
    ''' touched.
    ''' </summary>
    Private Sub butClrBrdFlts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butClrBrdFlts.Click
        Dim i As Integer
        For i = 0 To numBrdsInNetwork - 1
            showBrdErr(i, Color.Transparent)
        Next i
    End Sub

#End Region

#Region "BALANCING TAB"

    ''' <summary>
    ''' The sixteen balance checkboxes share this shape. brdAdd is reloaded from ComboNumBrdAdd
    ''' first because cellBalChecked and cellBalUnchecked receive it as their only argument. Neither
    ''' call is told which of the sixteen boxes changed. indBal_n visibility mirrors the box state.
    ''' </summary>
    Private Sub ckbal_1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_1.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_1.Checked = True) Then
            indBal_1.Visible = True
            cellBalChecked(brdAdd)
        Else
            ' Hiding the indicator happens before cellBalUnchecked runs, so the screen changes
            ' even if that call later fails.
            indBal_1.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_2.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_2.Checked = True) Then
            indBal_2.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_2.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_3.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_3.Checked = True) Then
            indBal_3.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_3.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_4.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_4.Checked = True) Then
            indBal_4.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_4.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_5.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_5.Checked = True) Then
            indBal_5.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_5.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_6.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_6.Checked = True) Then
            indBal_6.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_6.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_7.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_7.Checked = True) Then
            indBal_7.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_7.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_8.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_8.Checked = True) Then
            indBal_8.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_8.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_9.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_9.Checked = True) Then
            indBal_9.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_9.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_10_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_10.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_10.Checked = True) Then
            indBal_10.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_10.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_11_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_11.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_11.Checked = True) Then
            indBal_11.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_11.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_12_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_12.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_12.Checked = True) Then
            indBal_12.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_12.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_13_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_13.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_13.Checked = True) Then
            indBal_13.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_13.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_14_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_14.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_14.Checked = True) Then
            indBal_14.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_14.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_15_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_15.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_15.Checked = True) Then
            indBal_15.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_15.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    Private Sub ckbal_16_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckBal_16.CheckedChanged
        If (Not stGUIinitDone) Then Exit Sub
        brdAdd = ComboNumBrdAdd.SelectedItem
        If (ckBal_16.Checked = True) Then
            indBal_16.Visible = True
            cellBalChecked(brdAdd)
        Else
            indBal_16.Visible = False
            cellBalUnchecked(brdAdd)
        End If
    End Sub

    ''' <summary>
    ''' Clicking the balance-active indicator turns it black and re-enables btnStartBalance only
    ''' when stBalChnlSelected is True for the selected board. When it is False the button's Enabled
    ''' state is left as it was, not cleared. This handler has no stGUIinitDone or link check.
    ''' </summary>
    Private Sub indBalanceActive_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indBalanceActive.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        indBalanceActive.BackColor = Color.Black
        If (stBalChnlSelected(brdAdd) = True) Then btnStartBalance.Enabled = True
    End Sub

#End Region

#Region "AUX TAB"

    Private Sub lblInitialAuxDelay_Click(sender As Object, e As EventArgs) Handles lblInitialAuxDelay.Click

    End Sub
    ''' <summary>
    ''' Packs both sample-delay selections into one byte of register &amp;H3D. The cell delay index
    ''' goes in the upper four bits and the aux delay index in the lower four. For example, cell
    ''' index 3 and aux index 5 give 3 * 16 = 48, then 48 Or 5 = 53 = &amp;H35, which is written as
    ''' "35".
    ''' </summary>
    Private Sub ComboBoxCellSampleDelay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCellSampleDelay.SelectedIndexChanged
        Dim CellSampleDelay As Byte = &H0
        Dim strdata As String = ""

        If (stGUIinitDone = True) Then
            'Stop wrong triggering
            CANCEL = False
            ' DoEvents lets pending window messages run before the link check and write, so other
            ' handlers can run at this point.
            Application.DoEvents()

            'Check if Serial Port is connected
            'if not try to connect it
            If CheckCommLink() = False Then Exit Sub

            ' Multiplying by 16 shifts the index into the upper nibble. Only indexes 0 to 15 fit:
            ' index 16 gives 256, and no selection (-1) gives -16. Neither fits in a Byte, so the
            ' conversion throws OverflowException.
            CellSampleDelay = ComboBoxCellSampleDelay.SelectedIndex * 16
            ' The Or keeps the two fields apart only while the aux index stays in 0 to 15. A
            ' larger index would also set upper-nibble bits that belong to the cell delay.
            CellSampleDelay = CellSampleDelay Or CByte(ComboBoxAUXSampleDelay.SelectedIndex)
            strdata = Hex(CellSampleDelay).PadLeft(2, "0"c)

            WriteRegister(&H3D, 1, strdata, -1, True)
        End If
    End Sub

    ''' <summary>
    ''' This repeats the cell-delay computation exactly, so whichever combo box changes, register
    ''' &amp;H3D receives both current selections. The two handlers must stay identical, or one
    ''' field would be overwritten with stale data.
    ''' </summary>
    Private Sub ComboBoxAUXSampleDelay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAUXSampleDelay.SelectedIndexChanged
        Dim CellSampleDelay As Byte = &H0
        Dim strdata As String = ""

        If (stGUIinitDone = True) Then
            'Stop wrong triggering
            CANCEL = False
            Application.DoEvents()

            'Check if Serial Port is connected
            'if not try to connect it
            If CheckCommLink() = False Then Exit Sub

            CellSampleDelay = ComboBoxCellSampleDelay.SelectedIndex * 16
            CellSampleDelay = CellSampleDelay Or CByte(ComboBoxAUXSampleDelay.SelectedIndex)
            strdata = Hex(CellSampleDelay).PadLeft(2, "0"c)

            WriteRegister(&H3D, 1, strdata, -1, True)
        End If
    End Sub

#End Region

#Region "COMM TAB"
    ''' <summary>
    ''' Each system-fault indicator click clears one bit through ClearSysErrors on the selected
    ''' board. The values are 32 for vdigwake, 8 for vdig, 4 for vm, 2 for vp and 1 for vpclamp. If
    ''' CheckCommLink fails, the handler exits before clearing and the indicator keeps its colour.
    ''' </summary>
    Private Sub indsysfault_vdigwake_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indsysfault_vdigwake.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        ClearSysErrors(32, ComboNumBrdAdd.SelectedItem)
        ' The indicator turns black after the clear call returns, without reading the fault back,
        ' so black shows that a clear was sent.
        indsysfault_vdigwake.BackColor = Color.Black
    End Sub

    Private Sub indsysfault_vdig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indsysfault_vdig.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        ' 8 is bit 3; together with the other handlers the bits used are 0, 1, 2, 3 and 5.
        ClearSysErrors(8, ComboNumBrdAdd.SelectedItem)
        indsysfault_vdig.BackColor = Color.Black
    End Sub

    Private Sub indsysfault_vm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indsysfault_vm.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        ClearSysErrors(4, ComboNumBrdAdd.SelectedItem)
        indsysfault_vm.BackColor = Color.Black
    End Sub

    Private Sub indsysfault_vp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indsysfault_vp.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        ClearSysErrors(2, ComboNumBrdAdd.SelectedItem)
        indsysfault_vp.BackColor = Color.Black
    End Sub

    Private Sub indsysfault_vpclamp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indsysfault_vpclamp.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        ' 1 is bit 0, the lowest of the system-fault bits cleared here.
        ClearSysErrors(1, ComboNumBrdAdd.SelectedItem)
        indsysfault_vpclamp.BackColor = Color.Black
    End Sub

#End Region

#Region "INT CHIP FAULT MASKS"
    ''' <summary>
    ''' The three chip-fault mask boxes all call writeChipFaultMasks with no arguments after init.
    ''' Each change therefore leads to one call of that writer, whichever box was toggled.
    ''' </summary>
    Private Sub ckMaskChipFault_CustCksumErr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckMaskChipFault_CustCksumErr.CheckedChanged
        If (stGUIinitDone = True) Then writeChipFaultMasks()
    End Sub

    Private Sub ckMaskChipFault_FactCksumErr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckMaskChipFault_FactCksumErr.CheckedChanged
        If (stGUIinitDone = True) Then writeChipFaultMasks()
    End Sub

    Private Sub ckMaskChipFault_HulkFault_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckMaskChipFault_HulkFault.CheckedChanged
        If (stGUIinitDone = True) Then writeChipFaultMasks()
    End Sub
#End Region

#Region "SYS FAULT MASKS"
    ''' <summary>
    ''' The seven system-fault mask boxes feed writeSysFaultMasks. Some handlers test stGUIinitDone
    ''' directly and some compare it to True, which has the same effect for a Boolean.
    ''' </summary>
    Private Sub ckSysFaultMask_SysReset_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckSysFaultMask_SysReset.CheckedChanged
        If (stGUIinitDone) Then writeSysFaultMasks()
    End Sub

    Private Sub ckSysFaultMask_CommTimeout_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckSysFaultMask_CommTimeout.CheckedChanged
        If (stGUIinitDone = True) Then writeSysFaultMasks()
    End Sub

    Private Sub ckSysFaultMask_VPClamp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckSysFaultMask_VPClamp.CheckedChanged
        If (stGUIinitDone = True) Then writeSysFaultMasks()
    End Sub

    Private Sub ckSysFaultMask_VdigFault_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckSysFaultMask_VdigFault.CheckedChanged
        If (stGUIinitDone = True) Then writeSysFaultMasks()
    End Sub

    Private Sub ckSysFaultMask_VMFault_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckSysFaultMask_VMFault.CheckedChanged
        If (stGUIinitDone) Then writeSysFaultMasks()
    End Sub

    Private Sub ckSysFaultMask_VPFault_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckSysFaultMask_VPFault.CheckedChanged
        If (stGUIinitDone) Then writeSysFaultMasks()
    End Sub

    Private Sub ckSysFaultMask_IntTemp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckSysFaultMask_IntTemp.CheckedChanged
        If (stGUIinitDone) Then writeSysFaultMasks()
    End Sub
#End Region

#Region "COMM FAULT MASKS"
    ''' <summary>
    ''' The thirteen comm-fault mask boxes, in H and L pairs plus the frame, stop and stack entries,
    ''' all call writeCommFaultMasks once init is done. No box passes its own identity.
    ''' </summary>
    Private Sub ckCommFaultMask_CompErrH_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_CompErrH.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_CompErrL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_CompErrL.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_CompFltH_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_CompFltH.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_CompFltL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_CompFltL.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_EdgeErrH_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_EdgeErrH.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_EdgeErrL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_EdgeErrL.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_AbortH_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_AbortH.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_AbortL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_AbortL.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_CRCH_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_CRCH.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_CRCL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_CRCL.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_FrameErr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_FrameErr.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_StopErr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_StopErr.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub

    Private Sub ckCommFaultMask_StackFaultErr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckCommFaultMask_StackFaultErr.CheckedChanged
        If (stGUIinitDone) Then writeCommFaultMasks()
    End Sub
#End Region

#Region "BALANCING"


    ''' <summary>
    ''' A new balance timeout selection is applied through SetBalanceConfiguration, but only after
    ''' init, so the initial fill of the list sends nothing.
    ''' </summary>
    Private Sub cboBalanceTimeout_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBalanceTimeout.SelectedIndexChanged
        If (stGUIinitDone = True) Then
            SetBalanceConfiguration()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Sends a fixed seven-byte test frame straight to SerialPort1. Dim ManualCommand(6) gives
    ''' indexes 0 to 6. It makes no CheckCommLink call, does not check stGUIinitDone and does not
    ''' read a reply.
    ''' </summary>
    Private Sub btnBroadcastWithResponseTest_Click(sender As Object, e As EventArgs) Handles btnBroadcastWithResponseTest.Click
        Dim ManualCommand(6) As Byte
        Dim Address As Integer
        Dim Length As Integer
        Dim RegAddress As Integer
        Dim NumDataBytes As Integer
        Dim CommandMode As Integer
        Dim FrameLength As Byte
        Dim CrcLength As Byte
        Dim crcTwobyte As Integer

        CommandMode = 1

        Address = 0
        Length = 3
        RegAddress = &HEA
        Dim NumData As Integer = &H89
        NumDataBytes = 2
        FrameLength = 12
        ' Each Integer is narrowed into a Byte element. The values used here are 234 (&HEA), 0, 3,
        ' 2 and 11, and all of them fit.
        ManualCommand(0) = RegAddress
        ManualCommand(1) = Address
        ManualCommand(2) = Length
        ManualCommand(3) = NumDataBytes
        ' FrameLength 12 minus 1 puts 11 into byte 4.
        ManualCommand(4) = FrameLength - 1
        CrcLength = 5
        ' CRC16Q runs over the first CrcLength = 5 bytes, so the CRC covers bytes 0 to 4 and not
        ' the two slots it is about to fill.
        crcTwobyte = CRC16Q(ManualCommand, CrcLength)
        ' Byte 5 gets the CRC masked with MASKUPPERBYTE. Byte 6 gets the &HFF00 part divided by
        ' DIVUPPERBYTE, so the two CRC bytes follow the payload in that order.
        ManualCommand(5) = crcTwobyte And MASKUPPERBYTE
        ManualCommand(6) = (crcTwobyte And &HFF00) / (DIVUPPERBYTE)
        ' Writes CrcLength + 2 = 7 bytes from offset 0, which is the whole array. DoEvents then
        ' lets the UI process messages once.
        SerialPort1.Write(ManualCommand, 0, CrcLength + 2)
        Application.DoEvents()
    End Sub

#Region "GPI"

    ''' <summary>
    ''' The six GPI fault indicators share this shape. brdAdd is refreshed, CANCEL is reset and the
    ''' link is checked. While stPollingON is True nothing else happens, so the colour stays and
    ''' nothing is cleared. Fault0 to Fault5 map to bit values 1, 2, 4, 8, 16 and 32, which are bits
    ''' 0 to 5.
    ''' </summary>
    Private Sub indGPI_Fault0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indGPI_Fault0.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            ' The indicator is blackened before ClearGPIErrors runs, so it shows black even if the
            ' clear call then fails.
            indGPI_Fault0.BackColor = Color.Black
            'Clear Errors
            ClearGPIErrors(1)
        End If
    End Sub

    Private Sub indGPI_Fault1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indGPI_Fault1.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            indGPI_Fault1.BackColor = Color.Black
            'Clear Errors
            ClearGPIErrors(2)
        End If
    End Sub

    Private Sub indGPI_Fault2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indGPI_Fault2.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            indGPI_Fault2.BackColor = Color.Black
            'Clear Errors
            ClearGPIErrors(4)
        End If
    End Sub

    Private Sub indGPI_Fault3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indGPI_Fault3.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            indGPI_Fault3.BackColor = Color.Black
            'Clear Errors
            ClearGPIErrors(8)
        End If
    End Sub

    Private Sub indGPI_Fault4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indGPI_Fault4.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            indGPI_Fault4.BackColor = Color.Black
            'Clear Errors
            ClearGPIErrors(16)
        End If
    End Sub

    Private Sub indGPI_Fault5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles indGPI_Fault5.Click
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            indGPI_Fault5.BackColor = Color.Black
            'Clear Errors
            ClearGPIErrors(32)
        End If
    End Sub

    ''' <summary>
    ''' The six GPI fault-enable boxes use the same bit-per-input values. Unlike the mask handlers
    ''' they have no stGUIinitDone test, so any CheckedChanged, including one raised by code,
    ''' reaches CheckCommLink. While polling, the tick changes on screen but no enable or disable is
    ''' sent.
    ''' </summary>
    Private Sub ckGPIFault0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckGPIFault0.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            If ckGPIFault0.Checked Then
                ' Checked maps to EnableGPIFaultInputs and unchecked to DisableGPIFaultInputs.
                ' Both get the single-bit value and the board from brdAdd.
                EnableGPIFaultInputs(1, brdAdd)
            Else
                DisableGPIFaultInputs(1, brdAdd)
            End If
        End If
    End Sub

    Private Sub ckGPIFault1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckGPIFault1.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            If ckGPIFault1.Checked Then
                EnableGPIFaultInputs(2, brdAdd)
            Else
                DisableGPIFaultInputs(2, brdAdd)
            End If
        End If
    End Sub

    Private Sub ckGPIFault2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckGPIFault2.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            If ckGPIFault2.Checked Then
                EnableGPIFaultInputs(4, brdAdd)
            Else
                DisableGPIFaultInputs(4, brdAdd)
            End If
        End If
    End Sub

    Private Sub ckGPIFault3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckGPIFault3.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            If ckGPIFault3.Checked Then
                EnableGPIFaultInputs(8, brdAdd)
            Else
                DisableGPIFaultInputs(8, brdAdd)
            End If
        End If
    End Sub

    Private Sub ckGPIFault4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckGPIFault4.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            If ckGPIFault4.Checked Then
                EnableGPIFaultInputs(16, brdAdd)
            Else
                DisableGPIFaultInputs(16, brdAdd)
            End If
        End If
    End Sub

    Private Sub ckGPIFault5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckGPIFault5.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            If ckGPIFault5.Checked Then
                EnableGPIFaultInputs(32, brdAdd)
            Else
                DisableGPIFaultInputs(32, brdAdd)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets GPIO 0 (bit value 1) as an input or undoes that on the selected board, under the same
    ''' CANCEL, link and polling gates as the GPI fault boxes.
    ''' </summary>
    Private Sub ckGPIO_Dir0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckGPIO_Dir0.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem
        'Stop wrong triggering
        CANCEL = False

        'Check if Serial Port is connected
        'if not try to connect it
        If CheckCommLink() = False Then Exit Sub

        'Check if I am already polling
        If (stPollingON) Then
            'Do Nothing
        Else
            If ckGPIO_Dir0.Checked Then
                EnableGPIOAsInput(1, brdAdd)
            Else
                DisableGPIOAsInput(1, brdAdd)
            End If
            ' UpdateCustChecksum runs only after the direction call, and only once init is done.
            ' While polling or on a failed link check it is skipped along with the write.
            If (stGUIinitDone) Then UpdateCustChecksum(brdAdd)
        End If

    End Sub
#End Region


End Class

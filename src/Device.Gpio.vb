Partial Public Class Device
    Inherits System.Windows.Forms.Form

#Region "GPIO Tab"

    ''' <summary>
    ''' Sets the direction of GPIO pin 1 on the selected board. All handlers in this region follow
    ''' the same steps in the same order: read the address, clear CANCEL, check the link, skip the
    ''' write while polling, write one bit, then refresh the checksum. CheckedChanged also fires
    ''' when code sets Checked, so a refresh from the board arrives here as well.
    ''' </summary>
    Private Sub ckGPIO_Dir1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO_Dir1.CheckedChanged
        ' SelectedItem is an Object and is converted to Integer here. With no selection it is
        ' Nothing, which converts to 0, so the write below would go to address 0.
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            ' Returning here sends nothing to the board, but the box stays as the user left it.
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            ' During polling, code setting Checked raises this event. Returning here keeps a
            ' read-back from being written straight back to the board.
            Exit Sub
        End If

        ' A checked box means the pin is an input. The mask is one bit per pin, 1 << pin number,
        ' so pin 1 is &H2.
        If ckGPIO_Dir1.Checked Then
            EnableGPIOAsInput(&H2, brdAdd)
        Else
            DisableGPIOAsInput(&H2, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            ' The checksum is rebuilt only after the write above, so it covers the new register
            ' value. Before GUI setup has finished the write still happens, but the checksum is
            ' left as it was.
            UpdateCustChecksum(brdAdd)
        End If

    End Sub
    ''' <summary>
    ''' Same steps as pin 1, for GPIO pin 2.
    ''' </summary>
    Private Sub ckGPIO_Dir2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO_Dir2.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' Pin 2 uses bit 2: 1 << 2 = &H4.
        If ckGPIO_Dir2.Checked Then
            EnableGPIOAsInput(&H4, brdAdd)
        Else
            DisableGPIOAsInput(&H4, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If

    End Sub
    ''' <summary>
    ''' Same steps as pin 1, for GPIO pin 3.
    ''' </summary>
    Private Sub ckGPIO_Dir3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO_Dir3.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' Pin 3 uses bit 3: 1 << 3 = &H8.
        If ckGPIO_Dir3.Checked Then
            EnableGPIOAsInput(&H8, brdAdd)
        Else
            DisableGPIOAsInput(&H8, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If

    End Sub
    ''' <summary>
    ''' Same steps as pin 1, for GPIO pin 4.
    ''' </summary>
    Private Sub ckGPIO_Dir4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO_Dir4.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' Pin 4 uses bit 4: 1 << 4 = &H10 = 16.
        If ckGPIO_Dir4.Checked Then
            EnableGPIOAsInput(&H10, brdAdd)
        Else
            DisableGPIOAsInput(&H10, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If

    End Sub
    ''' <summary>
    ''' Same steps as pin 1, for GPIO pin 5, the highest pin handled here.
    ''' </summary>
    Private Sub ckGPIO_Dir5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO_Dir5.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' Pin 5 uses bit 5: 1 << 5 = &H20 = 32.
        If ckGPIO_Dir5.Checked Then
            EnableGPIOAsInput(&H20, brdAdd)
        Else
            DisableGPIOAsInput(&H20, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If

    End Sub

    ''' <summary>
    ''' Switches the pull-up on or off for GPIO pin 0. It follows the same order of checks as the
    ''' direction handlers.
    ''' </summary>
    Private Sub ckGPIOPullUp0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullUp0.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' Pull-ups use the same one-bit-per-pin masks. Pin 0 is &H1, and only that pin's pull-up
        ' bit changes.
        If ckGPIOPullUp0.Checked Then
            EnableGPIOPullUps(&H1, brdAdd)
        Else
            DisableGPIOPullUps(&H1, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-up for pin 1, mask &amp;H2.
    ''' </summary>
    Private Sub ckGPIOPullUp1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullUp1.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullUp1.Checked Then
            EnableGPIOPullUps(&H2, brdAdd)
        Else
            DisableGPIOPullUps(&H2, brdAdd)
        End If


        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-up for pin 2, mask &amp;H4.
    ''' </summary>
    Private Sub ckGPIOPullUp2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullUp2.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullUp2.Checked Then
            EnableGPIOPullUps(&H4, brdAdd)
        Else
            DisableGPIOPullUps(&H4, brdAdd)
        End If


        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-up for pin 3, mask &amp;H8.
    ''' </summary>
    Private Sub ckGPIOPullUp3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullUp3.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullUp3.Checked Then
            EnableGPIOPullUps(&H8, brdAdd)
        Else
            DisableGPIOPullUps(&H8, brdAdd)
        End If


        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-up for pin 4, mask &amp;H10.
    ''' </summary>
    Private Sub ckGPIOPullUp4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullUp4.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullUp4.Checked Then
            EnableGPIOPullUps(&H10, brdAdd)
        Else
            DisableGPIOPullUps(&H10, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-up for pin 5, mask &amp;H20.
    ''' </summary>
    Private Sub ckGPIOPullUp5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullUp5.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullUp5.Checked Then
            EnableGPIOPullUps(&H20, brdAdd)
        Else
            DisableGPIOPullUps(&H20, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub

    ''' <summary>
    ''' Switches the pull-down on or off for GPIO pin 0. These handlers call separate routines from
    ''' the pull-up handlers and do not touch the pull-up boxes.
    ''' </summary>
    Private Sub ckGPIOPullDn0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullDn0.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' Pin 0 uses mask &H1. Checking this box does not clear the pin's pull-up box, so both can
        ' be checked at the same time.
        If ckGPIOPullDn0.Checked Then
            EnableGPIOPullDowns(&H1, brdAdd)
        Else
            DisableGPIOPullDowns(&H1, brdAdd)
        End If


        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-down for pin 1, mask &amp;H2.
    ''' </summary>
    Private Sub ckGPIOPullDn1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullDn1.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullDn1.Checked Then
            EnableGPIOPullDowns(&H2, brdAdd)
        Else
            DisableGPIOPullDowns(&H2, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-down for pin 2, mask &amp;H4.
    ''' </summary>
    Private Sub ckGPIOPullDn2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullDn2.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullDn2.Checked Then
            EnableGPIOPullDowns(&H4, brdAdd)
        Else
            DisableGPIOPullDowns(&H4, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-down for pin 3, mask &amp;H8.
    ''' </summary>
    Private Sub ckGPIOPullDn3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullDn3.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullDn3.Checked Then
            EnableGPIOPullDowns(&H8, brdAdd)
        Else
            DisableGPIOPullDowns(&H8, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-down for pin 4, mask &amp;H10.
    ''' </summary>
    Private Sub ckGPIOPullDn4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullDn4.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullDn4.Checked Then
            EnableGPIOPullDowns(&H10, brdAdd)
        Else
            DisableGPIOPullDowns(&H10, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Pull-down for pin 5, mask &amp;H20.
    ''' </summary>
    Private Sub ckGPIOPullDn5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIOPullDn5.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIOPullDn5.Checked Then
            EnableGPIOPullDowns(&H20, brdAdd)
        Else
            DisableGPIOPullDowns(&H20, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub

    ''' <summary>
    ''' Sets or clears the output level of GPIO pin 0. It follows the same order of checks as the
    ''' other handlers.
    ''' </summary>
    Private Sub ckGPIO0_OutOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO0_OutOn.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' Checked sets the pin's output bit and unchecked clears it; the mask for pin 0 is &H1.
        ' This handler does not look at the direction box, so it writes the bit whether or not the
        ' pin is set as an input.
        If ckGPIO0_OutOn.Checked Then
            SetGPIOOutputs(&H1, brdAdd)
        Else
            ClearGPIOOutputs(&H1, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Output level for pin 1, mask &amp;H2.
    ''' </summary>
    Private Sub ckGPIO1_OutOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO1_OutOn.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIO1_OutOn.Checked Then
            SetGPIOOutputs(&H2, brdAdd)
        Else
            ClearGPIOOutputs(&H2, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Output level for pin 2, mask &amp;H4.
    ''' </summary>
    Private Sub ckGPIO2_OutOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO2_OutOn.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIO2_OutOn.Checked Then
            SetGPIOOutputs(&H4, brdAdd)
        Else
            ClearGPIOOutputs(&H4, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Output level for pin 3, mask &amp;H8.
    ''' </summary>
    Private Sub ckGPIO3_OutOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO3_OutOn.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIO3_OutOn.Checked Then
            SetGPIOOutputs(&H8, brdAdd)
        Else
            ClearGPIOOutputs(&H8, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub
    ''' <summary>
    ''' Output level for pin 4, mask &amp;H10.
    ''' </summary>
    Private Sub ckGPIO4_OutOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO4_OutOn.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIO4_OutOn.Checked Then
            SetGPIOOutputs(&H10, brdAdd)
        Else
            ClearGPIOOutputs(&H10, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If

    End Sub
    ''' <summary>
    ''' Output level for pin 5, mask &amp;H20.
    ''' </summary>
    Private Sub ckGPIO5_OutOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckGPIO5_OutOn.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        If ckGPIO5_OutOn.Checked Then
            SetGPIOOutputs(&H20, brdAdd)
        Else
            ClearGPIOOutputs(&H20, brdAdd)
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            UpdateCustChecksum(brdAdd)
        End If
    End Sub

    ''' <summary>
    ''' Sets the fault-input polarity. It runs whenever this radio button gains or loses its check,
    ''' so one handler covers both polarities.
    ''' </summary>
    Private Sub rbGPIFaultActiveHi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGPIFaultActiveHi.CheckedChanged
        brdAdd = ComboNumBrdAdd.SelectedItem         'Find the board address selected 

        'Initialize CANCEL at new action is started (so previous function doesn't erroneously abort)
        CANCEL = False      'Initialize user CANCEL flag

        'check to see if comm link is active before performing any GUI functions
        If Not CheckCommLink() Then
            Exit Sub
        End If

        'Code here to handle changes in check boxes
        If stPollingON Then           ' Don't allow user updates if in polling mode
            Exit Sub
        End If

        ' &H40 is bit 6, above the six pin bits &H1 to &H20, so it never overlaps a pin mask.
        If rbGPIFaultActiveHi.Checked Then
            EnableGPIFaultInputs(&H40, brdAdd)     'Internally active high
        Else
            DisableGPIFaultInputs(&H40, brdAdd)    'Internally active low
        End If

        'Recalculate custom checksum (has to come after any action changed any EEPROM register
        If stGUIinitDone Then
            ' Runs on both branches, so the checksum is rebuilt whether the polarity was set high
            ' or low.
            UpdateCustChecksum(brdAdd)
        End If
    End Sub

#End Region

#Region "Safety Test Assignment"

    ''' <summary>
    ''' Only stores the choice; nothing is sent to the board and the checksum is not touched. It
    ''' also fires when code sets SelectedIndex.
    ''' </summary>
    Private Sub cboSafetyTestSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSafetyTestSelection.SelectedIndexChanged
        ' This is the zero-based position in the list, not the item text. It is -1 when nothing is
        ' selected, and reordering the list items changes which test each number means.
        intSafetyTestSelect = cboSafetyTestSelection.SelectedIndex      'Record which test is selected
    End Sub

#End Region

End Class

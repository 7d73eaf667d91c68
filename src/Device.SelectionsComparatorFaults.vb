' Event handlers on the Device form that turn button and check-box actions into control state and
' into calls to the form's communication routines. The bulk select and clear handlers save
' stGUIinitDone and set it False while they change many boxes. Handlers that test that flag, such
' as the temperature and Aux ones here, then skip their own setCommandChannel call, and one
' setCommandChannel runs at the end before the flag is restored. Each comparator fault indicator
' clears one bit of a 16-bit OV or UV mask, where cell n maps to 2^(n-1), and paints itself black,
' but only after CheckCommLink succeeds. Most hardware handlers first reset the shared CANCEL
' flag, and the graph handlers keep the axis ranges, sample rate and plot resolution consistent.
Imports System.IO.Ports
Imports NationalInstruments.UI

Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports NationalInstruments.UI.WindowsForms

Partial Public Class Device
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects polling for every visible cell and forces hidden cells off, so a cell the current
    ''' configuration hides is never left selected.
    ''' </summary>
    Private Sub cmdselallpoll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdselallpoll.Click

        Dim tempinit As Boolean
        ' The flag is saved and restored rather than set True at the end, so a click before
        ' initialisation has finished leaves it False.
        tempinit = stGUIinitDone
        stGUIinitDone = False

        ' A visible box is checked and a hidden one is unchecked, so after this the checked set
        ' equals the visible set.
        If ckCmdcell1.Visible Then ckCmdcell1.Checked = True Else ckCmdcell1.Checked = False
        If ckCmdcell2.Visible Then ckCmdcell2.Checked = True Else ckCmdcell2.Checked = False
        If ckCmdcell3.Visible Then ckCmdcell3.Checked = True Else ckCmdcell3.Checked = False
        If ckCmdcell4.Visible Then ckCmdcell4.Checked = True Else ckCmdcell4.Checked = False
        If ckCmdcell5.Visible Then ckCmdcell5.Checked = True Else ckCmdcell5.Checked = False
        If ckCmdcell6.Visible Then ckCmdcell6.Checked = True Else ckCmdcell6.Checked = False
        If ckCmdcell7.Visible Then ckCmdcell7.Checked = True Else ckCmdcell7.Checked = False
        If ckCmdcell8.Visible Then ckCmdcell8.Checked = True Else ckCmdcell8.Checked = False
        If ckCmdcell9.Visible Then ckCmdcell9.Checked = True Else ckCmdcell9.Checked = False
        If ckCmdcell10.Visible Then ckCmdcell10.Checked = True Else ckCmdcell10.Checked = False
        If ckCmdcell11.Visible Then ckCmdcell11.Checked = True Else ckCmdcell11.Checked = False
        If ckCmdcell12.Visible Then ckCmdcell12.Checked = True Else ckCmdcell12.Checked = False
        If ckCmdcell13.Visible Then ckCmdcell13.Checked = True Else ckCmdcell13.Checked = False
        If ckCmdcell14.Visible Then ckCmdcell14.Checked = True Else ckCmdcell14.Checked = False
        If ckCmdcell15.Visible Then ckCmdcell15.Checked = True Else ckCmdcell15.Checked = False
        If ckCmdcell16.Visible Then ckCmdcell16.Checked = True Else ckCmdcell16.Checked = False

        ' Both temperature boxes are set whatever their visibility; their CheckedChanged handlers
        ' still show or hide the temperature readouts, but they skip setCommandChannel because the
        ' flag is False here.
        ckPollGerboTemp.Checked = True
        ckPollHulkTemp.Checked = True

        ' One command-channel write covers all the box changes made above.
        setCommandChannel()

        stGUIinitDone = tempinit

    End Sub

    ''' <summary>
    ''' Unlike select-all, only visible cell boxes are cleared here; a hidden box keeps whatever
    ''' state it had.
    ''' </summary>
    Private Sub cmdclrallpoll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclrallpoll.Click

        Dim tempinit As Boolean
        tempinit = stGUIinitDone
        stGUIinitDone = False

        If ckCmdcell1.Visible Then ckCmdcell1.Checked = False
        If ckCmdcell2.Visible Then ckCmdcell2.Checked = False
        If ckCmdcell3.Visible Then ckCmdcell3.Checked = False
        If ckCmdcell4.Visible Then ckCmdcell4.Checked = False
        If ckCmdcell5.Visible Then ckCmdcell5.Checked = False
        If ckCmdcell6.Visible Then ckCmdcell6.Checked = False
        If ckCmdcell7.Visible Then ckCmdcell7.Checked = False
        If ckCmdcell8.Visible Then ckCmdcell8.Checked = False
        If ckCmdcell9.Visible Then ckCmdcell9.Checked = False
        If ckCmdcell10.Visible Then ckCmdcell10.Checked = False
        If ckCmdcell11.Visible Then ckCmdcell11.Checked = False
        If ckCmdcell12.Visible Then ckCmdcell12.Checked = False
        If ckCmdcell13.Visible Then ckCmdcell13.Checked = False
        If ckCmdcell14.Visible Then ckCmdcell14.Checked = False
        If ckCmdcell15.Visible Then ckCmdcell15.Checked = False
        If ckCmdcell16.Visible Then ckCmdcell16.Checked = False

        ckPollGerboTemp.Checked = False
        ckPollHulkTemp.Checked = False

        ' A single setCommandChannel call after all changes, while the per-box handlers are kept
        ' quiet by the cleared flag.
        setCommandChannel()

        stGUIinitDone = tempinit

    End Sub

    ''' <summary>
    ''' Checks all eight Aux channels and enables their text boxes and labels directly. The Aux
    ''' CheckedChanged handlers do nothing while stGUIinitDone is False, so their enable logic is
    ''' repeated here.
    ''' </summary>
    Private Sub cmdsetallAUX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsetallAUX.Click
        Dim tempinit As Boolean
        tempinit = stGUIinitDone
        stGUIinitDone = False

        ckcmd_chan_Aux0.Checked = True
        txtaux0.Enabled = True
        Label72.Enabled = True

        ckcmd_chan_Aux1.Checked = True
        txtaux1.Enabled = True
        Label73.Enabled = True

        ckcmd_chan_Aux2.Checked = True
        txtaux2.Enabled = True
        Label137.Enabled = True

        ckcmd_chan_Aux3.Checked = True
        txtaux3.Enabled = True
        Label151.Enabled = True

        ckcmd_chan_Aux4.Checked = True
        txtaux4.Enabled = True
        Label152.Enabled = True

        ckcmd_chan_Aux5.Checked = True
        txtaux5.Enabled = True
        Label153.Enabled = True

        ckcmd_chan_Aux6.Checked = True
        txtaux6.Enabled = True
        Label154.Enabled = True

        ckcmd_chan_Aux7.Checked = True
        txtaux7.Enabled = True
        Label155.Enabled = True

        ' Sends the new channel selection once, before the saved flag is restored.
        setCommandChannel()

        stGUIinitDone = tempinit

    End Sub

    ''' <summary>
    ''' Clears all eight Aux channels without suspending stGUIinitDone. When the flag is True, each
    ''' box that actually changes from checked to unchecked runs its CheckedChanged handler, which
    ''' (for Aux0 to Aux3) also calls setCommandChannel, so the write can run several times before
    ''' the final call below.
    ''' </summary>
    Private Sub cmdclrallaux_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclrallaux.Click

        ckcmd_chan_Aux0.Checked = False
        txtaux0.Enabled = False
        Label72.Enabled = False

        ckcmd_chan_Aux1.Checked = False
        txtaux1.Enabled = False
        Label73.Enabled = False

        ckcmd_chan_Aux2.Checked = False
        txtaux2.Enabled = False
        Label137.Enabled = False

        ckcmd_chan_Aux3.Checked = False
        txtaux3.Enabled = False
        Label151.Enabled = False

        ckcmd_chan_Aux4.Checked = False
        txtaux4.Enabled = False
        Label152.Enabled = False

        ckcmd_chan_Aux5.Checked = False
        txtaux5.Enabled = False
        Label153.Enabled = False

        ckcmd_chan_Aux6.Checked = False
        txtaux6.Enabled = False
        Label154.Enabled = False

        ckcmd_chan_Aux7.Checked = False
        txtaux7.Enabled = False
        Label155.Enabled = False

        setCommandChannel()

    End Sub

    ''' <summary>
    ''' CANCEL is reset and pending UI messages are processed before the serial sequence starts. The
    ''' order is comm reset, then the sanity command, then UnLockFactory(0).
    ''' </summary>
    Private Sub cmdsyssanity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsyssanity.Click

        CANCEL = False

        System.Windows.Forms.Application.DoEvents()

        SendCommReset()
        SendSystemSanity()
        UnLockFactory(0)

    End Sub

    '****************************************************************************************
    'Purpose: handler to balance cells
    '****************************************************************************************
    Private Sub btnBalanceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalanceAll.Click

        ' Checks balancing only for visible cells and forces hidden cells off; nothing is sent to
        ' the board from this handler itself.
        If ckBal_1.Visible Then ckBal_1.Checked = True Else ckBal_1.Checked = False
        If ckBal_2.Visible Then ckBal_2.Checked = True Else ckBal_2.Checked = False
        If ckBal_3.Visible Then ckBal_3.Checked = True Else ckBal_3.Checked = False
        If ckBal_4.Visible Then ckBal_4.Checked = True Else ckBal_4.Checked = False
        If ckBal_5.Visible Then ckBal_5.Checked = True Else ckBal_5.Checked = False
        If ckBal_6.Visible Then ckBal_6.Checked = True Else ckBal_6.Checked = False
        If ckBal_7.Visible Then ckBal_7.Checked = True Else ckBal_7.Checked = False
        If ckBal_8.Visible Then ckBal_8.Checked = True Else ckBal_8.Checked = False
        If ckBal_9.Visible Then ckBal_9.Checked = True Else ckBal_9.Checked = False
        If ckBal_10.Visible Then ckBal_10.Checked = True Else ckBal_10.Checked = False
        If ckBal_11.Visible Then ckBal_11.Checked = True Else ckBal_11.Checked = False
        If ckBal_12.Visible Then ckBal_12.Checked = True Else ckBal_12.Checked = False
        If ckBal_13.Visible Then ckBal_13.Checked = True Else ckBal_13.Checked = False
        If ckBal_14.Visible Then ckBal_14.Checked = True Else ckBal_14.Checked = False
        If ckBal_15.Visible Then ckBal_15.Checked = True Else ckBal_15.Checked = False
        If ckBal_16.Visible Then ckBal_16.Checked = True Else ckBal_16.Checked = False

    End Sub

    '****************************************************************************************
    'Purpose: handler to un-balance cells
    '****************************************************************************************
    Private Sub btnBalanceNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalanceNone.Click

        ' Clears every balance box whatever its visibility, then reports the change for the board
        ' chosen in ComboNumBrdAdd.
        ckBal_1.Checked = False
        ckBal_2.Checked = False
        ckBal_3.Checked = False
        ckBal_4.Checked = False
        ckBal_5.Checked = False
        ckBal_6.Checked = False
        ckBal_7.Checked = False
        ckBal_8.Checked = False
        ckBal_9.Checked = False
        ckBal_10.Checked = False
        ckBal_11.Checked = False
        ckBal_12.Checked = False
        ckBal_13.Checked = False
        ckBal_14.Checked = False
        ckBal_15.Checked = False
        ckBal_16.Checked = False

        ' The selected item of the board address combo is passed as the board to act on.
        cellBalUnchecked(ComboNumBrdAdd.SelectedItem)

    End Sub

    ''' <summary>
    ''' Overvoltage indicator for cell 1: clears that cell's comparator OV fault on the board and
    ''' resets the indicator to black.
    ''' </summary>
    Private Sub indcompFault__OV_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_1.Click

        CANCEL = False

        ' Without a working link nothing is sent, and the indicator keeps its fault colour.
        If CheckCommLink() = False Then Exit Sub
        ' The argument is a one-bit mask, 2^(cell-1); for cell 1 that is 1.
        ClearComparatorOVErrors(1)
        ' Black shows the cleared state; it is painted only after the clear call returns.
        indcompFault__OV_1.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_2.Click

        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(2)
        indcompFault__OV_2.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_3.Click

        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 3 maps to bit 2: 2^(3-1) = 4.
        ClearComparatorOVErrors(4)
        indcompFault__OV_3.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_4.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 4 maps to 2^3 = 8; each later handler doubles the mask.
        ClearComparatorOVErrors(8)
        indcompFault__OV_4.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_5.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(16)
        indcompFault__OV_5.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_6.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(32)
        indcompFault__OV_6.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_7.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(64)
        indcompFault__OV_7.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_8.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 8 maps to 2^7 = 128, the top bit of the low byte.
        ClearComparatorOVErrors(128)
        indcompFault__OV_8.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_9.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 9 maps to 2^8 = 256, the first bit of the high byte.
        ClearComparatorOVErrors(256)
        indcompFault__OV_9.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_10.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(512)
        indcompFault__OV_10.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_11.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(1024)
        indcompFault__OV_11.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_12.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(2048)
        indcompFault__OV_12.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_13.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(4096)
        indcompFault__OV_13.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_14.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(8192)
        indcompFault__OV_14.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_15.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorOVErrors(16384)
        indcompFault__OV_15.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__OV_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__OV_16.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 16 maps to 2^15 = 32768, the highest bit of the 16-bit mask.
        ClearComparatorOVErrors(32768)
        indcompFault__OV_16.BackColor = System.Drawing.Color.Black

    End Sub

    ''' <summary>
    ''' Undervoltage indicators follow the same pattern as the OV ones: link check, clear with mask
    ''' 2^(cell-1), then paint black.
    ''' </summary>
    Private Sub indcompFault__UV_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_1.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 1 uses mask 1.
        ClearComparatorUVErrors(1)
        indcompFault__UV_1.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_2.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(2)
        indcompFault__UV_2.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_3.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(4)
        indcompFault__UV_3.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_4.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(8)
        indcompFault__UV_4.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_5.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(16)
        indcompFault__UV_5.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_6.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(32)
        indcompFault__UV_6.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_7.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(64)
        indcompFault__UV_7.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_8.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(128)
        indcompFault__UV_8.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_9.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 9 uses mask 256.
        ClearComparatorUVErrors(256)
        indcompFault__UV_9.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_10.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(512)
        indcompFault__UV_10.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_11.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(1024)
        indcompFault__UV_11.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_12.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(2048)
        indcompFault__UV_12.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_13.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(4096)
        indcompFault__UV_13.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_14.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(8192)
        indcompFault__UV_14.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_15.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ClearComparatorUVErrors(16384)
        indcompFault__UV_15.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub indcompFault__UV_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcompFault__UV_16.Click
        CANCEL = False

        If CheckCommLink() = False Then Exit Sub
        ' Cell 16 uses mask 32768.
        ClearComparatorUVErrors(32768)
        indcompFault__UV_16.BackColor = System.Drawing.Color.Black

    End Sub

    ''' <summary>
    ''' Writes to EEPROM only after the communication link check succeeds; a failed check returns
    ''' without any write.
    ''' </summary>
    Private Sub cmdupdateee6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdupdateee6.Click
        CANCEL = False

        If Not CheckCommLink() Then Exit Sub
        UpdateEEPROM()

    End Sub

    Private Sub cmdwriteram6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwriteram6.Click

        CANCEL = False

        ' Lets pending UI events run before the link check and the register write.
        System.Windows.Forms.Application.DoEvents()

        If Not CheckCommLink() Then Exit Sub

        ' Sends the fault output control settings once the link is confirmed.
        writeFaultOutputControl()

    End Sub

    ''' <summary>
    ''' The temperature readouts are shown or hidden at every change, but the command channel is
    ''' only rewritten once initialisation is done.
    ''' </summary>
    Private Sub ckPollGerboTemp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPollGerboTemp.CheckedChanged

        ' Make changes to temperature display
        If ckPollGerboTemp.Checked = True Then
            txttemperature.Visible = True
            lbltempcounts.Visible = True
        Else
            txttemperature.Visible = False
            lbltempcounts.Visible = False

        End If

        ' if GUI loaded config CP regs from firmware
        If stGUIinitDone Then
            ' Skipped while stGUIinitDone is False, which also covers the bulk select and clear
            ' handlers that batch one write at their end.
            setCommandChannel()
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the other temperature box: display visibility always follows the box, and the
    ''' hardware write waits for stGUIinitDone.
    ''' </summary>
    Private Sub ckPollHulkTemp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPollHulkTemp.CheckedChanged

        ' Make changes to temperature display
        If ckPollHulkTemp.Checked = True Then
            txtHulkTemperature.Visible = True
            lblHulkTemperature.Visible = True
        Else
            txtHulkTemperature.Visible = False
            lblHulkTemperature.Visible = False

        End If

        ' if GUI loaded config CP regs from firmware
        If stGUIinitDone Then
            setCommandChannel()
        End If

    End Sub

    ''' <summary>
    ''' Toggles board power. A red button means the boards are powered down: an RTS pulse wakes
    ''' them. Otherwise register &amp;HC is read, bit &amp;H40 is set in it, and the result is
    ''' broadcast to power them down.
    ''' </summary>
    Private Sub PowerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerButton.Click
        Dim powerReg As Byte = &H40
        Dim tempByteArray(1) As Byte
        Dim temp As Integer

        ' Any runtime error in this handler, including a failed hex conversion or byte overflow
        ' below, jumps to ErrHandler and shows the connection message.
        On Error GoTo ErrHandler

        ' Polling is stopped first so it does not share the serial port with the commands below.
        If stPollingON Then
            StopPoll()
        End If

        CANCEL = False

        ' Power-up path: RTS is held high for Delay(100) and then dropped. Addressing is then
        ' redone, because the boards are treated as unaddressed after the wake.
        If PowerButton.BackColor = Color.Red Then
            SerialPort1.RtsEnable = True
            Delay(100)
            SerialPort1.RtsEnable = False
            Delay(1)
            PowerButton.Text = "Power Down"
            PowerButton.BackColor = Color.Lime
            ' DoAutoAddressing runs before the controls are re-enabled, so the user cannot act on
            ' the form mid-addressing.
            DoAutoAddressing(True)
            DisableGUIControls(False)
            Exit Sub
        Else
            ' The power-down path makes sure RTS is low before the register traffic.
            SerialPort1.RtsEnable = False
        End If

        ' The text returned by ReadRegister is prefixed with "&H" and converted to Integer, so a
        ' reply of "3A" becomes 58. Text that is not hex raises an error and goes to ErrHandler.
        temp = "&H" & ReadRegister(&HC, 1, -1)

        ' OR keeps the other bits of the register and sets &H40; for example &H3A Or &H40 = &H7A.
        ' A value above 255 overflows the Byte and goes to ErrHandler.
        tempByteArray(0) = temp Or powerReg

        ' One byte is broadcast to register &HC.
        SendBroadcastTXCommand(&HC, tempByteArray, 1, 100)

        ' The button now offers power-up; the red colour is what the next click tests.
        PowerButton.Text = "Power Up"
        PowerButton.BackColor = Color.Red

        Exit Sub

' Reached from any error in this handler.
ErrHandler:
        MsgBox("Check Board Connections and activate reset!", vbOKOnly + vbCritical)
    End Sub

    ''' <summary>
    ''' -1 in lastActiveBrdAddress means no grid form is active yet; otherwise that board's grid
    ''' form is hidden before switching.
    ''' </summary>
    Private Sub ComboNumBrdAdd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboNumBrdAdd.SelectedIndexChanged
        If (lastActiveBrdAddress <> -1) Then
            gridForm(lastActiveBrdAddress).Hide()
        End If
        ' After initialisation the GUI is refreshed from the newly selected board's registers. The
        ' controls stay disabled while it loads, so handlers cannot act on half-loaded values.
        If (stGUIinitDone) Then
            DisableGUIControls(True)
            update_GUI_fromBrdRegs(ComboNumBrdAdd.SelectedItem)
            DisableGUIControls(False)
        End If
    End Sub

    Private Sub cmdSaveStngToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveStngToFile.Click
        ' Saves the settings of the board selected in ComboNumBrdAdd.
        ExportCustStngs(ComboNumBrdAdd.SelectedItem)
    End Sub

    Private Sub cmdGetStngFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetStngFromFile.Click
        ' After import the GUI is refreshed from the board's registers, so the controls show what
        ' the board now holds.
        ImportCustStngs(ComboNumBrdAdd.SelectedItem)
        update_GUI_fromBrdRegs(ComboNumBrdAdd.SelectedItem)
    End Sub

    '****************************************************************************************
    'Purpose: handler to clear NC fault
    '****************************************************************************************
    Private Sub indcrclocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcrclocal.Click
        ' Only the indicator colour is reset; no command is sent to the board.
        indcrclocal.BackColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Switches the graph between SOC and cell voltages. The manual Y range sliders apply only to
    ''' the voltage view, so they and their labels are hidden in SOC mode.
    ''' </summary>
    Private Sub ckgraphsoc_CheckedChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckgraphsoc.CheckedChanged

        If ckgraphsoc.Checked Then
            lblgraphtitle.Text = "SOC vs Time"
            lblYaxis.Text = "% of Full Charge"
            SetBatteryIndicatorMinMax(True)    'Set the min and max in the Battery Indicator based on if showing temperature or cell stats
            SlideGraphMax.Visible = False      'Make min and max graph slide buttons invisible
            slideGraphMin.Visible = False
            Label54.Visible = False
            Label119.Visible = False
        Else
            lblgraphtitle.Text = "Cell Voltages vs Time"
            lblYaxis.Text = "Volts"
            SetBatteryIndicatorMinMax(False)    'Set the min and max in the Battery Indicator based on if showing temperature or cell stats
            SlideGraphMax.Visible = True        'Make min and max graph slide buttons visible
            slideGraphMin.Visible = True
            Label54.Visible = True
            Label119.Visible = True
        End If

        ' Old points are in the other unit, so the plot is cleared and the X axis is reset to
        ' 0..PLOT_X_Points.
        BrdCellStatGraph.ClearData()
        XAxis.Range = New Range(0, PLOT_X_Points)
    End Sub

    Private Sub combgraphXaxisselect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combgraphXaxisselect.SelectedIndexChanged


        ' The plot resolution depends on the X axis choice, so it is recomputed at once.
        CalculatePlotResolution()


    End Sub

    Private Sub cbosamplerate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbosamplerate.SelectedIndexChanged

        ' Maps the combo index to a sample rate; for example index 4 gives 1000. Any other index,
        ' such as -1 with nothing selected, leaves CurrentSampleRate unchanged, but the resolution
        ' is still recomputed.
        Select Case cbosamplerate.SelectedIndex
            Case 0
                CurrentSampleRate = 200
            Case 1
                CurrentSampleRate = 300
            Case 2
                CurrentSampleRate = 400
            Case 3
                CurrentSampleRate = 500
            Case 4
                CurrentSampleRate = 1000
            Case 5
                CurrentSampleRate = 2000
            Case 6
                CurrentSampleRate = 5000
        End Select

        ' Recomputed after the rate change, because the resolution depends on CurrentSampleRate.
        CalculatePlotResolution()

    End Sub

    Private Sub numbaudtrim_AfterChangeValue(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) Handles numbaudtrim.AfterChangeValue


    End Sub

    Private Sub numbaudstepsize_AfterChangeValue(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) Handles numbaudstepsize.AfterChangeValue

        ' The trim control's coercion interval follows the chosen step size.
        numbaudtrim.CoercionInterval = numbaudstepsize.Value

    End Sub

    Private Sub SlideGraphMax_AfterChangeValue(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) Handles SlideGraphMax.AfterChangeValue
        ' Rejects a maximum at or below the minimum by restoring the last accepted value in
        ' SlideGraphMaxold; for example with min 3.0, moving max to 2.9 snaps it back. A valid
        ' value sets the Y range and becomes the new fallback.
        If SlideGraphMax.Value <= slideGraphMin.Value Then   'Max graph can not be below control limit or the min graph value
            SlideGraphMax.Value = SlideGraphMaxold
        Else
            YAxis.Range = New Range(slideGraphMin.Value, SlideGraphMax.Value)
            SlideGraphMaxold = SlideGraphMax.Value
        End If

    End Sub

    Private Sub slideGraphmin_AfterChangeValue(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) Handles slideGraphMin.AfterChangeValue

        ' Mirror of the max slider: a minimum at or above the maximum reverts to SlideGraphMinold,
        ' and a valid one updates the Y range and the fallback.
        If slideGraphMin.Value >= SlideGraphMax.Value Then
            slideGraphMin.Value = SlideGraphMinold
        Else
            YAxis.Range = New Range(slideGraphMin.Value, SlideGraphMax.Value)
            SlideGraphMinold = slideGraphMin.Value
        End If

    End Sub

    ''' <summary>
    ''' Writes the command channel and oversampling registers, then reads the customer settings back
    ''' from the selected board.
    ''' </summary>
    Private Sub cmdwritecommdsetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwritecommdsetup.Click

        setCommandChannel()
        setOverSmplReg()
        ReadCustomer(ComboNumBrdAdd.SelectedItem, -1)

    End Sub


    Private Sub autoAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autoAddress.Click
        Dim reply As DialogResult
        ' Runs only on Yes. Controls are disabled for the whole sequence: comm reset, then baud
        ' combo index 1, then auto addressing.
        reply = MessageBox.Show("Auto Addressing will set the baud rate to 250 K Baud.  Do you want to continue?", "Do Auto Addressing", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If reply = DialogResult.Yes Then
            DisableGUIControls(True)
            SendCommReset()
            cmboBaudselect.SelectedIndex = 1
            DoAutoAddressing(True)
            DisableGUIControls(False)
        End If

    End Sub

    ''' <summary>
    ''' The oversampling register is written only after initialisation, so combo values loaded at
    ''' startup do not trigger writes.
    ''' </summary>
    Private Sub comboOverSampling_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboOverSampling.SelectedIndexChanged
        If (stGUIinitDone) Then
            setOverSmplReg()
        End If
    End Sub

    ''' <summary>
    ''' Same initialisation guard for the oversampling cycle type.
    ''' </summary>
    Private Sub comboOVSType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboOVSType.SelectedIndexChanged
        If (stGUIinitDone) Then
            SetOVSCycleType()
        End If

    End Sub

    ''' <summary>
    ''' Same initialisation guard for the HPER setting.
    ''' </summary>
    Private Sub comboOVS_HPER_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboOVS_HPER.SelectedIndexChanged
        If (stGUIinitDone) Then
            SetOVS_HPER()
        End If

    End Sub

    ''' <summary>
    ''' Same initialisation guard for the GPER setting.
    ''' </summary>
    Private Sub comboOVS_GPER_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboOVS_GPER.SelectedIndexChanged
        If (stGUIinitDone) Then
            SetOVS_GPER()
        End If

    End Sub

    ''' <summary>
    ''' Aux channel handlers do nothing until initialisation is done, not even the enable state of
    ''' their text box. This is why the bulk Aux handlers set those enable states themselves.
    ''' </summary>
    Private Sub ckcmd_chan_Aux0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckcmd_chan_Aux0.CheckedChanged
        If stGUIinitDone Then
            If (ckcmd_chan_Aux0.Checked = True) Then
                txtaux0.Enabled = True
                Label72.Enabled = True
            Else
                txtaux0.Enabled = False
                Label72.Enabled = False
            End If
            ' if GUI loaded config CP regs from firmware
            setCommandChannel()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for Aux1: enable its text box and label with the box, then rewrite the command
    ''' channel.
    ''' </summary>
    Private Sub ckcmd_chan_Aux1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckcmd_chan_Aux1.CheckedChanged
        If stGUIinitDone Then
            If (ckcmd_chan_Aux1.Checked = True) Then
                txtaux1.Enabled = True
                Label73.Enabled = True
            Else
                txtaux1.Enabled = False
                Label73.Enabled = False
            End If
            ' if GUI loaded config CP regs from firmware
            setCommandChannel()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for Aux2 with txtaux2 and Label137.
    ''' </summary>
    Private Sub ckcmd_chan_Aux2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckcmd_chan_Aux2.CheckedChanged
        If stGUIinitDone Then
            If (ckcmd_chan_Aux2.Checked = True) Then
                txtaux2.Enabled = True
                Label137.Enabled = True
            Else
                txtaux2.Enabled = False
                Label137.Enabled = False
            End If
            ' if GUI loaded config CP regs from firmware
            setCommandChannel()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for Aux3 with txtaux3 and Label151.
    ''' </summary>
    Private Sub ckcmd_chan_Aux3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckcmd_chan_Aux3.CheckedChanged
        If stGUIinitDone Then
            If (ckcmd_chan_Aux3.Checked = True) Then
                txtaux3.Enabled = True
                Label151.Enabled = True
            Else
                txtaux3.Enabled = False
                Label151.Enabled = False
            End If
            ' if GUI loaded config CP regs from firmware
            setCommandChannel()
        End If

    End Sub

End Class

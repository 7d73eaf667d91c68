' Mirrors two device words onto the Device form's check boxes and indicators, and builds them back
' from those check boxes. ShowCellBalanceWord reads the balance status register over the link and
' stores it in Comm.BalanceStatusWord. It then sets one check box and one indicator per bit for
' sixteen channels, hands the word to ShowBalChnlsClr for the indicator colours, and updates the
' active lamp and the start/stop buttons. SaveCellBalanceWord does the reverse for the same
' sixteen check boxes with the same bit-per-channel mapping, so a word read and then saved from
' unchanged boxes comes back equal in its low sixteen bits. setCommandChannel first calls
' SaveCommandCellStatusWord to pack the command check boxes into CommandStatusWord and count them,
' and only then turns that word into four bytes and writes it to register 3.
Partial Module Support

    ''' <summary>
    ''' The board address goes straight through to ReadRegister, and nothing else in the method
    ''' depends on it. Every channel's check box and indicator is written on each call, in both the
    ''' set and the cleared branch, so repeated polling leaves no stale state from an earlier word.
    ''' </summary>
    Public Sub ShowCellBalanceWord(brdAdd As Integer)
        '__________________________________________________________________________________________________________________
        'Created On :   07/25/2014
        'Called By  :   ValidateCanBus,btnStartBalance_Click, btnStopBalance_Click,Timer1_Tick
        '           This function read and display the Cell Balancing Channel Status 1 and Cell Balancing Channel Status 2
        '___________________________________________________________________________________________________________________

        Comm.BalanceStatusWord = CInt(CLng("&H" & ReadRegister(20, 2, brdAdd)))

        ' ReadRegister returns hex text, and the "&H" prefix lets CLng parse it as hexadecimal: a
        ' reply of "0005" becomes 5, which sets bits 0 and 2 and so turns on channels 1 and 3
        ' below. Each test masks one bit with a constant parsed from a base-2 string and compares
        ' the result to that same constant, so bit n-1 drives channel n; this block handles bit 0.
        If (BalanceStatusWord And Convert.ToInt32("0000000000000001", 2)) = Convert.ToInt32("0000000000000001", 2) Then
            ' Checked mirrors the bit so the user can edit it, and Visible hides the indicator for
            ' an idle channel; the indicator colour is set separately by ShowBalChnlsClr.
            Device.ckBal_1.Checked = True
            Device.indBal_1.Visible = True
        Else
            Device.ckBal_1.Checked = False
            Device.indBal_1.Visible = False
        End If


        ' Bit 1, value 2, drives channel 2; the remaining blocks step one bit left per channel.
        If (BalanceStatusWord And Convert.ToInt32("0000000000000010", 2)) = Convert.ToInt32("0000000000000010", 2) Then
            Device.ckBal_2.Checked = True
            Device.indBal_2.Visible = True
        Else
            Device.ckBal_2.Checked = False
            Device.indBal_2.Visible = False
        End If

        If (BalanceStatusWord And Convert.ToInt32("0000000000000100", 2)) = Convert.ToInt32("0000000000000100", 2) Then
            Device.ckBal_3.Checked = True
            Device.indBal_3.Visible = True
        Else
            Device.ckBal_3.Checked = False
            Device.indBal_3.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0000000000001000", 2)) = Convert.ToInt32("0000000000001000", 2) Then
            Device.ckBal_4.Checked = True
            Device.indBal_4.Visible = True
        Else
            Device.ckBal_4.Checked = False
            Device.indBal_4.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0000000000010000", 2)) = Convert.ToInt32("0000000000010000", 2) Then
            Device.ckBal_5.Checked = True
            Device.indBal_5.Visible = True
        Else
            Device.ckBal_5.Checked = False
            Device.indBal_5.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0000000000100000", 2)) = Convert.ToInt32("0000000000100000", 2) Then
            Device.ckBal_6.Checked = True
            Device.indBal_6.Visible = True

        Else
            Device.ckBal_6.Checked = False
            Device.indBal_6.Visible = False
        End If

        If (BalanceStatusWord And Convert.ToInt32("0000000001000000", 2)) = Convert.ToInt32("0000000001000000", 2) Then
            Device.ckBal_7.Checked = True
            Device.indBal_7.Visible = True
        Else
            Device.ckBal_7.Checked = False
            Device.indBal_7.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0000000010000000", 2)) = Convert.ToInt32("0000000010000000", 2) Then
            Device.ckBal_8.Checked = True
            Device.indBal_8.Visible = True
        Else
            Device.ckBal_8.Checked = False
            Device.indBal_8.Visible = False
        End If

        '========================
        If (BalanceStatusWord And Convert.ToInt32("0000000100000000", 2)) = Convert.ToInt32("0000000100000000", 2) Then
            ' Bits 8 to 15 continue the same pattern for channels 9 to 16; the masks stay sixteen
            ' characters wide, so the highest, bit 15, is 32768 and still fits the Integer
            ' comparison.
            Device.ckBal_9.Checked = True
            Device.indBal_9.Visible = True
        Else
            Device.ckBal_9.Checked = False
            Device.indBal_9.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0000001000000000", 2)) = Convert.ToInt32("0000001000000000", 2) Then
            Device.ckBal_10.Checked = True
            Device.indBal_10.Visible = True
        Else
            Device.ckBal_10.Checked = False
            Device.indBal_10.Visible = False
        End If

        If (BalanceStatusWord And Convert.ToInt32("0000010000000000", 2)) = Convert.ToInt32("0000010000000000", 2) Then
            Device.ckBal_11.Checked = True
            Device.indBal_11.Visible = True
        Else
            Device.ckBal_11.Checked = False
            Device.indBal_11.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0000100000000000", 2)) = Convert.ToInt32("0000100000000000", 2) Then
            Device.ckBal_12.Checked = True
            Device.indBal_12.Visible = True
        Else
            Device.ckBal_12.Checked = False
            Device.indBal_12.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0001000000000000", 2)) = Convert.ToInt32("0001000000000000", 2) Then
            Device.ckBal_13.Checked = True
            Device.indBal_13.Visible = True
        Else
            Device.ckBal_13.Checked = False
            Device.indBal_13.Visible = False
        End If


        If (BalanceStatusWord And Convert.ToInt32("0010000000000000", 2)) = Convert.ToInt32("0010000000000000", 2) Then
            Device.ckBal_14.Checked = True
            Device.indBal_14.Visible = True
        Else
            Device.ckBal_14.Checked = False
            Device.indBal_14.Visible = False
        End If

        If (BalanceStatusWord And Convert.ToInt32("0100000000000000", 2)) = Convert.ToInt32("0100000000000000", 2) Then
            Device.ckBal_15.Checked = True
            Device.indBal_15.Visible = True

        Else
            Device.ckBal_15.Checked = False
            Device.indBal_15.Visible = False
        End If

        ' Bit 15 is the last of the sixteen mapped channels, so no check box here reflects any
        ' higher bit in the parsed value.
        If (BalanceStatusWord And Convert.ToInt32("1000000000000000", 2)) = Convert.ToInt32("1000000000000000", 2) Then
            Device.ckBal_16.Checked = True
            Device.indBal_16.Visible = True
        Else
            Device.ckBal_16.Checked = False
            Device.indBal_16.Visible = False
        End If

        ' Colours are applied after visibility, so each visible indicator is also painted lime and
        ' each hidden one black. The Integer word widens to the Long parameter without changing
        ' its value.
        ShowBalChnlsClr(BalanceStatusWord)
        ' The active lamp is reset to black first, so a zero word leaves it black without needing
        ' its own assignment in the else branch.
        Device.indBalanceActive.BackColor = Color.Black

        ' Any set bit counts as active balancing. Stop is enabled only while some channel is
        ' balancing, and Start is disabled in both branches, so this method never enables it.
        If BalanceStatusWord <> 0 Then
            Device.indBalanceActive.BackColor = Color.Lime
            Device.btnStopBalance.Enabled = True
            Device.btnStartBalance.Enabled = False

        Else
            Device.btnStopBalance.Enabled = False
            Device.btnStartBalance.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Paints the sixteen channel indicators from the low sixteen bits of value, using decimal
    ''' masks 1 to 32768. These equal the binary masks in ShowCellBalanceWord, so bit n-1 again maps
    ''' to indBal_n. Example: a value of 6 turns indicators 2 and 3 lime and all others black. Bits
    ''' above 15 are ignored, and only BackColor changes, leaving Visible to the caller.
    ''' </summary>
    Public Sub ShowBalChnlsClr(value As Long)

        If (value And 1) = 1 Then
            Device.indBal_1.BackColor = Color.Lime
        Else
            Device.indBal_1.BackColor = Color.Black
        End If


        If (value And 2) = 2 Then
            Device.indBal_2.BackColor = Color.Lime
        Else
            Device.indBal_2.BackColor = Color.Black
        End If

        If (value And 4) = 4 Then
            Device.indBal_3.BackColor = Color.Lime
        Else
            Device.indBal_3.BackColor = Color.Black
        End If


        If (value And 8) = 8 Then
            Device.indBal_4.BackColor = Color.Lime
        Else
            Device.indBal_4.BackColor = Color.Black
        End If


        If (value And 16) = 16 Then
            Device.indBal_5.BackColor = Color.Lime
        Else
            Device.indBal_5.BackColor = Color.Black
        End If


        If (value And 32) = 32 Then
            Device.indBal_6.BackColor = Color.Lime
        Else
            Device.indBal_6.BackColor = Color.Black
        End If


        If (value And 64) = 64 Then
            Device.indBal_7.BackColor = Color.Lime
        Else
            Device.indBal_7.BackColor = Color.Black
        End If


        If (value And 128) = 128 Then
            Device.indBal_8.BackColor = Color.Lime
        Else
            Device.indBal_8.BackColor = Color.Black
        End If


        If (value And 256) = 256 Then
            Device.indBal_9.BackColor = Color.Lime
        Else
            Device.indBal_9.BackColor = Color.Black
        End If


        If (value And 512) = 512 Then
            Device.indBal_10.BackColor = Color.Lime
        Else
            Device.indBal_10.BackColor = Color.Black
        End If


        If (value And 1024) = 1024 Then
            Device.indBal_11.BackColor = Color.Lime
        Else
            Device.indBal_11.BackColor = Color.Black
        End If


        If (value And 2048) = 2048 Then
            Device.indBal_12.BackColor = Color.Lime
        Else
            Device.indBal_12.BackColor = Color.Black
        End If


        If (value And 4096) = 4096 Then
            Device.indBal_13.BackColor = Color.Lime
        Else
            Device.indBal_13.BackColor = Color.Black
        End If


        If (value And 8192) = 8192 Then
            Device.indBal_14.BackColor = Color.Lime
        Else
            Device.indBal_14.BackColor = Color.Black
        End If


        If (value And 16384) = 16384 Then
            Device.indBal_15.BackColor = Color.Lime
        Else
            Device.indBal_15.BackColor = Color.Black
        End If


        ' 32768 is bit 15, the last mapped channel; a word of 32769 lights indicators 1 and 16.
        If (value And 32768) = 32768 Then
            Device.indBal_16.BackColor = Color.Lime
        Else
            Device.indBal_16.BackColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the balance word only from the sixteen ckBal check boxes, so the previous value of
    ''' Comm.BalanceStatusWord is replaced, not merged. Bit n-1 comes from ckBal_n, matching the
    ''' read path. Example: with only ckBal_1 and ckBal_16 checked, the word is 1 Or 32768 = 32769,
    ''' hex 8001.
    ''' </summary>
    Public Sub SaveCellBalanceWord()

        Dim BalWord As Integer
        ' Because the word starts at zero, every bit not set by a checked box stays clear; the And
        ' masks in the else branches clear only the named bit and leave the other fifteen low bits
        ' unchanged.
        BalWord = &H0

        ' ckBal_1 sets bit 0, value 1, the same bit that ShowCellBalanceWord reads into this check
        ' box.
        If (Device.ckBal_1.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000000000001", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111111111110", 2))
        End If

        If (Device.ckBal_2.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000000000010", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111111111101", 2))
        End If

        If (Device.ckBal_3.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000000000100", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111111111011", 2))
        End If


        If (Device.ckBal_4.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000000001000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111111110111", 2))
        End If


        If (Device.ckBal_5.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000000010000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111111101111", 2))
        End If


        If (Device.ckBal_6.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000000100000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111111011111", 2))
        End If


        If (Device.ckBal_7.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000001000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111110111111", 2))
        End If

        If (Device.ckBal_8.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000000010000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111101111111", 2))
        End If

        '========================
        If (Device.ckBal_9.Checked) Then
            ' ckBal_9 to ckBal_16 fill bits 8 to 15, values 256 to 32768.
            BalWord = BalWord Or (Convert.ToInt32("0000000100000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111111011111111", 2))
        End If


        If (Device.ckBal_10.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000001000000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111110111111111", 2))
        End If


        If (Device.ckBal_11.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000010000000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111101111111111", 2))
        End If


        If (Device.ckBal_12.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0000100000000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1111011111111111", 2))
        End If


        If (Device.ckBal_13.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0001000000000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1110111111111111", 2))
        End If

        If (Device.ckBal_14.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0010000000000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1101111111111111", 2))
        End If


        If (Device.ckBal_15.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("0100000000000000", 2))
        Else
            BalWord = BalWord And (Convert.ToInt32("1011111111111111", 2))
        End If

        If (Device.ckBal_16.Checked) Then
            BalWord = BalWord Or (Convert.ToInt32("1000000000000000", 2))
        Else
            ' This mask has only bit 15 clear; parsed from base 2, it equals 32767.
            BalWord = BalWord And (Convert.ToInt32("0111111111111111", 2))
        End If

        'save changes
        Comm.BalanceStatusWord = BalWord
    End Sub

    Public Sub setCommandChannel()
        Dim BinarityDataString As String

        ' CANCEL is cleared and pending window messages are processed by DoEvents before the link
        ' check and before any register traffic.
        CANCEL = False
        Application.DoEvents()

        ' Returning here also skips SaveCommandCellStatusWord, so CommandStatusWord and
        ' CurNumOfChannels keep their previous values and nothing is written when the link check
        ' fails.
        If (Not CheckCommLink()) Then Exit Sub

        ' The word must be rebuilt from the check boxes before it is serialised; swapping these
        ' two steps would write whatever CommandStatusWord held from an earlier call.
        SaveCommandCellStatusWord()

        ' CommandStatusWord is converted to four bytes, which covers the 32 bits the command
        ' layout uses. The bytes are then formatted into the text form WriteRegister takes and
        ' written to register 3 with length 4.
        BinarityDataString = FormatResponse(ConvertToByteArray(Comm.CommandStatusWord, 4))
        WriteRegister(&H3, 4, BinarityDataString, -1, True)
    End Sub

    ''' <summary>
    ''' Packs the 26 command check boxes into a 32-bit layout held in an Int64 and counts how many
    ''' are checked. Bits 0 to 5 are never set. Bits 6 and 7 come from the two poll boxes, bits 8 to
    ''' 15 from ckcmd_chan_Aux0 to Aux7, and bits 16 to 31 from ckCmdcell1 to ckCmdcell16.
    ''' </summary>
    Public Sub SaveCommandCellStatusWord()
        Dim StackWord As Int64
        Dim Chnl As Integer

        'read from check box into Stack Word
        StackWord = &H0
        ' Chnl counts every checked box, including the two poll boxes and the auxiliary ones, not
        ' only the cell boxes, so CurNumOfChannels ends equal to the number of set bits in the
        ' word.
        Chnl = 0


        ' Each block ORs in its bit when checked and otherwise ANDs with a 32-bit mask that has
        ' only that bit clear; since the word starts at zero, an unchecked box just leaves its bit
        ' at zero.
        If (Device.ckPollHulkTemp.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000000000001000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111111111110111111", 2))
        End If

        If (Device.ckPollGerboTemp.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000000000010000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111111111101111111", 2))
        End If

        If (Device.ckcmd_chan_Aux0.Checked) Then
            ' Aux0 begins at bit 8, value 256, and the eight auxiliary boxes fill bits 8 to 15.
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000000000100000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111111111011111111", 2))
        End If


        If (Device.ckcmd_chan_Aux1.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000000001000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111111110111111111", 2))
        End If


        If (Device.ckcmd_chan_Aux2.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000000010000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111111101111111111", 2))
        End If


        If (Device.ckcmd_chan_Aux3.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000000100000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111111011111111111", 2))
        End If


        If (Device.ckcmd_chan_Aux4.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000001000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111110111111111111", 2))
        End If


        If (Device.ckcmd_chan_Aux5.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000010000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111101111111111111", 2))
        End If


        If (Device.ckcmd_chan_Aux6.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000000100000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111111011111111111111", 2))
        End If

        If (Device.ckcmd_chan_Aux7.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000001000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111110111111111111111", 2))
        End If


        If (Device.ckCmdcell1.Checked) Then
            ' Cell 1 is bit 16, value 65536. Example: with only ckCmdcell1 and ckcmd_chan_Aux0
            ' checked, the word is 65536 + 256 = 65792, hex 10100, and Chnl ends at 2.
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000010000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111101111111111111111", 2))
        End If


        If (Device.ckCmdcell2.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000000100000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111111011111111111111111", 2))
        End If


        If (Device.ckCmdcell3.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000001000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111110111111111111111111", 2))
        End If


        If (Device.ckCmdcell4.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000010000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111101111111111111111111", 2))
        End If


        If (Device.ckCmdcell5.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000000100000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111111011111111111111111111", 2))
        End If


        If (Device.ckCmdcell6.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000001000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111110111111111111111111111", 2))
        End If


        If (Device.ckCmdcell7.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000010000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111101111111111111111111111", 2))
        End If

        If (Device.ckCmdcell8.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000000100000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111111011111111111111111111111", 2))
        End If

        '========================
        If (Device.ckCmdcell9.Checked) Then
            ' Bits 24 to 31 hold cells 9 to 16; the masks stay 32 characters wide, so each parsed
            ' Int64 constant lies within the low 32 bits.
            StackWord = StackWord Or CLng(Convert.ToInt64("00000001000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111110111111111111111111111111", 2))
        End If


        If (Device.ckCmdcell10.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000010000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111101111111111111111111111111", 2))
        End If

        If (Device.ckCmdcell11.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00000100000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11111011111111111111111111111111", 2))
        End If


        If (Device.ckCmdcell12.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00001000000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11110111111111111111111111111111", 2))
        End If


        If (Device.ckCmdcell13.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00010000000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11101111111111111111111111111111", 2))
        End If

        If (Device.ckCmdcell14.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("00100000000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("11011111111111111111111111111111", 2))
        End If


        If (Device.ckCmdcell15.Checked) Then
            StackWord = StackWord Or CLng(Convert.ToInt64("01000000000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("10111111111111111111111111111111", 2))
        End If

        If (Device.ckCmdcell16.Checked) Then

            ' Bit 31 parses to 2147483648, which is beyond Int32 but positive in Int64, so the
            ' packed word stays non-negative even with all sixteen cells set.
            StackWord = StackWord Or CLng(Convert.ToInt64("10000000000000000000000000000000", 2))
            Chnl = Chnl + 1
        Else
            StackWord = StackWord And CLng(Convert.ToInt64("01111111111111111111111111111111", 2))
        End If

        ' saving changes
        CurNumOfChannels = Chnl
        ' The count and the word are stored only after every box has been read, so both describe
        ' the same set of checks; CLng on an Int64 value leaves it unchanged.
        CommandStatusWord = CLng(StackWord)

    End Sub
End Module

Partial Module Support

#Region "Show Command Channel Select"
    ''' <summary>Defines the state of the Cell Control Select buttons based on Comm.AutoMtrChanSelect.</summary>
    Public Sub ShowAutoMtrChanSelect()
        ' Each check box mirrors one bit of Comm.AutoMtrChanSelect. Bits 16 to 31 select cells 1
        ' to 16, bits 8 to 15 select Aux1 to Aux8, and bits 0 to 7 are not read. Convert.ToInt64
        ' with base 2 reads each 32-character string as a binary number, so the lone 1 counted
        ' from the right gives the bit number. This first mask is 2^16 = 65536. Comparing the
        ' masked word to the mask is true exactly when that one bit is set. Both branches assign,
        ' so every box is rewritten on each call and none keeps the state of an earlier word. A
        ' word of 0 clears them all. For example, &H30100 (196864) checks cells 1 and 2 and Aux1
        ' and clears every other box.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000010000000000000000", 2)) = Convert.ToInt64("00000000000000010000000000000000", 2) Then
            ' The Integer 1 converts implicitly to the Boolean True for Checked, and 0 to False. A
            ' WinForms CheckBox raises CheckedChanged only when the new value differs from the
            ' current one, so rewriting a box that already matches its bit fires no event.
            Device.ckautomtrcell_1.Checked = 1
        Else
            Device.ckautomtrcell_1.Checked = 0
        End If
        ' Cell 2 tests bit 17, mask 131072. For the word 196864 (&H30100), the masked value is
        ' 131072, which equals the mask, so this box is checked.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000100000000000000000", 2)) = Convert.ToInt64("00000000000000100000000000000000", 2) Then
            Device.ckautomtrcell_2.Checked = 1
        Else
            Device.ckautomtrcell_2.Checked = 0
        End If

        ' Cell 3 tests bit 18, mask 262144. A word with only bit 17 set gives 131072 And 262144 =
        ' 0, which is not equal to the mask, so this box is cleared while cell 2 is checked.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000001000000000000000000", 2)) = Convert.ToInt64("00000000000001000000000000000000", 2) Then
            Device.ckautomtrcell_3.Checked = 1
        Else
            Device.ckautomtrcell_3.Checked = 0
        End If

        ' Cell 4 tests bit 19, mask 524288. Because each mask holds a single bit, comparing the
        ' masked word to the mask gives the same answer as comparing it to zero.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000010000000000000000000", 2)) = Convert.ToInt64("00000000000010000000000000000000", 2) Then
            Device.ckautomtrcell_4.Checked = 1
        Else
            Device.ckautomtrcell_4.Checked = 0
        End If
        ' Cell 5 tests bit 20, mask 1048576. Each block reads only its own bit and writes only its
        ' own box, so the blocks can run in any order with the same outcome.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000100000000000000000000", 2)) = Convert.ToInt64("00000000000100000000000000000000", 2) Then
            Device.ckautomtrcell_5.Checked = 1
        Else
            Device.ckautomtrcell_5.Checked = 0
        End If

        ' Cell 6 tests bit 21, mask 2097152. The two strings in one test must match character for
        ' character, because the masked word is compared with the second parse.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000001000000000000000000000", 2)) = Convert.ToInt64("00000000001000000000000000000000", 2) Then
            Device.ckautomtrcell_6.Checked = 1
        Else
            Device.ckautomtrcell_6.Checked = 0
        End If
        ' Cell 7 tests bit 22, mask 4194304.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000010000000000000000000000", 2)) = Convert.ToInt64("00000000010000000000000000000000", 2) Then
            Device.ckautomtrcell_7.Checked = 1
        Else
            Device.ckautomtrcell_7.Checked = 0
        End If

        ' Cell 8 tests bit 23, mask 8388608. A word of &HFF0000 (16711680) sets bits 16 to 23, so
        ' it checks cells 1 to 8 and clears cells 9 to 16.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000100000000000000000000000", 2)) = Convert.ToInt64("00000000100000000000000000000000", 2) Then
            Device.ckautomtrcell_8.Checked = 1
        Else
            Device.ckautomtrcell_8.Checked = 0
        End If
        ' Cell 9 tests bit 24, mask 16777216, the lowest bit of the top byte of the 32-bit layout.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000001000000000000000000000000", 2)) = Convert.ToInt64("00000001000000000000000000000000", 2) Then
            Device.ckautomtrcell_9.Checked = 1
        Else
            Device.ckautomtrcell_9.Checked = 0
        End If

        ' Cell 10 tests bit 25, mask 33554432.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000010000000000000000000000000", 2)) = Convert.ToInt64("00000010000000000000000000000000", 2) Then
            Device.ckautomtrcell_10.Checked = 1
        Else
            Device.ckautomtrcell_10.Checked = 0
        End If
        ' Cell 11 tests bit 26, mask 67108864.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000100000000000000000000000000", 2)) = Convert.ToInt64("00000100000000000000000000000000", 2) Then
            Device.ckautomtrcell_11.Checked = 1
        Else
            Device.ckautomtrcell_11.Checked = 0
        End If

        ' Cell 12 tests bit 27, mask 134217728.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00001000000000000000000000000000", 2)) = Convert.ToInt64("00001000000000000000000000000000", 2) Then
            Device.ckautomtrcell_12.Checked = 1
        Else
            Device.ckautomtrcell_12.Checked = 0
        End If
        ' Cell 13 tests bit 28, mask 268435456.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00010000000000000000000000000000", 2)) = Convert.ToInt64("00010000000000000000000000000000", 2) Then
            Device.ckautomtrcell_13.Checked = 1
        Else
            Device.ckautomtrcell_13.Checked = 0
        End If

        ' Cell 14 tests bit 29, mask 536870912.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00100000000000000000000000000000", 2)) = Convert.ToInt64("00100000000000000000000000000000", 2) Then
            Device.ckautomtrcell_14.Checked = 1
        Else
            Device.ckautomtrcell_14.Checked = 0
        End If
        ' Cell 15 tests bit 30, mask 1073741824, the highest mask below the cell 16 bit.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("01000000000000000000000000000000", 2)) = Convert.ToInt64("01000000000000000000000000000000", 2) Then
            Device.ckautomtrcell_15.Checked = 1
        Else
            Device.ckautomtrcell_15.Checked = 0
        End If
        ' The cell 16 mask is 2^31 = 2147483648, which is still a positive value as an Int64. Cell
        ' 16 is checked only when the word carries bit 31.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("10000000000000000000000000000000", 2)) = Convert.ToInt64("10000000000000000000000000000000", 2) Then
            Device.ckautomtrcell_16.Checked = 1
        Else
            Device.ckautomtrcell_16.Checked = 0
        End If

        ' The aux boxes sit below the cell bits. AuxN is bit N + 7, so the Aux1 mask is 256 and
        ' the Aux8 mask is 32768.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000000000000100000000", 2)) = Convert.ToInt64("00000000000000000000000100000000", 2) Then
            ' Aux1 tests bit 8, mask 256. For &H30100, the word And 256 is 256, so Aux1 is
            ' checked, while the cell bits above it are judged separately.
            Device.ckautomtrAux1.Checked = 1
        Else
            Device.ckautomtrAux1.Checked = 0
        End If
        ' Aux2 tests bit 9, mask 512.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000000000001000000000", 2)) = Convert.ToInt64("00000000000000000000001000000000", 2) Then
            Device.ckautomtrAux2.Checked = 1
        Else
            Device.ckautomtrAux2.Checked = 0
        End If

        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000000000010000000000", 2)) = Convert.ToInt64("00000000000000000000010000000000", 2) Then
            Device.ckautomtrAux3.Checked = 1
        Else
            Device.ckautomtrAux3.Checked = 0
        End If
        ' Aux4 tests bit 11, mask 2048.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000000000100000000000", 2)) = Convert.ToInt64("00000000000000000000100000000000", 2) Then
            Device.ckautomtrAux4.Checked = 1
        Else
            Device.ckautomtrAux4.Checked = 0
        End If

        ' Aux5 tests bit 12, mask 4096.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000000001000000000000", 2)) = Convert.ToInt64("00000000000000000001000000000000", 2) Then
            Device.ckautomtrAux5.Checked = 1
        Else
            Device.ckautomtrAux5.Checked = 0
        End If
        ' Aux6 tests bit 13, mask 8192.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000000010000000000000", 2)) = Convert.ToInt64("00000000000000000010000000000000", 2) Then
            Device.ckautomtrAux6.Checked = 1
        Else
            Device.ckautomtrAux6.Checked = 0
        End If

        ' Aux7 tests bit 14, mask 16384.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000000100000000000000", 2)) = Convert.ToInt64("00000000000000000100000000000000", 2) Then
            Device.ckautomtrAux7.Checked = 1
        Else
            Device.ckautomtrAux7.Checked = 0
        End If
        ' Aux8 tests bit 15, mask 32768. A word of &HFF00 (65280) checks all eight aux boxes and,
        ' because it has no bit from 16 upward, clears all sixteen cell boxes.
        If (Comm.AutoMtrChanSelect And Convert.ToInt64("00000000000000001000000000000000", 2)) = Convert.ToInt64("00000000000000001000000000000000", 2) Then
            Device.ckautomtrAux8.Checked = 1
        Else
            Device.ckautomtrAux8.Checked = 0
        End If
    End Sub

    ''' <summary>Defines the state of the Cell Control Select buttons based on Comm.CommandStatusWord.</summary>
    Public Sub ShowCommandChanSelect()
        ' Each check box mirrors one bit of Comm.CommandStatusWord, with the same cell layout as
        ' ShowAutoMtrChanSelect. Bits 16 to 31 select cells 1 to 16, from 65536 up to 2147483648.
        ' Every box is written in one branch or the other, so a word of 0 clears all of them. For
        ' example, &H10000 checks only cell 1.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000010000000000000000", 2)) = Convert.ToInt64("00000000000000010000000000000000", 2) Then
            ' Plotit looks up these boxes by the name "ckCmdcell" & n. Only cells that are checked
            ' here and also within NumberOfCells feed the Max, Min and Ave boxes and the average
            ' trace, so this word decides which voltages are averaged until the boxes change
            ' again.
            Device.ckCmdcell1.Checked = 1
        Else
            Device.ckCmdcell1.Checked = 0
        End If
        ' Cell 2 tests bit 17, mask 131072. A word of &H30000 (196608) sets bits 16 and 17, so it
        ' checks cells 1 and 2 and clears every other box.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000100000000000000000", 2)) = Convert.ToInt64("00000000000000100000000000000000", 2) Then
            Device.ckCmdcell2.Checked = 1
        Else
            Device.ckCmdcell2.Checked = 0
        End If

        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000001000000000000000000", 2)) = Convert.ToInt64("00000000000001000000000000000000", 2) Then
            Device.ckCmdcell3.Checked = 1
        Else
            Device.ckCmdcell3.Checked = 0
        End If

        ' Cell 4 tests bit 19, mask 524288. The two parses in the test must stay identical, since
        ' the masked word is compared with the second one.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000010000000000000000000", 2)) = Convert.ToInt64("00000000000010000000000000000000", 2) Then
            Device.ckCmdcell4.Checked = 1
        Else
            Device.ckCmdcell4.Checked = 0
        End If
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000100000000000000000000", 2)) = Convert.ToInt64("00000000000100000000000000000000", 2) Then
            Device.ckCmdcell5.Checked = 1
        Else
            Device.ckCmdcell5.Checked = 0
        End If

        ' Cell 6 tests bit 21, mask 2097152.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000001000000000000000000000", 2)) = Convert.ToInt64("00000000001000000000000000000000", 2) Then
            Device.ckCmdcell6.Checked = 1
        Else
            Device.ckCmdcell6.Checked = 0
        End If
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000010000000000000000000000", 2)) = Convert.ToInt64("00000000010000000000000000000000", 2) Then
            Device.ckCmdcell7.Checked = 1
        Else
            Device.ckCmdcell7.Checked = 0
        End If

        ' Cell 8 tests bit 23, mask 8388608, the last cell bit in the third byte of the word.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000100000000000000000000000", 2)) = Convert.ToInt64("00000000100000000000000000000000", 2) Then
            Device.ckCmdcell8.Checked = 1
        Else
            Device.ckCmdcell8.Checked = 0
        End If
        If (Comm.CommandStatusWord And Convert.ToInt64("00000001000000000000000000000000", 2)) = Convert.ToInt64("00000001000000000000000000000000", 2) Then
            Device.ckCmdcell9.Checked = 1
        Else
            Device.ckCmdcell9.Checked = 0
        End If

        ' Cell 10 tests bit 25, mask 33554432.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000010000000000000000000000000", 2)) = Convert.ToInt64("00000010000000000000000000000000", 2) Then
            Device.ckCmdcell10.Checked = 1
        Else
            Device.ckCmdcell10.Checked = 0
        End If
        If (Comm.CommandStatusWord And Convert.ToInt64("00000100000000000000000000000000", 2)) = Convert.ToInt64("00000100000000000000000000000000", 2) Then
            Device.ckCmdcell11.Checked = 1
        Else
            Device.ckCmdcell11.Checked = 0
        End If

        ' Cell 12 tests bit 27, mask 134217728.
        If (Comm.CommandStatusWord And Convert.ToInt64("00001000000000000000000000000000", 2)) = Convert.ToInt64("00001000000000000000000000000000", 2) Then
            Device.ckCmdcell12.Checked = 1
        Else
            Device.ckCmdcell12.Checked = 0
        End If
        If (Comm.CommandStatusWord And Convert.ToInt64("00010000000000000000000000000000", 2)) = Convert.ToInt64("00010000000000000000000000000000", 2) Then
            Device.ckCmdcell13.Checked = 1
        Else
            Device.ckCmdcell13.Checked = 0
        End If

        ' Cell 14 tests bit 29, mask 536870912.
        If (Comm.CommandStatusWord And Convert.ToInt64("00100000000000000000000000000000", 2)) = Convert.ToInt64("00100000000000000000000000000000", 2) Then
            Device.ckCmdcell14.Checked = 1
        Else
            Device.ckCmdcell14.Checked = 0
        End If
        ' Cell 15 tests bit 30, mask 1073741824.
        If (Comm.CommandStatusWord And Convert.ToInt64("01000000000000000000000000000000", 2)) = Convert.ToInt64("01000000000000000000000000000000", 2) Then
            Device.ckCmdcell15.Checked = 1
        Else
            Device.ckCmdcell15.Checked = 0
        End If

        ' The top mask is 2^31, read as the positive Int64 2147483648. Cell 16 is checked only
        ' when the word carries bit 31.
        If (Comm.CommandStatusWord And Convert.ToInt64("10000000000000000000000000000000", 2)) = Convert.ToInt64("10000000000000000000000000000000", 2) Then
            Device.ckCmdcell16.Checked = 1
        Else
            Device.ckCmdcell16.Checked = 0
        End If

        ' Command aux numbering starts at Aux0: AuxN is bit N + 8, so Aux0 is 256 and Aux7 is
        ' 32768, as SaveCommandCellStatusWord packs them. Bits 0 to 7 of this word are not read.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000000000000100000000", 2)) = Convert.ToInt64("00000000000000000000000100000000", 2) Then
            ' Bit 8 (256) is the same position that ShowAutoMtrChanSelect shows as Aux1. The
            ' command word's Aux0 and the auto-monitor word's Aux1 therefore read one bit,
            ' although their labels differ by one.
            Device.ckcmd_chan_Aux0.Checked = 1
        Else
            Device.ckcmd_chan_Aux0.Checked = 0
        End If
        ' Aux1 tests bit 9, mask 512.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000000000001000000000", 2)) = Convert.ToInt64("00000000000000000000001000000000", 2) Then
            Device.ckcmd_chan_Aux1.Checked = 1
        Else
            Device.ckcmd_chan_Aux1.Checked = 0
        End If

        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000000000010000000000", 2)) = Convert.ToInt64("00000000000000000000010000000000", 2) Then
            Device.ckcmd_chan_Aux2.Checked = 1
        Else
            Device.ckcmd_chan_Aux2.Checked = 0
        End If
        ' Aux3 tests bit 11, mask 2048.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000000000100000000000", 2)) = Convert.ToInt64("00000000000000000000100000000000", 2) Then
            Device.ckcmd_chan_Aux3.Checked = 1
        Else
            Device.ckcmd_chan_Aux3.Checked = 0
        End If

        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000000001000000000000", 2)) = Convert.ToInt64("00000000000000000001000000000000", 2) Then
            Device.ckcmd_chan_Aux4.Checked = 1
        Else
            Device.ckcmd_chan_Aux4.Checked = 0
        End If
        ' Aux5 tests bit 13, mask 8192.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000000010000000000000", 2)) = Convert.ToInt64("00000000000000000010000000000000", 2) Then
            Device.ckcmd_chan_Aux5.Checked = 1
        Else
            Device.ckcmd_chan_Aux5.Checked = 0
        End If

        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000000100000000000000", 2)) = Convert.ToInt64("00000000000000000100000000000000", 2) Then
            Device.ckcmd_chan_Aux6.Checked = 1
        Else
            Device.ckcmd_chan_Aux6.Checked = 0
        End If
        ' Aux7 tests bit 15, mask 32768, the top of the aux range. A command word of &HFFFF00
        ' (16776960) sets bits 8 to 23, so it checks every aux box and cells 1 to 8 and clears
        ' cells 9 to 16.
        If (Comm.CommandStatusWord And Convert.ToInt64("00000000000000001000000000000000", 2)) = Convert.ToInt64("00000000000000001000000000000000", 2) Then
            Device.ckcmd_chan_Aux7.Checked = 1
        Else
            Device.ckcmd_chan_Aux7.Checked = 0
        End If
    End Sub
#End Region

End Module

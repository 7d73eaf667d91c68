' Shows, hides and lays out the per-cell column controls on the Device form for up to sixteen
' cells. CellVisibility switches one cell's column on or off, touching its indicator and voltage
' label, and for cells 7 to 16 also its header label and checkbox. SetUpGUI sets only the
' horizontal positions of five rows of per-cell controls, so each column sits a fixed 47 units to
' the right of the previous one. The two routines share nothing except the Device form's controls:
' layout changes only Left, and visibility changes only Visible and Checked.
Partial Module Support

    ''' <summary>
    ''' The index picks one of sixteen cell columns and vis says whether to show (True) or hide
    ''' (False) it; an index outside 1 to 16 matches no Case, so the call silently changes nothing.
    ''' The AH and SOC labels positioned in SetUpGUI are never shown or hidden here, so they keep
    ''' whatever visibility they already have.
    ''' </summary>
    Public Sub CellVisibility(index As Integer, vis As Boolean)

        Select Case index
            ' For cells 1 to 6, only the indicator and the voltage label are toggled; this routine
            ' never touches their header labels Label1 to Label6 or any checkbox.
            Case 1
                If vis Then
                    Device.IndCell1.Visible = True
                    ' Each branch sets the indicator and the voltage label to the same value, so a
                    ' cell's two controls always appear or disappear together.
                    Device.lblCell1_V.Visible = True
                Else
                    Device.IndCell1.Visible = False
                    Device.lblCell1_V.Visible = False
                End If
            Case 2
                If vis Then
                    Device.IndCell2.Visible = True
                    Device.lblCell2_V.Visible = True
                Else
                    Device.IndCell2.Visible = False
                    Device.lblCell2_V.Visible = False
                End If
            Case 3
                If vis Then
                    Device.IndCell3.Visible = True
                    Device.lblCell3_V.Visible = True
                Else
                    Device.IndCell3.Visible = False
                    Device.lblCell3_V.Visible = False
                End If
            Case 4
                If vis Then
                    Device.IndCell4.Visible = True
                    Device.lblCell4_V.Visible = True
                Else
                    Device.IndCell4.Visible = False
                    Device.lblCell4_V.Visible = False
                End If
            Case 5
                If vis Then
                    Device.IndCell5.Visible = True
                    Device.lblCell5_V.Visible = True
                Else
                    Device.IndCell5.Visible = False
                    Device.lblCell5_V.Visible = False
                End If
            Case 6
                If vis Then
                    Device.IndCell6.Visible = True
                    Device.lblCell6_V.Visible = True
                Else
                    Device.IndCell6.Visible = False
                    Device.lblCell6_V.Visible = False
                End If
            ' From cell 7 upward, the header label is toggled together with the indicator and the
            ' voltage label.
            Case 7
                If vis Then
                    Device.IndCell7.Visible = True
                    Device.lblCell7_V.Visible = True
                    Device.Label7.Visible = True
                Else
                    Device.IndCell7.Visible = False
                    Device.lblCell7_V.Visible = False
                    Device.Label7.Visible = False
                    ' The checkbox is cleared only when the cell is hidden, so a hidden cell
                    ' cannot stay selected; showing the cell again does not re-check it.
                    Device.ckCmdcell7.Checked = False
                End If
            Case 8
                If vis Then
                    Device.IndCell8.Visible = True
                    Device.lblCell8_V.Visible = True
                    Device.Label8.Visible = True
                Else
                    Device.IndCell8.Visible = False
                    Device.lblCell8_V.Visible = False
                    Device.Label8.Visible = False
                    Device.ckCmdcell8.Checked = False
                End If
            Case 9
                If vis Then
                    Device.IndCell9.Visible = True
                    Device.lblCell9_V.Visible = True
                    Device.Label9.Visible = True
                Else
                    Device.IndCell9.Visible = False
                    Device.lblCell9_V.Visible = False
                    Device.Label9.Visible = False
                    Device.ckCmdcell9.Checked = False
                End If
            Case 10
                If vis Then
                    Device.IndCell10.Visible = True
                    Device.lblCell10_V.Visible = True
                    Device.Label10.Visible = True
                Else
                    Device.IndCell10.Visible = False
                    Device.lblCell10_V.Visible = False
                    Device.Label10.Visible = False
                    Device.ckCmdcell10.Checked = False
                End If
            ' Cells 8 to 14 repeat the cell 7 pattern with their own numbered controls, so a
            ' change to one branch usually needs the same change in each of the others.
            Case 11
                If vis Then
                    Device.IndCell11.Visible = True
                    Device.lblCell11_V.Visible = True
                    Device.Label11.Visible = True
                Else
                    Device.IndCell11.Visible = False
                    Device.lblCell11_V.Visible = False
                    Device.Label11.Visible = False
                    Device.ckCmdcell11.Checked = False
                End If
            Case 12
                If vis Then
                    Device.IndCell12.Visible = True
                    Device.lblCell12_V.Visible = True
                    Device.Label12.Visible = True
                Else
                    Device.IndCell12.Visible = False
                    Device.lblCell12_V.Visible = False
                    Device.Label12.Visible = False
                    Device.ckCmdcell12.Checked = False
                End If
            Case 13
                If vis Then
                    Device.IndCell13.Visible = True
                    Device.lblCell13_V.Visible = True
                    Device.Label13.Visible = True
                Else
                    Device.IndCell13.Visible = False
                    Device.lblCell13_V.Visible = False
                    Device.Label13.Visible = False
                    Device.ckCmdcell13.Checked = False
                End If
            Case 14
                If vis Then
                    Device.IndCell14.Visible = True
                    Device.lblCell14_V.Visible = True
                    Device.Label14.Visible = True
                Else
                    Device.IndCell14.Visible = False
                    Device.lblCell14_V.Visible = False
                    Device.Label14.Visible = False
                    Device.ckCmdcell14.Checked = False
                End If
            ' Cell 15's header is Label162, not Label15, and cell 16's is Label163. SetUpGUI
            ' positions these same two names, so renaming either control means updating both
            ' routines.
            Case 15
                If vis Then
                    Device.IndCell15.Visible = True
                    Device.lblCell15_V.Visible = True
                    Device.Label162.Visible = True
                Else
                    Device.IndCell15.Visible = False
                    Device.lblCell15_V.Visible = False
                    Device.Label162.Visible = False
                    ' Hiding cell 15 clears ckCmdcell15, matching the rule for cells 7 to 14.
                    Device.ckCmdcell15.Checked = False
                End If
            Case 16
                If vis Then
                    Device.IndCell16.Visible = True
                    Device.lblCell16_V.Visible = True
                    Device.Label163.Visible = True
                Else
                    Device.IndCell16.Visible = False
                    Device.lblCell16_V.Visible = False
                    Device.Label163.Visible = False
                    ' Cell 16 is the last case; any larger index falls through the Select with no
                    ' effect.
                    Device.ckCmdcell16.Checked = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Places five rows of sixteen controls each (header, indicator, voltage, AH and SOC), one
    ''' column per cell. Each row has its own starting Left for cell 1, and cell n goes at that
    ''' start plus offset times (n - 1). Only Left is assigned, so sizes, vertical positions and
    ''' visibility stay as set elsewhere.
    ''' </summary>
    Public Sub SetUpGUI()

        ' A pitch of 47 is the horizontal distance between neighbouring cell columns, and changing
        ' it moves every column in all five rows at once. With sixteen cells, the last column sits
        ' 47 × 15 = 705 to the right of the first.
        Dim offset As Integer = 47

        ' The header row starts at 7, so cell 2's header is at 54 and cell 16's header, Label163,
        ' is at 7 + 705 = 712.
        Device.Label1.Left = 7 'Cell 1
        ' Every later position in a row is read back from that row's cell 1 control, so the cell 1
        ' assignment must stay before the rest of its row. Otherwise the others would be placed
        ' from the control's old Left.
        Device.Label2.Left = Device.Label1.Left + offset 'Cell 2 ...
        Device.Label3.Left = Device.Label1.Left + offset * 2
        Device.Label4.Left = Device.Label1.Left + offset * 3
        Device.Label5.Left = Device.Label1.Left + offset * 4
        Device.Label6.Left = Device.Label1.Left + offset * 5
        Device.Label7.Left = Device.Label1.Left + offset * 6
        Device.Label8.Left = Device.Label1.Left + offset * 7
        Device.Label9.Left = Device.Label1.Left + offset * 8
        Device.Label10.Left = Device.Label1.Left + offset * 9
        Device.Label11.Left = Device.Label1.Left + offset * 10
        Device.Label12.Left = Device.Label1.Left + offset * 11
        Device.Label13.Left = Device.Label1.Left + offset * 12
        Device.Label14.Left = Device.Label1.Left + offset * 13
        ' Cells 15 and 16 use Label162 and Label163 here, the same header controls that
        ' CellVisibility toggles.
        Device.Label162.Left = Device.Label1.Left + offset * 14
        Device.Label163.Left = Device.Label1.Left + offset * 15

        ' The indicator row starts at 5, two less than the headers, so indicator n is at 5 + 47 ×
        ' (n - 1), for example 240 for cell 6 and 710 for cell 16.
        Device.IndCell1.Left = 5
        Device.IndCell2.Left = Device.IndCell1.Left + offset
        Device.IndCell3.Left = Device.IndCell1.Left + offset * 2
        Device.IndCell4.Left = Device.IndCell1.Left + offset * 3
        Device.IndCell5.Left = Device.IndCell1.Left + offset * 4
        Device.IndCell6.Left = Device.IndCell1.Left + offset * 5
        Device.IndCell7.Left = Device.IndCell1.Left + offset * 6
        Device.IndCell8.Left = Device.IndCell1.Left + offset * 7
        Device.IndCell9.Left = Device.IndCell1.Left + offset * 8
        Device.IndCell10.Left = Device.IndCell1.Left + offset * 9
        Device.IndCell11.Left = Device.IndCell1.Left + offset * 10
        Device.IndCell12.Left = Device.IndCell1.Left + offset * 11
        Device.IndCell13.Left = Device.IndCell1.Left + offset * 12
        Device.IndCell14.Left = Device.IndCell1.Left + offset * 13
        Device.IndCell15.Left = Device.IndCell1.Left + offset * 14
        Device.IndCell16.Left = Device.IndCell1.Left + offset * 15


        ' The voltage label row starts at 2, so cell 2's voltage label is at 49 and cell 16's is
        ' at 707, staying left of the header above by the same 5 in every column.
        Device.lblCell1_V.Left = 2
        Device.lblCell2_V.Left = Device.lblCell1_V.Left + offset
        Device.lblCell3_V.Left = Device.lblCell1_V.Left + offset * 2
        Device.lblCell4_V.Left = Device.lblCell1_V.Left + offset * 3
        Device.lblCell5_V.Left = Device.lblCell1_V.Left + offset * 4
        Device.lblCell6_V.Left = Device.lblCell1_V.Left + offset * 5
        Device.lblCell7_V.Left = Device.lblCell1_V.Left + offset * 6
        Device.lblCell8_V.Left = Device.lblCell1_V.Left + offset * 7
        Device.lblCell9_V.Left = Device.lblCell1_V.Left + offset * 8
        Device.lblCell10_V.Left = Device.lblCell1_V.Left + offset * 9
        Device.lblCell11_V.Left = Device.lblCell1_V.Left + offset * 10
        Device.lblCell12_V.Left = Device.lblCell1_V.Left + offset * 11
        Device.lblCell13_V.Left = Device.lblCell1_V.Left + offset * 12
        Device.lblCell14_V.Left = Device.lblCell1_V.Left + offset * 13
        Device.lblCell15_V.Left = Device.lblCell1_V.Left + offset * 14
        Device.lblCell16_V.Left = Device.lblCell1_V.Left + offset * 15
        '----
        Device.lblcell1AH.Left = 6
        ' The AH row follows lblcell1AH, whose Left is set to 6 just before, so cell 2's AH label
        ' lands at 53 and cell 16's at 711. VB identifiers are case-insensitive, so the mixed
        ' lblcell and lblCell spellings compile against the same declared controls.
        Device.lblcell2AH.Left = Device.lblcell1AH.Left + offset
        Device.lblcell3AH.Left = Device.lblcell1AH.Left + offset * 2
        Device.lblcell4AH.Left = Device.lblcell1AH.Left + offset * 3
        Device.lblcell5AH.Left = Device.lblcell1AH.Left + offset * 4
        Device.lblcell6AH.Left = Device.lblcell1AH.Left + offset * 5
        Device.lblCell7AH.Left = Device.lblcell1AH.Left + offset * 6
        Device.lblCell8AH.Left = Device.lblcell1AH.Left + offset * 7
        Device.lblCell9AH.Left = Device.lblcell1AH.Left + offset * 8
        Device.lblCell10AH.Left = Device.lblcell1AH.Left + offset * 9
        Device.lblCell11AH.Left = Device.lblcell1AH.Left + offset * 10
        Device.lblCell12AH.Left = Device.lblcell1AH.Left + offset * 11
        Device.lblCell13AH.Left = Device.lblcell1AH.Left + offset * 12
        Device.lblCell14AH.Left = Device.lblcell1AH.Left + offset * 13
        Device.lblCell15AH.Left = Device.lblcell1AH.Left + offset * 14
        Device.lblCell16AH.Left = Device.lblcell1AH.Left + offset * 15
        '----
        Device.lblcell1_SOC.Left = 7
        Device.lblcell2_SOC.Left = Device.lblcell1_SOC.Left + offset
        Device.lblcell3_SOC.Left = Device.lblcell1_SOC.Left + offset * 2
        Device.lblcell4_SOC.Left = Device.lblcell1_SOC.Left + offset * 3
        Device.lblcell5_SOC.Left = Device.lblcell1_SOC.Left + offset * 4
        Device.lblcell6_SOC.Left = Device.lblcell1_SOC.Left + offset * 5
        Device.lblcell7_SOC.Left = Device.lblcell1_SOC.Left + offset * 6
        Device.lblcell8_SOC.Left = Device.lblcell1_SOC.Left + offset * 7
        Device.lblcell9_SOC.Left = Device.lblcell1_SOC.Left + offset * 8
        Device.lblcell10_SOC.Left = Device.lblcell1_SOC.Left + offset * 9
        Device.lblcell11_SOC.Left = Device.lblcell1_SOC.Left + offset * 10
        Device.lblcell12_SOC.Left = Device.lblcell1_SOC.Left + offset * 11
        Device.lblcell13_SOC.Left = Device.lblcell1_SOC.Left + offset * 12
        Device.lblcell14_SOC.Left = Device.lblcell1_SOC.Left + offset * 13
        Device.lblcell15_SOC.Left = Device.lblcell1_SOC.Left + offset * 14
        ' Cell 16's SOC label ends the layout at 7 + 705 = 712, so the form must be wide enough
        ' for this column and the control's width beyond it.
        Device.lblcell16_SOC.Left = Device.lblcell1_SOC.Left + offset * 15

    End Sub


End Module

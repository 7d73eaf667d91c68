' Turns each cell's polled voltage into on-screen voltage, indicator, state-of-charge and amp-hour
' readouts for cells 1 to 16. InterpolateResults drives the work. For each cell it pushes the raw
' reading to the voltage label and indicator, then finds the bracketing pair of rows in the
' battery SOC grid. It interpolates linearly between those rows with Interpolate and passes the
' result to UpdateSOC and UpdateAH. Each Update routine maps a cell index from 1 to 16 onto that
' cell's fixed control, and UpdateSOC also records the percentage in PolledSOCResults.
Imports System.Reflection
Imports System.IO.Ports
Partial Module Support


    ''' <summary>
    ''' Expects PolledVoltageResults to hold a reading for every index up to Plot.NumberOfCells, and
    ''' the grid to hold Files.BatteryFileLines rows; cells numbered above 16 get no label or
    ''' indicator updates.
    ''' </summary>
    Public Sub InterpolateResults()
        Dim workingRow As Integer
        Dim foundHigher As Boolean
        Dim cell As Integer
        Dim lineNo As Integer

        Dim SOCvaluetop As Double
        Dim SOCvaluebottom As Double
        Dim Voltagevaluetop As Double
        Dim Voltagevaluebottom As Double
        Dim Voltage As Double
        Dim SOCvalue As Double

        For cell = 1 To Plot.NumberOfCells
            UpdateVoltage(PolledVoltageResults(cell), cell)
            UpdateBatteryIndicator(PolledVoltageResults(cell), cell)

            ' Reset for every cell, so zero means no grid row was found for this cell.
            workingRow = 0
            ' Scanning stops at the first row whose column-3 value exceeds the reading, so the
            ' grid must ascend in that column; starting at row 1 guarantees that row workingRow -
            ' 1 exists.
            For lineNo = 1 To Files.BatteryFileLines - 1
                Voltage = Device.grdbatterySOCData(3, lineNo).Value
                If Voltage > PolledVoltageResults(cell) Then
                    workingRow = lineNo
                    foundHigher = True
                    Exit For
                End If
            Next
            ' When no row exceeds the reading, 999.0 is passed as a marker. UpdateSOC scales it,
            ' so the SOC label reads "99900.0000 %" and the AH label reads "999.0000 Ah".
            If workingRow = 0 Then
                UpdateSOC(999.0, cell)
                UpdateAH(999.0, cell)
            Else
                SOCvaluetop = Device.grdbatterySOCData(3, workingRow).Value
                SOCvaluebottom = Device.grdbatterySOCData(3, workingRow - 1).Value

                Voltagevaluetop = Device.grdbatterySOCData(2, workingRow).Value
                Voltagevaluebottom = Device.grdbatterySOCData(2, workingRow - 1).Value

                ' Column 3 supplies the x points and column 2 the y points, and the result is the
                ' column-2 value at the reading's position between the two rows.
                SOCvalue = Interpolate(Voltagevaluebottom, Voltagevaluetop, SOCvaluebottom, SOCvaluetop, PolledVoltageResults(cell))
                ' Only negative results are clamped, to zero; there is no upper clamp.
                If SOCvalue < 0.0 Then SOCvalue = 0.0
                UpdateSOC(SOCvalue, cell)
                If SOCvalue < 0.0 Then SOCvalue = 0.0
                ' CSng on the capacity text throws if the text is not numeric. For example, an SOC
                ' of 0.5 and capacity text "20" display "10.0000 Ah".
                UpdateAH(SOCvalue * CSng(Device.txtAH.Text), cell)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lagrange form of the straight line through (x0, y0) and (x1, y1), evaluated at x. For
    ''' example, x0 = 3.6, x1 = 3.8, y0 = 0.4, y1 = 0.6 and x = 3.7 give 0.2 + 0.3 = 0.5.
    ''' </summary>
    Public Function Interpolate(ByVal y0 As Double, ByVal y1 As Double, ByVal x0 As Double, ByVal x1 As Double, ByVal x As Double) As Double

        ' Equal x0 and x1 give Infinity or NaN rather than an exception, because Double division
        ' does not throw.
        Interpolate = y0 * (x - x1) / (x0 - x1) + y1 * (x - x0) / (x1 - x0)

    End Function

    ''' <summary>
    ''' Shows the value unscaled with four decimals and an "Ah" suffix. An index outside 1 to 16
    ''' changes no label.
    ''' </summary>
    Public Sub UpdateAH(ByVal ARValue As Double, ByVal index As Integer)
        Select Case index
            Case 1 : Device.lblcell1AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 2 : Device.lblcell2AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 3 : Device.lblcell3AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 4 : Device.lblcell4AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 5 : Device.lblcell5AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 6 : Device.lblcell6AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 7 : Device.lblCell7AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 8 : Device.lblCell8AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 9 : Device.lblCell9AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 10 : Device.lblCell10AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 11 : Device.lblCell11AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 12 : Device.lblCell12AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 13 : Device.lblCell13AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 14 : Device.lblCell14AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 15 : Device.lblCell15AH.Text = Format(ARValue, "0.0000") & " Ah"
            Case 16 : Device.lblCell16AH.Text = Format(ARValue, "0.0000") & " Ah"
        End Select
    End Sub

    Public Sub UpdateSOC(ByVal SOCValue As Double, ByVal index As Integer)
        ' Stored as a percentage before the label switch, so the array is written even for an
        ' index that matches no label. For example, 0.5 is stored as 50 and shown as "50.0000 %".
        PolledSOCResults(index) = SOCValue * 100.0
        Select Case index
            Case 1 : Device.lblcell1_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 2 : Device.lblcell2_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 3 : Device.lblcell3_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 4 : Device.lblcell4_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 5 : Device.lblcell5_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 6 : Device.lblcell6_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 7 : Device.lblcell7_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 8 : Device.lblcell8_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 9 : Device.lblcell9_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 10 : Device.lblcell10_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 11 : Device.lblcell11_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 12 : Device.lblcell12_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 13 : Device.lblcell13_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 14 : Device.lblcell14_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 15 : Device.lblcell15_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
            Case 16 : Device.lblcell16_SOC.Text = Format(SOCValue * 100.0, "0.0000") & " %"
        End Select
    End Sub
    ''' <summary>
    ''' Shows the raw reading with four decimals and a "V" suffix; an index outside 1 to 16 changes
    ''' nothing.
    ''' </summary>
    Public Sub UpdateVoltage(ByVal VValue As Double, ByVal index As Integer)
        Select Case index
            Case 1 : Device.lblCell1_V.Text = Format(VValue, "0.0000") & " V"
            Case 2 : Device.lblCell2_V.Text = Format(VValue, "0.0000") & " V"
            Case 3 : Device.lblCell3_V.Text = Format(VValue, "0.0000") & " V"
            Case 4 : Device.lblCell4_V.Text = Format(VValue, "0.0000") & " V"
            Case 5 : Device.lblCell5_V.Text = Format(VValue, "0.0000") & " V"
            Case 6 : Device.lblCell6_V.Text = Format(VValue, "0.0000") & " V"
            Case 7 : Device.lblCell7_V.Text = Format(VValue, "0.0000") & " V"
            Case 8 : Device.lblCell8_V.Text = Format(VValue, "0.0000") & " V"
            Case 9 : Device.lblCell9_V.Text = Format(VValue, "0.0000") & " V"
            Case 10 : Device.lblCell10_V.Text = Format(VValue, "0.0000") & " V"
            Case 11 : Device.lblCell11_V.Text = Format(VValue, "0.0000") & " V"
            Case 12 : Device.lblCell12_V.Text = Format(VValue, "0.0000") & " V"
            Case 13 : Device.lblCell13_V.Text = Format(VValue, "0.0000") & " V"
            Case 14 : Device.lblCell14_V.Text = Format(VValue, "0.0000") & " V"
            Case 15 : Device.lblCell15_V.Text = Format(VValue, "0.0000") & " V"
            Case 16 : Device.lblCell16_V.Text = Format(VValue, "0.0000") & " V"
        End Select
    End Sub

    ''' <summary>
    ''' Moves the indicator for the given cell to the raw voltage. The scale it is drawn against
    ''' comes from UpdateBatteryIndicatorRange.
    ''' </summary>
    Public Sub UpdateBatteryIndicator(ByVal VValue As Double, ByVal index As Integer)
        Select Case index
            Case 1 : Device.IndCell1.Value = VValue
            Case 2 : Device.IndCell2.Value = VValue
            Case 3 : Device.IndCell3.Value = VValue
            Case 4 : Device.IndCell4.Value = VValue
            Case 5 : Device.IndCell5.Value = VValue
            Case 6 : Device.IndCell6.Value = VValue
            Case 7 : Device.IndCell7.Value = VValue
            Case 8 : Device.IndCell8.Value = VValue
            Case 9 : Device.IndCell9.Value = VValue
            Case 10 : Device.IndCell10.Value = VValue
            Case 11 : Device.IndCell11.Value = VValue
            Case 12 : Device.IndCell12.Value = VValue
            Case 13 : Device.IndCell13.Value = VValue
            Case 14 : Device.IndCell14.Value = VValue
            Case 15 : Device.IndCell15.Value = VValue
            Case 16 : Device.IndCell16.Value = VValue
        End Select
    End Sub

    ''' <summary>
    ''' Assigns the given NationalInstruments.UI.Range object as the chosen indicator's scale; an
    ''' index outside 1 to 16 leaves every indicator unchanged.
    ''' </summary>
    Public Sub UpdateBatteryIndicatorRange(ByVal nRange As NationalInstruments.UI.Range, ByVal index As Integer)
        Select Case index
            Case 1 : Device.IndCell1.Range = nRange
            Case 2 : Device.IndCell2.Range = nRange
            Case 3 : Device.IndCell3.Range = nRange
            Case 4 : Device.IndCell4.Range = nRange
            Case 5 : Device.IndCell5.Range = nRange
            Case 6 : Device.IndCell6.Range = nRange
            Case 7 : Device.IndCell7.Range = nRange
            Case 8 : Device.IndCell8.Range = nRange
            Case 9 : Device.IndCell9.Range = nRange
            Case 10 : Device.IndCell10.Range = nRange
            Case 11 : Device.IndCell11.Range = nRange
            Case 12 : Device.IndCell12.Range = nRange
            Case 13 : Device.IndCell13.Range = nRange
            Case 14 : Device.IndCell14.Range = nRange
            Case 15 : Device.IndCell15.Range = nRange
            Case 16 : Device.IndCell16.Range = nRange
        End Select
    End Sub

End Module
